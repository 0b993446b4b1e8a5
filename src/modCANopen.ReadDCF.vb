Partial Module modCANopen
    ''' <summary>
    ''' Loads a device configuration file in two passes over the same lines. The first pass finds
    ''' the OrderCode line and sets HardwareID. The form setup calls then run for that ID. The
    ''' second pass copies ParameterValue entries into CANopen_Records, choosing the target from the
    ''' section header seen most recently. An empty FilePath skips both passes: the form calls still
    ''' run with whatever HardwareID held before, and no parameter is loaded. Nothing here catches
    ''' exceptions. A missing file, a malformed OrderCode line or a value that does not convert ends
    ''' the call with that exception, and records written before that point keep their new values.
    ''' </summary>
    Public Sub ReadDCF(ByVal FilePath As String)
        ' IsDBR becomes True only when a listed order code is found, and it gates the whole second
        ' pass.
        Dim IsDBR = False

        ' Every SubIndex array is replaced before the file is read. All sub-index values therefore
        ' start at zero, and any entry the file does not contain reads as zero after the load. The
        ' Index strings are not reset here; they keep their previous text unless the file sets
        ' them. VB array sizes are upper bounds, so New Integer(5) {} has six slots, 0 to 5, which
        ' is what the sub-index 5 writes below need.
        CANopen_Records(I1015).SubIndex = New Integer(1) {}
        ' The [1017] section stores its single value at SubIndex(0), the same slot the [1015]
        ' section uses, so this small array is enough for it.
        CANopen_Records(I1017).SubIndex = New Integer(1) {}
        ' The 1400 to 1404 records are written only at SubIndex(5) further down, so their
        ' positions 0 to 4 read as zero after every load, whatever the file holds.
        CANopen_Records(I1400).SubIndex = New Integer(5) {}
        CANopen_Records(I1401).SubIndex = New Integer(5) {}
        CANopen_Records(I1402).SubIndex = New Integer(5) {}
        CANopen_Records(I1403).SubIndex = New Integer(5) {}
        CANopen_Records(I1404).SubIndex = New Integer(5) {}
        ' Replacing each array here is what clears values from a previous load. For example, if an
        ' earlier call loaded a file under hardware ID 3 and this call loads one under ID 1, the
        ' earlier 180A and 180B values are gone, because the ID 1 branch never writes those
        ' records.
        CANopen_Records(I1800).SubIndex = New Integer(5) {}
        CANopen_Records(I1801).SubIndex = New Integer(5) {}
        CANopen_Records(I1802).SubIndex = New Integer(5) {}
        CANopen_Records(I1803).SubIndex = New Integer(5) {}
        CANopen_Records(I1804).SubIndex = New Integer(5) {}
        CANopen_Records(I1805).SubIndex = New Integer(5) {}
        CANopen_Records(I1806).SubIndex = New Integer(5) {}
        CANopen_Records(I1807).SubIndex = New Integer(5) {}
        CANopen_Records(I1808).SubIndex = New Integer(5) {}
        CANopen_Records(I1809).SubIndex = New Integer(5) {}
        CANopen_Records(I180A).SubIndex = New Integer(5) {}
        CANopen_Records(I180B).SubIndex = New Integer(5) {}
        ' The 2000 sub entries sub1 to sub5 go one to one into positions 1 to 5, so position 0 of
        ' this record is never written and stays zero.
        CANopen_Records(I2000).SubIndex = New Integer(5) {}
        ' Record 20 takes 2001sub1 to 2001sub8, so its upper bound of 8 cannot shrink.
        CANopen_Records(I2001).SubIndex = New Integer(8) {}
        ' An upper bound of 32 covers the 2002 entries sub1 to sub20. These are hexadecimal, so
        ' sub20 is stored at position 32.
        CANopen_Records(I2002).SubIndex = New Integer(32) {}
        ' No header handled in the second pass selects 2003, so this record comes out of every
        ' call with all three slots at zero and its Index text as it was before.
        CANopen_Records(I2003).SubIndex = New Integer(2) {}
        ' [2004sub1] and [2004sub2] fill positions 1 and 2, the top of this three-slot array, and
        ' position 0 stays zero.
        CANopen_Records(I2004).SubIndex = New Integer(2) {}
        ' As with 2003, no case below writes 2005, so its slots are zero after the load.
        CANopen_Records(I2005).SubIndex = New Integer(2) {}
        ' Records sized with upper bound 1 only ever have SubIndex(0) written in this method.
        CANopen_Records(I3000).SubIndex = New Integer(1) {}
        ' 3001 has no header case below either, so its three slots are left at zero.
        CANopen_Records(I3001).SubIndex = New Integer(2) {}
        CANopen_Records(I6423).SubIndex = New Integer(1) {}
        ' The highest position written for 6426 below is SubIndex(16), so the upper bound must
        ' stay at or above 16.
        CANopen_Records(I6426).SubIndex = New Integer(16) {}

        '*************************************************************************************
        ' Read the Device Configuration File (DCF) and load the values
        '*************************************************************************************
        If FilePath <> "" Then
            ' Each element is one line of the file with its line break removed, so the StartsWith
            ' test and the whole-line header comparisons below never see a trailing newline.
            Dim lines() As String
            ' ReadAllLines throws if the file is missing or unreadable, before HardwareID or the
            ' forms are touched.
            lines = System.IO.File.ReadAllLines(FilePath)

            ' For an empty file ReadAllLines yields an array with no elements, so the loop does
            ' not run, IsDBR stays False and the second pass loads nothing.
            If Not lines Is Nothing Then
                ' No Exit For follows a match, so every line of the file is scanned in this pass,
                ' even after an accepted code has been found.
                For Each l1 In lines
                    ' If the file holds more than one listed OrderCode line, the last one sets
                    ' HardwareID. IsDBR stays True once any of them has matched.
                    If l1.StartsWith("OrderCode") Then
                        ' Only the text between the first and second "=" is compared. A line with
                        ' no "=" makes s1(1) throw IndexOutOfRangeException.
                        Dim s1 = l1.Split("=")
                        ' StartsWith checks only the first characters of the line and is
                        ' case-sensitive. An indented OrderCode line or one spelled in lower case
                        ' is therefore not examined. A longer key that begins with the same
                        ' letters, such as "OrderCodeX=", is examined.
                        Dim s2 As String
                        ' For "OrderCode=DP-34044-3-200", Split gives the two elements "OrderCode"
                        ' and "DP-34044-3-200", so s2 is the second element and matches the third
                        ' case below. For a line with two "=" signs, such as "OrderCode=A=B", s2
                        ' is "A" and the rest is dropped.
                        s2 = s1(1)
                        ' The order code must equal one of these strings exactly, with no
                        ' surrounding spaces. Any other code leaves HardwareID at its previous
                        ' value and IsDBR False, so the second pass loads nothing.
                        Select Case s2
                            ' The five accepted codes differ only in the third hyphen-separated
                            ' group. That digit is the HardwareID each case assigns, so the first
                            ' code gives 1 and the fifth gives 5.
                            Case "DP-34044-1-200"
                                HardwareID = 1
                                ' Each case assigns HardwareID and IsDBR together. Whenever IsDBR
                                ' is True after this loop, HardwareID therefore holds a value from
                                ' 1 to 5 taken from this file.
                                IsDBR = True
                            Case "DP-34044-2-200"
                                HardwareID = 2
                                IsDBR = True
                            Case "DP-34044-3-200"
                                HardwareID = 3
                                IsDBR = True
                            Case "DP-34044-4-200"
                                HardwareID = 4
                                IsDBR = True
                            Case "DP-34044-5-200"
                                HardwareID = 5
                                IsDBR = True
                        End Select
                    End If
                Next l1
            End If
        End If

        ' Both calls get HardwareID after the order code is read but before any parameter is
        ' copied. At this point CANopen_Records hold only the zeroed SubIndex arrays and whatever
        ' Index text they had before.
        Form1.SwitchBlockHardwareType()
        ' HardwareID also chooses the 1800 branch in the second pass. The forms are therefore set
        ' up for the same ID that decides whether 1800 to 1803 or 180A and 180B are loaded below.
        Form1.SetupHardwareByID(HardwareID)

        '*************************************************************************************
        ' Read the Device Configuration File (DCF) and load the values
        '*************************************************************************************
        If FilePath <> "" Then
            ' This array is declared anew inside this block and is separate from the one the first
            ' pass read.
            Dim lines() As String
            ' The file is read again, so this pass sees its contents at the time of this read.
            lines = System.IO.File.ReadAllLines(FilePath)

            ' An empty file again gives no elements, so the loop body below never runs and every
            ' record keeps the zeros set at the start.
            If Not lines Is Nothing Then

                ' Index holds the header of the section being read. It starts empty, so key lines
                ' before the first listed header match no case below.
                Dim Index As String = ""

                ' Each line goes through three Select blocks in turn. The header match updates
                ' Index, and then the 1800 block and the general block both test the Index just
                ' set. A header line is therefore also checked by the later blocks in the same
                ' iteration, which is how [2001], [2002] and [2004] get their Index text from the
                ' header line alone.
                For Each l1 In lines
                    ' Without a recognised order code this exits on the first line, leaving the
                    ' zeroed arrays from the start of the method.
                    If Not IsDBR Then
                        ' IsDBR is not changed anywhere in this pass. The decision is therefore
                        ' made on the first line, and the loop either handles every line or none.
                        Exit For
                    End If

                    '---->
                    Select Case l1

                        ' Header lines must equal these strings exactly, including the case of hex
                        ' letters, e.g. "[180Asub5]". A line that is not one of these headers
                        ' leaves Index unchanged, so key lines after it are read against the last
                        ' listed header. If a section appears twice, the later value overwrites
                        ' the earlier one.
                        Case "[1015]"
                            ' Index keeps the brackets and any sub suffix. The later cases compare
                            ' against this full text, and Substring(1, 4) reduces it to the
                            ' four-character index where an Index field is written.
                            Index = "[1015]"
                        Case "[1017]"
                            Index = "[1017]"

                        ' Only the sub5 section of each index from 1400 to 1404 is recognised. For
                        ' example, in a file with [1400sub5] followed by [1400sub6], value lines
                        ' in the sub6 section are still read against [1400sub5], and the last one
                        ' written is kept.
                        Case "[1400sub5]"
                            Index = "[1400sub5]"
                        Case "[1401sub5]"
                            Index = "[1401sub5]"
                        Case "[1402sub5]"
                            Index = "[1402sub5]"
                        Case "[1403sub5]"
                            Index = "[1403sub5]"
                        Case "[1404sub5]"
                            Index = "[1404sub5]"
                        ' These headers are shared by both branches of the HardwareID test below.
                        ' This block records only which section is current, whatever the ID is.
                        Case "[1800sub5]"
                            Index = "[1800sub5]"
                        Case "[1801sub5]"
                            Index = "[1801sub5]"
                        Case "[1802sub5]"
                            Index = "[1802sub5]"
                        Case "[1803sub5]"
                            Index = "[1803sub5]"
                        Case "[1804sub5]"
                            Index = "[1804sub5]"
                        Case "[1805sub5]"
                            Index = "[1805sub5]"
                        Case "[1806sub5]"
                            Index = "[1806sub5]"
                        Case "[1807sub5]"
                            Index = "[1807sub5]"
                        Case "[1808sub5]"
                            Index = "[1808sub5]"
                        Case "[1809sub5]"
                            Index = "[1809sub5]"
                        Case "[180Asub5]"
                            Index = "[180Asub5]"
                        Case "[180Bsub5]"
                            Index = "[180Bsub5]"

                        ' [2000] is listed so that a [2000] header starts a new section. Value
                        ' lines directly under it then reach the empty [2000] case and change
                        ' nothing, instead of being read against the section before it.
                        Case "[2000]"
                            Index = "[2000]"
                        Case "[2000sub1]"
                            Index = "[2000sub1]"
                        Case "[2000sub2]"
                            Index = "[2000sub2]"
                        Case "[2000sub3]"
                            Index = "[2000sub3]"
                        Case "[2000sub4]"
                            Index = "[2000sub4]"
                        Case "[2000sub5]"
                            Index = "[2000sub5]"

                        ' [2001] is matched here and again, in the same iteration, by the general
                        ' block, which copies "2001" into the record's Index.
                        Case "[2001]"
                            Index = "[2001]"
                        Case "[2001sub1]"
                            Index = "[2001sub1]"
                        Case "[2001sub2]"
                            Index = "[2001sub2]"
                        Case "[2001sub3]"
                            Index = "[2001sub3]"
                        Case "[2001sub4]"
                            Index = "[2001sub4]"
                        Case "[2001sub5]"
                            Index = "[2001sub5]"
                        Case "[2001sub6]"
                            Index = "[2001sub6]"
                        Case "[2001sub7]"
                            Index = "[2001sub7]"
                        Case "[2001sub8]"
                            Index = "[2001sub8]"

                        ' The 2002 sub headers are hexadecimal without leading zeros, such as
                        ' sub9, subA and sub10, and each must have that exact spelling.
                        ' "[2002sub0A]" or "[2002suba]" is not recognised and leaves Index
                        ' unchanged.
                        Case "[2002]"
                            Index = "[2002]"
                        Case "[2002sub1]"
                            Index = "[2002sub1]"
                        Case "[2002sub2]"
                            Index = "[2002sub2]"
                        Case "[2002sub3]"
                            Index = "[2002sub3]"
                        Case "[2002sub4]"
                            Index = "[2002sub4]"
                        Case "[2002sub5]"
                            Index = "[2002sub5]"
                        Case "[2002sub6]"
                            Index = "[2002sub6]"
                        Case "[2002sub7]"
                            Index = "[2002sub7]"
                        Case "[2002sub8]"
                            Index = "[2002sub8]"
                        Case "[2002sub9]"
                            Index = "[2002sub9]"
                        Case "[2002subA]"
                            Index = "[2002subA]"
                        Case "[2002subB]"
                            Index = "[2002subB]"
                        Case "[2002subC]"
                            Index = "[2002subC]"
                        Case "[2002subD]"
                            Index = "[2002subD]"
                        Case "[2002subE]"
                            Index = "[2002subE]"
                        Case "[2002subF]"
                            Index = "[2002subF]"
                        Case "[2002sub10]"
                            Index = "[2002sub10]"
                        Case "[2002sub11]"
                            Index = "[2002sub11]"
                        Case "[2002sub12]"
                            Index = "[2002sub12]"
                        Case "[2002sub13]"
                            Index = "[2002sub13]"
                        Case "[2002sub14]"
                            Index = "[2002sub14]"
                        Case "[2002sub15]"
                            Index = "[2002sub15]"
                        Case "[2002sub16]"
                            Index = "[2002sub16]"
                        Case "[2002sub17]"
                            Index = "[2002sub17]"
                        Case "[2002sub18]"
                            Index = "[2002sub18]"
                        Case "[2002sub19]"
                            Index = "[2002sub19]"
                        Case "[2002sub1A]"
                            Index = "[2002sub1A]"
                        Case "[2002sub1B]"
                            Index = "[2002sub1B]"
                        Case "[2002sub1C]"
                            Index = "[2002sub1C]"
                        Case "[2002sub1D]"
                            Index = "[2002sub1D]"
                        Case "[2002sub1E]"
                            Index = "[2002sub1E]"
                        Case "[2002sub1F]"
                            Index = "[2002sub1F]"
                        Case "[2002sub20]"
                            Index = "[2002sub20]"

                        ' There are no headers for 2003, 2005 or 3001. A section for any of these
                        ' keeps Index at the last listed header, and its value lines are read
                        ' against that header.
                        Case "[2004]"

                            Index = "[2004]"
                        Case "[2004sub1]"
                            Index = "[2004sub1]"
                        Case "[2004sub2]"
                            Index = "[2004sub2]"

                        ' [3000] and [6423] have no sub headers, so their single value comes from
                        ' a ParameterValue line directly under the header.
                        Case "[3000]"
                            Index = "[3000]"
                        Case "[6423]"
                            Index = "[6423]"
                        Case "[6426]"
                            Index = "[6426]"

                        ' The 6426 sub headers use the same hexadecimal spelling as those for
                        ' 2002, and they stop at sub10.
                        Case "[6426sub1]"
                            Index = "[6426sub1]"
                        Case "[6426sub2]"
                            Index = "[6426sub2]"
                        Case "[6426sub3]"
                            Index = "[6426sub3]"
                        Case "[6426sub4]"
                            Index = "[6426sub4]"
                        Case "[6426sub5]"
                            Index = "[6426sub5]"
                        Case "[6426sub6]"
                            Index = "[6426sub6]"
                        Case "[6426sub7]"
                            Index = "[6426sub7]"
                        Case "[6426sub8]"
                            Index = "[6426sub8]"
                        Case "[6426sub9]"
                            Index = "[6426sub9]"
                        Case "[6426subA]"
                            Index = "[6426subA]"
                        Case "[6426subB]"
                            Index = "[6426subB]"
                        Case "[6426subC]"
                            Index = "[6426subC]"
                        Case "[6426subD]"
                            Index = "[6426subD]"
                        Case "[6426subE]"
                            Index = "[6426subE]"
                        Case "[6426subF]"
                            Index = "[6426subF]"
                        Case "[6426sub10]"
                            Index = "[6426sub10]"
                    End Select


                    '--->
                    'sub5 Device name - DRV-MC-360
                    'sub5 HW_ID 1 to 5
                    'sub5 FW version
                    'sub5 serial number

                    If HardwareID = &H1 OrElse HardwareID = &H2 Then


                        ' Hardware IDs 1 and 2 load sub-index 5 of 1800 to 1809 into records 7 to
                        ' 10 and I1804 to I1809. Other IDs load 1804 to 180B instead. So 1800 to
                        ' 1803 are read only for IDs 1 and 2, and 180A and 180B only for the
                        ' others. An entry the active branch does not handle keeps the zero set at
                        ' the start. 1804 to 1809 are stored the same way in both branches.
                        Select Case Index
                            ' This block and the general one below are both evaluated for every
                            ' line, but no section appears in both. Each value line is therefore
                            ' stored at most once.
                            Case "[1800sub5]"
                                ' Contains matches the key anywhere in the line and is
                                ' case-sensitive. A line written "parametervalue=..." is skipped,
                                ' and so is the header line itself, because it lacks the key.
                                If l1.Contains("ParameterValue") Then
                                    ' For "ParameterValue=1536", L is 19 and Substring(15, 4)
                                    ' yields "1536", which CInt turns into 1536. For
                                    ' "ParameterValue = 1536", position 15 holds "=", so CInt
                                    ' receives "= 1536" and throws.
                                    Dim L = l1.Length
                                    ' Every value line in this method is parsed this way: the text
                                    ' from position 15 to the end of the line is converted with
                                    ' CInt. The key and whatever separates it from the value must
                                    ' therefore take up exactly the first 15 characters.
                                    ' Contains finds the key anywhere in the line, so it does not
                                    ' check that layout. A line shorter than 15 characters
                                    ' makes Substring throw ArgumentOutOfRangeException. Text that
                                    ' is not a number throws InvalidCastException. Fractional text
                                    ' is rounded to a whole number, with halves going to the even
                                    ' value.
                                    CANopen_Records(I1800).SubIndex(5) = CInt(l1.Substring(15, L - 15))
                                End If

                            ' Each case below repeats the same parse and differs only in the
                            ' record and position it writes. A change to the value layout must
                            ' therefore be made in every case of this method.
                            Case "[1801sub5]"
                                If l1.Contains("ParameterValue") Then
                                    Dim L = l1.Length
                                    CANopen_Records(I1801).SubIndex(5) = CInt(l1.Substring(15, L - 15))
                                End If

                            Case "[1802sub5]"
                                If l1.Contains("ParameterValue") Then
                                    Dim L = l1.Length
                                    CANopen_Records(I1802).SubIndex(5) = CInt(l1.Substring(15, L - 15))
                                End If

                            Case "[1803sub5]"
                                If l1.Contains("ParameterValue") Then
                                    Dim L = l1.Length
                                    CANopen_Records(I1803).SubIndex(5) = CInt(l1.Substring(15, L - 15))
                                End If

                            ' 1804 to 1809 appear in both branches with identical bodies, so a
                            ' change to one copy needs the same change in the other to keep all
                            ' hardware IDs loading these records alike.
                            Case "[1804sub5]"
                                If l1.Contains("ParameterValue") Then
                                    Dim L = l1.Length
                                    CANopen_Records(I1804).SubIndex(5) = CInt(l1.Substring(15, L - 15))
                                End If

                            Case "[1805sub5]"
                                If l1.Contains("ParameterValue") Then
                                    Dim L = l1.Length
                                    CANopen_Records(I1805).SubIndex(5) = CInt(l1.Substring(15, L - 15))
                                End If

                            Case "[1806sub5]"
                                If l1.Contains("ParameterValue") Then
                                    Dim L = l1.Length
                                    CANopen_Records(I1806).SubIndex(5) = CInt(l1.Substring(15, L - 15))
                                End If

                            Case "[1807sub5]"
                                If l1.Contains("ParameterValue") Then
                                    Dim L = l1.Length
                                    CANopen_Records(I1807).SubIndex(5) = CInt(l1.Substring(15, L - 15))
                                End If

                            Case "[1808sub5]"
                                If l1.Contains("ParameterValue") Then
                                    Dim L = l1.Length
                                    CANopen_Records(I1808).SubIndex(5) = CInt(l1.Substring(15, L - 15))
                                End If

                            Case "[1809sub5]"
                                If l1.Contains("ParameterValue") Then
                                    Dim L = l1.Length
                                    CANopen_Records(I1809).SubIndex(5) = CInt(l1.Substring(15, L - 15))
                                End If

                        End Select
                    Else

                        ' Whenever IsDBR is True, the first pass has left HardwareID at a value
                        ' from 1 to 5, so this branch runs for IDs 3, 4 and 5.
                        Select Case Index
                            Case "[1804sub5]"
                                If l1.Contains("ParameterValue") Then
                                    Dim L = l1.Length
                                    CANopen_Records(I1804).SubIndex(5) = CInt(l1.Substring(15, L - 15))
                                End If

                            Case "[1805sub5]"
                                If l1.Contains("ParameterValue") Then
                                    Dim L = l1.Length
                                    CANopen_Records(I1805).SubIndex(5) = CInt(l1.Substring(15, L - 15))
                                End If

                            Case "[1806sub5]"
                                If l1.Contains("ParameterValue") Then
                                    Dim L = l1.Length
                                    CANopen_Records(I1806).SubIndex(5) = CInt(l1.Substring(15, L - 15))
                                End If

                            Case "[1807sub5]"
                                If l1.Contains("ParameterValue") Then
                                    Dim L = l1.Length
                                    CANopen_Records(I1807).SubIndex(5) = CInt(l1.Substring(15, L - 15))
                                End If

                            Case "[1808sub5]"
                                If l1.Contains("ParameterValue") Then
                                    Dim L = l1.Length
                                    CANopen_Records(I1808).SubIndex(5) = CInt(l1.Substring(15, L - 15))
                                End If

                            Case "[1809sub5]"
                                If l1.Contains("ParameterValue") Then
                                    Dim L = l1.Length
                                    CANopen_Records(I1809).SubIndex(5) = CInt(l1.Substring(15, L - 15))
                                End If

                            ' For example, under ID 3 a value of 640 in the [180Asub5] section
                            ' ends up in SubIndex(5) of record 180A. Under ID 1 the same section
                            ' is still tracked in Index, but its value lines match no case and
                            ' nothing is stored.
                            Case "[180Asub5]"
                                If l1.Contains("ParameterValue") Then
                                    Dim L = l1.Length
                                    CANopen_Records(I180A).SubIndex(5) = CInt(l1.Substring(15, L - 15))
                                End If

                            Case "[180Bsub5]"
                                If l1.Contains("ParameterValue") Then
                                    Dim L = l1.Length
                                    CANopen_Records(I180B).SubIndex(5) = CInt(l1.Substring(15, L - 15))
                                End If

                                'network settings
                        End Select
                    End If

                    '*************************************************************
                    ' Network settings
                    '*************************************************************

                    Select Case Index

                        'common
                        Case "[1015]"
                            ' The Index text is written before CInt runs. A value that fails to
                            ' convert therefore leaves the record's Index updated while its
                            ' SubIndex(0) is still zero when the exception leaves the method.
                            If l1.Contains("ParameterValue") Then
                                Dim L = l1.Length
                                ' Substring(1, 4) drops the opening bracket and keeps four
                                ' characters, e.g. "[1015]" gives "1015". This relies on each
                                ' header starting with "[" followed by a four-character index.
                                CANopen_Records(I1015).Index = Index.Substring(1, 4)
                                ' A [1015] section with two value lines keeps the second one,
                                ' because each line overwrites SubIndex(0).
                                CANopen_Records(I1015).SubIndex(0) = CInt(l1.Substring(15, L - 15))
                            End If

                        Case "[1017]"
                            If l1.Contains("ParameterValue") Then
                                Dim L = l1.Length
                                CANopen_Records(I1017).Index = Index.Substring(1, 4)
                                CANopen_Records(I1017).SubIndex(0) = CInt(l1.Substring(15, L - 15))
                            End If

                        ' Entries 1400 to 1404 are loaded for every hardware ID, into records 2 to
                        ' 6, at sub-index 5 only.
                        Case "[1400sub5]"
                            ' Unlike 1015 and 1017, the cases for 1400 to 1404 never write Index,
                            ' so those records keep whatever Index text they had before the call.
                            If l1.Contains("ParameterValue") Then
                                Dim L = l1.Length
                                CANopen_Records(I1400).SubIndex(5) = CInt(l1.Substring(15, L - 15))
                            End If
                        Case "[1401sub5]"
                            If l1.Contains("ParameterValue") Then
                                Dim L = l1.Length
                                CANopen_Records(I1401).SubIndex(5) = CInt(l1.Substring(15, L - 15))
                            End If
                        Case "[1402sub5]"
                            If l1.Contains("ParameterValue") Then
                                Dim L = l1.Length
                                CANopen_Records(I1402).SubIndex(5) = CInt(l1.Substring(15, L - 15))
                            End If
                        Case "[1403sub5]"
                            If l1.Contains("ParameterValue") Then
                                Dim L = l1.Length
                                CANopen_Records(I1403).SubIndex(5) = CInt(l1.Substring(15, L - 15))
                            End If
                        Case "[1404sub5]"
                            If l1.Contains("ParameterValue") Then
                                Dim L = l1.Length
                                CANopen_Records(I1404).SubIndex(5) = CInt(l1.Substring(15, L - 15))
                            End If


                        Case "[2000]"

                        ' The [2000] header sets no Index text. Each 2000 sub entry writes "2000"
                        ' as its value is read, so the record gets its Index only when at least
                        ' one sub-entry value is present.
                        Case "[2000sub1]"
                            If l1.Contains("ParameterValue") Then
                                Dim L = l1.Length
                                ' Val is converted before either field is written. A failed
                                ' conversion therefore leaves both Index and the sub-index
                                ' untouched, unlike the 1015 case, where Index is set first.
                                Dim Val = CInt(l1.Substring(15, L - 15))
                                ' Index is written again for every 2000 sub value, and each
                                ' assignment stores the same text, so the number of sub lines
                                ' present does not change the result.
                                CANopen_Records(I2000).Index = "2000"
                                CANopen_Records(I2000).SubIndex(1) = Val
                            End If
                        Case "[2000sub2]"
                            If l1.Contains("ParameterValue") Then
                                Dim L = l1.Length
                                Dim Val = CInt(l1.Substring(15, L - 15))
                                CANopen_Records(I2000).Index = "2000"
                                CANopen_Records(I2000).SubIndex(2) = Val
                            End If
                        Case "[2000sub3]"
                            If l1.Contains("ParameterValue") Then
                                Dim L = l1.Length
                                Dim Val = CInt(l1.Substring(15, L - 15))
                                CANopen_Records(I2000).Index = "2000"
                                CANopen_Records(I2000).SubIndex(3) = Val
                            End If
                        Case "[2000sub4]"
                            If l1.Contains("ParameterValue") Then
                                Dim L = l1.Length
                                Dim Val = CInt(l1.Substring(15, L - 15))
                                CANopen_Records(I2000).Index = "2000"
                                CANopen_Records(I2000).SubIndex(4) = Val
                            End If
                        Case "[2000sub5]"
                            If l1.Contains("ParameterValue") Then
                                Dim L = l1.Length
                                Dim Val = CInt(l1.Substring(15, L - 15))
                                CANopen_Records(I2000).Index = "2000"
                                CANopen_Records(I2000).SubIndex(5) = Val
                            End If


                        ' For 2001 the Index text comes from the header line itself, with no
                        ' ParameterValue line needed. The sub entries only fill values.
                        Case "[2001]"
                            ' Index stays "[2001]" until the next listed header, so this
                            ' assignment repeats on every line of the section, each time storing
                            ' the same "2001".
                            CANopen_Records(I2001).Index = Index.Substring(1, 4)
                        Case "[2001sub1]"
                            If l1.Contains("ParameterValue") Then
                                Dim L = l1.Length
                                Dim Val = CInt(l1.Substring(15, L - 15))
                                ' For 2001, positions 1 to 8 correspond directly to sub1 to sub8,
                                ' and position 0 is never written.
                                CANopen_Records(I2001).SubIndex(1) = Val
                            End If
                        Case "[2001sub2]"
                            If l1.Contains("ParameterValue") Then
                                Dim L = l1.Length
                                Dim Val = CInt(l1.Substring(15, L - 15))
                                CANopen_Records(I2001).SubIndex(2) = Val
                            End If
                        Case "[2001sub3]"
                            If l1.Contains("ParameterValue") Then
                                Dim L = l1.Length
                                Dim Val = CInt(l1.Substring(15, L - 15))
                                CANopen_Records(I2001).SubIndex(3) = Val
                            End If
                        Case "[2001sub4]"
                            If l1.Contains("ParameterValue") Then
                                Dim L = l1.Length
                                Dim Val = CInt(l1.Substring(15, L - 15))
                                CANopen_Records(I2001).SubIndex(4) = Val
                            End If
                        Case "[2001sub5]"
                            If l1.Contains("ParameterValue") Then
                                Dim L = l1.Length
                                Dim Val = CInt(l1.Substring(15, L - 15))
                                CANopen_Records(I2001).SubIndex(5) = Val
                            End If
                        Case "[2001sub6]"
                            If l1.Contains("ParameterValue") Then
                                Dim L = l1.Length
                                Dim Val = CInt(l1.Substring(15, L - 15))
                                CANopen_Records(I2001).SubIndex(6) = Val
                            End If
                        Case "[2001sub7]"
                            If l1.Contains("ParameterValue") Then
                                Dim L = l1.Length
                                Dim Val = CInt(l1.Substring(15, L - 15))
                                CANopen_Records(I2001).SubIndex(7) = Val
                            End If
                        Case "[2001sub8]"
                            If l1.Contains("ParameterValue") Then
                                Dim L = l1.Length
                                Dim Val = CInt(l1.Substring(15, L - 15))
                                CANopen_Records(I2001).SubIndex(8) = Val
                            End If

                        ' As with 2001, the 2002 Index text is set from the header line alone.
                        Case "[2002]"
                            ' Substring(1, 4) of "[2002]" gives "2002". As with 2001, the
                            ' assignment repeats for each line until another listed header
                            ' appears.
                            CANopen_Records(I2002).Index = Index.Substring(1, 4)
                        Case "[2002sub1]"
                            If l1.Contains("ParameterValue") Then
                                Dim L = l1.Length
                                Dim Val = CInt(l1.Substring(15, L - 15))
                                CANopen_Records(I2002).SubIndex(1) = Val
                            End If
                        Case "[2002sub2]"
                            If l1.Contains("ParameterValue") Then
                                Dim L = l1.Length
                                Dim Val = CInt(l1.Substring(15, L - 15))
                                CANopen_Records(I2002).SubIndex(2) = Val
                            End If
                        Case "[2002sub3]"
                            If l1.Contains("ParameterValue") Then
                                Dim L = l1.Length
                                Dim Val = CInt(l1.Substring(15, L - 15))
                                CANopen_Records(I2002).SubIndex(3) = Val
                            End If
                        Case "[2002sub4]"
                            If l1.Contains("ParameterValue") Then
                                Dim L = l1.Length
                                Dim Val = CInt(l1.Substring(15, L - 15))
                                CANopen_Records(I2002).SubIndex(4) = Val
                            End If
                        Case "[2002sub5]"
                            If l1.Contains("ParameterValue") Then
                                Dim L = l1.Length
                                Dim Val = CInt(l1.Substring(15, L - 15))
                                CANopen_Records(I2002).SubIndex(5) = Val
                            End If
                        Case "[2002sub6]"
                            If l1.Contains("ParameterValue") Then
                                Dim L = l1.Length
                                Dim Val = CInt(l1.Substring(15, L - 15))
                                CANopen_Records(I2002).SubIndex(6) = Val
                            End If
                        Case "[2002sub7]"
                            If l1.Contains("ParameterValue") Then
                                Dim L = l1.Length
                                Dim Val = CInt(l1.Substring(15, L - 15))
                                CANopen_Records(I2002).SubIndex(7) = Val
                            End If
                        Case "[2002sub8]"
                            If l1.Contains("ParameterValue") Then
                                Dim L = l1.Length
                                Dim Val = CInt(l1.Substring(15, L - 15))
                                CANopen_Records(I2002).SubIndex(8) = Val
                            End If
                        Case "[2002sub9]"
                            If l1.Contains("ParameterValue") Then
                                Dim L = l1.Length
                                Dim Val = CInt(l1.Substring(15, L - 15))
                                CANopen_Records(I2002).SubIndex(9) = Val
                            End If
                        ' Sub-index names are hexadecimal and the array position is their decimal
                        ' value. subA goes to 10 here, and sub1D, sub1E, sub1F and sub20 go to 29,
                        ' 30, 31 and 32 below.
                        Case "[2002subA]"
                            If l1.Contains("ParameterValue") Then
                                Dim L = l1.Length
                                Dim Val = CInt(l1.Substring(15, L - 15))
                                CANopen_Records(I2002).SubIndex(10) = Val
                            End If
                        Case "[2002subB]"
                            If l1.Contains("ParameterValue") Then
                                Dim L = l1.Length
                                Dim Val = CInt(l1.Substring(15, L - 15))
                                ' Each position is the sub-index number, and every position must
                                ' stay within the upper bound of 32.
                                CANopen_Records(I2002).SubIndex(11) = Val
                            End If
                        Case "[2002subC]"
                            If l1.Contains("ParameterValue") Then
                                Dim L = l1.Length
                                Dim Val = CInt(l1.Substring(15, L - 15))
                                CANopen_Records(I2002).SubIndex(12) = Val
                            End If
                        Case "[2002subD]"
                            If l1.Contains("ParameterValue") Then
                                Dim L = l1.Length
                                Dim Val = CInt(l1.Substring(15, L - 15))
                                CANopen_Records(I2002).SubIndex(13) = Val
                            End If
                        Case "[2002subE]"
                            If l1.Contains("ParameterValue") Then
                                Dim L = l1.Length
                                Dim Val = CInt(l1.Substring(15, L - 15))
                                CANopen_Records(I2002).SubIndex(14) = Val
                            End If
                        Case "[2002subF]"
                            If l1.Contains("ParameterValue") Then
                                Dim L = l1.Length
                                Dim Val = CInt(l1.Substring(15, L - 15))
                                CANopen_Records(I2002).SubIndex(15) = Val
                            End If
                        ' sub10 is hexadecimal 16, so it goes to position 16, right after subF at
                        ' 15. Reading it as decimal would give 10, the slot that subA already
                        ' uses.
                        Case "[2002sub10]"
                            If l1.Contains("ParameterValue") Then
                                Dim L = l1.Length
                                Dim Val = CInt(l1.Substring(15, L - 15))
                                CANopen_Records(I2002).SubIndex(16) = Val
                            End If
                        Case "[2002sub11]"
                            If l1.Contains("ParameterValue") Then
                                Dim L = l1.Length
                                Dim Val = CInt(l1.Substring(15, L - 15))
                                CANopen_Records(I2002).SubIndex(17) = Val
                            End If
                        Case "[2002sub12]"
                            If l1.Contains("ParameterValue") Then
                                Dim L = l1.Length
                                Dim Val = CInt(l1.Substring(15, L - 15))
                                CANopen_Records(I2002).SubIndex(18) = Val
                            End If
                        Case "[2002sub13]"
                            If l1.Contains("ParameterValue") Then
                                Dim L = l1.Length
                                Dim Val = CInt(l1.Substring(15, L - 15))
                                CANopen_Records(I2002).SubIndex(19) = Val
                            End If
                        Case "[2002sub14]"
                            If l1.Contains("ParameterValue") Then
                                Dim L = l1.Length
                                Dim Val = CInt(l1.Substring(15, L - 15))
                                CANopen_Records(I2002).SubIndex(20) = Val
                            End If
                        ' sub15 goes to 21, because hexadecimal 15 is 1 × 16 + 5.
                        Case "[2002sub15]"
                            If l1.Contains("ParameterValue") Then
                                Dim L = l1.Length
                                Dim Val = CInt(l1.Substring(15, L - 15))
                                CANopen_Records(I2002).SubIndex(21) = Val
                            End If
                        Case "[2002sub16]"
                            If l1.Contains("ParameterValue") Then
                                Dim L = l1.Length
                                Dim Val = CInt(l1.Substring(15, L - 15))
                                CANopen_Records(I2002).SubIndex(22) = Val
                            End If
                        Case "[2002sub17]"
                            If l1.Contains("ParameterValue") Then
                                Dim L = l1.Length
                                Dim Val = CInt(l1.Substring(15, L - 15))
                                CANopen_Records(I2002).SubIndex(23) = Val
                            End If
                        Case "[2002sub18]"
                            If l1.Contains("ParameterValue") Then
                                Dim L = l1.Length
                                Dim Val = CInt(l1.Substring(15, L - 15))
                                CANopen_Records(I2002).SubIndex(24) = Val
                            End If
                        Case "[2002sub19]"
                            If l1.Contains("ParameterValue") Then
                                Dim L = l1.Length
                                Dim Val = CInt(l1.Substring(15, L - 15))
                                CANopen_Records(I2002).SubIndex(25) = Val
                            End If
                        ' sub1A goes to 26, because hexadecimal 1A is 1 × 16 + 10.
                        Case "[2002sub1A]"
                            If l1.Contains("ParameterValue") Then
                                Dim L = l1.Length
                                Dim Val = CInt(l1.Substring(15, L - 15))
                                CANopen_Records(I2002).SubIndex(26) = Val
                            End If
                        Case "[2002sub1B]"
                            If l1.Contains("ParameterValue") Then
                                Dim L = l1.Length
                                Dim Val = CInt(l1.Substring(15, L - 15))
                                CANopen_Records(I2002).SubIndex(27) = Val
                            End If
                        Case "[2002sub1C]"
                            If l1.Contains("ParameterValue") Then
                                Dim L = l1.Length
                                Dim Val = CInt(l1.Substring(15, L - 15))
                                CANopen_Records(I2002).SubIndex(28) = Val
                            End If
                        Case "[2002sub1D]"
                            If l1.Contains("ParameterValue") Then
                                Dim L = l1.Length
                                Dim Val = CInt(l1.Substring(15, L - 15))
                                CANopen_Records(I2002).SubIndex(29) = Val
                            End If
                        Case "[2002sub1E]"
                            If l1.Contains("ParameterValue") Then
                                Dim L = l1.Length
                                Dim Val = CInt(l1.Substring(15, L - 15))
                                CANopen_Records(I2002).SubIndex(30) = Val
                            End If
                        Case "[2002sub1F]"
                            If l1.Contains("ParameterValue") Then
                                Dim L = l1.Length
                                Dim Val = CInt(l1.Substring(15, L - 15))
                                CANopen_Records(I2002).SubIndex(31) = Val
                            End If
                        Case "[2002sub20]"
                            If l1.Contains("ParameterValue") Then
                                Dim L = l1.Length
                                Dim Val = CInt(l1.Substring(15, L - 15))
                                ' Position 32 is the last slot of the 2002 array. A header beyond
                                ' sub20 would need both a new case here and a larger upper bound
                                ' at the top of the method.
                                CANopen_Records(I2002).SubIndex(32) = Val
                            End If


                        ' The [2004] Index is set from the header line, in the same way as 2001
                        ' and 2002. Substring(1, 4) turns "[2004]" into "2004".
                        Case "[2004]"
                            CANopen_Records(I2004).Index = Index.Substring(1, 4)

                        Case "[2004sub1]"
                            If l1.Contains("ParameterValue") Then
                                Dim L = l1.Length
                                Dim Val = CInt(l1.Substring(15, L - 15))
                                CANopen_Records(I2004).SubIndex(1) = Val
                            End If
                        Case "[2004sub2]"
                            If l1.Contains("ParameterValue") Then
                                Dim L = l1.Length
                                Dim Val = CInt(l1.Substring(15, L - 15))
                                CANopen_Records(I2004).SubIndex(2) = Val
                            End If

                        ' 3000 and 6423 hold one value in SubIndex(0). Their Index text is set
                        ' only when the value line is present.
                        Case "[3000]"
                            ' Like 1015, [3000] writes Index before converting, so a value that
                            ' fails to convert still leaves "3000" in the Index field.
                            If l1.Contains("ParameterValue") Then
                                Dim L = l1.Length
                                CANopen_Records(I3000).Index = Index.Substring(1, 4)
                                CANopen_Records(I3000).SubIndex(0) = CInt(l1.Substring(15, L - 15))
                            End If

                        Case "[6423]"
                            If l1.Contains("ParameterValue") Then
                                Dim L = l1.Length
                                CANopen_Records(I6423).Index = Index.Substring(1, 4)
                                CANopen_Records(I6423).SubIndex(0) = CInt(l1.Substring(15, L - 15))
                            End If

                        ' For 6426 the Index text is set only when a ParameterValue line appears
                        ' directly under the [6426] header, unlike 2001 and 2002, which set it
                        ' from the header line.
                        Case "[6426]"
                            ' Only the presence of a ParameterValue line matters here. Its value
                            ' text is neither parsed nor stored, so a [6426] value line cannot
                            ' cause a conversion error.
                            If l1.Contains("ParameterValue") Then
                                CANopen_Records(I6426).Index = Index.Substring(1, 4)
                            End If

                        ' 6426 sub-indices are hexadecimal, as for 2002. subA goes to 10, and subB
                        ' to sub10 go to 11 to 16, within the upper bound of 16.
                        Case "[6426sub1]"
                            If l1.Contains("ParameterValue") Then
                                Dim L = l1.Length
                                ' For 6426, sub-indices 1 to 9 map to the same positions, and the
                                ' hexadecimal letters start at subA.
                                CANopen_Records(I6426).SubIndex(1) = CInt(l1.Substring(15, L - 15))
                            End If

                        Case "[6426sub2]"
                            If l1.Contains("ParameterValue") Then
                                Dim L = l1.Length
                                CANopen_Records(I6426).SubIndex(2) = CInt(l1.Substring(15, L - 15))
                            End If

                        Case "[6426sub3]"
                            If l1.Contains("ParameterValue") Then
                                Dim L = l1.Length
                                CANopen_Records(I6426).SubIndex(3) = CInt(l1.Substring(15, L - 15))
                            End If

                        Case "[6426sub4]"
                            If l1.Contains("ParameterValue") Then
                                Dim L = l1.Length
                                CANopen_Records(I6426).SubIndex(4) = CInt(l1.Substring(15, L - 15))
                            End If

                        Case "[6426sub5]"
                            If l1.Contains("ParameterValue") Then
                                Dim L = l1.Length
                                CANopen_Records(I6426).SubIndex(5) = CInt(l1.Substring(15, L - 15))
                            End If

                        Case "[6426sub6]"
                            If l1.Contains("ParameterValue") Then
                                Dim L = l1.Length
                                CANopen_Records(I6426).SubIndex(6) = CInt(l1.Substring(15, L - 15))
                            End If

                        Case "[6426sub7]"
                            If l1.Contains("ParameterValue") Then
                                Dim L = l1.Length
                                CANopen_Records(I6426).SubIndex(7) = CInt(l1.Substring(15, L - 15))
                            End If

                        Case "[6426sub8]"
                            If l1.Contains("ParameterValue") Then
                                Dim L = l1.Length
                                CANopen_Records(I6426).SubIndex(8) = CInt(l1.Substring(15, L - 15))
                            End If

                        Case "[6426sub9]"
                            If l1.Contains("ParameterValue") Then
                                Dim L = l1.Length
                                CANopen_Records(I6426).SubIndex(9) = CInt(l1.Substring(15, L - 15))
                            End If

                        Case "[6426subA]"
                            If l1.Contains("ParameterValue") Then
                                Dim L = l1.Length
                                CANopen_Records(I6426).SubIndex(10) = CInt(l1.Substring(15, L - 15))
                            End If

                        Case "[6426subB]"
                            If l1.Contains("ParameterValue") Then
                                Dim L = l1.Length
                                CANopen_Records(I6426).SubIndex(11) = CInt(l1.Substring(15, L - 15))
                            End If

                        Case "[6426subC]"
                            If l1.Contains("ParameterValue") Then
                                Dim L = l1.Length
                                CANopen_Records(I6426).SubIndex(12) = CInt(l1.Substring(15, L - 15))
                            End If

                        Case "[6426subD]"
                            If l1.Contains("ParameterValue") Then
                                Dim L = l1.Length
                                CANopen_Records(I6426).SubIndex(13) = CInt(l1.Substring(15, L - 15))
                            End If

                        Case "[6426subE]"
                            If l1.Contains("ParameterValue") Then
                                Dim L = l1.Length
                                CANopen_Records(I6426).SubIndex(14) = CInt(l1.Substring(15, L - 15))
                            End If

                        Case "[6426subF]"
                            If l1.Contains("ParameterValue") Then
                                Dim L = l1.Length
                                CANopen_Records(I6426).SubIndex(15) = CInt(l1.Substring(15, L - 15))
                            End If


                        ' This is the last case. Once the loop ends, every record the file does
                        ' not name still holds the zeros set at the start, and nothing further is
                        ' done with the loaded values in this method.
                        Case "[6426sub10]"
                            If l1.Contains("ParameterValue") Then
                                Dim L = l1.Length
                                CANopen_Records(I6426).SubIndex(16) = CInt(l1.Substring(15, L - 15))
                            End If
                    End Select
                Next l1
            End If
        End If
    End Sub

End Module
