Public Class SettingsMonitorTests

    Private device As Integer = 1

    ''' <summary>Edits the Settings dialog as it loads, before the harness closes it.</summary>
    Private Sub Pick(sender As Object, e As EventArgs)
        Dim d As diaSettings = sender
        d.cbDevice.SelectedIndex = device
        d.cbBitRate.SelectedItem = 500000
        d.nudComPort.Value = 7
        d.cbExpert.Checked = True
        d.cbAdvanced.Checked = True
    End Sub

    ''' <summary>
    ''' Clicks Settings and edits the dialog as it loads. The harness then closes it with OK, or
    ''' with Yes (any result but OK, as Cancel gives) when ok is False.
    ''' </summary>
    Private Sub ClickSettings(f As Form1, ok As Boolean)
        Dim d As diaSettings = elveTec.My.MyProject.Forms.diaSettings
        AddHandler d.Load, AddressOf Pick
        AnswerYes = Not ok
        Try
            f.tsSettings.PerformClick()
        Finally
            AnswerYes = True
            RemoveHandler d.Load, AddressOf Pick
        End Try
    End Sub

    <Fact>
    Public Sub SettingsOkSavesAndAppliesAndARestartReadsThemBack()
        Dim f As Form1 = StartWith("1,0,250000,0,False,False")
        Dim file As String = modSupport.SettingsFile.Replace("\", "/")
        ClickSettings(f, True)
        Assert.Equal("1,1,500000,7,True,True", IO.File.ReadAllText(file))
        Assert.True(UsePCAN)
        Assert.False(AutoCOMPort)
        Assert.Equal(7, ComPort)
        Assert.EndsWith(" Advanced Mode", f.Text)

        MyCanDevice = 0 : MyBitRate = 250000 : MyComPort = "0" : IAmAnExpert = False : AdvancedMode = False
        f = FreshForm()
        Assert.DoesNotContain(ClosedDialogs, Function(d) d.StartsWith("End User Licence Agreement"))
        Assert.Equal({"1", "500000", "7", "True", "True"}, {MyCanDevice, MyBitRate, MyComPort, IAmAnExpert, AdvancedMode}.Select(Function(v) v.ToString()))
        Assert.EndsWith(" Advanced Mode", f.Text)
    End Sub

    <Fact>
    Public Sub SettingsCancelChangesNothing()
        Dim f As Form1 = StartWith("1,0,250000,0,True,False")
        Dim file As String = modSupport.SettingsFile.Replace("\", "/")
        ClickSettings(f, False)
        Assert.Equal("1,0,250000,0,True,False", IO.File.ReadAllText(file))
        Assert.Equal(250000, MyBitRate)
        Assert.False(UsePCAN)
        Assert.False(f.Text.EndsWith(" Advanced Mode"))
    End Sub

    <Fact>
    Public Sub SettingsWhileConnectedSwitchTheDeviceAtDisconnect()
        Using bus As New TestBus()
            Dim f As Form1 = Connect(bus)
            device = 0
            ClickSettings(f, True)
            device = 1
            ' The serial gateway chosen while connected on PCAN: frames still go out through PCAN.
            modCAN.TxRS232(New Byte() {&H18, &HEF, &HE0, &HD1}, New Byte() {1, 2, 3, 4, 5, 6, 7, 8}, False)
            Assert.NotNull(bus.WaitFor("18EFE0D1#0102030405060708"))
            f.tsConnect.PerformClick()
            Assert.False(UsePCAN)
        End Using
    End Sub

    <Fact>
    Public Sub MonitorListsControlMessagesAndClearEmptiesIt()
        Using bus As New TestBus()
            Dim f As Form1 = Connect(bus)
            IncomingCANMessages.Clear()
            cListViewItems.Clear()
            f.tsConfigMod.PerformClick()
            Dim m As frmMonitor = elveTec.My.MyProject.Forms.frmMonitor
            Assert.True(m.Visible)

            ' PGN EF with destination E0 or above: a control message, one row per command.
            bus.Send("18EFE0D1#5201020304050607")
            Pump(300)
            bus.Send("18EFE0D1#5301020304050607")
            ' Destination below E0: not a control message.
            bus.Send("18EFD1E0#0102030405060708")
            Pump(300)
            Assert.Equal({"EFE0 D1 52", "EFE0 D1 53"}, m.MsgView.Items.Cast(Of ListViewItem).Select(Function(i) i.SubItems(1).Text & " " & i.SubItems(2).Text & " " & i.SubItems(3).Text))

            m.bClear.PerformClick()
            Pump(300)
            Assert.Empty(m.MsgView.Items)
            m.Close()
        End Using
    End Sub
End Class
