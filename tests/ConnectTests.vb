''' <summary>
''' Checks that connecting to the test bus moves frames both ways and that a second click
''' disconnects. Also checks that with no bus the PCAN error is reported and the form stays
''' disconnected.
''' </summary>
Public Class ConnectTests

    <Fact>
    Public Sub ConnectCarriesFramesBothWaysAndDisconnects()
        Using bus As New TestBus()
            Dim f As elveTec.Form1 = Connect(bus)
            Assert.Equal("Disconnect", f.tsConnect.Text)
            Assert.Contains("PCAN", f.tsStatus.Text)

            bus.Send("18EFD1E0#0102030405060708")
            Pump(200)
            ' BitConverter reads the four bytes low first on a little-endian machine, so the key
            ' is 0x18EFD1E0, the ID of the frame just sent, written in decimal.
            Dim key As String = BitConverter.ToInt32(New Byte() {&HE0, &HD1, &HEF, &H18}, 0).ToString()
            Assert.True(modSupport.IncomingCANMessages.Contains(key))
            Assert.Equal(CByte(8), CType(modSupport.IncomingCANMessages(key), modCAN.CAN_Message).Data(7))

            modCAN.TxRS232(New Byte() {&H18, &HEF, &HE0, &HD1}, New Byte() {&H52, 1, 2, 3, 4, 5, 6, 7}, False)
            Assert.NotNull(bus.WaitFor("18EFE0D1#5201020304050607"))

            f.tsConnect.PerformClick()
            Assert.False(modCAN.Connected)
            Assert.Equal("Connect", f.tsConnect.Text)
        End Using
    End Sub

    <Fact>
    Public Sub ConnectWithNoBusReportsThePcanErrorAndStaysDisconnected()
        TestBus.PointAtNothing()
        Dim f As elveTec.Form1 = StartWith("1,1,250000,0,True,False")
        f.tsConnect.PerformClick()
        Pump(200)
        Assert.False(modCAN.Connected)
        Assert.Equal("Connect", f.tsConnect.Text)
        Assert.Contains(ClosedDialogs, Function(d) d.Contains("nothing listens"))
    End Sub
End Class
