' Sets up Form1 for the chosen block protocol and part, and refreshes its live readings on each
' timer tick. SwitchBlockHardwareType runs when the hardware changes. It picks the suffix and
' address offset, lets the part's ShowHide_ routine set flags that ShowHidePorts copies onto
' controls, then rebuilds the tab set. tmrUpdate_Tick decodes the messages of the protocol in use
' and runs the part's Update_ routine. It then writes sPortValue, sPortStatus and the ui_ fields
' of modProcessUI onto controls found by name through ControlNamed. DoOnOffControl reads the
' command boxes of one group of four ports into an on/off array, and HardwareType and HardwareID,
' shared with the rest of the form, steer these choices.
Partial Public Class Form1
    Inherits Form

#Region " Windows Form Designer generated code "

    Public Sub SwitchBlockHardwareType()
        ' CorrectBlock is cleared on every switch, before anything else is set.
        CorrectBlock = False

        ' BlockSuffux follows the protocol: J1939 gives "000", DPLogic "100" and CANOpen "200".
        Select Case HardwareType
            Case BlockTypes.J1939
                BlockSuffux = "000"
            Case BlockTypes.CANOpen
                BlockSuffux = "200"
            Case BlockTypes.DPLogic
                BlockSuffux = "100"
            Case BlockTypes.None
                BlockSuffux = ""
            ' Any type outside the listed ones gets the same empty suffix as None.
            Case Else
                BlockSuffux = ""
        End Select
        TabControl1.Refresh()

        ' For CANOpen the address offset is the node ID set in numNodeID, converted from its
        ' Decimal value; J1939, DPLogic and every other type use the fixed J1939_AddressOffset.
        ' CANopenEnable is told which case holds.
        If HardwareType = BlockTypes.CANOpen Then
            AddressOffset = Convert.ToInt32(numNodeID.Value)

            CANopenEnable(True)
        Else
            AddressOffset = J1939_AddressOffset

            CANopenEnable(False)
        End If

        ' Defaults come before ShowHidePorts, so any Visible or Enabled flag the part sets is
        ' written after them and wins.
        Call DefaultMainForm30(HardwareID)

        Call ShowHidePorts()

        InitStructures()

        ' Back to the tabs every part shows, then add the ones this protocol and part need, in
        ' their designer order. DefaultMainForm30 enables the port boxes of Output Configuration
        ' only for 34044-3 and 40044-01, and those of Sensor Power Configuration only for 40044-01;
        ' their group is enabled with the tab.
        DefaultTabs()
        ' TabPages.Add appends, so the order of these lines is the order the added tabs appear in.
        If HardwareType = BlockTypes.CANOpen Then TabControl1.TabPages.Add(tabCANopen)
        ' tlTransmissionRates.Enabled is read only here, after DefaultMainForm30 and ShowHidePorts
        ' have had the chance to set it; moving this line above those calls would read the state
        ' of the previous part.
        If tlTransmissionRates.Enabled Then TabControl1.TabPages.Add(tabTxRates)
        ' The source address tab is shown for J1939 and DPLogic only. CANOpen gets the CANopen and
        ' Misc tabs instead, and None gets neither set.
        If HardwareType = BlockTypes.J1939 Or HardwareType = BlockTypes.DPLogic Then TabControl1.TabPages.Add(tabSourceAddress)
        If HardwareType = BlockTypes.CANOpen Then TabControl1.TabPages.Add(tabMisc)
        If HardwareID = ID_34044_3 Or HardwareID = ID_40044_1 Then
            TabControl1.TabPages.Add(tabHWCnfg)
            gpHWCnfg.Enabled = True
        End If
        If HardwareID = ID_40044_1 Then TabControl1.TabPages.Add(tabSPCnfg)
        ' The drop-down button is shown only for CANOpen and hidden for every other type.
        ToolStripDropDownButton2.Visible = (HardwareType = BlockTypes.CANOpen)

        ' btnConfigure is enabled at the end of every switch, whatever the type or part.
        btnConfigure.Enabled = True

    End Sub

    ''' <summary>
    ''' Runs the ui_update ShowHide_ routine of the chosen part, then applies every *_Visible and
    ''' *_Enabled flag it sets to the control of that name. A flag with no control is left.
    ''' </summary>
    Private Sub ShowHidePorts()
        ' A HardwareID with no ShowHide_ routine leaves here, so no flag is applied and the
        ' controls keep whatever state they had.
        Select Case HardwareID
            Case ID_34044_1 : ShowHide_34044_201()
            Case ID_34044_2 : ShowHide_34044_202()
            Case ID_34044_3 : ShowHide_34044_203()
            Case ID_34044_4 : ShowHide_34044_204()
            Case ID_34044_5 : ShowHide_34044_205()
            Case ID_34044_7 : ShowHide_34044_207()
            Case ID_40044_1 : ShowHide_40044_201()
            Case ID_40044_2 : ShowHide_40044_202()
            Case ID_40044_5 : ShowHide_40044_205()
            Case ID_40010_1 : ShowHide_40010_201()
            Case Else : Exit Sub
        End Select

        ' Fields are read with no instance, so these flags are shared values that the routine just
        ' run has had the chance to set.
        For Each flag As Reflection.FieldInfo In GetType(ui_update).GetFields()
            ' A name must split into exactly two parts. For example, lblValue1A_Visible gives
            ' lblValue1A and Visible. A name with a further underscore is skipped, and a second
            ' part other than Visible or Enabled changes nothing.
            Dim parts() As String = flag.Name.Split("_"c)
            If parts.Length <> 2 Then Continue For
            Dim found As Control = ControlNamed(parts(0))
            If found Is Nothing Then Continue For
            If parts(1) = "Visible" Then found.Visible = CBool(flag.GetValue(Nothing))
            If parts(1) = "Enabled" Then found.Enabled = CBool(flag.GetValue(Nothing))
        Next
    End Sub

    ''' <summary>
    ''' The form's control of that name, or Nothing. It reads the control's own property, which is
    ''' far quicker under Mono than searching the control tree.
    ''' </summary>
    Private Function ControlNamed(name As String) As Control
        ' The lookup is case-sensitive and matches only non-public instance properties of Form1;
        ' no such property, or one that is not a Control, gives Nothing.
        Dim target As Reflection.PropertyInfo = GetType(Form1).GetProperty(name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        Return If(target Is Nothing, Nothing, TryCast(target.GetValue(Me), Control))
    End Function

#End Region

#Region "Live display"

    ''' <summary>
    ''' The live display, every tick: TimedEvent, the decoders of the protocol in use, the chosen
    ''' part's Update_ routine with Status Online (Update_OFFLINE with Status Offline while
    ''' disconnected, or once a J1939 or DP Logic block has let NodeTimeout run out), then the
    ''' results onto the controls of the same names.
    ''' </summary>
    Private Sub tmrUpdate_Tick(sender As Object, e As EventArgs) Handles tmrUpdate.Tick
        ' TimedEvent and the decoders run on every tick, connected or not, before the status is
        ' decided.
        TimedEvent()
        ' J1939 and DPLogic share one set of decoders. None and any other type decode nothing, but
        ' still go on to the status and display steps below.
        Select Case HardwareType
            Case BlockTypes.J1939, BlockTypes.DPLogic
                Process_MSG_J939_STATUS() : Process_MSG_J939_DIGIN()
                Process_MSG_J1939_AD2() : Process_MSG_J1939_AD3() : Process_MSG_J1939_AD4() : Process_MSG_J1939_AD5()
                Process_MSG_J1939_FREQSTATUS() : Process_MSG_J1939_FREQSTATUS_2()
                Process_MSG_J939_DPLF1() : Process_MSG_J939_DPLF2()
                Process_MSG_J939_DPLT1() : Process_MSG_J939_DPLT2() : Process_MSG_J939_DPLT3()
            Case BlockTypes.CANOpen
                Process_MSG_CANOPEN_TPDO1() : Process_MSG_CANOPEN_TPDO2() : Process_MSG_CANOPEN_TPDO3() : Process_MSG_CANOPEN_TPDO4()
                Process_MSG_CANOPEN_TPDO5() : Process_MSG_CANOPEN_TPDO6() : Process_MSG_CANOPEN_TPDO7() : Process_MSG_CANOPEN_TPDO8()
                Process_MSG_CANOPEN_TPDO9() : Process_MSG_CANOPEN_TPDO10() : Process_MSG_CANOPEN_TPDO11()
        End Select

        ' NodeTimeout is checked only for types other than CANOpen, so a CANOpen block shows
        ' Online for as long as Connected is true.
        If Not Connected Or (HardwareType <> BlockTypes.CANOpen And NodeTimeout = 0) Then
            Update_OFFLINE() : lblStatus.Text = "Offline"
        Else
            lblStatus.Text = "Online"
            ' A HardwareID with no Update_ routine still shows Online, but runs no routine before
            ' the results are written out.
            Select Case HardwareID
                Case ID_34044_1 : Update_34044_201()
                Case ID_34044_2 : Update_34044_202()
                Case ID_34044_3 : Update_34044_203()
                Case ID_34044_4 : Update_34044_204()
                Case ID_34044_5 : Update_34044_205()
                Case ID_34044_7 : Update_34044_207()
                Case ID_40044_1 : Update_40044_201()
                Case ID_40044_2 : Update_40044_202()
                Case ID_40044_5 : Update_40044_205()
                Case ID_40010_1 : Update_40010_201()
            End Select
        End If

        ' Each result goes to the control of its name: slot i of sPortValue and sPortStatus to port
        ' i \ 2 + 1 (A for even i, B for odd), ui_X to X and ui_lblDPLF1_dN to lblDPLFdN.
        Dim results As New Dictionary(Of String, Object)
        ' Sixteen slots fill ports 1 to 8. For example, i = 5 gives 5 \ 2 + 1 = 3 and "AB"(1) =
        ' "B", so the keys lblValue3B and lblStat3B.
        For i As Integer = 0 To 15
            results("lblValue" & (i \ 2 + 1) & "AB"(i Mod 2)) = sPortValue(i)
            results("lblStat" & (i \ 2 + 1) & "AB"(i Mod 2)) = sPortStatus(i)
        Next
        ' ui_ fields are added after the port slots, so a ui_ field whose stripped name matches a
        ' port key overwrites that entry. For example, ui_lblDPLF1_d3 becomes the key lblDPLFd3.
        For Each result As Reflection.FieldInfo In GetType(modProcessUI).GetFields()
            If result.Name.StartsWith("ui_") Then results(result.Name.Substring(3).Replace("DPLF1_d", "DPLFd")) = result.GetValue(Nothing)
        Next
        For Each result As KeyValuePair(Of String, Object) In results
            Dim found As Control = ControlNamed(result.Key)
            If found Is Nothing Then Continue For ' a result with no control is left
            ' A CheckBox takes the value through CBool into Checked, and any other control gets it
            ' through CStr as Text; a value that cannot convert raises an exception here and stops
            ' the rest of the tick.
            If TypeOf found Is CheckBox Then CType(found, CheckBox).Checked = CBool(result.Value) Else found.Text = CStr(result.Value)
        Next
        ' The button colours are set apart from the name loop. btnConfigure is set on every tick,
        ' and the button held in ClickedCANOpenButton only when one is held.
        btnConfigure.BackColor = ui_btnConfigure_BackColor
        If ClickedCANOpenButton IsNot Nothing Then ClickedCANOpenButton.BackColor = ui_btnSaveRestore_BackColor
    End Sub

#End Region


    ''' <summary>
    ''' Returns the on/off states of the four ports in group Ports (0 to 3). Group g reads
    ''' PortConfig(g*4) to PortConfig(g*4+3) and the boxes nmCmd(2g+1)A/B and nmCmd(2g+2)A/B. A port
    ''' whose PortConfig value is not accepted gets 0, and a Ports value outside 0 to 3 returns all
    ''' zeros.
    ''' </summary>
    Private Function DoOnOffControl(Ports As Integer) As Integer()
        Dim Ports2 As Integer()
        Dim i As Integer

        ' ReDim(4) gives five elements, 0 to 4; only 0 to 3 are ever written, so element 4 stays
        ' 0.
        ReDim Ports2(4)

        Select Case HardwareID
            ' When HardwareID is 4, only a PortConfig value of 1 turns a port on, and checked
            ' direction boxes then clear results. Every other part also accepts 11 and ignores the
            ' direction boxes.
            Case 4
                ' For example, Ports = 2 reads PortConfig(8) to PortConfig(11) with nmCmd5A,
                ' nmCmd5B, nmCmd6A and nmCmd6B.
                i = Ports

                Select Case i
                    Case 0
                        Select Case PortConfig(i * 4)
                            Case 1
                                Ports2(0) = IsNumOn(nmCmd1A)
                            Case Else
                                Ports2(0) = 0
                        End Select

                        Select Case PortConfig((i * 4) + 1)
                            Case 1
                                Ports2(1) = IsNumOn(nmCmd1B)
                            Case Else
                                Ports2(1) = 0
                        End Select

                        Select Case PortConfig((i * 4) + 2)
                            Case 1
                                Ports2(2) = IsNumOn(nmCmd2A)
                            Case Else
                                Ports2(2) = 0
                        End Select

                        Select Case PortConfig((i * 4) + 3)
                            Case 1
                                Ports2(3) = IsNumOn(nmCmd2B)
                            Case Else
                                Ports2(3) = 0
                        End Select

                        ' Direction boxes are applied after the commands, so they override them:
                        ' cbDir2A clears the 2B result and cbDir2B the 2A result. Group 0 looks at
                        ' no cbDir1 box.
                        If cbDir2A.Checked = True Then
                            Ports2(3) = 0

                        End If
                        If cbDir2B.Checked = True Then
                            Ports2(2) = 0
                        End If

                    Case 1
                        Select Case PortConfig(i * 4)
                            Case 1
                                Ports2(0) = IsNumOn(nmCmd3A)
                            Case Else
                                Ports2(0) = 0
                        End Select

                        Select Case PortConfig((i * 4) + 1)
                            Case 1
                                Ports2(1) = IsNumOn(nmCmd3B)
                            Case Else
                                Ports2(1) = 0
                        End Select

                        Select Case PortConfig((i * 4) + 2)
                            Case 1
                                Ports2(2) = IsNumOn(nmCmd4A)
                            Case Else
                                Ports2(2) = 0
                        End Select

                        Select Case PortConfig((i * 4) + 3)
                            Case 1
                                Ports2(3) = IsNumOn(nmCmd4B)
                            Case Else
                                Ports2(3) = 0
                        End Select

                        ' Group 1 likewise checks only the cbDir4 pair: cbDir4A clears 4B and
                        ' cbDir4B clears 4A.
                        If cbDir4A.Checked = True Then
                            Ports2(3) = 0
                        End If
                        If cbDir4B.Checked = True Then
                            Ports2(2) = 0
                        End If

                    Case 2
                        Select Case PortConfig(i * 4)
                            Case 1
                                Ports2(0) = IsNumOn(nmCmd5A)
                            Case Else
                                Ports2(0) = 0
                        End Select

                        Select Case PortConfig((i * 4) + 1)
                            Case 1
                                Ports2(1) = IsNumOn(nmCmd5B)
                            Case Else
                                Ports2(1) = 0
                        End Select

                        Select Case PortConfig((i * 4) + 2)
                            Case 1
                                Ports2(2) = IsNumOn(nmCmd6A)
                            Case Else
                                Ports2(2) = 0
                        End Select

                        Select Case PortConfig((i * 4) + 3)
                            Case 1
                                Ports2(3) = IsNumOn(nmCmd6B)
                            Case Else
                                Ports2(3) = 0
                        End Select

                        ' Groups 2 and 3 check both pairs: a checked A box clears the B port of
                        ' the same number, and a checked B box clears the A port.
                        If cbDir5A.Checked = True Then
                            Ports2(1) = 0
                        End If
                        If cbDir5B.Checked = True Then
                            Ports2(0) = 0
                        End If

                        If cbDir6A.Checked = True Then
                            Ports2(3) = 0
                        End If
                        If cbDir6B.Checked = True Then
                            Ports2(2) = 0
                        End If

                    Case 3
                        Select Case PortConfig(i * 4)
                            Case 1
                                Ports2(0) = IsNumOn(nmCmd7A)
                            Case Else
                                Ports2(0) = 0
                        End Select

                        Select Case PortConfig((i * 4) + 1)
                            Case 1
                                Ports2(1) = IsNumOn(nmCmd7B)
                            Case Else
                                Ports2(1) = 0
                        End Select

                        Select Case PortConfig((i * 4) + 2)
                            Case 1
                                Ports2(2) = IsNumOn(nmCmd8A)
                            Case Else
                                Ports2(2) = 0
                        End Select

                        Select Case PortConfig((i * 4) + 3)
                            Case 1
                                Ports2(3) = IsNumOn(nmCmd8B)
                            Case Else
                                Ports2(3) = 0
                        End Select

                        If cbDir7A.Checked = True Then
                            Ports2(1) = 0
                        End If
                        If cbDir7B.Checked = True Then
                            Ports2(0) = 0
                        End If

                        If cbDir8A.Checked = True Then
                            Ports2(3) = 0
                        End If
                        If cbDir8B.Checked = True Then
                            Ports2(2) = 0
                        End If

                End Select

            ' All other parts accept 1 or 11, passing the command box through IsNumOn; direction
            ' boxes play no part here.
            Case Else
                i = Ports

                Select Case i
                    Case 0
                        Select Case PortConfig(i * 4)
                            Case 1, 11
                                Ports2(0) = IsNumOn(nmCmd1A)
                            Case Else
                                Ports2(0) = 0
                        End Select

                        Select Case PortConfig((i * 4) + 1)
                            Case 1, 11
                                Ports2(1) = IsNumOn(nmCmd1B)
                            Case Else
                                Ports2(1) = 0
                        End Select

                        Select Case PortConfig((i * 4) + 2)
                            Case 1, 11
                                Ports2(2) = IsNumOn(nmCmd2A)
                            Case Else
                                Ports2(2) = 0
                        End Select

                        Select Case PortConfig((i * 4) + 3)
                            Case 1, 11
                                Ports2(3) = IsNumOn(nmCmd2B)
                            Case Else
                                Ports2(3) = 0
                        End Select

                    Case 1
                        Select Case PortConfig(i * 4)
                            Case 1, 11
                                Ports2(0) = IsNumOn(nmCmd3A)
                            Case Else
                                Ports2(0) = 0
                        End Select

                        Select Case PortConfig((i * 4) + 1)
                            Case 1, 11
                                Ports2(1) = IsNumOn(nmCmd3B)
                            Case Else
                                Ports2(1) = 0
                        End Select

                        Select Case PortConfig((i * 4) + 2)
                            Case 1, 11
                                Ports2(2) = IsNumOn(nmCmd4A)
                            Case Else
                                Ports2(2) = 0
                        End Select

                        Select Case PortConfig((i * 4) + 3)
                            Case 1, 11
                                Ports2(3) = IsNumOn(nmCmd4B)
                            Case Else
                                Ports2(3) = 0
                        End Select

                    Case 2
                        Select Case PortConfig(i * 4)
                            Case 1, 11
                                Ports2(0) = IsNumOn(nmCmd5A)
                            Case Else
                                Ports2(0) = 0
                        End Select

                        Select Case PortConfig((i * 4) + 1)
                            Case 1, 11
                                Ports2(1) = IsNumOn(nmCmd5B)
                            Case Else
                                Ports2(1) = 0
                        End Select

                        Select Case PortConfig((i * 4) + 2)
                            Case 1, 11
                                Ports2(2) = IsNumOn(nmCmd6A)
                            Case Else
                                Ports2(2) = 0
                        End Select

                        Select Case PortConfig((i * 4) + 3)
                            Case 1, 11
                                Ports2(3) = IsNumOn(nmCmd6B)
                            Case Else
                                Ports2(3) = 0
                        End Select

                    Case 3
                        Select Case PortConfig(i * 4)
                            Case 1, 11
                                Ports2(0) = IsNumOn(nmCmd7A)
                            Case Else
                                Ports2(0) = 0
                        End Select

                        Select Case PortConfig((i * 4) + 1)
                            Case 1, 11
                                Ports2(1) = IsNumOn(nmCmd7B)
                            Case Else
                                Ports2(1) = 0
                        End Select

                        Select Case PortConfig((i * 4) + 2)
                            Case 1, 11
                                Ports2(2) = IsNumOn(nmCmd8A)
                            Case Else
                                Ports2(2) = 0
                        End Select

                        Select Case PortConfig((i * 4) + 3)
                            Case 1, 11
                                Ports2(3) = IsNumOn(nmCmd8B)
                            Case Else
                                Ports2(3) = 0
                        End Select


                End Select

        End Select


        ' Ports2 is a new array on each call, so a caller may keep or change it without touching
        ' later results.
        Return Ports2
    End Function

End Class
