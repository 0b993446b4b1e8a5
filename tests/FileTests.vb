''' <summary>
''' Saves, opens and exports configuration files through the form's menu items, answering each file
''' dialog by typing a path into it. ClickWithFiles queues the paths and starts a timer, and the
''' timer's handler answers modal dialogs while PerformClick blocks inside them. Save-then-open
''' tests start the second half on a fresh form with a different part picked, so the asserted part
''' and protocol can only come from the file. They cover .xdbcfg round trips, DCF export and import,
''' rejected revisions and the text export.
''' </summary>
Public Class FileTests
    Implements IDisposable

    ''' <summary>
    ''' Disposes the form after each test, and with it the message boxes it owns: Mono keeps them,
    ''' and finalizing them after their owner at unload crashes the runner.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        elveTec.My.MyProject.Forms.m_Form1.Dispose()
    End Sub

    ''' <summary>
    ''' Paths waiting to be typed, taken in order, one per file dialog.
    ''' </summary>
    Private Shared ReadOnly answers As New Queue(Of String)
    ''' <summary>
    ''' The 10 ms tick runs inside the modal loop of whichever dialog the click opened.
    ''' </summary>
    Private Shared WithEvents typist As New Timer With {.Interval = 10}

    ''' <summary>
    ''' Clicks the menu item and answers the file dialogs it opens with the given paths, one each,
    ''' typed into the dialog's file name box and confirmed with its Open or Save button. Any other
    ''' dialog is left to the shared closer.
    ''' </summary>
    Private Shared Sub ClickWithFiles(item As ToolStripItem, ParamArray paths() As String)
        For Each p As String In paths
            answers.Enqueue(p)
        Next
        ' Holding the closer keeps it from dismissing a file dialog before the typist reaches it.
        HoldCloser(True)
        typist.Start()
        Try
            item.PerformClick()
        Finally
            typist.Stop()
            HoldCloser(False)
            ' Clearing the queue keeps unused paths out of the next call.
            answers.Clear()
        End Try
    End Sub

    Private Shared Sub typist_Tick(sender As Object, e As EventArgs) Handles typist.Tick
        ' Works on a copy of the list, because accepting a dialog closes it and changes OpenForms.
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            If Not f.Modal Then Continue For
            ' The file name box is the combo box whose style allows typing.
            Dim name As ComboBox = f.Controls.OfType(Of ComboBox).FirstOrDefault(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown)
            If name IsNot Nothing AndAlso answers.Count > 0 Then
                name.Text = answers.Dequeue()
                CType(f.AcceptButton, Button).PerformClick()
            Else
                ' A modal form with no name box, or with no paths left, is released to the shared
                ' closer.
                HoldCloser(False)
            End If
        Next
        ' Once every path is used, the timer stops so later dialogs are left to the closer.
        If answers.Count = 0 Then
            typist.Stop()
            HoldCloser(False)
        End If
    End Sub

    Private Shared Function TempFile(extension As String) As String
        ' The "N" format gives 32 hex digits without hyphens, so each call yields a new name in
        ' the temp folder.
        Return IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString("N") & extension)
    End Function

    <Fact>
    Public Sub J1939ConfigurationSavedThenOpenedOnAFreshFormComesBack()
        Dim file As String = TempFile(".xdbcfg")
        Dim f As elveTec.Form1 = StartWith("1,1,250000,0,True,False")
        Pick(f, "34044-1", f.tsJ1939)
        f.cbOutMode.SelectedIndex = 2
        f.cbInMode.SelectedIndex = 1
        modSupport.PortConfig(0) = 4
        f.Kp(0) = 1.5 : f.Ki(0) = 0.25 : f.Kp(12) = 0.75
        f.cb24v.Checked = True : f.cbADRaw.Checked = True : f.cbXmitF2.Checked = True
        f.numUserID.Value = 42
        f.CntSetPoint7 = 1000 : f.CntOnOff7 = True : f.CntRollOver8 = True
        f.numTxDIGIN.Value = 30
        f.numTxAD4.Value = 120
        ClickWithFiles(f.SaveToolStripMenuItem, file)
        Dim saved() As String = IO.File.ReadAllLines(file)
        ' Checks five lines in a row starting at the 64th line of the saved file.
        Assert.Equal({"3", "5", "5", "12", "5"}, saved.Skip(63).Take(5).ToArray())

        ' Picking 34044-2 before opening means HardwareID 1 and J1939 can only come from the file.
        f = FreshForm()
        Pick(f, "34044-2", f.tsJ1939)
        ClickWithFiles(f.OpenToolStripMenuItem1, file)

        Assert.Equal(1, modSupport.HardwareID)
        Assert.Equal(modSupport.BlockTypes.J1939, modSupport.HardwareType)
        Assert.Equal({2, 1}, {f.cbOutMode.SelectedIndex, f.cbInMode.SelectedIndex})
        Assert.Equal({4, 2, 1}, {modSupport.PortConfig(0), modSupport.PortConfig(2), modSupport.PortConfig(8)})
        Assert.Equal({1.5, 0.25, 0.75}, {f.Kp(0), f.Ki(0), f.Kp(12)})
        Assert.Equal({True, True, True, False}, {f.cb24v.Checked, f.cbADRaw.Checked, f.cbXmitF2.Checked, f.cbXmitF1.Checked})
        Assert.Equal(42D, f.numUserID.Value)
        Assert.Equal({1000, 0}, {f.CntSetPoint7, f.CntSetPoint8})
        Assert.Equal({True, False, True}, {f.CntOnOff7, f.CntOnOff8, f.CntRollOver8})
        Assert.Equal({1000D, 0D}, {f.nmCnt7ASetPoint.Value, f.nmCnt8ASetPoint.Value})
        Assert.Equal({True, True}, {f.cbCnt7AOn.Checked, f.cbCnt8AOverFlow.Checked})
        Assert.Equal({30D, 50D, 120D}, {f.numTxDIGIN.Value, f.numTxAD2.Value, f.numTxAD4.Value})
        Assert.Equal("PWMi - Kp: 1.50 Ki: 0.25", f.bCnfg1A.Text)
        Assert.Equal(4000D, f.nmCmd2A.Maximum)
        f.TabControl1.SelectedTab = f.tabPorts
        Assert.True(f.lblCommandA.Visible)
        IO.File.Delete(file)
    End Sub

    <Fact>
    Public Sub DcfExportedUnderCANopenAndReadBackShowsItsSettings()
        Dim eds As String = TempFile(".eds")
        Dim dcf As String = TempFile(".dcf")
        ' A minimal EDS: only the sections and keys the export reads from it.
        IO.File.WriteAllLines(eds, {"[FileInfo]", "FileName=37000-561.eds", "[DeviceInfo]", "OrderCode=DP-34044-1-200",
            "[1017]", "PDOMapping=0", "[2000]", "PDOMapping=0", "[2000sub2]", "PDOMapping=0", "[2000sub3]", "PDOMapping=0",
            "[2000sub5]", "PDOMapping=0", "[2001]", "PDOMapping=0", "[2001sub1]", "PDOMapping=0", "[3000]", "PDOMapping=0"})
        Dim f As elveTec.Form1 = StartWith("1,1,250000,0,True,False")
        Pick(f, "34044-1", f.tsCANopen)
        f.numHeartbeat.Value = 500
        f.cb24v.Checked = True
        f.cbOutMode.SelectedIndex = 1
        f.numUserID.Value = 7
        f.numFreq.Value = 200
        modSupport.PortConfig(1) = 2
        ' The save asks for two files in turn, so the EDS answers the first dialog and the DCF
        ' path answers the second.
        ClickWithFiles(f.SaveToolStripMenuItem, eds, dcf)
        Assert.Contains("ParameterValue=500", IO.File.ReadAllLines(dcf))

        f = FreshForm()
        ' Picking a different part under J1939 first means the part and CANopen must both come
        ' from the DCF.
        Pick(f, "34044-2", f.tsJ1939)
        ClickWithFiles(f.OpenToolStripMenuItem1, dcf)

        Assert.Equal(1, modSupport.HardwareID)
        Assert.Equal(modSupport.BlockTypes.CANOpen, modSupport.HardwareType)
        Assert.Equal(500D, f.numHeartbeat.Value)
        Assert.True(f.cb24v.Checked)
        Assert.Equal(1, f.cbOutMode.SelectedIndex)
        Assert.Equal({7D, 200D}, {f.numUserID.Value, f.numFreq.Value})
        Assert.Equal({1, 2}, {modSupport.PortConfig(0), modSupport.PortConfig(1)})
        Assert.Equal("OnOff", f.bCnfg1A.Text)
        f.TabControl1.SelectedTab = f.tabPorts
        Assert.True(f.lblCommandA.Visible)

        ' 34044-4 keeps two ports in each byte of 2001: port 2A in the low nibble, 2B in the high.
        IO.File.WriteAllLines(dcf, {"[DeviceInfo]", "OrderCode=DP-34044-4-200", "[2001sub2]", "ParameterValue=50"})
        ClickWithFiles(f.OpenToolStripMenuItem1, dcf)
        ' 50 is 0x32, so its low nibble 2 goes to port 2A (PortConfig(2)) and its high nibble 3 to
        ' port 2B (PortConfig(3)). The order code gives HardwareID 4.
        Assert.Equal({4, 2, 3}, {modSupport.HardwareID, modSupport.PortConfig(2), modSupport.PortConfig(3)})
        IO.File.Delete(eds)
        IO.File.Delete(dcf)
    End Sub

    <Fact>
    Public Sub XdbcfgOfAnUnsupportedRevisionIsReportedAndChangesNothing()
        Dim f As elveTec.Form1 = StartWith("1,1,250000,0,True,False")
        Pick(f, "34044-1", f.tsJ1939)
        f.cbOutMode.SelectedIndex = 2
        f.numUserID.Value = 9
        f.numTxDIGIN.Value = 30
        ' Two revisions, each rejected with its own message; both messages must appear below.
        For Each revision As String In {"0.9", "2.0"}
            Dim file As String = TempFile(".xdbcfg")
            IO.File.WriteAllLines(file, {"xdbcnf-" & revision, "2"})
            ClickWithFiles(f.OpenToolStripMenuItem1, file)
            IO.File.Delete(file)
        Next
        Assert.Contains(ClosedDialogs, Function(d) d.StartsWith("Revision Error: ") AndAlso d.Contains("is unsupported."))
        Assert.Contains(ClosedDialogs, Function(d) d.StartsWith("Revision Error: ") AndAlso d.Contains("is newer than expected."))
        ' After both rejections the part, mode and boxes keep the values set above.
        Assert.Equal(1, modSupport.HardwareID)
        Assert.Equal(2, f.cbOutMode.SelectedIndex)
        Assert.Equal({9D, 30D}, {f.numUserID.Value, f.numTxDIGIN.Value})
    End Sub

    <Fact>
    Public Sub ExportListsTheConfigurationFrames()
        Dim file As String = TempFile(".txt")
        Dim f As elveTec.Form1 = StartWith("1,1,250000,0,True,False")
        Pick(f, "34044-1", f.tsJ1939)
        f.numUserID.Value = 42
        ClickWithFiles(f.ExportToolStripMenuItem, file)
        ' Keeps only the lines from the "Hexadecimal:" heading on.
        Dim hex() As String = IO.File.ReadAllLines(file).SkipWhile(Function(l) l <> "Hexadecimal:").ToArray()
        For Each command As String In {"52", "53", "54", "57"}
            Assert.Contains(hex, Function(l) l.Contains("(SA) " & command & " "))
        Next
        ' User ID 42 is 0x2A, which ends the 52 frame's line.
        Assert.Contains(hex, Function(l) l.Contains("(SA) 52 ") AndAlso l.TrimEnd().EndsWith(" 2A"))
        IO.File.Delete(file)
    End Sub

    <Fact>
    Public Sub ExitDisconnectsAndClosesTheWindow()
        Using bus As New TestBus()
            Dim f As elveTec.Form1 = Connect(bus)
            ' The menu item must both disconnect and dispose of the form.
            f.ExitToolStripMenuItem1.PerformClick()
            Assert.False(modCAN.Connected)
            Assert.True(f.IsDisposed)
        End Using
    End Sub
End Class
