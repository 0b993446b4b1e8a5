''' <summary>
''' Checks that the form's tabs, menus, captions and enabled controls follow the chosen part and
''' protocol. ExtraTabs reduces the tab list to a comma-separated string of the tabs after the first
''' three, so one string comparison checks both which tabs are shown and their order.
''' </summary>
Public Class LayoutTests

    ''' <summary>The tabs after the three that every part shows.</summary>
    Private Function ExtraTabs(f As elveTec.Form1) As String
        ' For a form showing only the three common tabs, this is an empty string.
        Return String.Join(",", f.TabControl1.TabPages.Cast(Of TabPage).Skip(3).Select(Function(t) t.Text))
    End Function

    <Fact>
    Public Sub EveryOfferedPartLaysOutUnderJ1939()
        Dim f As elveTec.Form1 = StartWith("1,1,250000,0,True,False")
        Dim expected As New Dictionary(Of String, String) From {
            {"34044-1", "Transmission Rates,Source Address"}, {"34044-2", "Transmission Rates,Source Address"},
            {"34044-3", "Source Address,Output Configuration"}, {"34044-4", "Source Address"},
            {"34044-5", "Source Address"}, {"34044-7", "Source Address"},
            {"40044-01", "Transmission Rates,Source Address,Output Configuration,Sensor Power Config"},
            {"40044-02", "Transmission Rates,Source Address"}, {"40044-05", "Transmission Rates,Source Address"},
            {"40010-01", "Transmission Rates,Source Address"}}
        ' The three part menus together must offer exactly the listed parts, so the loop below
        ' covers every offered part.
        Assert.Equal(expected.Count, f.tb34044.DropDownItems.Count + f.tb40044.DropDownItems.Count + f.tb40010.DropDownItems.Count)
        For Each part As KeyValuePair(Of String, String) In expected
            Pick(f, part.Key)
            f.tsJ1939.PerformClick()
            Assert.True(f.btnConfigure.Enabled, part.Key)
            ' Port 1A's label starts as an output or an input, depending on the part.
            Assert.Matches("^(Output|Input) 1A$", f.lblMode1A.Text)
            Assert.Equal(part.Value, ExtraTabs(f))
        Next
    End Sub

    <Fact>
    Public Sub CANopenBringsItsTabAndMenuAndJ1939TakesThemAway()
        Dim f As elveTec.Form1 = StartWith("1,1,250000,0,True,False")
        Pick(f, "34044-1")
        f.tsCANopen.PerformClick()
        Assert.Equal("CANopen,Transmission Rates,Miscellaneous", ExtraTabs(f))
        Assert.True(f.ToolStripDropDownButton2.Available)
        ' Under CANopen the sensor power group stays disabled until Sensor Power Control is
        ' checked.
        Assert.False(f.grpInputPowerCmd.Enabled, "sensor power follows Sensor Power Control, unchecked")

        f.tsJ1939.PerformClick()
        Assert.Equal("Transmission Rates,Source Address", ExtraTabs(f))
        Assert.False(f.ToolStripDropDownButton2.Available)
        Assert.True(f.grpInputPowerCmd.Enabled, "sensor power can be switched")
    End Sub

    <Fact>
    Public Sub PortButtonCaptionFollowsTheOutputMode()
        Dim f As elveTec.Form1 = StartWith("1,1,250000,0,True,False")
        Pick(f, "34044-1")
        f.tsJ1939.PerformClick()
        Assert.Equal("Disabled", f.bCnfg1A.Text)
        ' The mode box acts only on a change the user makes, that is, while it has the focus.
        FocusAsUser(f, f.cbOutMode)
        f.cbOutMode.SelectedIndex = 1
        Assert.Equal("OnOff", f.bCnfg4B.Text)
    End Sub

    <Fact>
    Public Sub On34044_3ThePort1BoxOfOutputConfigurationSetsItsPort()
        Dim f As elveTec.Form1 = StartWith("1,1,250000,0,True,False")
        Pick(f, "34044-3", f.tsJ1939)
        f.TabControl1.SelectedTab = f.tabHWCnfg
        Assert.True(FocusAsUser(f, f.cbPort1HWCnfg), "the box can be used")
        ' Index 2 in the port 1 box sets PortConfig(1) to 1, as asserted below.
        f.cbPort1HWCnfg.SelectedIndex = 2
        Assert.Equal(1, modSupport.PortConfig(1))
    End Sub

    <Fact>
    Public Sub SourceAddressBoxesFollowTheHexDecimalChoice()
        Dim f As elveTec.Form1 = StartWith("1,1,250000,0,True,False")
        Pick(f, "34044-1")
        ' RadioButton2 makes the boxes decimal and RadioButton1 makes them hexadecimal; each
        ' assert checks one of the two boxes.
        f.RadioButton2.PerformClick()
        Assert.False(f.numDestSA.Hexadecimal)
        f.RadioButton1.PerformClick()
        Assert.True(f.numNewSA.Hexadecimal)
    End Sub
End Class
