''' <summary>
''' Opens the port dialog from a port button and answers it from a timer, because PerformClick
''' blocks while the dialog is shown. Answer returns the modes the dialog offered, and the tests
''' check what OK or Cancel leaves in PortConfig, Kp, Ki and the button caption. Port buttons map to
''' PortConfig in the order 1A, 1B, 2A, 2B and so on. A source address test moves the program to a
''' new J1939 address and resets the shared offsets afterwards.
''' </summary>
Public Class PortDialogTests

    ''' <summary>Picks a part from the elveTec PN menu and J1939, as clicks on their items do.</summary>
    Private Function Start(part As String) As elveTec.Form1
        Dim f As elveTec.Form1 = StartWith("1,1,250000,0,True,False")
        Pick(f, part, f.tsJ1939)
        Return f
    End Function

    ''' <summary>
    ''' Clicks a port button and answers the port dialog it opens, with the closer held: reply sets
    ''' its fields and clicks OK or Cancel. Returns the modes the dialog offered.
    ''' </summary>
    Private Function Answer(button As Button, reply As Action(Of elveTec.diaPortConf)) As String
        Dim offered As String = Nothing
        Dim t As New Timer With {.Interval = 10}
        ' Polls every 10 ms until the dialog is among the open forms.
        AddHandler t.Tick, Sub()
                               Dim d As elveTec.diaPortConf = Application.OpenForms.OfType(Of elveTec.diaPortConf).FirstOrDefault()
                               If d Is Nothing Then Exit Sub
                               ' Stopping first makes the reply run only once, even if it takes
                               ' longer than a tick.
                               t.Stop()
                               ' The mode list is read before the reply closes the dialog.
                               offered = String.Join(",", d.cbMode.Items.Cast(Of Object))
                               reply(d)
                           End Sub
        HoldCloser(True)
        t.Start()
        button.PerformClick()
        ' If the dialog never opened, offered stays Nothing.
        t.Dispose()
        HoldCloser(False)
        Return offered
    End Function

    <Fact>
    Public Sub PortButtonSetsItsPortToPWMiWithGains()
        Dim f As elveTec.Form1 = Start("34044-1")
        Answer(f.bCnfg1A, Sub(d)
                              d.cbMode.SelectedIndex = d.cbMode.FindStringExact("PWMi")
                              d.numKp.Value = 1.5D
                              d.numKi.Value = 0.25D
                              d.OK_Button.PerformClick()
                          End Sub)
        ' Button 1A maps to PortConfig(0).
        Assert.Equal(CInt(modSupport.OutModes.PWMi), modSupport.PortConfig(0))
        Assert.Equal({1.5, 0.25}, {f.Kp(0), f.Ki(0)})
        Assert.Equal("PWMi - Kp: 1.50 Ki: 0.25", f.bCnfg1A.Text)
    End Sub

    <Fact>
    Public Sub CancelLeavesThePortAsItWas()
        Dim f As elveTec.Form1 = Start("34044-1")
        Answer(f.bCnfg2B, Sub(d)
                              d.cbMode.SelectedIndex = d.cbMode.FindStringExact("PWMi")
                              d.numKp.Value = 2D
                              d.Cancel_Button.PerformClick()
                          End Sub)
        ' Button 2B maps to PortConfig(3); after Cancel it keeps 0, and its gain stays 0.
        Assert.Equal(0, modSupport.PortConfig(3))
        Assert.Equal(0.0, f.Kp(3))
        Assert.Equal("Disabled", f.bCnfg2B.Text)
    End Sub

    <Fact>
    Public Sub On40044_01AnOutputStoresItsIDModesValueAndAnInputOffersTheInputModes()
        Dim f As elveTec.Form1 = Start("40044-01")
        Dim offered As String = Answer(f.bCnfg1B, Sub(d)
                                                      d.cbMode.SelectedIndex = d.cbMode.FindStringExact("Percent")
                                                      d.OK_Button.PerformClick()
                                                  End Sub)
        Assert.Equal("Disabled,OnOff,Percent,PWMi", offered)
        ' On this part an output stores an IDModes value rather than an OutModes one.
        Assert.Equal(CInt(modSupport.IDModes.Percent), modSupport.PortConfig(1))
        Assert.Equal("Percent", f.bCnfg1B.Text)

        offered = Answer(f.bCnfg3A, Sub(d) d.Cancel_Button.PerformClick())
        Assert.Equal("Disabled,Digital_Positive,Digital_Ground,Analog_4_to_20ma,Analog_0_to_5v,Analog_0_to_10v,Analog_0_to_32v", offered)
    End Sub

    <Fact>
    Public Sub SetSourceAddressMovesTheProgramToTheNewAddress()
        Using bus As New TestBus()
            Dim f As elveTec.Form1 = Start("34044-1")
            f.tsConnect.PerformClick()
            f.TabControl1.SelectedTab = f.tabSourceAddress
            ' 224 is 0xE0, the address the status frames below come from; 225 is 0xE1.
            f.numDestSA.Value = 224
            f.numNewSA.Value = 225
            f.cbSAReboot.Checked = True
            Try
                f.Button7.PerformClick()
                Assert.NotNull(bus.WaitFor("18EFE0D1#5CE101"))
                ' After the move, the destination box shows the new address and the new-address
                ' box moves one above it.
                Assert.Equal({225D, 226D}, {f.numDestSA.Value, f.numNewSA.Value})

                ' Status frames (user ID in byte 5) from the old and the new address, twice as the
                ' block broadcasts.
                For n As Integer = 1 To 2
                    bus.Send("18EFD1E0#0102450007110010")
                    bus.Send("18EFD1E1#0102450007220010")
                    Pump(100)
                Next
                ' Byte 5 is 0x11 (17) in the old address's frame and 0x22 (34) in the new one's,
                ' so the label follows the new address only.
                Assert.Equal("34", f.lblUserID.Text)

                ' The top address: the new-address box stays at the top of its range.
                f.numNewSA.Value = 255
                f.Button7.PerformClick()
                Pick(f, "34044-1")
                ' At 255 both boxes stay at 255, the top of their range.
                Assert.Equal({255D, 255D}, {f.numDestSA.Value, f.numNewSA.Value})
            Finally
                ' The offsets are shared module state, so they are reset even when an assert
                ' fails, and later tests start at offset 0.
                modSupport.J1939_AddressOffset = 0
                modCAN.AddressOffset = 0
            End Try
        End Using
    End Sub
End Class
