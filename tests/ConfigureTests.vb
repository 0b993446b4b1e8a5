''' <summary>
''' Drives the form's Configure path and checks the CAN frames it puts on the test bus. For 34044-1
''' the whole configuration goes out at once. For 40010-01 each frame waits for the block's echo of
''' the one before, and an echo that differs stops the sequence with a "Configuration Error" dialog.
''' Other tests cover the byte comparison behind that check, how a command value is scaled after
''' Configure, and a counter change that is sent only when the user makes it. The tests share state
''' through module-level values such as modSupport.PortConfig and modProcessUI.CnfgState_ID_40010_1.
''' </summary>
Public Class ConfigureTests

    ''' <summary>Chooses the bulk output mode as the user does, with the box focused.</summary>
    Private Sub ChooseOutMode(f As elveTec.Form1, index As Integer)
        ' Focus comes first because the mode box ignores a change made while it lacks focus, which
        ' would leave the output mode unchanged.
        FocusAsUser(f, f.cbOutMode)
        f.cbOutMode.SelectedIndex = index
    End Sub

    ''' <summary>The block's reply to a configuration frame: the same data, from the block to the controller.</summary>
    Private Function Echo(frame As String) As String
        ' Swaps the two bytes after the first four ID characters and keeps the rest. For example,
        ' "18EFD0D1#53BBBB0000000000" becomes "18EFD1D0#53BBBB0000000000", the same data sent back
        ' in the other direction.
        Return frame.Substring(0, 4) & frame.Substring(6, 2) & frame.Substring(4, 2) & frame.Substring(8)
    End Function

    ''' <summary>
    ''' Connects, picks 34044-1 under J1939, sets its configuration (outputs in Percent, scaled x10)
    ''' and clicks Configure.
    ''' </summary>
    Private Function Configure34044_1(bus As TestBus) As elveTec.Form1
        Dim f As elveTec.Form1 = Connect(bus)
        Pick(f, "34044-1")
        f.tsJ1939.PerformClick()
        f.cbXmitF1.Checked = True
        f.cbXmitTx.Checked = True
        f.cb24v.Checked = True
        f.numFreq.Value = 300
        f.numUserID.Value = 7
        ChooseOutMode(f, 3)
        f.btnConfigure.PerformClick()
        Return f
    End Function

    ''' <summary>Connects, picks 40010-01 with its outputs OnOff (0x53 carries BB BB) and clicks Configure.</summary>
    Private Sub Configure40010_01(bus As TestBus)
        modCAN.ClearMessages()
        Dim f As elveTec.Form1 = Connect(bus)
        Pick(f, "40010-01")
        ChooseOutMode(f, 1)
        f.cbXmitF1.Checked = True
        f.btnConfigure.PerformClick()
    End Sub

    <Fact>
    Public Sub ConfigureSendsThe34044_1ConfigurationWithTheFormsValues()
        Using bus As New TestBus()
            Configure34044_1(bus)
            Dim p As String = "18EFE0D1#5"
            ' Each WaitFor returns the next frame starting with the prefix, so this also fixes the
            ' order of the four frames.
            Assert.Equal({"18EFE0D1#524401002C010307", "18EFE0D1#5333333333000000", "18EFE0D1#5400000000000000", "18EFE0D1#5700000000000000"},
                         {bus.WaitFor(p), bus.WaitFor(p), bus.WaitFor(p), bus.WaitFor(p)})
            ' A fifth frame within 300 ms would mean the form sent more than these four.
            Assert.Null(bus.WaitFor(p, 300))
        End Using
    End Sub

    <Fact>
    Public Sub Configure40010_01SendsEachMessageOnTheReplyToTheLast()
        Using bus As New TestBus()
            Configure40010_01(bus)
            Dim sent As String = bus.WaitFor("18EFD0D1#53BBBB0000000000")
            ' Nothing more may follow until the echo arrives, which shows the form waits for each
            ' reply.
            Assert.Null(bus.WaitFor("18EFD0D1#5", 300))
            bus.Send(Echo(sent))
            sent = bus.WaitFor("18EFD0D1#5400000000000000")
            bus.Send(Echo(sent))
            sent = bus.WaitFor("18EFD0D1#5204000000000100")
            bus.Send(Echo(sent))
            Assert.Null(bus.WaitFor("18EFD0D1#5", 300))
            ' After the third echo the sequence counter reads 5, and no dialog was raised.
            Assert.Equal(5, modProcessUI.CnfgState_ID_40010_1)
            Assert.Empty(ClosedDialogs)
        End Using
    End Sub

    <Fact>
    Public Sub AMismatchingReplyShowsTheErrorAndStopsTheSequence()
        Using bus As New TestBus()
            Configure40010_01(bus)
            Assert.NotNull(bus.WaitFor("18EFD0D1#53BBBB"))
            ' The reply differs from what was sent in the first byte after the command (BA instead
            ' of BB).
            bus.Send("18EFD1D0#53BABB0000000000")
            Assert.Null(bus.WaitFor("18EFD0D1#5", 300))
            Assert.Contains(ClosedDialogs, Function(d) d.StartsWith("Configuration Error: "))
        End Using
    End Sub

    <Fact>
    Public Sub TheReplyCheckPassesWhenEverySignificantByteMatches()
        Dim table As String = Nothing
        ' Identical frames pass, and the table of differences comes back empty.
        Assert.True(ShowConfigError({&H53, 1, 2, 3, 4, 5, 6, 7}, {&H53, 1, 2, 3, 4, 5, 6, 7}, table))
        Assert.Equal("", table)
        ' Bytes 1 and 2 differ here (0 against 9 and 0xFF against 9), yet the check still passes,
        ' so those bytes are not compared.
        Assert.True(ShowConfigError({&H53, 0, &HFF, 3, 0, 0, 0, 0}, {&H53, 9, 9, 3, 0, 0, 0, 0}, table))
        ' Byte 3 differs (3 against 4), so the check fails and the table gets a row with the byte
        ' number and both values in hex.
        Assert.False(ShowConfigError({&H53, 0, 2, 3, 0, 0, 0, 0}, {&H53, 0, 2, 4, 0, 0, 0, 0}, table))
        Assert.Contains("Byte 3" & vbTab & "0x03" & vbTab & "0x04", table)
    End Sub

    <Fact>
    Public Sub AfterConfigureACommandTypedIntoItsBoxGoesOutScaledByItsFactor()
        Using bus As New TestBus()
            Dim f As elveTec.Form1 = Configure34044_1(bus)
            ' The first command frame marks the point where Configure has finished.
            Assert.NotNull(bus.WaitFor("18A1E0D1#0000"))
            f.TabControl1.SelectedTab = f.tabPorts
            Assert.True(FocusAsUser(f, f.nmCmd1A), "the command box can be used")
            f.nmCmd1A.Text = "12.5"
            ' Moving the focus away commits the typed text to the numeric box's value.
            f.nmCmd1B.Focus()
            Pump(100)
            ' 12.5 scaled by 10 is 125, or 0x7D, sent low byte first as 7D 00.
            Assert.NotNull(bus.WaitFor("18A1E0D1#7D00"))
        End Using
    End Sub

    <Fact>
    Public Sub ACounterChangeSendsTheCounterConfigurationAndARefreshDoesNot()
        Using bus As New TestBus()
            Dim f As elveTec.Form1 = Connect(bus)
            Pick(f, "34044-1")
            f.tsJ1939.PerformClick()
            ' Port 7A in counter mode, as a loaded configuration sets it; the refresh shows the
            ' counter boxes and sets them by code.
            modSupport.PortConfig(12) = 8
            f.CntOnOff7 = True
            f.UpdatePortFields30()
            Assert.True(f.cbCnt7AOn.Checked)
            ' A refresh made by code must send no counter frame.
            Assert.Null(bus.WaitFor("18EFE0D1#57", 300))
            f.TabControl1.SelectedTab = f.tabPorts
            ' Only a change made while the box has the focus counts as a user change, so the
            ' counter frame is sent.
            FocusAsUser(f, f.cbCnt7AReset)
            f.cbCnt7AReset.Checked = True
            Assert.Equal("18EFE0D1#5705000000000000", bus.WaitFor("18EFE0D1#57"))
            ' Port 3B in counter mode sets bit 0 of byte 3.
            modSupport.PortConfig(5) = 8
            ' Unchecking reset also resends the frame, now with the newly set port bit.
            f.cbCnt7AReset.Checked = False
            Assert.Equal("18EFE0D1#5701000100000000", bus.WaitFor("18EFE0D1#57"))
        End Using
    End Sub
End Class
