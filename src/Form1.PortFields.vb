Partial Public Class Form1
    Inherits Form


    ''' <summary>
    ''' For each of the 16 ports, this sets the Enabled state, Maximum, Increment and DecimalPlaces
    ''' of the port's command box from HardwareID and PortConfig. On some blocks it also sets the
    ''' counter controls or the cbDir visibility. It writes only what a matching case names. A
    ''' control whose block, mode or index has no case keeps the state an earlier call left, so the
    ''' result depends on what came before. Minimum is never set here. Last, it rebuilds the port
    ''' buttons' captions with UpdateMainPortText.
    ''' </summary>
    Sub UpdatePortFields30()

        ' Str puts a leading space before a number that is not negative and a minus sign
        ' otherwise. So HardwareID 4 with PortConfig(0) 3 prints "DEBUG THIS: UpdatePortFields30 4
        ' 3", with two spaces between the numbers. PortConfig(0) is read here before any control
        ' is touched, so an empty array throws at this point.
        Console.WriteLine("DEBUG THIS: UpdatePortFields30" + Str(HardwareID) + " " + Str(PortConfig(0)))


        ' this controls what the port selection is doing
        For Ctr As Integer = 0 To 15
            ' Ctr runs from 0 to 15, one pass per port. Every listed block reads PortConfig(Ctr),
            ' so the array needs at least 16 elements or the pass for Ctr 15 throws. The index
            ' maps to a box as number = Ctr \ 2 + 1, with even indices on A and odd on B. For
            ' example, Ctr 13 gives 13 \ 2 + 1 = 7 and is odd, so it maps to nmCmd7B.
            Select Case HardwareID
                ' On this block only Ctr 0 to 7 have command boxes. Ctr 12 and 14 also carry the
                ' counter modes. The mode codes are 0 off, 1 a 0 or 1 value, 2 whole numbers up to
                ' 4000, 3 up to 100 in tenths and 4 up to 4 in thousandths.
                Case Is = 1 ' MCD1--------------------------------------------------------
                    ' The mode is read once here and picks one branch for this port. A value with
                    ' no case on this block, such as 5, 6, 7, 9 or a negative number, matches
                    ' nothing, so the port's controls keep what an earlier call set. For Ctr 8 to
                    ' 11, 13 and 15, only modes 8 and 10 reach an inner Select, and that Select
                    ' acts only for Ctr 12 and 14. On MCD1 those indices therefore never write any
                    ' control, whatever their mode.
                    Select Case PortConfig(Ctr)
                        ' Mode 0 only disables the box. Maximum, Increment, DecimalPlaces and
                        ' Value stay as the last mode left them until a later mode enables the box
                        ' again.
                        Case Is = 0

                            ' This inner Select covers only Ctr 0 to 7. With PortConfig(9) = 0,
                            ' the pass for Ctr 9 finds no entry here, so nmCmd5B is not disabled
                            ' on this block. If a pass made while another hardware ID was selected
                            ' had enabled it, it stays enabled after this call.
                            Select Case Ctr
                                ' Case Is = 0 tests Ctr = 0, which is the same test as Case 0.
                                ' Each index appears once in this Select, so for a given pass
                                ' exactly one entry runs or none does.
                                Case Is = 0
                                    ' Enabled is Boolean, so the Integer 0 converts to False and
                                    ' any nonzero value to True.
                                    nmCmd1A.Enabled = 0

                                Case Is = 1
                                    ' Ctr 1 gives 1 \ 2 + 1 = 1 and is odd, so this is box 1B.
                                    ' Disabling leaves Value, Maximum and DecimalPlaces in place.
                                    ' A later pass in mode 1 starts from that Value and may clamp
                                    ' it.
                                    nmCmd1B.Enabled = 0
                                Case Is = 2
                                    ' Ctr 2 gives 2 \ 2 + 1 = 2 and is even, so this is box 2A. By
                                    ' the same rule the A and B boxes of one number sit on
                                    ' neighbouring indices, here 2 and 3.
                                    nmCmd2A.Enabled = 0
                                Case Is = 3
                                    nmCmd2B.Enabled = 0
                                Case Is = 4
                                    nmCmd3A.Enabled = 0
                                Case Is = 5
                                    nmCmd3B.Enabled = 0
                                Case Is = 6
                                    ' Ctr 6 gives 6 \ 2 + 1 = 4 and is even, so this entry
                                    ' disables 4A, and its partner 4B is handled at Ctr 7.
                                    nmCmd4A.Enabled = 0
                                Case Is = 7
                                    ' Ctr 7 is the highest index with a box on MCD1: 7 \ 2 + 1 = 4
                                    ' and it is odd, so the box is 4B. Indices from 8 upward pass
                                    ' through this Select without a match.
                                    nmCmd4B.Enabled = 0
                            End Select
                        ' Mode 1 limits the box to 0 or 1 in whole steps.
                        Case Is = 1

                            ' As in mode 0, only Ctr 0 to 7 have entries, so a mode 1 value at Ctr
                            ' 8 to 15 changes nothing on MCD1. Each entry writes four properties
                            ' of one box and no other control, so the pass for one port cannot
                            ' disturb its neighbour.
                            Select Case Ctr

                                Case Is = 0
                                    ' Enabled is written first, but none of the later writes
                                    ' depend on it. Only the Maximum write can move Value, so the
                                    ' place of Maximum among these lines decides when a clamp
                                    ' happens relative to the display settings.
                                    nmCmd1A.Enabled = 1
                                    ' Lowering Maximum below the current Value sets Value to the
                                    ' new Maximum. A 2500 left from mode 2 becomes 1 here.
                                    nmCmd1A.Maximum = 1
                                    ' Increment is the amount one arrow press adds or takes away.
                                    ' With Maximum 1 and a step of 1, one press up from 0 gives 1,
                                    ' and a second press stays at 1 because the control keeps
                                    ' Value within Maximum.
                                    nmCmd1A.Increment = 1
                                    ' DecimalPlaces and Increment change only the text shown and
                                    ' the arrow step. A Value of 0.5 left from mode 3 is not
                                    ' rounded by these lines.
                                    nmCmd1A.DecimalPlaces = 0
                                ' Each entry repeats the same four writes for its own box.
                                ' Changing the limits of this 0 or 1 mode means editing all eight
                                ' entries here, and the 0 or 1 entries of the other hardware IDs
                                ' are written out the same way.
                                Case Is = 1
                                    nmCmd1B.Enabled = 1
                                    nmCmd1B.Maximum = 1
                                    nmCmd1B.Increment = 1
                                    nmCmd1B.DecimalPlaces = 0
                                Case Is = 2
                                    nmCmd2A.Enabled = 1
                                    nmCmd2A.Maximum = 1
                                    nmCmd2A.Increment = 1
                                    nmCmd2A.DecimalPlaces = 0
                                Case Is = 3
                                    nmCmd2B.Enabled = 1
                                    nmCmd2B.Maximum = 1
                                    nmCmd2B.Increment = 1
                                    nmCmd2B.DecimalPlaces = 0
                                Case Is = 4
                                    nmCmd3A.Enabled = 1
                                    nmCmd3A.Maximum = 1
                                    nmCmd3A.Increment = 1
                                    nmCmd3A.DecimalPlaces = 0
                                Case Is = 5
                                    nmCmd3B.Enabled = 1
                                    nmCmd3B.Maximum = 1
                                    nmCmd3B.Increment = 1
                                    nmCmd3B.DecimalPlaces = 0
                                Case Is = 6
                                    nmCmd4A.Enabled = 1
                                    nmCmd4A.Maximum = 1
                                    nmCmd4A.Increment = 1
                                    nmCmd4A.DecimalPlaces = 0
                                ' Ctr 7 maps to 4B, the last box this block configures in mode 1.
                                ' Nothing in this mode writes a cbDir control or a counter
                                ' control.
                                Case Is = 7
                                    nmCmd4B.Enabled = 1
                                    nmCmd4B.Maximum = 1
                                    nmCmd4B.Increment = 1
                                    nmCmd4B.DecimalPlaces = 0
                            End Select

                        ' Mode 3 allows up to 100 in tenths, shown with one decimal place. From 0
                        ' to 100 that is 100 / 0.1 = 1000 arrow steps.
                        Case Is = 3

                            ' Only Maximum can move Value, so the effect depends on the limit left
                            ' from before. Coming from mode 2 with Value 2500, Maximum drops from
                            ' 4000 to 100 and Value becomes 100. Coming from mode 1 or mode 4, the
                            ' limit rises to 100 and Value is kept as it was.
                            Select Case Ctr

                                Case Is = 0
                                    nmCmd1A.Enabled = 1
                                    nmCmd1A.DecimalPlaces = 1
                                    ' The literal 0.1 is a Double and Increment is a Decimal. The
                                    ' conversion keeps at most fifteen significant digits, which
                                    ' gives exactly 0.1, so ten presses add exactly 1.0 with no
                                    ' drift from binary rounding.
                                    nmCmd1A.Increment = 0.1
                                    ' Raising Maximum never changes the current Value. Only a
                                    ' lower Maximum clamps it.
                                    nmCmd1A.Maximum = 100
                                ' Ctr 1, box 1B, gets the same settings as 1A. The order Enabled,
                                ' DecimalPlaces, Increment, Maximum is the same in all eight
                                ' entries of this mode, so each box is already set to one decimal
                                ' place when a clamp, if any, happens.
                                Case Is = 1
                                    nmCmd1B.Enabled = 1
                                    nmCmd1B.DecimalPlaces = 1
                                    nmCmd1B.Increment = 0.1
                                    nmCmd1B.Maximum = 100
                                Case Is = 2
                                    nmCmd2A.Enabled = 1
                                    nmCmd2A.DecimalPlaces = 1
                                    nmCmd2A.Increment = 0.1
                                    nmCmd2A.Maximum = 100
                                Case Is = 3
                                    nmCmd2B.Enabled = 1
                                    nmCmd2B.DecimalPlaces = 1
                                    nmCmd2B.Increment = 0.1
                                    nmCmd2B.Maximum = 100
                                Case Is = 4
                                    nmCmd3A.Enabled = 1
                                    nmCmd3A.DecimalPlaces = 1
                                    nmCmd3A.Increment = 0.1
                                    nmCmd3A.Maximum = 100
                                Case Is = 5
                                    nmCmd3B.Enabled = 1
                                    nmCmd3B.DecimalPlaces = 1
                                    nmCmd3B.Increment = 0.1
                                    nmCmd3B.Maximum = 100
                                Case Is = 6
                                    nmCmd4A.Enabled = 1
                                    nmCmd4A.DecimalPlaces = 1
                                    nmCmd4A.Increment = 0.1
                                    nmCmd4A.Maximum = 100
                                Case Is = 7
                                    nmCmd4B.Enabled = 1
                                    nmCmd4B.DecimalPlaces = 1
                                    nmCmd4B.Increment = 0.1
                                    nmCmd4B.Maximum = 100
                            End Select
                        ' Mode 2 allows whole numbers up to 4000.
                        Case Is = 2

                            ' Mode 2 lists the same eight indices as the other MCD1 modes. Coming
                            ' from mode 4, where the limit was 4, Maximum rises to 4000 and a
                            ' Value of 3.25 is kept. With DecimalPlaces 0, the box then shows it
                            ' as 3 while the stored Value is still 3.25.
                            Select Case Ctr

                                Case Is = 0
                                    nmCmd1A.Enabled = 1
                                    nmCmd1A.DecimalPlaces = 0
                                    ' Maximum comes after DecimalPlaces and before Increment here.
                                    ' 4000 is the largest limit of the MCD1 modes, so coming from
                                    ' mode 1, 3 or 4 this write only raises the limit, and Value
                                    ' is not clamped by this line in those cases.
                                    nmCmd1A.Maximum = 4000
                                    nmCmd1A.Increment = 1
                                Case Is = 1
                                    nmCmd1B.Enabled = 1
                                    nmCmd1B.DecimalPlaces = 0
                                    nmCmd1B.Maximum = 4000
                                    nmCmd1B.Increment = 1
                                Case Is = 2
                                    nmCmd2A.Enabled = 1
                                    nmCmd2A.DecimalPlaces = 0
                                    nmCmd2A.Maximum = 4000
                                    nmCmd2A.Increment = 1
                                Case Is = 3
                                    nmCmd2B.Enabled = 1
                                    nmCmd2B.DecimalPlaces = 0
                                    nmCmd2B.Maximum = 4000
                                    nmCmd2B.Increment = 1
                                Case Is = 4
                                    nmCmd3A.Enabled = 1
                                    nmCmd3A.DecimalPlaces = 0
                                    nmCmd3A.Maximum = 4000
                                    nmCmd3A.Increment = 1
                                Case Is = 5
                                    nmCmd3B.Enabled = 1
                                    nmCmd3B.DecimalPlaces = 0
                                    nmCmd3B.Maximum = 4000
                                    nmCmd3B.Increment = 1
                                Case Is = 6
                                    nmCmd4A.Enabled = 1
                                    nmCmd4A.DecimalPlaces = 0
                                    nmCmd4A.Maximum = 4000
                                    nmCmd4A.Increment = 1
                                Case Is = 7
                                    nmCmd4B.Enabled = 1
                                    nmCmd4B.DecimalPlaces = 0
                                    nmCmd4B.Maximum = 4000
                                    nmCmd4B.Increment = 1
                            End Select
                        ' Mode 4 allows up to 4 in steps of 0.001, shown with three decimals. From
                        ' 0 to 4 that is 4000 steps, the same count as mode 2's 0 to 4000.
                        Case Is = 4

                            ' Coming from mode 3 with Value 37.5, the Maximum write in each entry
                            ' lowers the limit from 100 to 4 and Value becomes 4. DecimalPlaces is
                            ' already 3 by then, so the box ends up showing 4.000.
                            Select Case Ctr

                                Case Is = 0
                                    nmCmd1A.Enabled = 1
                                    nmCmd1A.DecimalPlaces = 3
                                    ' As with 0.1, the Double 0.001 converts to exactly 0.001 as a
                                    ' Decimal, so a thousand presses add exactly 1 and the box can
                                    ' reach 4 from 0 exactly.
                                    nmCmd1A.Increment = 0.001
                                    ' A Value above 4, such as one left from mode 2, is lowered to
                                    ' 4 when this Maximum is set.
                                    nmCmd1A.Maximum = 4
                                Case Is = 1
                                    nmCmd1B.Enabled = 1
                                    nmCmd1B.DecimalPlaces = 3
                                    nmCmd1B.Increment = 0.001
                                    nmCmd1B.Maximum = 4
                                Case Is = 2
                                    nmCmd2A.Enabled = 1
                                    nmCmd2A.DecimalPlaces = 3
                                    nmCmd2A.Increment = 0.001
                                    nmCmd2A.Maximum = 4
                                Case Is = 3
                                    nmCmd2B.Enabled = 1
                                    nmCmd2B.DecimalPlaces = 3
                                    nmCmd2B.Increment = 0.001
                                    nmCmd2B.Maximum = 4
                                Case Is = 4
                                    nmCmd3A.Enabled = 1
                                    nmCmd3A.DecimalPlaces = 3
                                    nmCmd3A.Increment = 0.001
                                    nmCmd3A.Maximum = 4
                                Case Is = 5
                                    nmCmd3B.Enabled = 1
                                    nmCmd3B.DecimalPlaces = 3
                                    nmCmd3B.Increment = 0.001
                                    nmCmd3B.Maximum = 4
                                Case Is = 6
                                    nmCmd4A.Enabled = 1
                                    nmCmd4A.DecimalPlaces = 3
                                    nmCmd4A.Increment = 0.001
                                    nmCmd4A.Maximum = 4
                                Case Is = 7
                                    nmCmd4B.Enabled = 1
                                    nmCmd4B.DecimalPlaces = 3
                                    nmCmd4B.Increment = 0.001
                                    nmCmd4B.Maximum = 4
                            End Select
                        ' Modes 8 and 10 act only at Ctr 12 and 14. At any other index the inner
                        ' Select finds no match and nothing changes.
                        Case Is = 8, 10
                            ' counters
                            Select Case Ctr
                                ' Ctr 12 gives 12 \ 2 + 1 = 7 and is even, so this is the 7A port.
                                ' On MCD1 no command box is written for this index. The counter
                                ' controls are configured in its place.
                                Case Is = 12 ' counter 7A
                                    ' This method only ever makes grpCounterCnfg visible. Nothing
                                    ' here hides it again, and on a CANOpen block it keeps
                                    ' whatever visibility it already had.
                                    If HardwareType <> BlockTypes.CANOpen Then grpCounterCnfg.Visible = 1
                                    ' PortConfig(Ctr) is already known to be 8 or 10 here. This
                                    ' splits the two so each can decide which counter controls
                                    ' stay usable.
                                    Select Case PortConfig(Ctr)
                                        ' Mode 8 enables every counter control for 7A and loads
                                        ' the stored on/off, reset, rollover, output and set point
                                        ' values.
                                        Case Is = 8
                                            ' Mode 8 enables all five 7A controls before loading
                                            ' their values. Checked and Value can be assigned to
                                            ' disabled controls too, as mode 10 does below, so
                                            ' this order only decides which controls the user can
                                            ' edit at the end.
                                            cbCnt7AOn.Enabled = 1
                                            cbCnt7AReset.Enabled = 1
                                            cbCnt7AOverFlow.Enabled = 1
                                            cbCnt7AOutput.Enabled = 1
                                            nmCnt7ASetPoint.Enabled = 1
                                            ' Assigning Checked raises CheckedChanged when the
                                            ' state differs, so any handler on these boxes runs in
                                            ' the middle of this refresh, before the remaining
                                            ' ports are set.
                                            cbCnt7AOn.Checked = CntOnOff7
                                            ' If the stored counter fields hold numbers, each
                                            ' converts to Checked the way Enabled does: 0 gives
                                            ' False and any other value gives True. The four boxes
                                            ' are loaded one at a time, so a handler on one of
                                            ' them sees the boxes after it still holding their old
                                            ' states.
                                            cbCnt7AReset.Checked = CntReset7
                                            cbCnt7AOverFlow.Checked = CntRollOver7
                                            cbCnt7AOutput.Checked = CntOutLink7
                                            ' Assigning Value throws ArgumentOutOfRangeException
                                            ' when CntSetPoint7 lies outside the control's Minimum
                                            ' to Maximum, and this method never sets that range.
                                            ' The stored set point must already fit, or the
                                            ' exception stops the refresh for every later port.
                                            nmCnt7ASetPoint.Value = CntSetPoint7
                                        ' Mode 10 leaves only on/off and reset usable. Rollover,
                                        ' output and the set point are disabled, and the set point
                                        ' box shows 0.
                                        Case Is = 10
                                            ' Mode 10 enables on/off and reset, then disables
                                            ' rollover, output and the set point before any value
                                            ' is loaded. Only the stored on/off and reset states
                                            ' stay editable by the user.
                                            cbCnt7AOn.Enabled = 1
                                            cbCnt7AReset.Enabled = 1
                                            cbCnt7AOverFlow.Enabled = 0
                                            cbCnt7AOutput.Enabled = 0
                                            ' The set point box is disabled before its Value is
                                            ' forced to 0 at the end of this entry, so the box
                                            ' shows 0 and the user cannot edit it.
                                            nmCnt7ASetPoint.Enabled = 0
                                            cbCnt7AOn.Checked = CntOnOff7
                                            cbCnt7AReset.Checked = CntReset7
                                            ' In mode 10 the rollover and output boxes still
                                            ' receive their stored states while disabled, so they
                                            ' show the values without letting the user change
                                            ' them.
                                            cbCnt7AOverFlow.Checked = CntRollOver7
                                            cbCnt7AOutput.Checked = CntOutLink7
                                            ' Setting Value to 0 likewise requires 0 to lie inside
                                            ' the control's range. The stored CntSetPoint7 is left
                                            ' alone, so a later pass in mode 8 loads it again.
                                            nmCnt7ASetPoint.Value = 0
                                    End Select


                                ' Counter 8A at Ctr 14 follows the same steps as 7A at Ctr 12,
                                ' using the values ending in 8, and also enables lblCnt8A.
                                Case Is = 14 ' counter 8A
                                    ' Ctr 14 gives 14 \ 2 + 1 = 8 and is even, so this is 8A. When
                                    ' Ctr 12 and 14 are both in a counter mode,
                                    ' grpCounterCnfg.Visible is written twice with the same value,
                                    ' and the second write changes nothing.
                                    If HardwareType <> BlockTypes.CANOpen Then grpCounterCnfg.Visible = 1
                                    Select Case PortConfig(Ctr)
                                        Case Is = 8
                                            ' Mode 8 and mode 10 both enable lblCnt8A. The two
                                            ' modes differ only in which of the other controls
                                            ' stay usable and in whether the stored set point or 0
                                            ' is loaded.
                                            lblCnt8A.Enabled = 1
                                            cbCnt8AOn.Enabled = 1
                                            cbCnt8AReset.Enabled = 1
                                            cbCnt8AOverFlow.Enabled = 1
                                            cbCnt8AOutput.Enabled = 1
                                            nmCnt8ASetPoint.Enabled = 1

                                            cbCnt8AOn.Checked = CntOnOff8
                                            cbCnt8AReset.Checked = CntReset8
                                            cbCnt8AOverFlow.Checked = CntRollOver8
                                            cbCnt8AOutput.Checked = CntOutLink8
                                            ' The same range rule applies: CntSetPoint8 must fit
                                            ' within nmCnt8ASetPoint's Minimum and Maximum, or the
                                            ' assignment throws.
                                            nmCnt8ASetPoint.Value = CntSetPoint8
                                        ' Mode 10 for 8A follows mode 10 for 7A step for step. The
                                        ' only extra write is enabling lblCnt8A.
                                        Case Is = 10
                                            lblCnt8A.Enabled = 1
                                            cbCnt8AOn.Enabled = 1
                                            cbCnt8AReset.Enabled = 1
                                            cbCnt8AOverFlow.Enabled = 0
                                            cbCnt8AOutput.Enabled = 0
                                            nmCnt8ASetPoint.Enabled = 0
                                            cbCnt8AOn.Checked = CntOnOff8
                                            cbCnt8AReset.Checked = CntReset8
                                            cbCnt8AOverFlow.Checked = CntRollOver8
                                            cbCnt8AOutput.Checked = CntOutLink8
                                            nmCnt8ASetPoint.Value = 0
                                    End Select
                            End Select
                    End Select
                    ' ---------------------------------------------------------------------
                Case Is = 2 ' MCD2--------------------------------------------------------
                    ' On this block only mode 8 at Ctr 12 and 14 changes anything. The command
                    ' boxes are never written, so they keep whatever state they had.
                    Select Case PortConfig(Ctr)
                        ' MCD2 has no case for mode 10, which MCD1 handles, so a counter port in
                        ' mode 10 keeps its controls as they were on this block. Mode 8 at any
                        ' index other than 12 or 14 also does nothing.
                        Case Is = 8
                            ' counters
                            Select Case Ctr
                                ' Ctr 12 is the 7A counter again. Unlike the MCD1 branch, this
                                ' entry enables lblCnt7A along with the other 7A controls.
                                Case Is = 12 ' counter 7A
                                    If HardwareType <> BlockTypes.CANOpen Then grpCounterCnfg.Visible = 1
                                    ' timer 
                                    lblCnt7A.Enabled = 1
                                    ' Only Enabled is set. Unlike the MCD1 branch, no stored
                                    ' counter values are copied into these controls, so they show
                                    ' what they held before.
                                    cbCnt7AOn.Enabled = 1
                                    cbCnt7AReset.Enabled = 1
                                    cbCnt7AOverFlow.Enabled = 1
                                    cbCnt7AOutput.Enabled = 1
                                    nmCnt7ASetPoint.Enabled = 1

                                ' The 8A entry matches the 7A entry above line for line. Neither
                                ' entry disables anything, so once a counter control is enabled
                                ' here, it stays enabled until a later write changes it.
                                Case Is = 14 ' counter 8A
                                    If HardwareType <> BlockTypes.CANOpen Then grpCounterCnfg.Visible = 1
                                    ' timer 
                                    lblCnt8A.Enabled = 1
                                    cbCnt8AOn.Enabled = 1
                                    cbCnt8AReset.Enabled = 1
                                    cbCnt8AOverFlow.Enabled = 1
                                    cbCnt8AOutput.Enabled = 1
                                    nmCnt8ASetPoint.Enabled = 1
                            End Select
                    End Select

                    ' -------------------------------------------------------------------
                Case Is = 3 ' MCA 
                    ' MCA has a command box for each of the 16 ports, nmCmd1A to nmCmd8B. It uses
                    ' the same mode codes 0 to 4 as MCD1.
                    Select Case PortConfig(Ctr)
                        ' Mode 0 disables the port's box without touching its range or value.
                        Case Is = 0
                            ' On MCA, mode 0 has an entry for all 16 indices, so any port switched
                            ' to mode 0 has its box disabled. The box keeps its limits and Value
                            ' for whatever mode comes next.
                            Select Case Ctr
                                Case Is = 0
                                    nmCmd1A.Enabled = 0
                                Case Is = 1
                                    nmCmd1B.Enabled = 0
                                Case Is = 2
                                    nmCmd2A.Enabled = 0
                                Case Is = 3
                                    nmCmd2B.Enabled = 0
                                Case Is = 4
                                    nmCmd3A.Enabled = 0
                                Case Is = 5
                                    nmCmd3B.Enabled = 0
                                Case Is = 6
                                    nmCmd4A.Enabled = 0
                                Case Is = 7
                                    nmCmd4B.Enabled = 0
                                Case Is = 8
                                    ' Ctr 8 gives 8 \ 2 + 1 = 5 and is even, so this is 5A. It is
                                    ' the first index for which MCD1 has no box.
                                    nmCmd5A.Enabled = 0
                                Case Is = 9
                                    nmCmd5B.Enabled = 0
                                Case Is = 10
                                    nmCmd6A.Enabled = 0
                                Case Is = 11
                                    nmCmd6B.Enabled = 0
                                Case Is = 12
                                    ' Ctr 12 maps to 7A. On MCA it is an ordinary command box,
                                    ' whereas on MCD1 the same index drives the counter controls
                                    ' instead.
                                    nmCmd7A.Enabled = 0
                                Case Is = 13
                                    nmCmd7B.Enabled = 0
                                Case Is = 14
                                    nmCmd8A.Enabled = 0
                                Case Is = 15
                                    ' Ctr 15 gives 15 \ 2 + 1 = 8 and is odd, so this is 8B, the
                                    ' last of the 16 boxes.
                                    nmCmd8B.Enabled = 0

                            End Select
                        ' Mode 1 gives each port a 0 or 1 value in whole steps. A larger Value is
                        ' clamped down to 1.
                        Case Is = 1
                            ' All 16 indices have an entry in mode 1. Each entry uses the same
                            ' order of writes as MCD1: Enabled, Maximum, Increment, DecimalPlaces.
                            Select Case Ctr
                                Case Is = 0
                                    nmCmd1A.Enabled = 1
                                    nmCmd1A.Maximum = 1
                                    nmCmd1A.Increment = 1
                                    nmCmd1A.DecimalPlaces = 0
                                Case Is = 1
                                    nmCmd1B.Enabled = 1
                                    nmCmd1B.Maximum = 1
                                    nmCmd1B.Increment = 1
                                    nmCmd1B.DecimalPlaces = 0
                                Case Is = 2
                                    nmCmd2A.Enabled = 1
                                    nmCmd2A.Maximum = 1
                                    nmCmd2A.Increment = 1
                                    nmCmd2A.DecimalPlaces = 0
                                Case Is = 3
                                    nmCmd2B.Enabled = 1
                                    nmCmd2B.Maximum = 1
                                    nmCmd2B.Increment = 1
                                    nmCmd2B.DecimalPlaces = 0
                                Case Is = 4
                                    nmCmd3A.Enabled = 1
                                    nmCmd3A.Maximum = 1
                                    nmCmd3A.Increment = 1
                                    nmCmd3A.DecimalPlaces = 0
                                Case Is = 5
                                    nmCmd3B.Enabled = 1
                                    nmCmd3B.Maximum = 1
                                    nmCmd3B.Increment = 1
                                    nmCmd3B.DecimalPlaces = 0
                                Case Is = 6
                                    nmCmd4A.Enabled = 1
                                    nmCmd4A.Maximum = 1
                                    nmCmd4A.Increment = 1
                                    nmCmd4A.DecimalPlaces = 0
                                Case Is = 7
                                    nmCmd4B.Enabled = 1
                                    nmCmd4B.Maximum = 1
                                    nmCmd4B.Increment = 1
                                    nmCmd4B.DecimalPlaces = 0
                                Case Is = 8
                                    ' Ctr 8, box 5A, takes the same four writes as the boxes
                                    ' around it. The 0 or 1 limit applies to each box on its own,
                                    ' so a neighbour in another mode is not affected.
                                    nmCmd5A.Enabled = 1
                                    nmCmd5A.Maximum = 1
                                    nmCmd5A.Increment = 1
                                    nmCmd5A.DecimalPlaces = 0
                                Case Is = 9
                                    nmCmd5B.Enabled = 1
                                    nmCmd5B.Maximum = 1
                                    nmCmd5B.Increment = 1
                                    nmCmd5B.DecimalPlaces = 0
                                Case Is = 10
                                    nmCmd6A.Enabled = 1
                                    nmCmd6A.Maximum = 1
                                    nmCmd6A.Increment = 1
                                    nmCmd6A.DecimalPlaces = 0
                                Case Is = 11
                                    nmCmd6B.Enabled = 1
                                    nmCmd6B.Maximum = 1
                                    nmCmd6B.Increment = 1
                                    nmCmd6B.DecimalPlaces = 0
                                Case Is = 12
                                    nmCmd7A.Enabled = 1
                                    nmCmd7A.Maximum = 1
                                    nmCmd7A.Increment = 1
                                    nmCmd7A.DecimalPlaces = 0
                                Case Is = 13
                                    nmCmd7B.Enabled = 1
                                    nmCmd7B.Maximum = 1
                                    nmCmd7B.Increment = 1
                                    nmCmd7B.DecimalPlaces = 0
                                Case Is = 14
                                    nmCmd8A.Enabled = 1
                                    nmCmd8A.Maximum = 1
                                    nmCmd8A.Increment = 1
                                    nmCmd8A.DecimalPlaces = 0
                                Case Is = 15
                                    nmCmd8B.Enabled = 1
                                    nmCmd8B.Maximum = 1
                                    nmCmd8B.Increment = 1
                                    nmCmd8B.DecimalPlaces = 0
                            End Select
                        ' Mode 3 gives the listed ports a 0 to 100 range in tenths.
                        Case Is = 3
                            ' Ctr 0 and Ctr 4 have no entry in this mode. With PortConfig(0) = 3,
                            ' the pass for Ctr 0 finds nothing, so 1A keeps the Enabled state and
                            ' limits from before, for example disabled from mode 0 or a limit of 1
                            ' from mode 1.
                            Select Case Ctr
                                ' In the MCA mode 3 entries, Maximum is written before
                                ' DecimalPlaces and Increment. Coming from mode 2 with Value 2500,
                                ' 1B is clamped to 100 while DecimalPlaces is still 0. It shows as
                                ' 100.0 once DecimalPlaces becomes 1.
                                Case Is = 1
                                    nmCmd1B.Enabled = 1
                                    nmCmd1B.Maximum = 100
                                    nmCmd1B.DecimalPlaces = 1
                                    nmCmd1B.Increment = 0.1
                                Case Is = 2
                                    nmCmd2A.Enabled = 1
                                    nmCmd2A.Maximum = 100
                                    nmCmd2A.DecimalPlaces = 1
                                    nmCmd2A.Increment = 0.1
                                Case Is = 3
                                    nmCmd2B.Enabled = 1
                                    nmCmd2B.Maximum = 100
                                    nmCmd2B.DecimalPlaces = 1
                                    nmCmd2B.Increment = 0.1
                                Case Is = 5
                                    nmCmd3B.Enabled = 1
                                    nmCmd3B.Maximum = 100
                                    nmCmd3B.DecimalPlaces = 1
                                    nmCmd3B.Increment = 0.1
                                Case Is = 6
                                    nmCmd4A.Enabled = 1
                                    nmCmd4A.Maximum = 100
                                    nmCmd4A.DecimalPlaces = 1
                                    nmCmd4A.Increment = 0.1
                                Case Is = 7
                                    nmCmd4B.Enabled = 1
                                    nmCmd4B.Maximum = 100
                                    nmCmd4B.DecimalPlaces = 1
                                    nmCmd4B.Increment = 0.1
                                Case Is = 8
                                    nmCmd5A.Enabled = 1
                                    nmCmd5A.Maximum = 100
                                    nmCmd5A.DecimalPlaces = 1
                                    nmCmd5A.Increment = 0.1
                                Case Is = 9
                                    nmCmd5B.Enabled = 1
                                    nmCmd5B.Maximum = 100
                                    nmCmd5B.DecimalPlaces = 1
                                    nmCmd5B.Increment = 0.1
                                Case Is = 10
                                    nmCmd6A.Enabled = 1
                                    nmCmd6A.Maximum = 100
                                    nmCmd6A.DecimalPlaces = 1
                                    nmCmd6A.Increment = 0.1
                                Case Is = 11
                                    nmCmd6B.Enabled = 1
                                    nmCmd6B.Maximum = 100
                                    nmCmd6B.DecimalPlaces = 1
                                    nmCmd6B.Increment = 0.1
                                Case Is = 12
                                    nmCmd7A.Enabled = 1
                                    nmCmd7A.Maximum = 100
                                    nmCmd7A.DecimalPlaces = 1
                                    nmCmd7A.Increment = 0.1
                                Case Is = 13
                                    nmCmd7B.Enabled = 1
                                    nmCmd7B.Maximum = 100
                                    nmCmd7B.DecimalPlaces = 1
                                    nmCmd7B.Increment = 0.1
                                Case Is = 14
                                    nmCmd8A.Enabled = 1
                                    nmCmd8A.Maximum = 100
                                    nmCmd8A.DecimalPlaces = 1
                                    nmCmd8A.Increment = 0.1
                                Case Is = 15
                                    nmCmd8B.Enabled = 1
                                    nmCmd8B.Maximum = 100
                                    nmCmd8B.DecimalPlaces = 1
                                    nmCmd8B.Increment = 0.1
                            End Select
                        ' Mode 2 gives the listed ports whole numbers up to 4000.
                        Case Is = 2

                            ' Mode 2 also has no entry for Ctr 0 or Ctr 4, so 1A and 3A keep their
                            ' earlier settings when their port is set to mode 2. The other
                            ' fourteen boxes get whole numbers up to 4000.
                            Select Case Ctr

                                Case Is = 1
                                    nmCmd1B.Enabled = 1
                                    nmCmd1B.Maximum = 4000
                                    nmCmd1B.Increment = 1
                                    nmCmd1B.DecimalPlaces = 0
                                Case Is = 2
                                    nmCmd2A.Enabled = 1
                                    nmCmd2A.Maximum = 4000
                                    nmCmd2A.Increment = 1
                                    nmCmd2A.DecimalPlaces = 0
                                Case Is = 3
                                    nmCmd2B.Enabled = 1
                                    nmCmd2B.Maximum = 4000
                                    nmCmd2B.Increment = 1
                                    nmCmd2B.DecimalPlaces = 0
                                Case Is = 5
                                    nmCmd3B.Enabled = 1
                                    nmCmd3B.Maximum = 4000
                                    nmCmd3B.Increment = 1
                                    nmCmd3B.DecimalPlaces = 0
                                Case Is = 6
                                    nmCmd4A.Enabled = 1
                                    nmCmd4A.Maximum = 4000
                                    nmCmd4A.Increment = 1
                                    nmCmd4A.DecimalPlaces = 0
                                Case Is = 7
                                    nmCmd4B.Enabled = 1
                                    nmCmd4B.Maximum = 4000
                                    nmCmd4B.Increment = 1
                                    nmCmd4B.DecimalPlaces = 0
                                Case Is = 8
                                    nmCmd5A.Enabled = 1
                                    nmCmd5A.Maximum = 4000
                                    nmCmd5A.Increment = 1
                                    nmCmd5A.DecimalPlaces = 0
                                Case Is = 9
                                    nmCmd5B.Enabled = 1
                                    nmCmd5B.Maximum = 4000
                                    nmCmd5B.Increment = 1
                                    nmCmd5B.DecimalPlaces = 0
                                Case Is = 10
                                    nmCmd6A.Enabled = 1
                                    nmCmd6A.Maximum = 4000
                                    nmCmd6A.Increment = 1
                                    nmCmd6A.DecimalPlaces = 0
                                Case Is = 11
                                    nmCmd6B.Enabled = 1
                                    nmCmd6B.Maximum = 4000
                                    nmCmd6B.Increment = 1
                                    nmCmd6B.DecimalPlaces = 0
                                Case Is = 12
                                    nmCmd7A.Enabled = 1
                                    nmCmd7A.Maximum = 4000
                                    nmCmd7A.Increment = 1
                                    nmCmd7A.DecimalPlaces = 0
                                Case Is = 13
                                    nmCmd7B.Enabled = 1
                                    nmCmd7B.Maximum = 4000
                                    nmCmd7B.Increment = 1
                                    nmCmd7B.DecimalPlaces = 0
                                Case Is = 14
                                    nmCmd8A.Enabled = 1
                                    nmCmd8A.Maximum = 4000
                                    nmCmd8A.Increment = 1
                                    nmCmd8A.DecimalPlaces = 0
                                Case Is = 15
                                    nmCmd8B.Enabled = 1
                                    nmCmd8B.Maximum = 4000
                                    nmCmd8B.Increment = 1
                                    nmCmd8B.DecimalPlaces = 0
                            End Select
                        ' Mode 4 covers all 16 ports with a 0 to 4 range in thousandths. Any Value
                        ' above 4 is lowered to 4.
                        Case Is = 4

                            ' Unlike modes 2 and 3 on this block, mode 4 has an entry for each of
                            ' the 16 indices, including 0 and 4.
                            Select Case Ctr

                                ' Coming from mode 2 with Value 1200, the Maximum write clamps 1A
                                ' to 4. It shows as 4.000 because DecimalPlaces was set to 3 just
                                ' before.
                                Case Is = 0
                                    nmCmd1A.Enabled = 1
                                    nmCmd1A.DecimalPlaces = 3
                                    nmCmd1A.Increment = 0.001
                                    nmCmd1A.Maximum = 4
                                Case Is = 1
                                    nmCmd1B.Enabled = 1
                                    nmCmd1B.DecimalPlaces = 3
                                    nmCmd1B.Increment = 0.001
                                    nmCmd1B.Maximum = 4
                                Case Is = 2
                                    nmCmd2A.Enabled = 1
                                    nmCmd2A.DecimalPlaces = 3
                                    nmCmd2A.Increment = 0.001
                                    nmCmd2A.Maximum = 4
                                Case Is = 3
                                    nmCmd2B.Enabled = 1
                                    nmCmd2B.DecimalPlaces = 3
                                    nmCmd2B.Increment = 0.001
                                    nmCmd2B.Maximum = 4
                                Case Is = 4
                                    nmCmd3A.Enabled = 1
                                    nmCmd3A.DecimalPlaces = 3
                                    nmCmd3A.Increment = 0.001
                                    nmCmd3A.Maximum = 4
                                Case Is = 5
                                    nmCmd3B.Enabled = 1
                                    nmCmd3B.DecimalPlaces = 3
                                    nmCmd3B.Increment = 0.001
                                    nmCmd3B.Maximum = 4
                                Case Is = 6
                                    nmCmd4A.Enabled = 1
                                    nmCmd4A.DecimalPlaces = 3
                                    nmCmd4A.Increment = 0.001
                                    nmCmd4A.Maximum = 4
                                Case Is = 7
                                    nmCmd4B.Enabled = 1
                                    nmCmd4B.DecimalPlaces = 3
                                    nmCmd4B.Increment = 0.001
                                    nmCmd4B.Maximum = 4
                                Case Is = 8
                                    nmCmd5A.Enabled = 1
                                    nmCmd5A.DecimalPlaces = 3
                                    nmCmd5A.Increment = 0.001
                                    nmCmd5A.Maximum = 4
                                Case Is = 9
                                    nmCmd5B.Enabled = 1
                                    nmCmd5B.DecimalPlaces = 3
                                    nmCmd5B.Increment = 0.001
                                    nmCmd5B.Maximum = 4
                                Case Is = 10
                                    nmCmd6A.Enabled = 1
                                    nmCmd6A.DecimalPlaces = 3
                                    nmCmd6A.Increment = 0.001
                                    nmCmd6A.Maximum = 4
                                Case Is = 11
                                    nmCmd6B.Enabled = 1
                                    nmCmd6B.DecimalPlaces = 3
                                    nmCmd6B.Increment = 0.001
                                    nmCmd6B.Maximum = 4
                                Case Is = 12
                                    nmCmd7A.Enabled = 1
                                    nmCmd7A.DecimalPlaces = 3
                                    nmCmd7A.Increment = 0.001
                                    nmCmd7A.Maximum = 4
                                Case Is = 13
                                    nmCmd7B.Enabled = 1
                                    nmCmd7B.DecimalPlaces = 3
                                    nmCmd7B.Increment = 0.001
                                    nmCmd7B.Maximum = 4
                                Case Is = 14
                                    nmCmd8A.Enabled = 1
                                    nmCmd8A.DecimalPlaces = 3
                                    nmCmd8A.Increment = 0.001
                                    nmCmd8A.Maximum = 4
                                Case Is = 15
                                    nmCmd8B.Enabled = 1
                                    nmCmd8B.DecimalPlaces = 3
                                    nmCmd8B.Increment = 0.001
                                    nmCmd8B.Maximum = 4
                            End Select
                    End Select


                    ' ------------------------------------------------------------------------------
                Case Is = 4 ' GBS 



                    ' Besides the command boxes, this block writes the cbDir..._Visible flags on
                    ' ui_update.
                    Select Case PortConfig(Ctr)
                        ' Mode 0 disables the box and clears the cbDir flag for every one of the
                        ' 16 ports.
                        Case Is = 0
                            ' Each mode 0 entry on GBS writes two things for the same index:
                            ' Enabled on the box and the matching cbDir flag on ui_update. A port
                            ' in mode 0 has both set to 0 in the same pass.
                            Select Case Ctr
                                Case Is = 0
                                    nmCmd1A.Enabled = 0
                                    ' This writes a property of ui_update, not cbDir1A.Visible.
                                    ' Block 41 in modes 11 to 13 writes cbDir controls directly
                                    ' for some ports, so the two routes set different members.
                                    ui_update.cbDir1A_Visible = 0
                                Case Is = 1
                                    nmCmd1B.Enabled = 0
                                    ui_update.cbDir1B_Visible = 0
                                Case Is = 2
                                    nmCmd2A.Enabled = 0
                                    ui_update.cbDir2A_Visible = 0
                                Case Is = 3
                                    nmCmd2B.Enabled = 0
                                    ui_update.cbDir2B_Visible = 0
                                Case Is = 4
                                    nmCmd3A.Enabled = 0
                                    ui_update.cbDir3A_Visible = 0
                                Case Is = 5
                                    nmCmd3B.Enabled = 0
                                    ui_update.cbDir3B_Visible = 0
                                Case Is = 6
                                    nmCmd4A.Enabled = 0
                                    ui_update.cbDir4A_Visible = 0
                                Case Is = 7
                                    nmCmd4B.Enabled = 0
                                    ui_update.cbDir4B_Visible = 0
                                Case Is = 8
                                    nmCmd5A.Enabled = 0
                                    ui_update.cbDir5A_Visible = 0
                                Case Is = 9
                                    nmCmd5B.Enabled = 0
                                    ui_update.cbDir5B_Visible = 0
                                Case Is = 10
                                    nmCmd6A.Enabled = 0
                                    ui_update.cbDir6A_Visible = 0
                                Case Is = 11
                                    nmCmd6B.Enabled = 0
                                    ui_update.cbDir6B_Visible = 0
                                Case Is = 12
                                    nmCmd7A.Enabled = 0
                                    ui_update.cbDir7A_Visible = 0
                                Case Is = 13
                                    nmCmd7B.Enabled = 0
                                    ui_update.cbDir7B_Visible = 0
                                Case Is = 14
                                    nmCmd8A.Enabled = 0
                                    ui_update.cbDir8A_Visible = 0
                                Case Is = 15
                                    nmCmd8B.Enabled = 0
                                    ui_update.cbDir8B_Visible = 0
                            End Select
                        ' Mode 1 makes each box a 0 or 1 value. The cbDir flag is set to 1 for 2A,
                        ' 2B and 4A to 8B. 1A, 1B, 3A and 3B get no flag write here and keep their
                        ' last value.
                        Case Is = 1
                            ' In mode 1, cbDir flags are only ever set to 1, never cleared. A flag
                            ' left at 1 by another mode on 1A, 1B, 3A or 3B stays at 1 while that
                            ' port is in mode 1.
                            Select Case Ctr
                                Case Is = 0
                                    nmCmd1A.Enabled = 1
                                    nmCmd1A.Maximum = 1
                                    nmCmd1A.Increment = 1
                                    nmCmd1A.DecimalPlaces = 0
                                Case Is = 1
                                    nmCmd1B.Enabled = 1
                                    nmCmd1B.Maximum = 1
                                    nmCmd1B.Increment = 1
                                    nmCmd1B.DecimalPlaces = 0
                                Case Is = 2
                                    nmCmd2A.Enabled = 1
                                    nmCmd2A.Maximum = 1
                                    nmCmd2A.Increment = 1
                                    nmCmd2A.DecimalPlaces = 0
                                    ' From Ctr 2 upward, except Ctr 4 and 5, each mode 1 entry
                                    ' adds a fifth write that sets the port's cbDir flag to 1.
                                    ui_update.cbDir2A_Visible = 1
                                Case Is = 3
                                    nmCmd2B.Enabled = 1
                                    nmCmd2B.Maximum = 1
                                    nmCmd2B.Increment = 1
                                    nmCmd2B.DecimalPlaces = 0
                                    ui_update.cbDir2B_Visible = 1
                                Case Is = 4
                                    nmCmd3A.Enabled = 1
                                    nmCmd3A.Maximum = 1
                                    nmCmd3A.Increment = 1
                                    nmCmd3A.DecimalPlaces = 0
                                Case Is = 5
                                    nmCmd3B.Enabled = 1
                                    nmCmd3B.Maximum = 1
                                    nmCmd3B.Increment = 1
                                    nmCmd3B.DecimalPlaces = 0
                                Case Is = 6
                                    nmCmd4A.Enabled = 1
                                    nmCmd4A.Maximum = 1
                                    nmCmd4A.Increment = 1
                                    nmCmd4A.DecimalPlaces = 0
                                    ui_update.cbDir4A_Visible = 1
                                Case Is = 7
                                    nmCmd4B.Enabled = 1
                                    nmCmd4B.Maximum = 1
                                    nmCmd4B.Increment = 1
                                    nmCmd4B.DecimalPlaces = 0
                                    ui_update.cbDir4B_Visible = 1
                                Case Is = 8
                                    nmCmd5A.Enabled = 1
                                    nmCmd5A.Maximum = 1
                                    nmCmd5A.Increment = 1
                                    nmCmd5A.DecimalPlaces = 0
                                    ui_update.cbDir5A_Visible = 1
                                Case Is = 9
                                    nmCmd5B.Enabled = 1
                                    nmCmd5B.Maximum = 1
                                    nmCmd5B.Increment = 1
                                    nmCmd5B.DecimalPlaces = 0
                                    ui_update.cbDir5B_Visible = 1
                                Case Is = 10
                                    nmCmd6A.Enabled = 1
                                    nmCmd6A.Maximum = 1
                                    nmCmd6A.Increment = 1
                                    nmCmd6A.DecimalPlaces = 0
                                    ui_update.cbDir6A_Visible = 1
                                Case Is = 11
                                    nmCmd6B.Enabled = 1
                                    nmCmd6B.Maximum = 1
                                    nmCmd6B.Increment = 1
                                    nmCmd6B.DecimalPlaces = 0
                                    ui_update.cbDir6B_Visible = 1
                                Case Is = 12
                                    nmCmd7A.Enabled = 1
                                    nmCmd7A.Maximum = 1
                                    nmCmd7A.Increment = 1
                                    nmCmd7A.DecimalPlaces = 0
                                    ui_update.cbDir7A_Visible = 1
                                Case Is = 13
                                    nmCmd7B.Enabled = 1
                                    nmCmd7B.Maximum = 1
                                    nmCmd7B.Increment = 1
                                    nmCmd7B.DecimalPlaces = 0
                                    ui_update.cbDir7B_Visible = 1
                                Case Is = 14
                                    nmCmd8A.Enabled = 1
                                    nmCmd8A.Maximum = 1
                                    nmCmd8A.Increment = 1
                                    nmCmd8A.DecimalPlaces = 0
                                    ui_update.cbDir8A_Visible = 1
                                Case Is = 15
                                    nmCmd8B.Enabled = 1
                                    nmCmd8B.Maximum = 1
                                    nmCmd8B.Increment = 1
                                    nmCmd8B.DecimalPlaces = 0
                                    ui_update.cbDir8B_Visible = 1
                            End Select
                        ' In this mode one index sets both boxes of a pair and both cbDir flags.
                        ' It is the odd index, which runs after its partner. The even indices 8,
                        ' 10, 12 and 14 have empty entries, so nothing changes for them.
                        Case Is = 3
                            ' Order matters when the two ports of a pair have different modes.
                            ' With PortConfig(2) = 3 and PortConfig(3) = 1, the Ctr 2 pass finds
                            ' no entry in mode 3, and the Ctr 3 pass in mode 1 sets only 2B, so 2A
                            ' keeps its earlier state. With the values swapped, Ctr 3's mode 3
                            ' entry sets both 2A and 2B to the 0 to 100 range.
                            Select Case Ctr
                                ' Ctr 8 has an entry but no code, which ends the search with no
                                ' effect. This is the same result as Ctr 0, 1, 2, 4, 5 and 6,
                                ' which have no entry at all in this mode.
                                Case Is = 8
                                    ' counter 5
                                Case Is = 10
                                    'counter 6
                                Case Is = 12
                                    '7
                                Case Is = 14
                                    ' 8
                                Case Is = 3
                                    ' When PortConfig(3) is 3, both 2A and 2B get the 0 to 100
                                    ' range, whatever PortConfig(2) holds. Ctr rises, so the pass
                                    ' for Ctr 2 has already run and this overrides it. With
                                    ' PortConfig(2) = 0 and PortConfig(3) = 3, 2A is first
                                    ' disabled and then enabled again with one decimal place.
                                    nmCmd2A.Enabled = 1
                                    nmCmd2A.Maximum = 100
                                    nmCmd2A.DecimalPlaces = 1
                                    nmCmd2A.Increment = 0.1
                                    nmCmd2B.Enabled = 1
                                    nmCmd2B.Maximum = 100
                                    nmCmd2B.DecimalPlaces = 1
                                    nmCmd2B.Increment = 0.1
                                    ui_update.cbDir2A_Visible = 1
                                    ui_update.cbDir2B_Visible = 1
                                Case Is = 7
                                    ' Ctr 7 sets the 4A and 4B pair. There is no entry for Ctr 1
                                    ' or Ctr 5 in this mode, so the pairs 1A/1B and 3A/3B are
                                    ' never set by mode 3 on this block.
                                    nmCmd4A.Enabled = 1
                                    nmCmd4A.Maximum = 100
                                    nmCmd4A.DecimalPlaces = 1
                                    nmCmd4A.Increment = 0.1
                                    nmCmd4B.Enabled = 1
                                    nmCmd4B.Maximum = 100
                                    nmCmd4B.DecimalPlaces = 1
                                    nmCmd4B.Increment = 0.1
                                    ui_update.cbDir4A_Visible = 1
                                    ui_update.cbDir4B_Visible = 1
                                Case Is = 9
                                    ' Ctr 9 sets 5A and 5B based on PortConfig(9) alone.
                                    ' PortConfig(8) matters only for what its own earlier pass
                                    ' wrote, which this entry then overwrites.
                                    nmCmd5A.Enabled = 1
                                    nmCmd5A.Maximum = 100
                                    nmCmd5A.DecimalPlaces = 1
                                    nmCmd5A.Increment = 0.1
                                    nmCmd5B.Enabled = 1
                                    nmCmd5B.Maximum = 100
                                    nmCmd5B.DecimalPlaces = 1
                                    nmCmd5B.Increment = 0.1
                                    ui_update.cbDir5A_Visible = 1
                                    ui_update.cbDir5B_Visible = 1
                                Case Is = 11
                                    nmCmd6A.Enabled = 1
                                    nmCmd6A.Maximum = 100
                                    nmCmd6A.DecimalPlaces = 1
                                    nmCmd6A.Increment = 0.1
                                    nmCmd6B.Enabled = 1
                                    nmCmd6B.Maximum = 100
                                    nmCmd6B.DecimalPlaces = 1
                                    nmCmd6B.Increment = 0.1
                                    ui_update.cbDir6A_Visible = 1
                                    ui_update.cbDir6B_Visible = 1
                                Case Is = 13
                                    nmCmd7A.Enabled = 1
                                    nmCmd7A.Maximum = 100
                                    nmCmd7A.DecimalPlaces = 1
                                    nmCmd7A.Increment = 0.1
                                    nmCmd7B.Enabled = 1
                                    nmCmd7B.Maximum = 100
                                    nmCmd7B.DecimalPlaces = 1
                                    nmCmd7B.Increment = 0.1
                                    ui_update.cbDir7A_Visible = 1
                                    ui_update.cbDir7B_Visible = 1
                                Case Is = 15
                                    ' Ctr 15 is the last pass of the loop, so what this entry
                                    ' writes to 8A and 8B is what remains when UpdateMainPortText
                                    ' runs.
                                    nmCmd8A.Enabled = 1
                                    nmCmd8A.Maximum = 100
                                    nmCmd8A.DecimalPlaces = 1
                                    nmCmd8A.Increment = 0.1
                                    nmCmd8B.Enabled = 1
                                    nmCmd8B.Maximum = 100
                                    nmCmd8B.DecimalPlaces = 1
                                    nmCmd8B.Increment = 0.1
                                    ui_update.cbDir8A_Visible = 1
                                    ui_update.cbDir8B_Visible = 1
                            End Select
                        ' Mode 4 sets each pair to 0 to 4 in thousandths and sets both cbDir flags
                        ' of the pair.
                        Case Is = 4
                            ' Mode 4 uses the same index list as mode 3. The odd indices 3, 7, 9,
                            ' 11, 13 and 15 set pairs, the even indices 8 to 14 are empty, and 0,
                            ' 1, 2, 4, 5 and 6 have no entry.
                            Select Case Ctr
                                Case Is = 8
                                    ' counter 5
                                Case Is = 10
                                    'counter 6
                                Case Is = 12
                                    '7
                                Case Is = 14
                                    ' 8
                                Case Is = 3
                                    ' As in mode 3, the odd index sets both halves of the pair,
                                    ' and this runs after the even partner has had its pass.
                                    nmCmd2A.Enabled = 1
                                    ' Here Maximum comes before DecimalPlaces. Coming from mode 3
                                    ' with Value 37.5, 2A is clamped to 4 while it still has one
                                    ' decimal place, and it shows as 4.000 after the next write.
                                    nmCmd2A.Maximum = 4
                                    nmCmd2A.DecimalPlaces = 3
                                    nmCmd2A.Increment = 0.001

                                    nmCmd2B.Enabled = 1
                                    nmCmd2B.Maximum = 4
                                    nmCmd2B.DecimalPlaces = 3
                                    nmCmd2B.Increment = 0.001
                                    ui_update.cbDir2A_Visible = 1
                                    ui_update.cbDir2B_Visible = 1
                                Case Is = 7
                                    ' Ctr 7 sets the 4A and 4B pair with the same four writes per
                                    ' box as the 2A/2B pair, followed by both cbDir flags.
                                    nmCmd4A.Enabled = 1
                                    nmCmd4A.Maximum = 4
                                    nmCmd4A.DecimalPlaces = 3
                                    nmCmd4A.Increment = 0.001
                                    nmCmd4B.Enabled = 1
                                    nmCmd4B.Maximum = 4
                                    nmCmd4B.DecimalPlaces = 3
                                    nmCmd4B.Increment = 0.001
                                    ui_update.cbDir4A_Visible = 1
                                    ui_update.cbDir4B_Visible = 1
                                Case Is = 9
                                    nmCmd5A.Enabled = 1
                                    nmCmd5A.Maximum = 4
                                    nmCmd5A.DecimalPlaces = 3
                                    nmCmd5A.Increment = 0.001
                                    nmCmd5B.Enabled = 1
                                    nmCmd5B.Maximum = 4
                                    nmCmd5B.DecimalPlaces = 3
                                    nmCmd5B.Increment = 0.001
                                    ui_update.cbDir5A_Visible = 1
                                    ui_update.cbDir5B_Visible = 1
                                Case Is = 11
                                    nmCmd6A.Enabled = 1
                                    nmCmd6A.Maximum = 4
                                    nmCmd6A.DecimalPlaces = 3
                                    nmCmd6A.Increment = 0.001
                                    nmCmd6B.Enabled = 1
                                    nmCmd6B.Maximum = 4
                                    nmCmd6B.DecimalPlaces = 3
                                    nmCmd6B.Increment = 0.001
                                    ui_update.cbDir6A_Visible = 1
                                    ui_update.cbDir6B_Visible = 1
                                Case Is = 13
                                    nmCmd7A.Enabled = 1
                                    nmCmd7A.Maximum = 4
                                    nmCmd7A.DecimalPlaces = 3
                                    nmCmd7A.Increment = 0.001
                                    nmCmd7B.Enabled = 1
                                    nmCmd7B.Maximum = 4
                                    nmCmd7B.DecimalPlaces = 3
                                    nmCmd7B.Increment = 0.001
                                    ui_update.cbDir7A_Visible = 1
                                    ui_update.cbDir7B_Visible = 1
                                Case Is = 15
                                    nmCmd8A.Enabled = 1
                                    nmCmd8A.Maximum = 4
                                    nmCmd8A.DecimalPlaces = 3
                                    nmCmd8A.Increment = 0.001
                                    nmCmd8B.Enabled = 1
                                    nmCmd8B.Maximum = 4
                                    nmCmd8B.DecimalPlaces = 3
                                    nmCmd8B.Increment = 0.001
                                    ui_update.cbDir8A_Visible = 1
                                    ui_update.cbDir8B_Visible = 1
                            End Select
                        ' Mode 2 sets each pair to whole numbers up to 4000 and sets both cbDir
                        ' flags of the pair.
                        Case Is = 2
                            ' Mode 2 uses the same index list again. With PortConfig(6) = 1 and
                            ' PortConfig(7) = 2, 4A first gets the 0 or 1 limit and its cbDir flag
                            ' from the Ctr 6 pass. The Ctr 7 pass then widens 4A to 4000.
                            Select Case Ctr
                                Case Is = 8
                                    ' counter 5
                                Case Is = 10
                                    'counter 6
                                Case Is = 12
                                    '7
                                Case Is = 14
                                    ' 8
                                Case Is = 3
                                    ' The pair is set as a whole here too, from the odd index,
                                    ' overriding what the even partner's pass did earlier in the
                                    ' loop.
                                    nmCmd2A.Enabled = 1
                                    ' Raising Maximum to 4000 keeps Value. In the example above,
                                    ' 4A's Value of 1 from the mode 1 pass is still 1 after this
                                    ' kind of write.
                                    nmCmd2A.Maximum = 4000
                                    nmCmd2A.Increment = 1
                                    nmCmd2A.DecimalPlaces = 0
                                    nmCmd2B.Enabled = 1
                                    nmCmd2B.Maximum = 4000
                                    nmCmd2B.Increment = 1
                                    nmCmd2B.DecimalPlaces = 0
                                    ui_update.cbDir2A_Visible = 1
                                    ui_update.cbDir2B_Visible = 1
                                Case Is = 7
                                    nmCmd4A.Enabled = 1
                                    nmCmd4A.Maximum = 4000
                                    nmCmd4A.Increment = 1
                                    nmCmd4A.DecimalPlaces = 0
                                    nmCmd4B.Enabled = 1
                                    nmCmd4B.Maximum = 4000
                                    nmCmd4B.Increment = 1
                                    nmCmd4B.DecimalPlaces = 0
                                    ui_update.cbDir4A_Visible = 1
                                    ui_update.cbDir4B_Visible = 1
                                Case Is = 9
                                    nmCmd5A.Enabled = 1
                                    nmCmd5A.Maximum = 4000
                                    nmCmd5A.Increment = 1
                                    nmCmd5A.DecimalPlaces = 0
                                    nmCmd5B.Enabled = 1
                                    nmCmd5B.Maximum = 4000
                                    nmCmd5B.Increment = 1
                                    nmCmd5B.DecimalPlaces = 0
                                    ui_update.cbDir5A_Visible = 1
                                    ui_update.cbDir5B_Visible = 1
                                Case Is = 11
                                    nmCmd6A.Enabled = 1
                                    nmCmd6A.Maximum = 4000
                                    nmCmd6A.Increment = 1
                                    nmCmd6A.DecimalPlaces = 0
                                    nmCmd6B.Enabled = 1
                                    nmCmd6B.Maximum = 4000
                                    nmCmd6B.Increment = 1
                                    nmCmd6B.DecimalPlaces = 0
                                    ui_update.cbDir6A_Visible = 1
                                    ui_update.cbDir6B_Visible = 1
                                Case Is = 13
                                    nmCmd7A.Enabled = 1
                                    nmCmd7A.Maximum = 4000
                                    nmCmd7A.Increment = 1
                                    nmCmd7A.DecimalPlaces = 0
                                    nmCmd7B.Enabled = 1
                                    nmCmd7B.Maximum = 4000
                                    nmCmd7B.Increment = 1
                                    nmCmd7B.DecimalPlaces = 0
                                    ui_update.cbDir7A_Visible = 1
                                    ui_update.cbDir7B_Visible = 1
                                Case Is = 15
                                    nmCmd8A.Enabled = 1
                                    nmCmd8A.Maximum = 4000
                                    nmCmd8A.Increment = 1
                                    nmCmd8A.DecimalPlaces = 0
                                    nmCmd8B.Enabled = 1
                                    nmCmd8B.Maximum = 4000
                                    nmCmd8B.Increment = 1
                                    nmCmd8B.DecimalPlaces = 0
                                    ui_update.cbDir8A_Visible = 1
                                    ui_update.cbDir8B_Visible = 1
                            End Select
                    End Select


                    ' ------------------------------------------------------------------------------------------------------------
                Case Is = 5 'serial curtain
                    ' The serial curtain handles only modes 0 and 1. Any other PortConfig value
                    ' leaves the port's box as it was.
                    Select Case PortConfig(Ctr)
                        ' The serial curtain's mode 0 covers all 16 indices but writes no cbDir
                        ' flag, unlike GBS mode 0.
                        Case Is = 0
                            Select Case Ctr
                                Case Is = 0
                                    nmCmd1A.Enabled = 0
                                Case Is = 1
                                    nmCmd1B.Enabled = 0
                                Case Is = 2
                                    nmCmd2A.Enabled = 0
                                Case Is = 3
                                    nmCmd2B.Enabled = 0
                                Case Is = 4
                                    nmCmd3A.Enabled = 0
                                Case Is = 5
                                    nmCmd3B.Enabled = 0
                                Case Is = 6
                                    nmCmd4A.Enabled = 0
                                Case Is = 7
                                    nmCmd4B.Enabled = 0
                                Case Is = 8
                                    nmCmd5A.Enabled = 0
                                Case Is = 9
                                    nmCmd5B.Enabled = 0
                                Case Is = 10
                                    nmCmd6A.Enabled = 0
                                Case Is = 11
                                    nmCmd6B.Enabled = 0
                                Case Is = 12
                                    nmCmd7A.Enabled = 0
                                Case Is = 13
                                    nmCmd7B.Enabled = 0
                                Case Is = 14
                                    nmCmd8A.Enabled = 0
                                Case Is = 15
                                    nmCmd8B.Enabled = 0
                            End Select
                        ' Mode 1 gives each of the 16 boxes a 0 or 1 value in whole steps.
                        Case Is = 1

                            ' Mode 1 on this block writes the same four properties per box as on
                            ' MCA, with no cbDir or counter writes.
                            Select Case Ctr
                                Case Is = 0
                                    nmCmd1A.Enabled = 1
                                    nmCmd1A.Maximum = 1
                                    nmCmd1A.Increment = 1
                                    nmCmd1A.DecimalPlaces = 0
                                Case Is = 1
                                    nmCmd1B.Enabled = 1
                                    nmCmd1B.Maximum = 1
                                    nmCmd1B.Increment = 1
                                    nmCmd1B.DecimalPlaces = 0
                                Case Is = 2
                                    nmCmd2A.Enabled = 1
                                    nmCmd2A.Maximum = 1
                                    nmCmd2A.Increment = 1
                                    nmCmd2A.DecimalPlaces = 0
                                Case Is = 3
                                    nmCmd2B.Enabled = 1
                                    nmCmd2B.Maximum = 1
                                    nmCmd2B.Increment = 1
                                    nmCmd2B.DecimalPlaces = 0
                                Case Is = 4
                                    nmCmd3A.Enabled = 1
                                    nmCmd3A.Maximum = 1
                                    nmCmd3A.Increment = 1
                                    nmCmd3A.DecimalPlaces = 0
                                Case Is = 5
                                    nmCmd3B.Enabled = 1
                                    nmCmd3B.Maximum = 1
                                    nmCmd3B.Increment = 1
                                    nmCmd3B.DecimalPlaces = 0
                                Case Is = 6
                                    nmCmd4A.Enabled = 1
                                    nmCmd4A.Maximum = 1
                                    nmCmd4A.Increment = 1
                                    nmCmd4A.DecimalPlaces = 0
                                Case Is = 7
                                    nmCmd4B.Enabled = 1
                                    nmCmd4B.Maximum = 1
                                    nmCmd4B.Increment = 1
                                    nmCmd4B.DecimalPlaces = 0
                                Case Is = 8
                                    nmCmd5A.Enabled = 1
                                    nmCmd5A.Maximum = 1
                                    nmCmd5A.Increment = 1
                                    nmCmd5A.DecimalPlaces = 0
                                Case Is = 9
                                    nmCmd5B.Enabled = 1
                                    nmCmd5B.Maximum = 1
                                    nmCmd5B.Increment = 1
                                    nmCmd5B.DecimalPlaces = 0
                                Case Is = 10
                                    nmCmd6A.Enabled = 1
                                    nmCmd6A.Maximum = 1
                                    nmCmd6A.Increment = 1
                                    nmCmd6A.DecimalPlaces = 0
                                Case Is = 11
                                    nmCmd6B.Enabled = 1
                                    nmCmd6B.Maximum = 1
                                    nmCmd6B.Increment = 1
                                    nmCmd6B.DecimalPlaces = 0
                                Case Is = 12
                                    nmCmd7A.Enabled = 1
                                    nmCmd7A.Maximum = 1
                                    nmCmd7A.Increment = 1
                                    nmCmd7A.DecimalPlaces = 0
                                Case Is = 13
                                    nmCmd7B.Enabled = 1
                                    nmCmd7B.Maximum = 1
                                    nmCmd7B.Increment = 1
                                    nmCmd7B.DecimalPlaces = 0
                                Case Is = 14
                                    nmCmd8A.Enabled = 1
                                    nmCmd8A.Maximum = 1
                                    nmCmd8A.Increment = 1
                                    nmCmd8A.DecimalPlaces = 0
                                Case Is = 15
                                    nmCmd8B.Enabled = 1
                                    nmCmd8B.Maximum = 1
                                    nmCmd8B.Increment = 1
                                    nmCmd8B.DecimalPlaces = 0
                            End Select
                    End Select


                    ' ----------------------------------------------------------------------------
                Case Is = 7 ' serial silo
                    ' The serial silo handles modes 0, 1, 5, 6 and 7. Modes 2 to 4 used on other
                    ' blocks change nothing here.
                    Select Case PortConfig(Ctr)
                        ' Silo mode 0 works like the curtain's: any of the 16 boxes can be
                        ' disabled, and no other control is written.
                        Case Is = 0
                            Select Case Ctr
                                Case Is = 0
                                    nmCmd1A.Enabled = 0
                                Case Is = 1
                                    nmCmd1B.Enabled = 0
                                Case Is = 2
                                    nmCmd2A.Enabled = 0
                                Case Is = 3
                                    nmCmd2B.Enabled = 0
                                Case Is = 4
                                    nmCmd3A.Enabled = 0
                                Case Is = 5
                                    nmCmd3B.Enabled = 0
                                Case Is = 6
                                    nmCmd4A.Enabled = 0
                                Case Is = 7
                                    nmCmd4B.Enabled = 0
                                Case Is = 8
                                    nmCmd5A.Enabled = 0
                                Case Is = 9
                                    nmCmd5B.Enabled = 0
                                Case Is = 10
                                    nmCmd6A.Enabled = 0
                                Case Is = 11
                                    nmCmd6B.Enabled = 0
                                Case Is = 12
                                    nmCmd7A.Enabled = 0
                                Case Is = 13
                                    nmCmd7B.Enabled = 0
                                Case Is = 14
                                    nmCmd8A.Enabled = 0
                                Case Is = 15
                                    nmCmd8B.Enabled = 0
                            End Select
                        ' Silo mode 1 is the 0 or 1 mode for all 16 boxes, with the same four
                        ' writes per box as the curtain.
                        Case Is = 1
                            Select Case Ctr
                                Case Is = 0
                                    nmCmd1A.Enabled = 1
                                    nmCmd1A.Maximum = 1
                                    nmCmd1A.Increment = 1
                                    nmCmd1A.DecimalPlaces = 0
                                Case Is = 1
                                    nmCmd1B.Enabled = 1
                                    nmCmd1B.Maximum = 1
                                    nmCmd1B.Increment = 1
                                    nmCmd1B.DecimalPlaces = 0
                                Case Is = 2
                                    nmCmd2A.Enabled = 1
                                    nmCmd2A.Maximum = 1
                                    nmCmd2A.Increment = 1
                                    nmCmd2A.DecimalPlaces = 0
                                Case Is = 3
                                    nmCmd2B.Enabled = 1
                                    nmCmd2B.Maximum = 1
                                    nmCmd2B.Increment = 1
                                    nmCmd2B.DecimalPlaces = 0
                                Case Is = 4
                                    nmCmd3A.Enabled = 1
                                    nmCmd3A.Maximum = 1
                                    nmCmd3A.Increment = 1
                                    nmCmd3A.DecimalPlaces = 0
                                Case Is = 5
                                    nmCmd3B.Enabled = 1
                                    nmCmd3B.Maximum = 1
                                    nmCmd3B.Increment = 1
                                    nmCmd3B.DecimalPlaces = 0
                                Case Is = 6
                                    nmCmd4A.Enabled = 1
                                    nmCmd4A.Maximum = 1
                                    nmCmd4A.Increment = 1
                                    nmCmd4A.DecimalPlaces = 0
                                Case Is = 7
                                    nmCmd4B.Enabled = 1
                                    nmCmd4B.Maximum = 1
                                    nmCmd4B.Increment = 1
                                    nmCmd4B.DecimalPlaces = 0
                                Case Is = 8
                                    nmCmd5A.Enabled = 1
                                    nmCmd5A.Maximum = 1
                                    nmCmd5A.Increment = 1
                                    nmCmd5A.DecimalPlaces = 0
                                Case Is = 9
                                    nmCmd5B.Enabled = 1
                                    nmCmd5B.Maximum = 1
                                    nmCmd5B.Increment = 1
                                    nmCmd5B.DecimalPlaces = 0
                                Case Is = 10
                                    nmCmd6A.Enabled = 1
                                    nmCmd6A.Maximum = 1
                                    nmCmd6A.Increment = 1
                                    nmCmd6A.DecimalPlaces = 0
                                Case Is = 11
                                    nmCmd6B.Enabled = 1
                                    nmCmd6B.Maximum = 1
                                    nmCmd6B.Increment = 1
                                    nmCmd6B.DecimalPlaces = 0
                                Case Is = 12
                                    nmCmd7A.Enabled = 1
                                    nmCmd7A.Maximum = 1
                                    nmCmd7A.Increment = 1
                                    nmCmd7A.DecimalPlaces = 0
                                Case Is = 13
                                    nmCmd7B.Enabled = 1
                                    nmCmd7B.Maximum = 1
                                    nmCmd7B.Increment = 1
                                    nmCmd7B.DecimalPlaces = 0
                                Case Is = 14
                                    nmCmd8A.Enabled = 1
                                    nmCmd8A.Maximum = 1
                                    nmCmd8A.Increment = 1
                                    nmCmd8A.DecimalPlaces = 0
                                Case Is = 15
                                    nmCmd8B.Enabled = 1
                                    nmCmd8B.Maximum = 1
                                    nmCmd8B.Increment = 1
                                    nmCmd8B.DecimalPlaces = 0
                            End Select
                        ' Modes 5 and 6 give identical limits: up to 100 in tenths, shown with one
                        ' decimal.
                        Case Is = 5, 6
                            ' Case Is = 5, 6 lists two tests, Is = 5 and 6, and matches when
                            ' PortConfig(Ctr) is either value. The mode is not read again inside,
                            ' so the two modes cannot lead to different box settings here.
                            Select Case Ctr
                                Case Is = 0
                                    nmCmd1A.Enabled = 1
                                    ' On this block the other modes leave a limit of 1 or 10, so
                                    ' this write raises the limit and keeps Value. A limit of 4000
                                    ' left from another block's mode 2 would instead clamp a Value
                                    ' of 2500 to 100.
                                    nmCmd1A.Maximum = 100
                                    nmCmd1A.DecimalPlaces = 1
                                    nmCmd1A.Increment = 0.1
                                Case Is = 1
                                    nmCmd1B.Enabled = 1
                                    nmCmd1B.Maximum = 100
                                    nmCmd1B.DecimalPlaces = 1
                                    nmCmd1B.Increment = 0.1
                                Case Is = 2
                                    nmCmd2A.Enabled = 1
                                    nmCmd2A.Maximum = 100
                                    nmCmd2A.DecimalPlaces = 1
                                    nmCmd2A.Increment = 0.1
                                Case Is = 3
                                    nmCmd2B.Enabled = 1
                                    nmCmd2B.Maximum = 100
                                    nmCmd2B.DecimalPlaces = 1
                                    nmCmd2B.Increment = 0.1
                                Case Is = 4
                                    nmCmd3A.Enabled = 1
                                    nmCmd3A.Maximum = 100
                                    nmCmd3A.DecimalPlaces = 1
                                    nmCmd3A.Increment = 0.1
                                Case Is = 5
                                    nmCmd3B.Enabled = 1
                                    nmCmd3B.Maximum = 100
                                    nmCmd3B.DecimalPlaces = 1
                                    nmCmd3B.Increment = 0.1
                                Case Is = 6
                                    nmCmd4A.Enabled = 1
                                    nmCmd4A.Maximum = 100
                                    nmCmd4A.DecimalPlaces = 1
                                    nmCmd4A.Increment = 0.1
                                Case Is = 7
                                    nmCmd4B.Enabled = 1
                                    nmCmd4B.Maximum = 100
                                    nmCmd4B.DecimalPlaces = 1
                                    nmCmd4B.Increment = 0.1
                                Case Is = 8
                                    nmCmd5A.Enabled = 1
                                    nmCmd5A.Maximum = 100
                                    nmCmd5A.DecimalPlaces = 1
                                    nmCmd5A.Increment = 0.1
                                Case Is = 9
                                    nmCmd5B.Enabled = 1
                                    nmCmd5B.Maximum = 100
                                    nmCmd5B.DecimalPlaces = 1
                                    nmCmd5B.Increment = 0.1
                                Case Is = 10
                                    nmCmd6A.Enabled = 1
                                    nmCmd6A.Maximum = 100
                                    nmCmd6A.DecimalPlaces = 1
                                    nmCmd6A.Increment = 0.1
                                Case Is = 11
                                    nmCmd6B.Enabled = 1
                                    nmCmd6B.Maximum = 100
                                    nmCmd6B.DecimalPlaces = 1
                                    nmCmd6B.Increment = 0.1
                                Case Is = 12
                                    nmCmd7A.Enabled = 1
                                    nmCmd7A.Maximum = 100
                                    nmCmd7A.DecimalPlaces = 1
                                    nmCmd7A.Increment = 0.1
                                Case Is = 13
                                    nmCmd7B.Enabled = 1
                                    nmCmd7B.Maximum = 100
                                    nmCmd7B.DecimalPlaces = 1
                                    nmCmd7B.Increment = 0.1
                                Case Is = 14
                                    nmCmd8A.Enabled = 1
                                    nmCmd8A.Maximum = 100
                                    nmCmd8A.DecimalPlaces = 1
                                    nmCmd8A.Increment = 0.1
                                Case Is = 15
                                    nmCmd8B.Enabled = 1
                                    nmCmd8B.Maximum = 100
                                    nmCmd8B.DecimalPlaces = 1
                                    nmCmd8B.Increment = 0.1

                            End Select
                        ' Mode 7 allows up to 10 in steps of 0.01, shown with two decimals. From 0
                        ' to 10 that is 1000 steps. A Value above 10 is lowered to 10.
                        Case Is = 7
                            ' Mode 7 is the only mode in this method that sets two decimal places.
                            Select Case Ctr
                                Case Is = 0
                                    nmCmd1A.Enabled = 1
                                    ' Coming from mode 5 or 6 with Value 37.5, this write lowers
                                    ' the limit from 100 to 10 and Value becomes 10 while
                                    ' DecimalPlaces is still 1. The next write makes it show as
                                    ' 10.00.
                                    nmCmd1A.Maximum = 10
                                    nmCmd1A.DecimalPlaces = 2
                                    ' The Double 0.01 converts to exactly 0.01 as a Decimal, so a
                                    ' hundred presses add exactly 1.
                                    nmCmd1A.Increment = 0.01
                                Case Is = 1
                                    nmCmd1B.Enabled = 1
                                    nmCmd1B.Maximum = 10
                                    nmCmd1B.DecimalPlaces = 2
                                    nmCmd1B.Increment = 0.01
                                Case Is = 2
                                    nmCmd2A.Enabled = 1
                                    nmCmd2A.Maximum = 10
                                    nmCmd2A.DecimalPlaces = 2
                                    nmCmd2A.Increment = 0.01
                                Case Is = 3
                                    nmCmd2B.Enabled = 1
                                    nmCmd2B.Maximum = 10
                                    nmCmd2B.DecimalPlaces = 2
                                    nmCmd2B.Increment = 0.01
                                Case Is = 4
                                    nmCmd3A.Enabled = 1
                                    nmCmd3A.Maximum = 10
                                    nmCmd3A.DecimalPlaces = 2
                                    nmCmd3A.Increment = 0.01
                                Case Is = 5
                                    nmCmd3B.Enabled = 1
                                    nmCmd3B.Maximum = 10
                                    nmCmd3B.DecimalPlaces = 2
                                    nmCmd3B.Increment = 0.01
                                Case Is = 6
                                    nmCmd4A.Enabled = 1
                                    nmCmd4A.Maximum = 10
                                    nmCmd4A.DecimalPlaces = 2
                                    nmCmd4A.Increment = 0.01
                                Case Is = 7
                                    nmCmd4B.Enabled = 1
                                    nmCmd4B.Maximum = 10
                                    nmCmd4B.DecimalPlaces = 2
                                    nmCmd4B.Increment = 0.01
                                Case Is = 8
                                    nmCmd5A.Enabled = 1
                                    nmCmd5A.Maximum = 10
                                    nmCmd5A.DecimalPlaces = 2
                                    nmCmd5A.Increment = 0.01
                                Case Is = 9
                                    nmCmd5B.Enabled = 1
                                    nmCmd5B.Maximum = 10
                                    nmCmd5B.DecimalPlaces = 2
                                    nmCmd5B.Increment = 0.01
                                Case Is = 10
                                    nmCmd6A.Enabled = 1
                                    nmCmd6A.Maximum = 10
                                    nmCmd6A.DecimalPlaces = 2
                                    nmCmd6A.Increment = 0.01
                                Case Is = 11
                                    nmCmd6B.Enabled = 1
                                    nmCmd6B.Maximum = 10
                                    nmCmd6B.DecimalPlaces = 2
                                    nmCmd6B.Increment = 0.01
                                Case Is = 12
                                    nmCmd7A.Enabled = 1
                                    nmCmd7A.Maximum = 10
                                    nmCmd7A.DecimalPlaces = 2
                                    nmCmd7A.Increment = 0.01
                                Case Is = 13
                                    nmCmd7B.Enabled = 1
                                    nmCmd7B.Maximum = 10
                                    nmCmd7B.DecimalPlaces = 2
                                    nmCmd7B.Increment = 0.01
                                Case Is = 14
                                    nmCmd8A.Enabled = 1
                                    nmCmd8A.Maximum = 10
                                    nmCmd8A.DecimalPlaces = 2
                                    nmCmd8A.Increment = 0.01
                                Case Is = 15
                                    nmCmd8B.Enabled = 1
                                    nmCmd8B.Maximum = 10
                                    nmCmd8B.DecimalPlaces = 2
                                    nmCmd8B.Increment = 0.01
                            End Select
                    End Select


                    ' B221 DIG 
                Case Is = 41
                    ' This block uses different mode codes: 11 is a 0 or 1 value, 12 is up to 100
                    ' in tenths, and 13 is up to 4 in thousandths. Only Ctr 0 to 7 have boxes.
                    Select Case PortConfig(Ctr)
                        ' This case is deliberately empty. Matching it sends modes 7 to 10 to no
                        ' setting at all, so the port keeps its state. Case order does not matter,
                        ' because each value appears once.
                        Case Is = 7, 8, 9, 10 'no HC11, MC, RS422-Rx


                        ' Mode 0 here lists Ctr 0 to 7, like MCD1, so boxes 5A to 8B are not
                        ' disabled on this block.
                        Case Is = 0
                            ' Mode 0 clears the cbDir flag through ui_update and disables the box
                            ' for the first eight ports.
                            Select Case Ctr
                                Case Is = 0
                                    ' The cbDir flag on ui_update is cleared before Enabled, the
                                    ' reverse of the order in GBS mode 0. Neither write depends on
                                    ' the other, so the order has no effect here.
                                    ui_update.cbDir1A_Visible = 0
                                    nmCmd1A.Enabled = 0
                                Case Is = 1
                                    ui_update.cbDir1B_Visible = 0
                                    nmCmd1B.Enabled = 0
                                Case Is = 2
                                    ui_update.cbDir2A_Visible = 0
                                    nmCmd2A.Enabled = 0
                                Case Is = 3
                                    ui_update.cbDir2B_Visible = 0
                                    nmCmd2B.Enabled = 0
                                Case Is = 4
                                    ui_update.cbDir3A_Visible = 0
                                    nmCmd3A.Enabled = 0
                                Case Is = 5
                                    ui_update.cbDir3B_Visible = 0
                                    nmCmd3B.Enabled = 0
                                Case Is = 6
                                    ui_update.cbDir4A_Visible = 0
                                    nmCmd4A.Enabled = 0
                                Case Is = 7
                                    ui_update.cbDir4B_Visible = 0
                                    nmCmd4B.Enabled = 0
                            End Select
                        ' Mode 11 is this block's 0 or 1 mode. It makes the same four box writes
                        ' per port as mode 1 on the other blocks.
                        Case Is = 11
                            Select Case Ctr
                                Case Is = 0
                                    nmCmd1A.Enabled = 1
                                    nmCmd1A.Maximum = 1
                                    nmCmd1A.Increment = 1
                                    nmCmd1A.DecimalPlaces = 0
                                    ' In mode 11 the first four ports hide cbDir on the control
                                    ' itself rather than through ui_update. 3A to 4B get no cbDir
                                    ' write in this mode.
                                    cbDir1A.Visible = 0
                                Case Is = 1
                                    nmCmd1B.Enabled = 1
                                    nmCmd1B.Maximum = 1
                                    nmCmd1B.Increment = 1
                                    nmCmd1B.DecimalPlaces = 0
                                    ' 1B hides its direction box directly, like 1A above. Mode 0
                                    ' on this block goes through the ui_update flags for all eight
                                    ' ports instead.
                                    cbDir1B.Visible = 0
                                Case Is = 2
                                    nmCmd2A.Enabled = 1
                                    nmCmd2A.Maximum = 1
                                    nmCmd2A.Increment = 1
                                    nmCmd2A.DecimalPlaces = 0
                                    cbDir2A.Visible = 0
                                Case Is = 3
                                    nmCmd2B.Enabled = 1
                                    nmCmd2B.Maximum = 1
                                    nmCmd2B.Increment = 1
                                    nmCmd2B.DecimalPlaces = 0
                                    cbDir2B.Visible = 0
                                ' From Ctr 4 on, mode 11 writes no cbDir state, so ports 3A to 4B
                                ' keep whatever direction state they had before.
                                Case Is = 4
                                    nmCmd3A.Enabled = 1
                                    nmCmd3A.Maximum = 1
                                    nmCmd3A.Increment = 1
                                    nmCmd3A.DecimalPlaces = 0
                                Case Is = 5
                                    nmCmd3B.Enabled = 1
                                    nmCmd3B.Maximum = 1
                                    nmCmd3B.Increment = 1
                                    nmCmd3B.DecimalPlaces = 0
                                Case Is = 6
                                    nmCmd4A.Enabled = 1
                                    nmCmd4A.Maximum = 1
                                    nmCmd4A.Increment = 1
                                    nmCmd4A.DecimalPlaces = 0
                                Case Is = 7
                                    nmCmd4B.Enabled = 1
                                    nmCmd4B.Maximum = 1
                                    nmCmd4B.Increment = 1
                                    nmCmd4B.DecimalPlaces = 0
                            End Select
                        ' Mode 12 splits its ports. 1A to 2B set cbDir visibility from a combo
                        ' box, while 3A to 4B clear a ui_update flag. The range is 0 to 100 in
                        ' tenths for all eight.
                        Case Is = 12
                            Select Case Ctr
                                Case Is = 0
                                    ' 1A and 1B both follow cbPort1HWCnfg. The box shows only when
                                    ' its SelectedIndex is 2. With nothing selected, SelectedIndex
                                    ' is -1 and the box is hidden.
                                    cbDir1A.Visible = If(cbPort1HWCnfg.SelectedIndex = 2, 1, 0)
                                    nmCmd1A.Enabled = 1
                                    nmCmd1A.DecimalPlaces = 1
                                    nmCmd1A.Increment = 0.1
                                    ' Coming from mode 13 with Value 3.5, raising Maximum to 100
                                    ' keeps 3.5, which now shows as 3.5 with one decimal place.
                                    nmCmd1A.Maximum = 100
                                Case Is = 1
                                    ' cbPort1HWCnfg is read when this pass runs. With
                                    ' SelectedIndex 2 the If gives 1 and the box shows. With 0, 1
                                    ' or 3 it gives 0 and the box is hidden. This line reads the
                                    ' selection only at that moment.
                                    cbDir1B.Visible = If(cbPort1HWCnfg.SelectedIndex = 2, 1, 0)
                                    nmCmd1B.Enabled = 1
                                    nmCmd1B.DecimalPlaces = 1
                                    nmCmd1B.Increment = 0.1
                                    nmCmd1B.Maximum = 100
                                Case Is = 2
                                    ' 2A and 2B both follow cbPort2HWCnfg in the same way.
                                    cbDir2A.Visible = If(cbPort2HWCnfg.SelectedIndex = 2, 1, 0)
                                    nmCmd2A.Enabled = 1
                                    nmCmd2A.DecimalPlaces = 1
                                    nmCmd2A.Increment = 0.1
                                    nmCmd2A.Maximum = 100
                                Case Is = 3
                                    ' cbDir2B follows cbPort2HWCnfg, the same combo box as 2A, so
                                    ' when both ports are in mode 12, 2A and 2B show or hide
                                    ' together.
                                    cbDir2B.Visible = If(cbPort2HWCnfg.SelectedIndex = 2, 1, 0)
                                    nmCmd2B.Enabled = 1
                                    nmCmd2B.DecimalPlaces = 1
                                    nmCmd2B.Increment = 0.1
                                    nmCmd2B.Maximum = 100
                                Case Is = 4
                                    ' Ports 3A to 4B clear their flag through ui_update instead of
                                    ' reading a combo box.
                                    ui_update.cbDir3A_Visible = 0
                                    nmCmd3A.Enabled = 1
                                    nmCmd3A.DecimalPlaces = 1
                                    nmCmd3A.Increment = 0.1
                                    nmCmd3A.Maximum = 100
                                Case Is = 5
                                    ' 3B clears its ui_update flag the same way. No combo box is
                                    ' read for ports 3A to 4B.
                                    ui_update.cbDir3B_Visible = 0
                                    nmCmd3B.Enabled = 1
                                    nmCmd3B.DecimalPlaces = 1
                                    nmCmd3B.Increment = 0.1
                                    nmCmd3B.Maximum = 100
                                Case Is = 6
                                    ui_update.cbDir4A_Visible = 0
                                    nmCmd4A.Enabled = 1
                                    nmCmd4A.DecimalPlaces = 1
                                    nmCmd4A.Increment = 0.1
                                    nmCmd4A.Maximum = 100
                                Case Is = 7
                                    ui_update.cbDir4B_Visible = 0
                                    nmCmd4B.Enabled = 1
                                    nmCmd4B.DecimalPlaces = 1
                                    nmCmd4B.Increment = 0.1
                                    nmCmd4B.Maximum = 100
                            End Select
                        ' Mode 13 allows up to 4 in thousandths, and any higher Value is clamped
                        ' to 4.
                        Case Is = 13
                            ' Mode 13 covers Ctr 0 to 7. It hides the direction box directly for
                            ' 1A to 2B and, as mode 11 does, leaves the cbDir state of 3A to 4B
                            ' alone.
                            Select Case Ctr
                                Case Is = 0
                                    ' In mode 13 the direction box is hidden for the first four
                                    ' ports. 3A to 4B get no cbDir write.
                                    cbDir1A.Visible = 0
                                    nmCmd1A.Enabled = 1
                                    nmCmd1A.DecimalPlaces = 3
                                    nmCmd1A.Increment = 0.001
                                    nmCmd1A.Maximum = 4
                                Case Is = 1
                                    ' 1B is hidden unconditionally here, unlike mode 12, where it
                                    ' follows cbPort1HWCnfg.
                                    cbDir1B.Visible = 0
                                    nmCmd1B.Enabled = 1
                                    nmCmd1B.DecimalPlaces = 3
                                    nmCmd1B.Increment = 0.001
                                    nmCmd1B.Maximum = 4
                                Case Is = 2
                                    cbDir2A.Visible = 0
                                    nmCmd2A.Enabled = 1
                                    nmCmd2A.DecimalPlaces = 3
                                    nmCmd2A.Increment = 0.001
                                    nmCmd2A.Maximum = 4
                                Case Is = 3
                                    cbDir2B.Visible = 0
                                    nmCmd2B.Enabled = 1
                                    nmCmd2B.DecimalPlaces = 3
                                    nmCmd2B.Increment = 0.001
                                    nmCmd2B.Maximum = 4
                                ' Coming from mode 12 with Value 55.5, this entry's Maximum write
                                ' clamps 3A to 4. It shows as 4.000 because DecimalPlaces 3 is
                                ' written first.
                                Case Is = 4
                                    nmCmd3A.Enabled = 1
                                    nmCmd3A.DecimalPlaces = 3
                                    nmCmd3A.Increment = 0.001
                                    nmCmd3A.Maximum = 4
                                Case Is = 5
                                    nmCmd3B.Enabled = 1
                                    nmCmd3B.DecimalPlaces = 3
                                    nmCmd3B.Increment = 0.001
                                    nmCmd3B.Maximum = 4
                                Case Is = 6
                                    nmCmd4A.Enabled = 1
                                    nmCmd4A.DecimalPlaces = 3
                                    nmCmd4A.Increment = 0.001
                                    nmCmd4A.Maximum = 4
                                Case Is = 7
                                    nmCmd4B.Enabled = 1
                                    nmCmd4B.DecimalPlaces = 3
                                    nmCmd4B.Increment = 0.001
                                    nmCmd4B.Maximum = 4
                            End Select
                    End Select

                ' Block 45 covers all 16 ports but handles only modes 0 and 11. Mode 11 is the 0
                ' or 1 mode, as on block 41. Every other mode leaves the port unchanged.
                Case Is = 45
                    ' Unlike block 41, there is no empty case for modes 7 to 10 here, but the
                    ' effect is the same: an unmatched mode passes End Select with no write.
                    Select Case PortConfig(Ctr)
                        ' Mode 0 covers all 16 indices here, as on MCA.
                        Case Is = 0
                            Select Case Ctr
                                Case Is = 0
                                    nmCmd1A.Enabled = 0
                                Case Is = 1
                                    nmCmd1B.Enabled = 0
                                Case Is = 2
                                    nmCmd2A.Enabled = 0
                                Case Is = 3
                                    nmCmd2B.Enabled = 0
                                Case Is = 4
                                    nmCmd3A.Enabled = 0
                                Case Is = 5
                                    nmCmd3B.Enabled = 0
                                Case Is = 6
                                    nmCmd4A.Enabled = 0
                                Case Is = 7
                                    nmCmd4B.Enabled = 0
                                Case Is = 8
                                    nmCmd5A.Enabled = 0
                                Case Is = 9
                                    nmCmd5B.Enabled = 0
                                Case Is = 10
                                    nmCmd6A.Enabled = 0
                                Case Is = 11
                                    nmCmd6B.Enabled = 0
                                Case Is = 12
                                    nmCmd7A.Enabled = 0
                                Case Is = 13
                                    nmCmd7B.Enabled = 0
                                Case Is = 14
                                    nmCmd8A.Enabled = 0
                                Case Is = 15
                                    nmCmd8B.Enabled = 0
                            End Select
                        ' Each of the 16 boxes is limited to 0 or 1 in whole steps.
                        Case Is = 11
                            ' This block writes no cbDir, counter or ui_update member. Only the 16
                            ' command boxes are touched.
                            Select Case Ctr
                                ' Coming from a 0 to 4000 mode with Value 2500, the Maximum write
                                ' in each entry clamps the box to 1 before DecimalPlaces is set to
                                ' 0.
                                Case Is = 0
                                    nmCmd1A.Enabled = 1
                                    nmCmd1A.Maximum = 1
                                    nmCmd1A.Increment = 1
                                    nmCmd1A.DecimalPlaces = 0
                                Case Is = 1
                                    nmCmd1B.Enabled = 1
                                    nmCmd1B.Maximum = 1
                                    nmCmd1B.Increment = 1
                                    nmCmd1B.DecimalPlaces = 0
                                Case Is = 2
                                    nmCmd2A.Enabled = 1
                                    nmCmd2A.Maximum = 1
                                    nmCmd2A.Increment = 1
                                    nmCmd2A.DecimalPlaces = 0
                                Case Is = 3
                                    nmCmd2B.Enabled = 1
                                    nmCmd2B.Maximum = 1
                                    nmCmd2B.Increment = 1
                                    nmCmd2B.DecimalPlaces = 0
                                Case Is = 4
                                    nmCmd3A.Enabled = 1
                                    nmCmd3A.Maximum = 1
                                    nmCmd3A.Increment = 1
                                    nmCmd3A.DecimalPlaces = 0
                                Case Is = 5
                                    nmCmd3B.Enabled = 1
                                    nmCmd3B.Maximum = 1
                                    nmCmd3B.Increment = 1
                                    nmCmd3B.DecimalPlaces = 0
                                Case Is = 6
                                    nmCmd4A.Enabled = 1
                                    nmCmd4A.Maximum = 1
                                    nmCmd4A.Increment = 1
                                    nmCmd4A.DecimalPlaces = 0
                                Case Is = 7
                                    nmCmd4B.Enabled = 1
                                    nmCmd4B.Maximum = 1
                                    nmCmd4B.Increment = 1
                                    nmCmd4B.DecimalPlaces = 0
                                Case Is = 8
                                    nmCmd5A.Enabled = 1
                                    nmCmd5A.Maximum = 1
                                    nmCmd5A.Increment = 1
                                    nmCmd5A.DecimalPlaces = 0
                                Case Is = 9
                                    nmCmd5B.Enabled = 1
                                    nmCmd5B.Maximum = 1
                                    nmCmd5B.Increment = 1
                                    nmCmd5B.DecimalPlaces = 0
                                Case Is = 10
                                    nmCmd6A.Enabled = 1
                                    nmCmd6A.Maximum = 1
                                    nmCmd6A.Increment = 1
                                    nmCmd6A.DecimalPlaces = 0
                                Case Is = 11
                                    nmCmd6B.Enabled = 1
                                    nmCmd6B.Maximum = 1
                                    nmCmd6B.Increment = 1
                                    nmCmd6B.DecimalPlaces = 0
                                Case Is = 12
                                    nmCmd7A.Enabled = 1
                                    nmCmd7A.Maximum = 1
                                    nmCmd7A.Increment = 1
                                    nmCmd7A.DecimalPlaces = 0
                                Case Is = 13
                                    nmCmd7B.Enabled = 1
                                    nmCmd7B.Maximum = 1
                                    nmCmd7B.Increment = 1
                                    nmCmd7B.DecimalPlaces = 0
                                Case Is = 14
                                    nmCmd8A.Enabled = 1
                                    nmCmd8A.Maximum = 1
                                    nmCmd8A.Increment = 1
                                    nmCmd8A.DecimalPlaces = 0
                                Case Is = 15
                                    nmCmd8B.Enabled = 1
                                    nmCmd8B.Maximum = 1
                                    nmCmd8B.Increment = 1
                                    nmCmd8B.DecimalPlaces = 0
                            End Select
                    End Select

                ' In mode 0 this block disables boxes for Ctr 0 to 7. In modes 11 to 13 it
                ' configures only Ctr 0 to 3. Higher indices keep their state, and no cbDir
                ' control is written on this block.
                Case Is = 81 ' vga 
                    ' The mode codes follow block 41: 11, 12 and 13. Unlike block 41, ports 3A to
                    ' 4B are handled here only in mode 0.
                    Select Case PortConfig(Ctr)
                        ' Modes 7 to 10 match this empty case and change nothing, as on block 41.
                        Case Is = 7, 8, 9, 10 'no HC11, MC, RS422-Rx

                        ' Mode 0 lists Ctr 0 to 7, so on this block 3A to 4B can be disabled but
                        ' are never enabled again.
                        Case Is = 0
                            Select Case Ctr
                                Case Is = 0
                                    nmCmd1A.Enabled = 0
                                Case Is = 1
                                    nmCmd1B.Enabled = 0
                                Case Is = 2
                                    nmCmd2A.Enabled = 0
                                Case Is = 3
                                    nmCmd2B.Enabled = 0
                                Case Is = 4
                                    nmCmd3A.Enabled = 0
                                Case Is = 5
                                    nmCmd3B.Enabled = 0
                                Case Is = 6
                                    nmCmd4A.Enabled = 0
                                Case Is = 7
                                    nmCmd4B.Enabled = 0
                            End Select
                        ' Mode 11 lists only Ctr 0 to 3. A port at Ctr 4 to 7 in mode 11 stays as
                        ' it was, which is disabled if mode 0 ran for it earlier.
                        Case Is = 11
                            Select Case Ctr
                                Case Is = 0
                                    nmCmd1A.Enabled = 1
                                    nmCmd1A.Maximum = 1
                                    nmCmd1A.Increment = 1
                                    nmCmd1A.DecimalPlaces = 0
                                Case Is = 1
                                    nmCmd1B.Enabled = 1
                                    nmCmd1B.Maximum = 1
                                    nmCmd1B.Increment = 1
                                    nmCmd1B.DecimalPlaces = 0
                                Case Is = 2
                                    nmCmd2A.Enabled = 1
                                    nmCmd2A.Maximum = 1
                                    nmCmd2A.Increment = 1
                                    nmCmd2A.DecimalPlaces = 0
                                Case Is = 3
                                    nmCmd2B.Enabled = 1
                                    nmCmd2B.Maximum = 1
                                    nmCmd2B.Increment = 1
                                    nmCmd2B.DecimalPlaces = 0

                            End Select
                        ' Mode 12 allows up to 100 in tenths for the first four ports.
                        Case Is = 12
                            ' Mode 12 gives 1A to 2B the 0 to 100 range. Unlike mode 12 on block
                            ' 41, no cbDir visibility is written here.
                            Select Case Ctr
                                Case Is = 0

                                    nmCmd1A.Enabled = 1
                                    nmCmd1A.DecimalPlaces = 1
                                    nmCmd1A.Increment = 0.1
                                    nmCmd1A.Maximum = 100
                                Case Is = 1

                                    nmCmd1B.Enabled = 1
                                    nmCmd1B.DecimalPlaces = 1
                                    nmCmd1B.Increment = 0.1
                                    nmCmd1B.Maximum = 100
                                Case Is = 2

                                    nmCmd2A.Enabled = 1
                                    nmCmd2A.DecimalPlaces = 1
                                    nmCmd2A.Increment = 0.1
                                    nmCmd2A.Maximum = 100
                                Case Is = 3

                                    nmCmd2B.Enabled = 1
                                    nmCmd2B.DecimalPlaces = 1
                                    nmCmd2B.Increment = 0.1
                                    nmCmd2B.Maximum = 100

                            End Select

                        ' Mode 13 allows up to 4 in thousandths for the first four ports.
                        Case Is = 13
                            ' Mode 13 gives 1A to 2B the 0 to 4 range in thousandths, with the
                            ' same order of writes as block 41's mode 13.
                            Select Case Ctr
                                ' Coming from mode 12 with Value 80.0, the Maximum write on the
                                ' last line of this entry clamps 1A to 4, which then shows as
                                ' 4.000.
                                Case Is = 0
                                    nmCmd1A.Enabled = 1
                                    nmCmd1A.DecimalPlaces = 3
                                    nmCmd1A.Increment = 0.001
                                    nmCmd1A.Maximum = 4
                                Case Is = 1
                                    nmCmd1B.Enabled = 1
                                    nmCmd1B.DecimalPlaces = 3
                                    nmCmd1B.Increment = 0.001
                                    nmCmd1B.Maximum = 4
                                Case Is = 2
                                    nmCmd2A.Enabled = 1
                                    nmCmd2A.DecimalPlaces = 3
                                    nmCmd2A.Increment = 0.001
                                    nmCmd2A.Maximum = 4
                                Case Is = 3
                                    nmCmd2B.Enabled = 1
                                    nmCmd2B.DecimalPlaces = 3
                                    nmCmd2B.Increment = 0.001
                                    nmCmd2B.Maximum = 4
                            End Select
                    End Select

                ' Any HardwareID without a case, such as 6, changes nothing on this pass. The form
                ' keeps whatever an earlier call set.
                Case Else

            End Select

        Next

        ' UpdateMainPortText runs once, after all 16 passes, so it sees the final state of each
        ' box. It runs even when HardwareID matched no case. If a Value assignment in a counter
        ' branch throws, the loop stops and this call is skipped, and the captions stay as they
        ' were.
        UpdateMainPortText()

    End Sub

End Class
