Partial Module modCANopen
#Region "Export"
    ''' <summary>
    ''' Checks that a chosen EDS file belongs to the block model in HardwareID, then writes a copy
    ''' of it as a DCF. A "ParameterValue=" line taken from the Form1 settings is added after the
    ''' "PDOMapping=0" line of each section listed below. Every other line is copied unchanged and
    ''' in order.
    ''' </summary>
    Public Sub ExportDCF()
        ' Title is given a value only after the model check passes. From then on it carries the
        ' pending section header from one loop pass to the next, because each line is examined on
        ' its own.
        Dim Title As String
        ' mode holds the outcome of the model check. The export block further down runs only when
        ' one of the five Case branches sets it to True.
        Dim mode As Boolean
        ' Shared scratch table for the parent sections [2000], [2001], [2002], [2004] and [6426].
        ' Index 0 is never used, and slots 1 to 32 line up with the sub-indices that read them.
        Dim IntValues(32) As Integer

        ' The dialog result is not checked. Cancelling leaves FileName empty, so the method ends
        ' without reading or writing anything.
        Dim f As New OpenFileDialog
        ' The filter string has an empty description before the bar, so the dialog lists only
        ' files ending in .eds and shows no label text for that entry.
        f.Filter = "|*.eds"
        f.Title = "Open EDS file"
        ' ShowDialog blocks until the user closes the dialog. The code below looks only at
        ' FileName, so picking a file and confirming is the only way to reach the reading step.
        f.ShowDialog()
        ' Every member that starts with a dot below is read from Form1, so the exported values are
        ' whatever the main window shows at this moment.
        With Form1
            ' The model check, the save dialog and the writing are all nested inside this test, so
            ' an empty FileName ends the method without any message.
            If f.FileName <> "" Then
                ' lines holds the whole EDS. The same array is the source for the part-string
                ' check and the list that is echoed into the DCF.
                Dim lines() As String
                ' The writer is declared here but created only after the user has picked a target
                ' file. No file is opened when the model check or the save dialog ends the method
                ' early.
                Dim myStreamWriter As System.IO.StreamWriter
                ' The whole EDS is held in memory. ReadAllLines removes the line endings, and
                ' WriteLine adds new ones, so the output uses the platform newline whatever the
                ' input used.
                lines = System.IO.File.ReadAllLines(f.FileName)
                ' A zero-length file gives an empty array, which passes this test. partNo then
                ' becomes "", and the branch for the selected model shows "Wrong Block".
                If lines IsNot Nothing Then
                    ' The model check decides whether anything is written. mode starts False, so a
                    ' HardwareID outside 1 to 5 exports nothing and shows no message.
                    Dim partNo As String = If(lines.Length > 1, Mid(lines(1), 10, 9), "")
                    ' HardwareID decides which part string the EDS must carry and, later, which
                    ' mappings the export uses. It must therefore hold the intended model number
                    ' before ExportDCF is called.
                    Select Case HardwareID
                        ' Only the nine characters at positions 10 to 18 of the second line are
                        ' compared. Text after them on the same line is ignored, so a longer
                        ' string that begins with the expected part string still passes.
                        Case = 1
                            ' Nine characters starting at index 9 of the second line must equal
                            ' this model's part string. If the file has fewer than two lines, or
                            ' that line is shorter than 18 characters, the check fails and
                            ' "Wrong Block" is shown before any dialog for saving opens.
                            If partNo = "37000-561" Then
                                ' This assignment and its four siblings in the other branches are
                                ' the only places that set mode to True, so they alone let the
                                ' export run.
                                mode = True
                            Else
                                mode = False
                                ' MsgBox is modal. The user dismisses the message before the
                                ' method goes on, finds mode False and returns.
                                MsgBox("Wrong Block")
                            End If
                        ' Models 2 to 5 repeat the same test against their own part strings, so an
                        ' EDS for one model is refused while another model is selected.
                        Case = 2
                            If partNo = "37000-562" Then
                                mode = True
                            Else
                                mode = False
                                MsgBox("Wrong Block")
                            End If
                        Case = 3
                            If partNo = "37000-563" Then
                                mode = True
                            Else
                                mode = False
                                MsgBox("Wrong Block")
                            End If
                        Case = 4
                            If partNo = "37000-564" Then
                                mode = True
                            Else
                                mode = False
                                MsgBox("Wrong Block")
                            End If
                        ' The five part strings differ only in the last digit, and in each branch
                        ' that digit equals the model number, 1 to 5.
                        Case = 5
                            If partNo = "37000-565" Then
                                mode = True
                            Else
                                mode = False
                                MsgBox("Wrong Block")
                            End If
                    End Select
                    ' Only a file that matched the selected model goes on to export. A mismatch
                    ' has already shown "Wrong Block".
                    If mode = True Then
                        ' Title holds the last listed section header whose value has not been
                        ' written yet. An empty string means nothing is pending.
                        Title = ""
                        ' The save dialog opens only after a matching EDS has been read, so a
                        ' refused file never asks for a target name.
                        Dim f1 As New SaveFileDialog
                        f1.Title = "Export DCF File"
                        ' The filter shows only .dcf files while the user chooses where to save.
                        f1.Filter = "DCF Files|*.dcf"
                        ' The suggested file name comes from the block name shown in tsBlock, and
                        ' the user can change it.
                        f1.FileName = .tsBlock.Text & ".dcf"
                        ' Cancelling the save dialog leaves nothing written. The EDS lines exist
                        ' only in memory and are dropped when the method returns.
                        If f1.ShowDialog = DialogResult.OK Then
                            ' A confirmed dialog normally comes with a file name. This second test
                            ' keeps OpenFile from being reached without one.
                            If f1.FileName <> "" Then
                                ' The writer uses the stream returned by the dialog. StreamWriter
                                ' writes UTF-8 without a byte-order mark here.
                                myStreamWriter = New System.IO.StreamWriter(f1.OpenFile)
                                ' This is a single pass. Each input line is echoed, and it may
                                ' then be followed by one inserted ParameterValue line, so the
                                ' section order of the EDS is kept in the DCF.
                                For Each strLine As String In lines
                                    ' The echo has to come before the checks below. That way an
                                    ' inserted ParameterValue lands directly after the
                                    ' "PDOMapping=0" line that triggered it, inside the same
                                    ' section.
                                    myStreamWriter.WriteLine(strLine)
                                    ' Whole lines are compared, so a header with leading or
                                    ' trailing spaces is not recognised. A header not listed here
                                    ' leaves Title as it was, which means a pending value can
                                    ' still be written in a later section.
                                    Select Case strLine
                                        ' Each header in this list becomes the pending Title. If
                                        ' another listed header arrives before the pending one has
                                        ' received its value, it replaces it, and that earlier
                                        ' section is left without a ParameterValue line.
                                        Case = "[1015]"
                                            Title = strLine
                                        ' [1015] and [1017] take their values straight from single
                                        ' controls. They are listed so that the shared Select
                                        ' further down recognises them.
                                        Case = "[1017]"
                                            Title = strLine
                                        ' [1400sub5] to [1404sub5] are listed for every model, and
                                        ' the shared Select maps all five of them.
                                        Case = "[1400sub5]"
                                            Title = strLine
                                        Case = "[1401sub5]"
                                            Title = strLine
                                        Case = "[1402sub5]"
                                            Title = strLine
                                        Case = "[1403sub5]"
                                            Title = strLine
                                        Case = "[1404sub5]"
                                            Title = strLine
                                        ' [1800sub5] to [180Bsub5] are all listed. Which of them
                                        ' receive a value depends on HardwareID, in the step right
                                        ' after this Select.
                                        Case = "[1800sub5]"
                                            Title = strLine
                                        Case = "[1801sub5]"
                                            Title = strLine
                                        Case = "[1802sub5]"
                                            Title = strLine
                                        Case = "[1803sub5]"
                                            Title = strLine
                                        Case = "[1804sub5]"
                                            Title = strLine
                                        Case = "[1805sub5]"
                                            Title = strLine
                                        Case = "[1806sub5]"
                                            Title = strLine
                                        Case = "[1807sub5]"
                                            Title = strLine
                                        Case = "[1808sub5]"
                                            Title = strLine
                                        Case = "[1809sub5]"
                                            Title = strLine
                                        Case = "[180Asub5]"
                                            Title = strLine
                                        Case = "[180Bsub5]"
                                            Title = strLine
                                        ' A parent header such as [2000] is listed so that the
                                        ' shared Select can fill IntValues on this very line,
                                        ' before any of its sub-sections is read.
                                        Case = "[2000]"
                                            Title = strLine
                                        ' The [2000] sub-sections only mark their turn. Their
                                        ' values come from the slots that were set when the [2000]
                                        ' header went past.
                                        Case = "[2000sub1]"
                                            Title = strLine
                                        Case = "[2000sub2]"
                                            Title = strLine
                                        Case = "[2000sub3]"
                                            Title = strLine
                                        Case = "[2000sub4]"
                                            Title = strLine
                                        Case = "[2000sub5]"
                                            Title = strLine
                                        ' [2001] has eight sub-sections, one for each of the eight
                                        ' slots its parent header fills.
                                        Case = "[2001]"
                                            Title = strLine
                                        Case = "[2001sub1]"
                                            Title = strLine
                                        Case = "[2001sub2]"
                                            Title = strLine
                                        Case = "[2001sub3]"
                                            Title = strLine
                                        Case = "[2001sub4]"
                                            Title = strLine
                                        Case = "[2001sub5]"
                                            Title = strLine
                                        Case = "[2001sub6]"
                                            Title = strLine
                                        Case = "[2001sub7]"
                                            Title = strLine
                                        Case = "[2001sub8]"
                                            Title = strLine
                                        ' [2002] has thirty-two sub-sections, sub1 to sub20 in
                                        ' hexadecimal, one for each IntValues slot from 1 to 32.
                                        Case = "[2002]"
                                            Title = strLine
                                        Case = "[2002sub1]"
                                            Title = strLine
                                        Case = "[2002sub2]"
                                            Title = strLine
                                        Case = "[2002sub3]"
                                            Title = strLine
                                        Case = "[2002sub4]"
                                            Title = strLine
                                        Case = "[2002sub5]"
                                            Title = strLine
                                        Case = "[2002sub6]"
                                            Title = strLine
                                        Case = "[2002sub7]"
                                            Title = strLine
                                        Case = "[2002sub8]"
                                            Title = strLine
                                        Case = "[2002sub9]"
                                            Title = strLine
                                        Case = "[2002subA]"
                                            Title = strLine
                                        Case = "[2002subB]"
                                            Title = strLine
                                        Case = "[2002subC]"
                                            Title = strLine
                                        Case = "[2002subD]"
                                            Title = strLine
                                        Case = "[2002subE]"
                                            Title = strLine
                                        Case = "[2002subF]"
                                            Title = strLine
                                        ' The sub-index is hexadecimal, so "[2002sub10]" follows
                                        ' "[2002subF]" as the sixteenth entry, not the tenth.
                                        Case = "[2002sub10]"
                                            Title = strLine
                                        Case = "[2002sub11]"
                                            Title = strLine
                                        Case = "[2002sub12]"
                                            Title = strLine
                                        Case = "[2002sub13]"
                                            Title = strLine
                                        Case = "[2002sub14]"
                                            Title = strLine
                                        Case = "[2002sub15]"
                                            Title = strLine
                                        Case = "[2002sub16]"
                                            Title = strLine
                                        Case = "[2002sub17]"
                                            Title = strLine
                                        Case = "[2002sub18]"
                                            Title = strLine
                                        Case = "[2002sub19]"
                                            Title = strLine
                                        Case = "[2002sub1A]"
                                            Title = strLine
                                        Case = "[2002sub1B]"
                                            Title = strLine
                                        Case = "[2002sub1C]"
                                            Title = strLine
                                        Case = "[2002sub1D]"
                                            Title = strLine
                                        Case = "[2002sub1E]"
                                            Title = strLine
                                        Case = "[2002sub1F]"
                                            Title = strLine
                                        Case = "[2002sub20]"
                                            Title = strLine
                                        ' [2004] has two sub-sections, matching the two slots its
                                        ' header fills.
                                        Case = "[2004]"
                                            Title = strLine
                                        Case = "[2004sub1]"
                                            Title = strLine
                                        Case = "[2004sub2]"
                                            Title = strLine
                                        ' [3000] and [6423] are single sections. They take a value
                                        ' directly from Form1, not from IntValues.
                                        Case = "[3000]"
                                            Title = strLine
                                        Case = "[6423]"
                                            Title = strLine
                                        ' [6426] has sixteen sub-sections, sub1 to sub10 in
                                        ' hexadecimal.
                                        Case = "[6426]"
                                            Title = strLine
                                        Case = "[6426sub1]"
                                            Title = strLine
                                        Case = "[6426sub2]"
                                            Title = strLine
                                        Case = "[6426sub3]"
                                            Title = strLine
                                        Case = "[6426sub4]"
                                            Title = strLine
                                        Case = "[6426sub5]"
                                            Title = strLine
                                        Case = "[6426sub6]"
                                            Title = strLine
                                        Case = "[6426sub7]"
                                            Title = strLine
                                        Case = "[6426sub8]"
                                            Title = strLine
                                        Case = "[6426sub9]"
                                            Title = strLine
                                        Case = "[6426subA]"
                                            Title = strLine
                                        Case = "[6426subB]"
                                            Title = strLine
                                        Case = "[6426subC]"
                                            Title = strLine
                                        Case = "[6426subD]"
                                            Title = strLine
                                        Case = "[6426subE]"
                                            Title = strLine
                                        Case = "[6426subF]"
                                            Title = strLine
                                        Case = "[6426sub10]"
                                            Title = strLine
                                    End Select
                                    ' TPDO parameters sit at different object indices for
                                    ' different models, so this step picks the mapping before the
                                    ' shared one below.
                                    Select Case HardwareID
                                        ' Only models 1 and 2 share this branch. Case Else covers
                                        ' every other HardwareID, and after the model check that
                                        ' can only be 3, 4 or 5.
                                        Case = 1, 2
                                            ' Models 1 and 2 read numTPDO1 to numTPDO10 into
                                            ' sections [1800sub5] to [1809sub5]. [180Asub5] and
                                            ' [180Bsub5] get no value for these models.
                                            Select Case Title
                                                ' For models 1 and 2, the digit after "180" picks
                                                ' the control, one higher than the digit. [1800sub5]
                                                ' takes numTPDO1 and [1809sub5] takes numTPDO10.
                                                Case = "[1800sub5]"
                                                    ' The trigger has to be the exact line
                                                    ' "PDOMapping=0". Clearing Title right after writing
                                                    ' limits each section to one value and stops the
                                                    ' later Select from seeing the same header again.
                                                    If strLine = "PDOMapping=0" Then
                                                        ' ToString formats the control's value with the
                                                        ' current culture. The line is written at once,
                                                        ' right after the "PDOMapping=0" line that was
                                                        ' echoed just before.
                                                        myStreamWriter.WriteLine("ParameterValue=" & .numTPDO1.Value.ToString)
                                                        Title = ""
                                                    End If
                                                ' Each case below repeats the same test and then
                                                ' clears Title. A value is therefore written only
                                                ' for the first "PDOMapping=0" line after its
                                                ' header.
                                                Case = "[1801sub5]"
                                                    If strLine = "PDOMapping=0" Then
                                                        myStreamWriter.WriteLine("ParameterValue=" & .numTPDO2.Value.ToString)
                                                        Title = ""
                                                    End If
                                                Case = "[1802sub5]"
                                                    If strLine = "PDOMapping=0" Then
                                                        myStreamWriter.WriteLine("ParameterValue=" & .numTPDO3.Value.ToString)
                                                        Title = ""
                                                    End If
                                                Case = "[1803sub5]"
                                                    If strLine = "PDOMapping=0" Then
                                                        myStreamWriter.WriteLine("ParameterValue=" & .numTPDO4.Value.ToString)
                                                        Title = ""
                                                    End If
                                                Case = "[1804sub5]"
                                                    If strLine = "PDOMapping=0" Then
                                                        myStreamWriter.WriteLine("ParameterValue=" & .numTPDO5.Value.ToString)
                                                        Title = ""
                                                    End If
                                                Case = "[1805sub5]"
                                                    If strLine = "PDOMapping=0" Then
                                                        myStreamWriter.WriteLine("ParameterValue=" & .numTPDO6.Value.ToString)
                                                        Title = ""
                                                    End If
                                                Case = "[1806sub5]"
                                                    If strLine = "PDOMapping=0" Then
                                                        myStreamWriter.WriteLine("ParameterValue=" & .numTPDO7.Value.ToString)
                                                        Title = ""
                                                    End If
                                                Case = "[1807sub5]"
                                                    If strLine = "PDOMapping=0" Then
                                                        myStreamWriter.WriteLine("ParameterValue=" & .numTPDO8.Value.ToString)
                                                        Title = ""
                                                    End If
                                                Case = "[1808sub5]"
                                                    If strLine = "PDOMapping=0" Then
                                                        myStreamWriter.WriteLine("ParameterValue=" & .numTPDO9.Value.ToString)
                                                        Title = ""
                                                    End If
                                                ' Under models 1 and 2, neither this Select nor the
                                                ' shared one has a case for [180Asub5] or
                                                ' [180Bsub5]. Their header sits in Title without
                                                ' effect until the next listed header replaces it.
                                                Case = "[1809sub5]"
                                                    If strLine = "PDOMapping=0" Then
                                                        myStreamWriter.WriteLine("ParameterValue=" & .numTPDO10.Value.ToString)
                                                        Title = ""
                                                    End If
                                            End Select
                                        ' All other models shift the TPDO range. [1804sub5] to
                                        ' [180Bsub5] take numTPDO1 to numTPDO8, and [1800sub5] to
                                        ' [1803sub5] get no value.
                                        Case Else
                                            ' Here the offset is three. The hex digit N in
                                            ' [180Nsub5] picks numTPDO(N-3), so [1804sub5] takes
                                            ' numTPDO1 and [180Bsub5], digit 11, takes numTPDO8.
                                            Select Case Title
                                                Case = "[1804sub5]"
                                                    If strLine = "PDOMapping=0" Then
                                                        myStreamWriter.WriteLine("ParameterValue=" & .numTPDO1.Value.ToString)
                                                        Title = ""
                                                    End If
                                                Case = "[1805sub5]"
                                                    If strLine = "PDOMapping=0" Then
                                                        myStreamWriter.WriteLine("ParameterValue=" & .numTPDO2.Value.ToString)
                                                        Title = ""
                                                    End If
                                                Case = "[1806sub5]"
                                                    If strLine = "PDOMapping=0" Then
                                                        myStreamWriter.WriteLine("ParameterValue=" & .numTPDO3.Value.ToString)
                                                        Title = ""
                                                    End If
                                                Case = "[1807sub5]"
                                                    If strLine = "PDOMapping=0" Then
                                                        myStreamWriter.WriteLine("ParameterValue=" & .numTPDO4.Value.ToString)
                                                        Title = ""
                                                    End If
                                                Case = "[1808sub5]"
                                                    If strLine = "PDOMapping=0" Then
                                                        myStreamWriter.WriteLine("ParameterValue=" & .numTPDO5.Value.ToString)
                                                        Title = ""
                                                    End If
                                                Case = "[1809sub5]"
                                                    If strLine = "PDOMapping=0" Then
                                                        myStreamWriter.WriteLine("ParameterValue=" & .numTPDO6.Value.ToString)
                                                        Title = ""
                                                    End If
                                                ' Under this branch, [1800sub5] to [1803sub5] match
                                                ' no case here or in the shared Select. Their header
                                                ' stays pending, doing nothing, until the next
                                                ' listed header comes.
                                                Case = "[180Asub5]"
                                                    If strLine = "PDOMapping=0" Then
                                                        myStreamWriter.WriteLine("ParameterValue=" & .numTPDO7.Value.ToString)
                                                        Title = ""
                                                    End If
                                                Case = "[180Bsub5]"
                                                    If strLine = "PDOMapping=0" Then
                                                        myStreamWriter.WriteLine("ParameterValue=" & .numTPDO8.Value.ToString)
                                                        Title = ""
                                                    End If
                                            End Select
                                    End Select
                                    ' Mapping shared by all models. It runs after the TPDO step on
                                    ' the same line, and by then a written value has already set
                                    ' Title to "".
                                    Select Case Title
                                        ' [1015] takes numInhibit and [1017] takes numHeartbeat,
                                        ' each written as the control's value with nothing scaled.
                                        Case = "[1015]"
                                            ' For [1015] and [1017] the TPDO step matched nothing,
                                            ' so Title still holds the header when this case tests
                                            ' the line.
                                            If strLine = "PDOMapping=0" Then
                                                ' The value is written with no range check, so the
                                                ' DCF carries whatever the control shows at the
                                                ' moment of export.
                                                myStreamWriter.WriteLine("ParameterValue=" & .numInhibit.Value.ToString)
                                                Title = ""
                                            End If
                                        Case = "[1017]"
                                            If strLine = "PDOMapping=0" Then
                                                myStreamWriter.WriteLine("ParameterValue=" & .numHeartbeat.Value.ToString)
                                                Title = ""
                                            End If
                                        ' [1400sub5] to [1404sub5] take numRPDO1 to numRPDO5 in
                                        ' order, the same for every model.
                                        Case = "[1400sub5]"
                                            ' [1400sub5] takes numRPDO1. The last digit of the
                                            ' section number plus one gives the control number, up
                                            ' to [1404sub5] with numRPDO5.
                                            If strLine = "PDOMapping=0" Then
                                                myStreamWriter.WriteLine("ParameterValue=" & .numRPDO1.Value.ToString)
                                                Title = ""
                                            End If
                                        Case = "[1401sub5]"
                                            If strLine = "PDOMapping=0" Then
                                                myStreamWriter.WriteLine("ParameterValue=" & .numRPDO2.Value.ToString)
                                                Title = ""
                                            End If
                                        Case = "[1402sub5]"
                                            If strLine = "PDOMapping=0" Then
                                                myStreamWriter.WriteLine("ParameterValue=" & .numRPDO3.Value.ToString)
                                                Title = ""
                                            End If
                                        Case = "[1403sub5]"
                                            If strLine = "PDOMapping=0" Then
                                                myStreamWriter.WriteLine("ParameterValue=" & .numRPDO4.Value.ToString)
                                                Title = ""
                                            End If
                                        Case = "[1404sub5]"
                                            If strLine = "PDOMapping=0" Then
                                                myStreamWriter.WriteLine("ParameterValue=" & .numRPDO5.Value.ToString)
                                                Title = ""
                                            End If
                                        ' A parent header acts on its own header line, because
                                        ' Title was set from this same line in the first Select.
                                        ' It fills IntValues and clears Title at once, so the
                                        ' parent's own "PDOMapping=0" gets no value. Its
                                        ' sub-sections have to appear after it and before the next
                                        ' parent header, or they write another parent's numbers.
                                        Case = "[2000]"
                                            ' The slots are computed here, on the header line. A
                                            ' [2000subN] section met before any [2000] header
                                            ' would write whatever its slot held, which is 0 if no
                                            ' parent header came earlier.
                                            Title = ""
                                            ' Slot 1 is a bit field with bit 0 set for fault
                                            ' reset. It starts at 0, so an unchecked box leaves
                                            ' the bit clear.
                                            IntValues(1) = 0
                                            ' With fault reset checked, slot 1 becomes 0 Or 1 = 1.
                                            ' Unchecked, it stays 0.
                                            If .cbFaultReset.Checked = True Then
                                                IntValues(1) = IntValues(1) Or &H1S
                                            Else
                                                ' &HFCS keeps bits 2 to 7 and clears bits 0 and 1.
                                                ' With the slot at 0, the result is still 0.
                                                IntValues(1) = IntValues(1) And &HFCS
                                            End If
                                            ' Slot 2 is a bit field. Bit 0 is the 24 V option and
                                            ' bit 2 (&H4) is raw AD values, so with both checked
                                            ' and sensor power off it holds 1 Or 4 = 5.
                                            IntValues(2) = 0
                                            ' Checking the 24 V box sets bit 0, which gives 1
                                            ' because nothing else is set yet.
                                            If .cb24v.Checked Then
                                                IntValues(2) = IntValues(2) Or &H1S
                                            Else
                                                ' This is the same mask as for slot 1. The slot was
                                                ' just set to 0, so it stays 0.
                                                IntValues(2) = IntValues(2) And &HFCS
                                            End If
                                            ' Raw AD is added after the 24 V bit, so the two
                                            ' combine. 24 V off and raw AD on gives 4.
                                            If .cbADRaw.Checked Then
                                                IntValues(2) = IntValues(2) Or &H4S
                                            Else
                                                ' &HF3S clears bits 2 and 3 and keeps the rest. A
                                                ' bit 0 already set by the 24 V box survives,
                                                ' because 1 And &HF3 is still 1.
                                                IntValues(2) = IntValues(2) And &HF3S
                                            End If
                                            ' The sub-entries after slot 2 differ by model. For
                                            ' model 1 they are output mode, input mode and user ID
                                            ' in slots 3, 4 and 5. For model 2 they are input mode
                                            ' and user ID in 3 and 4. For models 3 and 4 they are
                                            ' output mode and user ID in 3 and 4, and for model 5
                                            ' the user ID is in 3.
                                            Select Case HardwareID
                                                ' Only model 1 has all three sub-entries after slot
                                                ' 2, so this branch assigns slots 3, 4 and 5.
                                                Case = 1
                                                    ' Only models 1 and 2 add the sensor power flag, and
                                                    ' they OR &H10 into slot 2 on top of
                                                    ' the bits above.
                                                    If .cbSensorPower.Checked Then
                                                        ' With 24 V, raw AD and sensor power all checked,
                                                        ' slot 2 becomes 1 Or 4 Or 16 = 21.
                                                        IntValues(2) = IntValues(2) Or &H10
                                                    Else
                                                        ' &HCFS clears only bits 4 and 5, so the lower bits
                                                        ' survive: 5 And &HCF is still 5.
                                                        IntValues(2) = IntValues(2) And &HCFS
                                                    End If
                                                    ' The SelectedIndex of a mode list is written as it
                                                    ' is. If nothing is selected it is -1, and that is
                                                    ' exported as -1.
                                                    IntValues(3) = .cbOutMode.SelectedIndex
                                                    ' Slot 4 holds the input list's index. Reordering
                                                    ' the items of either list changes the numbers
                                                    ' exported for the same choice.
                                                    IntValues(4) = .cbInMode.SelectedIndex
                                                    ' The Decimal from numUserID is converted to Integer
                                                    ' on assignment and rounds to the nearest whole
                                                    ' number.
                                                    IntValues(5) = .numUserID.Value
                                                ' Model 2 leaves slot 5 unassigned, so [2000sub5]
                                                ' writes whatever it still holds, which is 0 if no
                                                ' parent header came before.
                                                Case = 2
                                                    If .cbSensorPower.Checked Then
                                                        IntValues(2) = IntValues(2) Or &H10
                                                    Else
                                                        IntValues(2) = IntValues(2) And &HCFS
                                                    End If
                                                    IntValues(3) = .cbInMode.SelectedIndex
                                                    IntValues(4) = .numUserID.Value
                                                ' Models 3 and 4 set no sensor power bit, so slot 2
                                                ' holds only the 24 V and raw AD bits, at most 5.
                                                Case = 3
                                                    IntValues(3) = .cbOutMode.SelectedIndex
                                                    IntValues(4) = .numUserID.Value
                                                ' Model 4 uses exactly the same layout as model 3.
                                                Case = 4
                                                    IntValues(3) = .cbOutMode.SelectedIndex
                                                    IntValues(4) = .numUserID.Value
                                                ' Model 5 has only the user ID after slot 2. Slots 4
                                                ' and 5 keep their earlier contents.
                                                Case = 5
                                                    IntValues(3) = .numUserID.Value
                                            End Select
                                        ' The sub-sections only read values that [2000] computed
                                        ' earlier. A slot that the current model does not assign
                                        ' keeps whatever an earlier parent section left there.
                                        Case = "[2000sub1]"
                                            ' [2000sub1] writes the slot 1 bit field computed on
                                            ' the [2000] header line, for example 1 when fault
                                            ' reset was checked.
                                            If strLine = "PDOMapping=0" Then
                                                myStreamWriter.WriteLine("ParameterValue=" & IntValues(1).ToString)
                                                Title = ""
                                            End If
                                        ' Slot 2 is written as a decimal number, so the bit field
                                        ' 21 appears as "ParameterValue=21".
                                        Case = "[2000sub2]"
                                            If strLine = "PDOMapping=0" Then
                                                myStreamWriter.WriteLine("ParameterValue=" & IntValues(2).ToString)
                                                Title = ""
                                            End If
                                        ' Slot 3 holds a list index or the user ID depending on
                                        ' the model, so the same sub-section carries a different
                                        ' control for different HardwareID values.
                                        Case = "[2000sub3]"
                                            If strLine = "PDOMapping=0" Then
                                                myStreamWriter.WriteLine("ParameterValue=" & IntValues(3).ToString)
                                                Title = ""
                                            End If
                                        Case = "[2000sub4]"
                                            If strLine = "PDOMapping=0" Then
                                                myStreamWriter.WriteLine("ParameterValue=" & IntValues(4).ToString)
                                                Title = ""
                                            End If
                                        Case = "[2000sub5]"
                                            If strLine = "PDOMapping=0" Then
                                                myStreamWriter.WriteLine("ParameterValue=" & IntValues(5).ToString)
                                                Title = ""
                                            End If
                                        ' Each [2001] sub-entry packs two port settings into one
                                        ' byte. The even port goes in the low four bits and the
                                        ' next port in the high four bits, so ports 0 and 1 go
                                        ' into sub1.
                                        Case = "[2001]"
                                            ' After this header, slots 1 to 8 are replaced and the
                                            ' [2000] values in slots 1 to 5 are gone. That is why
                                            ' [2000]'s sub-sections must appear before the [2001]
                                            ' header.
                                            Title = ""
                                            ' For example, PortConfig(0) = 3 and PortConfig(1) = 2
                                            ' give 3 Or (2 << 4) = 35. A setting above 15 would
                                            ' spill into the other port's bits.
                                            IntValues(1) = PortConfig(0) Or (PortConfig(1) << 4)
                                            ' Sub2 packs ports 2 and 3. For example, PortConfig(2)
                                            ' = 1 and PortConfig(3) = 4 give 1 Or 64 = 65.
                                            IntValues(2) = PortConfig(2) Or (PortConfig(3) << 4)
                                            IntValues(3) = PortConfig(4) Or (PortConfig(5) << 4)
                                            IntValues(4) = PortConfig(6) Or (PortConfig(7) << 4)
                                            ' Each slot n holds ports 2n-2 and 2n-1, so slot 5
                                            ' pairs ports 8 and 9.
                                            IntValues(5) = PortConfig(8) Or (PortConfig(9) << 4)
                                            ' Pairs six to eight use the PortConfig indices named
                                            ' here as they stand, following the same low-then-high
                                            ' order.
                                            IntValues(6) = PortConfig(10) Or (PortConfig(11) << 4)
                                            IntValues(7) = PortConfig(12) Or (PortConfig(13) << 4)
                                            ' Slot 8 holds ports 14 and 15, the last pair, so
                                            ' PortConfig is read up to index 15.
                                            IntValues(8) = PortConfig(14) Or (PortConfig(15) << 4)
                                        ' Sub1 to sub8 write slots 1 to 8 as packed above, for
                                        ' every model.
                                        Case = "[2001sub1]"
                                            ' [2001sub1] writes ports 0 and 1 as one decimal
                                            ' number, such as 35 for settings 3 and 2.
                                            If strLine = "PDOMapping=0" Then
                                                myStreamWriter.WriteLine("ParameterValue=" & IntValues(1).ToString)
                                                Title = ""
                                            End If
                                        Case = "[2001sub2]"
                                            If strLine = "PDOMapping=0" Then
                                                myStreamWriter.WriteLine("ParameterValue=" & IntValues(2).ToString)
                                                Title = ""
                                            End If
                                        Case = "[2001sub3]"
                                            If strLine = "PDOMapping=0" Then
                                                myStreamWriter.WriteLine("ParameterValue=" & IntValues(3).ToString)
                                                Title = ""
                                            End If
                                        Case = "[2001sub4]"
                                            If strLine = "PDOMapping=0" Then
                                                myStreamWriter.WriteLine("ParameterValue=" & IntValues(4).ToString)
                                                Title = ""
                                            End If
                                        Case = "[2001sub5]"
                                            If strLine = "PDOMapping=0" Then
                                                myStreamWriter.WriteLine("ParameterValue=" & IntValues(5).ToString)
                                                Title = ""
                                            End If
                                        Case = "[2001sub6]"
                                            If strLine = "PDOMapping=0" Then
                                                myStreamWriter.WriteLine("ParameterValue=" & IntValues(6).ToString)
                                                Title = ""
                                            End If
                                        Case = "[2001sub7]"
                                            If strLine = "PDOMapping=0" Then
                                                myStreamWriter.WriteLine("ParameterValue=" & IntValues(7).ToString)
                                                Title = ""
                                            End If
                                        ' Sub8 is the last [2001] entry. This parent leaves slots
                                        ' 9 and up untouched.
                                        Case = "[2001sub8]"
                                            If strLine = "PDOMapping=0" Then
                                                myStreamWriter.WriteLine("ParameterValue=" & IntValues(8).ToString)
                                                Title = ""
                                            End If
                                        ' [2002] lists the controller gains with Kp and Ki
                                        ' alternating per channel, so sub1 is Kp(0), sub2 is
                                        ' Ki(0), sub3 is Kp(1), and so on.
                                        Case = "[2002]"
                                            ' The [2002] step replaces slots 1 to 32 for models 1,
                                            ' 3 and 4. The packed [2001] values survive only for
                                            ' models 2 and 5.
                                            Title = ""
                                            Select Case HardwareID
                                                ' Models 2 and 5 assign nothing here. Their [2002]
                                                ' sub-entries write whatever IntValues already
                                                ' holds.
                                                Case = 1, 4
                                                    ' Gains are scaled by 100 to fixed point with two
                                                    ' decimals, so a gain of 1.25 is written as 125.
                                                    IntValues(1) = .Kp(0) * 100
                                                    ' Each index n fills two slots, Kp(n) in slot 2n+1
                                                    ' and Ki(n) in slot 2n+2, so index 4 lands in slots
                                                    ' 9 and 10.
                                                    IntValues(2) = .Ki(0) * 100
                                                    IntValues(3) = .Kp(1) * 100
                                                    IntValues(4) = .Ki(1) * 100
                                                    IntValues(5) = .Kp(2) * 100
                                                    IntValues(6) = .Ki(2) * 100
                                                    IntValues(7) = .Kp(3) * 100
                                                    IntValues(8) = .Ki(3) * 100
                                                    IntValues(9) = .Kp(4) * 100
                                                    ' Ki(4) fills slot 10, which [2002subA] reads.
                                                    IntValues(10) = .Ki(4) * 100
                                                    ' From channel 5 on, the target slots and gain
                                                    ' indices use the identifiers shown here as they
                                                    ' stand, keeping the Kp then Ki order.
                                                    IntValues(11) = .Kp(5) * 100
                                                    ' The product is stored in an Integer slot. Any
                                                    ' fraction left after multiplying by 100 is removed
                                                    ' by the conversion, which rounds to the nearest
                                                    ' whole number.
                                                    IntValues(12) = .Ki(5) * 100
                                                    IntValues(13) = .Kp(6) * 100
                                                    IntValues(14) = .Ki(6) * 100
                                                    IntValues(15) = .Kp(7) * 100
                                                    ' Ki(7) in slot 16 is the last value that models 1
                                                    ' and 4 take from Form1. [2002sub10] reads it.
                                                    IntValues(16) = .Ki(7) * 100
                                                    ' Models 1 and 4 fill only eight channels. The rest
                                                    ' of the 32 slots are zeroed so that every [2002]
                                                    ' sub-entry writes 0 instead of a value left over
                                                    ' from another section.
                                                    IntValues(17) = 0
                                                    IntValues(18) = 0
                                                    IntValues(19) = 0
                                                    IntValues(20) = 0
                                                    IntValues(21) = 0
                                                    IntValues(22) = 0
                                                    IntValues(23) = 0
                                                    IntValues(24) = 0
                                                    IntValues(25) = 0
                                                    IntValues(26) = 0
                                                    IntValues(27) = 0
                                                    IntValues(28) = 0
                                                    IntValues(29) = 0
                                                    IntValues(30) = 0
                                                    IntValues(31) = 0
                                                    ' Slot 32 is the upper bound declared for IntValues,
                                                    ' so the zeroing covers every slot a [2002]
                                                    ' sub-entry reads.
                                                    IntValues(32) = 0
                                                ' Model 3 fills all 32 slots, which gives sixteen
                                                ' Kp/Ki pairs in the same interleaved order.
                                                Case = 3
                                                    ' Model 3 repeats the first sixteen assignments of
                                                    ' models 1 and 4, then continues the same pattern
                                                    ' through index 15.
                                                    IntValues(1) = .Kp(0) * 100
                                                    IntValues(2) = .Ki(0) * 100
                                                    IntValues(3) = .Kp(1) * 100
                                                    IntValues(4) = .Ki(1) * 100
                                                    IntValues(5) = .Kp(2) * 100
                                                    IntValues(6) = .Ki(2) * 100
                                                    IntValues(7) = .Kp(3) * 100
                                                    IntValues(8) = .Ki(3) * 100
                                                    IntValues(9) = .Kp(4) * 100
                                                    IntValues(10) = .Ki(4) * 100
                                                    IntValues(11) = .Kp(5) * 100
                                                    IntValues(12) = .Ki(5) * 100
                                                    IntValues(13) = .Kp(6) * 100
                                                    IntValues(14) = .Ki(6) * 100
                                                    IntValues(15) = .Kp(7) * 100
                                                    IntValues(16) = .Ki(7) * 100
                                                    ' From Kp(8) on, the slots go past 16, and only
                                                    ' model 3 fills them. Index 8 starts at slot 17.
                                                    IntValues(17) = .Kp(8) * 100
                                                    IntValues(18) = .Ki(8) * 100
                                                    IntValues(19) = .Kp(9) * 100
                                                    IntValues(20) = .Ki(9) * 100
                                                    IntValues(21) = .Kp(10) * 100
                                                    IntValues(22) = .Ki(10) * 100
                                                    IntValues(23) = .Kp(11) * 100
                                                    IntValues(24) = .Ki(11) * 100
                                                    IntValues(25) = .Kp(12) * 100
                                                    IntValues(26) = .Ki(12) * 100
                                                    IntValues(27) = .Kp(13) * 100
                                                    IntValues(28) = .Ki(13) * 100
                                                    IntValues(29) = .Kp(14) * 100
                                                    IntValues(30) = .Ki(14) * 100
                                                    IntValues(31) = .Kp(15) * 100
                                                    ' Ki(15) lands in slot 32, that is 2 × 15 + 2, the
                                                    ' last slot of the array.
                                                    IntValues(32) = .Ki(15) * 100
                                            End Select
                                        ' Sub1 to sub20 (hexadecimal) read slots 1 to 32 in order.
                                        ' Sub-indices B to 20 use the slot identifiers exactly as
                                        ' listed in the computing step.
                                        Case = "[2002sub1]"
                                            ' [2002sub1] reads slot 1. For models 1, 3 and 4, a
                                            ' value of 1.25 in Kp(0) prints 125.
                                            If strLine = "PDOMapping=0" Then
                                                myStreamWriter.WriteLine("ParameterValue=" & IntValues(1).ToString)
                                                Title = ""
                                            End If
                                        Case = "[2002sub2]"
                                            If strLine = "PDOMapping=0" Then
                                                myStreamWriter.WriteLine("ParameterValue=" & IntValues(2).ToString)
                                                Title = ""
                                            End If
                                        Case = "[2002sub3]"
                                            If strLine = "PDOMapping=0" Then
                                                myStreamWriter.WriteLine("ParameterValue=" & IntValues(3).ToString)
                                                Title = ""
                                            End If
                                        Case = "[2002sub4]"
                                            If strLine = "PDOMapping=0" Then
                                                myStreamWriter.WriteLine("ParameterValue=" & IntValues(4).ToString)
                                                Title = ""
                                            End If
                                        Case = "[2002sub5]"
                                            If strLine = "PDOMapping=0" Then
                                                myStreamWriter.WriteLine("ParameterValue=" & IntValues(5).ToString)
                                                Title = ""
                                            End If
                                        Case = "[2002sub6]"
                                            If strLine = "PDOMapping=0" Then
                                                myStreamWriter.WriteLine("ParameterValue=" & IntValues(6).ToString)
                                                Title = ""
                                            End If
                                        Case = "[2002sub7]"
                                            If strLine = "PDOMapping=0" Then
                                                myStreamWriter.WriteLine("ParameterValue=" & IntValues(7).ToString)
                                                Title = ""
                                            End If
                                        Case = "[2002sub8]"
                                            If strLine = "PDOMapping=0" Then
                                                myStreamWriter.WriteLine("ParameterValue=" & IntValues(8).ToString)
                                                Title = ""
                                            End If
                                        Case = "[2002sub9]"
                                            If strLine = "PDOMapping=0" Then
                                                myStreamWriter.WriteLine("ParameterValue=" & IntValues(9).ToString)
                                                Title = ""
                                            End If
                                        ' subA is hexadecimal 10, so it reads slot 10. From here
                                        ' on, each sub-index read as hexadecimal equals the slot
                                        ' number.
                                        Case = "[2002subA]"
                                            If strLine = "PDOMapping=0" Then
                                                myStreamWriter.WriteLine("ParameterValue=" & IntValues(10).ToString)
                                                Title = ""
                                            End If
                                        Case = "[2002subB]"
                                            If strLine = "PDOMapping=0" Then
                                                myStreamWriter.WriteLine("ParameterValue=" & IntValues(11).ToString)
                                                Title = ""
                                            End If
                                        Case = "[2002subC]"
                                            If strLine = "PDOMapping=0" Then
                                                myStreamWriter.WriteLine("ParameterValue=" & IntValues(12).ToString)
                                                Title = ""
                                            End If
                                        Case = "[2002subD]"
                                            If strLine = "PDOMapping=0" Then
                                                myStreamWriter.WriteLine("ParameterValue=" & IntValues(13).ToString)
                                                Title = ""
                                            End If
                                        Case = "[2002subE]"
                                            If strLine = "PDOMapping=0" Then
                                                myStreamWriter.WriteLine("ParameterValue=" & IntValues(14).ToString)
                                                Title = ""
                                            End If
                                        Case = "[2002subF]"
                                            If strLine = "PDOMapping=0" Then
                                                myStreamWriter.WriteLine("ParameterValue=" & IntValues(15).ToString)
                                                Title = ""
                                            End If
                                        ' sub10 is hexadecimal 16 and reads slot 16, which holds
                                        ' Ki(7) for models 1, 3 and 4.
                                        Case = "[2002sub10]"
                                            If strLine = "PDOMapping=0" Then
                                                myStreamWriter.WriteLine("ParameterValue=" & IntValues(16).ToString)
                                                Title = ""
                                            End If
                                        ' For models 1 and 4, this and every later [2002]
                                        ' sub-entry writes 0 from the zeroing step. For model 3 it
                                        ' writes Kp(8) times 100.
                                        Case = "[2002sub11]"
                                            If strLine = "PDOMapping=0" Then
                                                myStreamWriter.WriteLine("ParameterValue=" & IntValues(17).ToString)
                                                Title = ""
                                            End If
                                        Case = "[2002sub12]"
                                            If strLine = "PDOMapping=0" Then
                                                myStreamWriter.WriteLine("ParameterValue=" & IntValues(18).ToString)
                                                Title = ""
                                            End If
                                        Case = "[2002sub13]"
                                            If strLine = "PDOMapping=0" Then
                                                myStreamWriter.WriteLine("ParameterValue=" & IntValues(19).ToString)
                                                Title = ""
                                            End If
                                        Case = "[2002sub14]"
                                            If strLine = "PDOMapping=0" Then
                                                myStreamWriter.WriteLine("ParameterValue=" & IntValues(20).ToString)
                                                Title = ""
                                            End If
                                        Case = "[2002sub15]"
                                            If strLine = "PDOMapping=0" Then
                                                myStreamWriter.WriteLine("ParameterValue=" & IntValues(21).ToString)
                                                Title = ""
                                            End If
                                        Case = "[2002sub16]"
                                            If strLine = "PDOMapping=0" Then
                                                myStreamWriter.WriteLine("ParameterValue=" & IntValues(22).ToString)
                                                Title = ""
                                            End If
                                        Case = "[2002sub17]"
                                            If strLine = "PDOMapping=0" Then
                                                myStreamWriter.WriteLine("ParameterValue=" & IntValues(23).ToString)
                                                Title = ""
                                            End If
                                        Case = "[2002sub18]"
                                            If strLine = "PDOMapping=0" Then
                                                myStreamWriter.WriteLine("ParameterValue=" & IntValues(24).ToString)
                                                Title = ""
                                            End If
                                        Case = "[2002sub19]"
                                            If strLine = "PDOMapping=0" Then
                                                myStreamWriter.WriteLine("ParameterValue=" & IntValues(25).ToString)
                                                Title = ""
                                            End If
                                        Case = "[2002sub1A]"
                                            If strLine = "PDOMapping=0" Then
                                                myStreamWriter.WriteLine("ParameterValue=" & IntValues(26).ToString)
                                                Title = ""
                                            End If
                                        Case = "[2002sub1B]"
                                            If strLine = "PDOMapping=0" Then
                                                myStreamWriter.WriteLine("ParameterValue=" & IntValues(27).ToString)
                                                Title = ""
                                            End If
                                        Case = "[2002sub1C]"
                                            If strLine = "PDOMapping=0" Then
                                                myStreamWriter.WriteLine("ParameterValue=" & IntValues(28).ToString)
                                                Title = ""
                                            End If
                                        Case = "[2002sub1D]"
                                            If strLine = "PDOMapping=0" Then
                                                myStreamWriter.WriteLine("ParameterValue=" & IntValues(29).ToString)
                                                Title = ""
                                            End If
                                        Case = "[2002sub1E]"
                                            If strLine = "PDOMapping=0" Then
                                                myStreamWriter.WriteLine("ParameterValue=" & IntValues(30).ToString)
                                                Title = ""
                                            End If
                                        Case = "[2002sub1F]"
                                            If strLine = "PDOMapping=0" Then
                                                myStreamWriter.WriteLine("ParameterValue=" & IntValues(31).ToString)
                                                Title = ""
                                            End If
                                        ' sub20 is hexadecimal 32, the array's upper bound, so no
                                        ' [2002] sub-entry reads beyond IntValues.
                                        Case = "[2002sub20]"
                                            If strLine = "PDOMapping=0" Then
                                                myStreamWriter.WriteLine("ParameterValue=" & IntValues(32).ToString)
                                                Title = ""
                                            End If
                                        ' Current limits are scaled by 10, so 2.5 is written as
                                        ' 25. Only models 3, 4 and 5 set these. For models 1 and 2
                                        ' the sub-entries write whatever slots 1 and 2 hold from
                                        ' earlier.
                                        Case = "[2004]"
                                            ' For models 3 to 5, slots 1 and 2 no longer hold
                                            ' [2002] values after this header. The [2002]
                                            ' sub-entries have to come before [2004] appears.
                                            Title = ""
                                            Select Case HardwareID
                                                ' Models 1 and 2 are left out, so slots 1 and 2 keep
                                                ' what [2002] or an earlier parent put there.
                                                Case = 3, 4, 5
                                                    ' Any fraction left after multiplying by 10 is
                                                    ' rounded by the conversion to Integer.
                                                    IntValues(1) = .AmpLimit(0) * 10
                                                    IntValues(2) = .AmpLimit(1) * 10
                                            End Select
                                        ' Sub1 and sub2 take slots 1 and 2, the two limits set by
                                        ' [2004].
                                        Case = "[2004sub1]"
                                            ' Sub1 prints the slot 1 limit, for example 25 for
                                            ' 2.5.
                                            If strLine = "PDOMapping=0" Then
                                                myStreamWriter.WriteLine("ParameterValue=" & IntValues(1).ToString)
                                                Title = ""
                                            End If
                                        Case = "[2004sub2]"
                                            If strLine = "PDOMapping=0" Then
                                                myStreamWriter.WriteLine("ParameterValue=" & IntValues(2).ToString)
                                                Title = ""
                                            End If
                                        ' The frequency from numFreq is written unscaled.
                                        Case = "[3000]"
                                            ' [3000] is a single section, handled entirely on its
                                            ' "PDOMapping=0" line with no IntValues step.
                                            If strLine = "PDOMapping=0" Then
                                                myStreamWriter.WriteLine("ParameterValue=" & .numFreq.Value.ToString)
                                                Title = ""
                                            End If
                                        ' The save-configuration choice is written as 1 when
                                        ' checked and 0 otherwise.
                                        Case = "[6423]"
                                            If strLine = "PDOMapping=0" Then
                                                ' The checkbox state is read when the [6423]
                                                ' "PDOMapping=0" line is reached, not earlier.
                                                If .cbSaveConfig.Checked Then
                                                    myStreamWriter.WriteLine("ParameterValue=1")
                                                Else
                                                    myStreamWriter.WriteLine("ParameterValue=0")
                                                End If
                                                ' Title is cleared after either branch, so [6423]
                                                ' gets exactly one ParameterValue line.
                                                Title = ""
                                            End If
                                        ' [6426] takes the Delta values one per sub-entry. Model 1
                                        ' has eight values and its remaining slots are set to 0.
                                        ' Model 2 has sixteen, with indices past 10 using the
                                        ' identifiers as they stand. Models 3 to 5 assign nothing,
                                        ' so these sub-entries write what IntValues already holds.
                                        Case = "[6426]"
                                            ' For models 1 and 2, all sixteen slots read by the
                                            ' [6426] sub-entries are replaced, so no [2002] value
                                            ' leaks into them.
                                            Title = ""
                                            Select Case HardwareID
                                                Case = 1
                                                    ' Delta(n) goes to slot n+1, so Delta(0) is written
                                                    ' under [6426sub1] and Delta(7) under [6426sub8].
                                                    IntValues(1) = Delta(0)
                                                    IntValues(2) = Delta(1)
                                                    IntValues(3) = Delta(2)
                                                    IntValues(4) = Delta(3)
                                                    IntValues(5) = Delta(4)
                                                    IntValues(6) = Delta(5)
                                                    IntValues(7) = Delta(6)
                                                    IntValues(8) = Delta(7)
                                                    ' Slots 9 to 16 are cleared so that model 1's sub9
                                                    ' to sub10 write 0, not values left by an earlier
                                                    ' parent such as [2002].
                                                    IntValues(9) = 0
                                                    IntValues(10) = 0
                                                    IntValues(11) = 0
                                                    IntValues(12) = 0
                                                    IntValues(13) = 0
                                                    IntValues(14) = 0
                                                    IntValues(15) = 0
                                                    IntValues(16) = 0
                                                Case = 2
                                                    ' Model 2 fills all sixteen slots, from Delta(0) to
                                                    ' Delta(15), with the same n+1 offset.
                                                    IntValues(1) = Delta(0)
                                                    IntValues(2) = Delta(1)
                                                    IntValues(3) = Delta(2)
                                                    IntValues(4) = Delta(3)
                                                    IntValues(5) = Delta(4)
                                                    IntValues(6) = Delta(5)
                                                    IntValues(7) = Delta(6)
                                                    IntValues(8) = Delta(7)
                                                    IntValues(9) = Delta(8)
                                                    IntValues(10) = Delta(9)
                                                    IntValues(11) = Delta(10)
                                                    IntValues(12) = Delta(11)
                                                    IntValues(13) = Delta(12)
                                                    IntValues(14) = Delta(13)
                                                    IntValues(15) = Delta(14)
                                                    ' Delta(15) lands in slot 16, which [6426sub10]
                                                    ' reads.
                                                    IntValues(16) = Delta(15)
                                            End Select
                                        ' Sub1 to sub10 (hexadecimal) read the sixteen Delta slots
                                        ' in the order they were filled above.
                                        Case = "[6426sub1]"
                                            ' Sub1 reads slot 1, so under model 1 a Delta(0) of 7
                                            ' prints "ParameterValue=7".
                                            If strLine = "PDOMapping=0" Then
                                                myStreamWriter.WriteLine("ParameterValue=" & IntValues(1).ToString)
                                                Title = ""
                                            End If
                                        Case = "[6426sub2]"
                                            If strLine = "PDOMapping=0" Then
                                                myStreamWriter.WriteLine("ParameterValue=" & IntValues(2).ToString)
                                                Title = ""
                                            End If
                                        Case = "[6426sub3]"
                                            If strLine = "PDOMapping=0" Then
                                                myStreamWriter.WriteLine("ParameterValue=" & IntValues(3).ToString)
                                                Title = ""
                                            End If
                                        Case = "[6426sub4]"
                                            If strLine = "PDOMapping=0" Then
                                                myStreamWriter.WriteLine("ParameterValue=" & IntValues(4).ToString)
                                                Title = ""
                                            End If
                                        Case = "[6426sub5]"
                                            If strLine = "PDOMapping=0" Then
                                                myStreamWriter.WriteLine("ParameterValue=" & IntValues(5).ToString)
                                                Title = ""
                                            End If
                                        Case = "[6426sub6]"
                                            If strLine = "PDOMapping=0" Then
                                                myStreamWriter.WriteLine("ParameterValue=" & IntValues(6).ToString)
                                                Title = ""
                                            End If
                                        Case = "[6426sub7]"
                                            If strLine = "PDOMapping=0" Then
                                                myStreamWriter.WriteLine("ParameterValue=" & IntValues(7).ToString)
                                                Title = ""
                                            End If
                                        Case = "[6426sub8]"
                                            If strLine = "PDOMapping=0" Then
                                                myStreamWriter.WriteLine("ParameterValue=" & IntValues(8).ToString)
                                                Title = ""
                                            End If
                                        ' For model 1, sub9 and later write 0. For model 2 they
                                        ' write Delta(8) onward.
                                        Case = "[6426sub9]"
                                            If strLine = "PDOMapping=0" Then
                                                myStreamWriter.WriteLine("ParameterValue=" & IntValues(9).ToString)
                                                Title = ""
                                            End If
                                        ' subA is hexadecimal 10 and reads slot 10, the same
                                        ' numbering that [2002] uses.
                                        Case = "[6426subA]"
                                            If strLine = "PDOMapping=0" Then
                                                myStreamWriter.WriteLine("ParameterValue=" & IntValues(10).ToString)
                                                Title = ""
                                            End If
                                        Case = "[6426subB]"
                                            If strLine = "PDOMapping=0" Then
                                                myStreamWriter.WriteLine("ParameterValue=" & IntValues(11).ToString)
                                                Title = ""
                                            End If
                                        Case = "[6426subC]"
                                            If strLine = "PDOMapping=0" Then
                                                myStreamWriter.WriteLine("ParameterValue=" & IntValues(12).ToString)
                                                Title = ""
                                            End If
                                        Case = "[6426subD]"
                                            If strLine = "PDOMapping=0" Then
                                                myStreamWriter.WriteLine("ParameterValue=" & IntValues(13).ToString)
                                                Title = ""
                                            End If
                                        Case = "[6426subE]"
                                            If strLine = "PDOMapping=0" Then
                                                myStreamWriter.WriteLine("ParameterValue=" & IntValues(14).ToString)
                                                Title = ""
                                            End If
                                        Case = "[6426subF]"
                                            If strLine = "PDOMapping=0" Then
                                                myStreamWriter.WriteLine("ParameterValue=" & IntValues(15).ToString)
                                                Title = ""
                                            End If
                                        ' sub10 is hexadecimal 16. It is the last [6426] entry and
                                        ' reads slot 16.
                                        Case = "[6426sub10]"
                                            If strLine = "PDOMapping=0" Then
                                                myStreamWriter.WriteLine("ParameterValue=" & IntValues(16).ToString)
                                                Title = ""
                                            End If
                                    End Select
                                Next
                                ' Closing flushes the buffered output. Without it the end of the
                                ' DCF may never reach the file.
                                myStreamWriter.Close()
                            End If
                        End If
                    End If
                End If
            End If
        End With
    End Sub
#End Region
End Module
