Public Class LiveDisplayTests

    ''' <summary>Connects, picks elveTec PN > 34044 > 34044-1 and the protocol, with ports 5A-8B as digital inputs.</summary>
    Private Function Pick34044_1(bus As TestBus, protocol As Func(Of elveTec.Form1, ToolStripItem)) As elveTec.Form1
        Dim f As elveTec.Form1 = Connect(bus)
        Pick(f, "34044-1", protocol(f))
        f.cbInMode.SelectedIndex = 1 ' Digital_Positive
        Return f
    End Function

    ''' <summary>
    ''' The block's status (firmware 01.0A, fault code 7, user ID 3, hardware 1), input 5A on and
    ''' DPLF1 (two-bit fields of byte 0: 0, 1, 3, 2), twice as it broadcasts.
    ''' </summary>
    Private Sub Broadcast(bus As TestBus)
        For n As Integer = 1 To 2
            bus.Send("18EFD1E0#010A440007035515")
            bus.Send("18FF15E0#0000010000000000")
            bus.Send("18FFFBE0#B400000000000000")
            Pump(100)
        Next
    End Sub

    <Fact>
    Public Sub StatusAndInputFramesShowOnTheFormUnderJ1939()
        Using bus As New TestBus()
            Dim f As elveTec.Form1 = Pick34044_1(bus, Function(x) x.tsJ1939)
            Broadcast(bus)
            Assert.Equal({"01.0A", "34044-1", "7", "3"}, {f.lblFirmware.Text, f.lblHardware.Text, f.lblFaultCode.Text, f.lblUserID.Text})
            Assert.True(f.cbNodeAlive.Checked And f.cbConfigSaved.Checked And f.cbCmd57.Checked)
            Assert.False(f.cbNodeFault.Checked)
            Assert.Equal({"1b", "0b"}, {f.lblValue5A.Text, f.lblValue5B.Text})
            Assert.Equal({"0", "1", "3", "2"}, {f.lblDPLFd1.Text, f.lblDPLFd2.Text, f.lblDPLFd3.Text, f.lblDPLFd4.Text})
            ' Commands 52 to 57 all done turn a 34044-1's Configure button green.
            Assert.Equal(Drawing.Color.Green, f.btnConfigure.BackColor)

            ' 40010-01 has four ports: 5A to 8B show nothing of the part before.
            Pick(f, "40010-01")
            Pump(100)
            Assert.Equal({"Online", ""}, {f.lblStatus.Text, f.lblValue5A.Text})
        End Using
    End Sub

    <Fact>
    Public Sub ValuesGoBlankWhenTheBlockFallsSilentAndWhenDisconnected()
        Using bus As New TestBus()
            Dim f As elveTec.Form1 = Pick34044_1(bus, Function(x) x.tsJ1939)
            Broadcast(bus)
            Assert.Equal({"1b", "Online"}, {f.lblValue5A.Text, f.lblStatus.Text})
            Pump(1500) ' NodeTimeout counts out after 40 silent ticks
            Assert.Equal({"", "", "Offline"}, {f.lblValue5A.Text, f.lblValue5B.Text, f.lblStatus.Text})

            Broadcast(bus)
            Assert.Equal("1b", f.lblValue5A.Text)
            f.tsConnect.PerformClick()
            Pump(60)
            Assert.Equal({"", "Offline"}, {f.lblValue5A.Text, f.lblStatus.Text})
        End Using
    End Sub

    <Fact>
    Public Sub TpdoShowsItsValueUnderCANopen()
        Using bus As New TestBus()
            Dim f As elveTec.Form1 = Pick34044_1(bus, Function(x) x.tsCANopen)
            modCAN.NodeTimeout = 0 ' no J1939 status heard: CANopen does not go by it
            ' TPDO1 of node 1: inputs 5A-8B in the bits of byte 0, here 5B on.
            For n As Integer = 1 To 2
                bus.Send("181#02")
                Pump(100)
            Next
            Assert.Equal({"0b", "1b"}, {f.lblValue5A.Text, f.lblValue5B.Text})
        End Using
    End Sub
End Class
