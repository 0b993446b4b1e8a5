Partial Public Class Form1
    Inherits Form

#Region " Windows Form Designer generated code "

    Public Sub SwitchBlockHardwareType()
        ' This flag is cleared before anything else. It is therefore never left set across a type
        ' change, even if a later step throws.
        CorrectBlock = False

        ' None and any value not listed both give an empty suffix.
        Select Case HardwareType
            Case BlockTypes.J1939
                BlockSuffux = "000"
            Case BlockTypes.CANOpen
                BlockSuffux = "200"
            Case BlockTypes.DPLogic
                BlockSuffux = "100"
            Case BlockTypes.None
                BlockSuffux = ""
            Case Else
                BlockSuffux = ""
        End Select
        TabControl1.Refresh()

        If HardwareType = BlockTypes.CANOpen Then
            ' Only CANOpen takes its offset from the node ID box. Convert.ToInt32 on a Decimal
            ' rounds half to even, so 2.5 becomes 2 and 3.5 becomes 4.
            AddressOffset = Convert.ToInt32(numNodeID.Value)

            CANopenEnable(True)
        Else
            ' All non-CANOpen types, including None, share the J1939 offset.
            AddressOffset = J1939_AddressOffset

            CANopenEnable(False)
        End If

        ' These three steps run in this order, after the suffix and offset are set. If any of them
        ' throws, btnConfigure keeps its previous Enabled state.
        Call DefaultMainForm30(HardwareID)

        Call ShowHidePorts()

        InitStructures()

        ' Back to the tabs every part shows, then add the ones this protocol and part need, in
        ' their designer order. DefaultMainForm30 enables the port boxes of Output Configuration
        ' only for 34044-3 and 40044-01, and those of Sensor Power Configuration only for 40044-01.
        DefaultTabs()
        If HardwareType = BlockTypes.CANOpen Then TabControl1.TabPages.Add(tabCANopen)
        If tlTransmissionRates.Enabled Then TabControl1.TabPages.Add(tabTxRates)
        If HardwareType = BlockTypes.J1939 Or HardwareType = BlockTypes.DPLogic Then TabControl1.TabPages.Add(tabSourceAddress)
        If HardwareType = BlockTypes.CANOpen Then TabControl1.TabPages.Add(tabMisc)
        If HardwareID = ID_34044_3 Or HardwareID = ID_40044_1 Then TabControl1.TabPages.Add(tabHWCnfg)
        If HardwareID = ID_40044_1 Then TabControl1.TabPages.Add(tabSPCnfg)
        ToolStripDropDownButton2.Visible = (HardwareType = BlockTypes.CANOpen)

        ' The configure button is enabled only once every step above has returned.
        btnConfigure.Enabled = True

    End Sub

    ''' <summary>
    ''' Runs the ui_update ShowHide_ routine of the chosen part, then applies every *_Visible and
    ''' *_Enabled flag it sets to the control of that name. A flag with no control is left.
    ''' </summary>
    Private Sub ShowHidePorts()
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

        For Each flag As Reflection.FieldInfo In GetType(ui_update).GetFields()
            Dim parts() As String = flag.Name.Split("_"c)
            If parts.Length <> 2 Then Continue For
            Dim found() As Control = Me.Controls.Find(parts(0), True)
            If found.Length = 0 Then Continue For
            If parts(1) = "Visible" Then found(0).Visible = CBool(flag.GetValue(Nothing))
            If parts(1) = "Enabled" Then found(0).Enabled = CBool(flag.GetValue(Nothing))
        Next
    End Sub

#End Region


    ''' <summary>
    ''' Works out the on/off command for one group of four outputs. Ports is the group index, 0 to
    ''' 3, and the group reads PortConfig(Ports * 4) to PortConfig(Ports * 4 + 3). For example,
    ''' Ports = 2 reads PortConfig(8) to PortConfig(11) and the nmCmd5A, 5B, 6A and 6B controls. Any
    ''' other Ports value matches no case and returns all zeros.
    ''' </summary>
    Private Function DoOnOffControl(Ports As Integer) As Integer()
        Dim Ports2 As Integer()
        Dim i As Integer

        ' ReDim with an upper bound of 4 gives five elements, indices 0 to 4. Only 0 to 3 are ever
        ' assigned, so index 4 is always 0. Callers get five elements, not four.
        ReDim Ports2(4)

        ' HardwareID 4 is the only type where ticking a direction box forces a port off. A slot is
        ' only driven when its PortConfig entry is exactly 1.
        Select Case HardwareID
            Case 4
                i = Ports

                Select Case i
                    Case 0
                        ' Each slot starts from its PortConfig entry. Every case assigns the slot,
                        ' so no earlier value can carry over.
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

                        ' The direction boxes are applied after the PortConfig checks, so a ticked
                        ' box forces its slot to 0 whatever the config and command say. The
                        ' mapping is crossed: cbDir2A clears slot 3, which nmCmd2B fed, and
                        ' cbDir2B clears slot 2, which nmCmd2A fed.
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

                        ' Groups 2 and 3 have direction boxes for all four slots, so each checks
                        ' two pairs. Groups 0 and 1 only have boxes for their second pair.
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

            ' Every HardwareID other than 4 uses this branch. The direction boxes are never
            ' checked here, so a ticked box does not turn a port off.
            Case Else
                i = Ports

                Select Case i
                    Case 0
                        Select Case PortConfig(i * 4)
                            ' In this branch, config values 1 and 11 both let the command through.
                            ' Any other value gives 0.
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
                            Case 1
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
                            Case 1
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


        Return Ports2
    End Function

End Class
