' Holds the display state for sixteen port slots and sets it per model code. The ShowHide_
' routines write public Boolean show and enable flags. The Update_ routines rebuild sPortValue and
' sPortStatus from modSupport.PortConfig and the modProcessUI readings, picking a branch per slot
' on that slot's config code and appending a unit suffix. Each ShowHide_ routine has an Update_
' routine with the same model suffix, and Update_OFFLINE blanks every slot. Slot 2k holds side A
' of port k+1 and slot 2k+1 holds side B; flags a ShowHide_ routine does not write keep whatever
' the previous call left.
Imports System.Windows.Forms.ToolTip
Module ui_update

    ' ######################################################
    ' # BelroNex MODEL SPECIFICATION TO
    ' # BUSINESS MODULES INTERFACE
    ' # UI update data
    ' ######################################################

    ''' <summary>
    ''' value description per port (by port index)
    ''' </summary>
    Public sPortValue(16) As String


    ''' <summary>
    ''' value status per port (by port index)
    ''' </summary>
    Public sPortStatus(16) As String


    ' ######################################################
    ' # END BelroNex MODEL SPECIFICATION TO
    ' # BUSINESS MODULES INTERFACE
    ' # UI update data
    ' ######################################################


    ' ######################################################
    ' # BELRONEX UI MODULES UPDATE DATA
    ' # SHOW / ENABLE DATA
    ' ######################################################

    ' Port Id for left LEDS
    '
    ' Controls the visibility of the port left LED
    ' for BelroNex models to be updated by the UI update data
    '
    ' Visibility to be updated by the data update module according to the
    ' information contained in the Port config variable
    ' (see ui_update data layer at BelroNex model specification)
    '
    
    ' External Control Source A
    Public lblDirectA_Visible As Boolean
    
    ' External Control Source B
    Public lblDirectB_Visible As Boolean
    
    ' Control Command labels A
    Public lblCommandA_Visible As Boolean
    
    ' Control Command labels B
    Public lblCommandB_Visible As Boolean
    
    ''' <summary>
    ''' The A and B flags for ports one to eight follow the numbering the Update_ routines use for
    ''' slots, so Port3B lines up with slot 5 (2 × 2 + 1). As Boolean module fields they start
    ''' False.
    ''' </summary>
    Public Port1A_Visible As Boolean
    
    Public Port1B_Visible As Boolean
    
    Public Port2A_Visible As Boolean
    
    Public Port2B_Visible As Boolean
    
    Public Port3A_Visible As Boolean
    
    Public Port3B_Visible As Boolean
    
    Public Port4A_Visible As Boolean
    
    Public Port4B_Visible As Boolean
    
    Public Port5A_Visible As Boolean
    
    Public Port5B_Visible As Boolean
    
    Public Port6A_Visible As Boolean
    
    Public Port6B_Visible As Boolean
    
    Public Port7A_Visible As Boolean
    
    Public Port7B_Visible As Boolean
    
    Public Port8A_Visible As Boolean
    
    Public Port8B_Visible As Boolean


    ' Control numerics A visibility
    '
    ' Controls the visibility of the port left numerics
    ' for BelroNex models to be updated by the UI update data
    '
    ' Visibility to be updated by the data update module according to the
    ' information contained in the Port config variable
    ' (see ui_update data layer at BelroNex model specification)
    '
    Public nmCmd1A_Visible As Boolean
    
    ''' <summary>
    ''' Every ShowHide_ routine writes all sixteen nmCmd visibility flags, so after any of them runs
    ''' these hold exactly that model's layout. Before the first ShowHide_ call they are False.
    ''' </summary>
    Public nmCmd1B_Visible As Boolean
    
    Public nmCmd2A_Visible As Boolean
    
    Public nmCmd2B_Visible As Boolean
    
    Public nmCmd3A_Visible As Boolean
    
    Public nmCmd3B_Visible As Boolean
    
    Public nmCmd4A_Visible As Boolean
    
    Public nmCmd4B_Visible As Boolean
    
    Public nmCmd5A_Visible As Boolean
    
    Public nmCmd5B_Visible As Boolean
    
    Public nmCmd6A_Visible As Boolean
    
    Public nmCmd6B_Visible As Boolean
    
    Public nmCmd7A_Visible As Boolean
    
    Public nmCmd7B_Visible As Boolean
    
    Public nmCmd8A_Visible As Boolean
    
    Public nmCmd8B_Visible As Boolean


    ' Control numerics A enable
    '
    ' Controls the enabling of the control (usually the numerics) for the port.
    '
    ' To be updated by the data update module or by the UI actions
    '
    
    Public nmCmd1A_Enabled As Boolean
    
    ''' <summary>
    ''' Enable is set apart from visibility: ShowHide_34044_207 shows all sixteen numerics but
    ''' enables only the A sides, so a numeric can be visible and still disabled. Every ShowHide_
    ''' routine writes all sixteen enable flags, overwriting any value set since the last call.
    ''' </summary>
    Public nmCmd1B_Enabled As Boolean
    
    Public nmCmd2A_Enabled As Boolean
    
    Public nmCmd2B_Enabled As Boolean
    
    Public nmCmd3A_Enabled As Boolean
    
    Public nmCmd3B_Enabled As Boolean
    
    Public nmCmd4A_Enabled As Boolean
    
    Public nmCmd4B_Enabled As Boolean
    
    Public nmCmd5A_Enabled As Boolean
    
    Public nmCmd5B_Enabled As Boolean
    
    Public nmCmd6A_Enabled As Boolean
    
    Public nmCmd6B_Enabled As Boolean
    
    Public nmCmd7A_Enabled As Boolean
    
    Public nmCmd7B_Enabled As Boolean
    
    Public nmCmd8A_Enabled As Boolean
    
    Public nmCmd8B_Enabled As Boolean


    ' Direction control visibility
    '
    ' Controls the visibility of the port direction control
    ' for BelroNex models to be updated by the UI update data
    '
    ' Visibility to be updated by the data update module according to the
    ' information contained in the Port config variable
    ' (see ui_update data layer at BelroNex model specification)
    '
    
    Public cbDir1A_Visible As Boolean
    
    ''' <summary>
    ''' Only two routines write these flags. ShowHide_40044_201 clears all sixteen, and
    ''' ShowHide_34044_204 sets twelve to True and leaves 1A, 1B, 3A and 3B untouched. The other
    ''' ShowHide_ routines do not write them, so after a model switch they keep the previous model's
    ''' values; before any write they are False.
    ''' </summary>
    Public cbDir1B_Visible As Boolean
    
    Public cbDir2A_Visible As Boolean
    
    Public cbDir2B_Visible As Boolean
    
    Public cbDir3A_Visible As Boolean
    
    Public cbDir3B_Visible As Boolean
    
    Public cbDir4A_Visible As Boolean
    
    Public cbDir4B_Visible As Boolean
    
    Public cbDir5A_Visible As Boolean
    
    Public cbDir5B_Visible As Boolean
    
    Public cbDir6A_Visible As Boolean
    
    Public cbDir6B_Visible As Boolean
    
    Public cbDir7A_Visible As Boolean
    
    Public cbDir7B_Visible As Boolean
    
    Public cbDir8A_Visible As Boolean
    
    Public cbDir8B_Visible As Boolean

    ' Extra Commands visibility
    '
    ' Controls the visibility of the extra commands
    ' for BelroNex models to be updated by the UI update data
    '
    ' Visibility to be updated by the data update module
    ' (see ui_update data layer at BelroNex model specification)
    '
    Public cbCmd52_Visible As Boolean = True
    
    ''' <summary>
    ''' These seven start True, unlike the other flags, so the extra commands count as shown before
    ''' any ShowHide_ call. Every ShowHide_ routine writes all seven, and ShowHide_40010_201 is the
    ''' only one that sets them False.
    ''' </summary>
    Public cbCmd53_Visible As Boolean = True
    
    Public cbCmd54_Visible As Boolean = True
    
    Public cbCmd55_Visible As Boolean = True
    
    Public cbCmd56_Visible As Boolean = True
    
    Public cbCmd57_Visible As Boolean = True
    
    Public cbCmd58_Visible As Boolean = True

    
    ''' <summary>
    ''' Layout for 34044_201: command labels on, direct labels off, numerics for ports 1 to 4 shown
    ''' and enabled, ports 5 to 8 hidden and disabled, extra commands shown. The cbDir and Port
    ''' flags are not written and keep their earlier values.
    ''' </summary>
    Public Sub ShowHide_34044_201()
        ' All points are to operate according to the data in portConfig variable
        lblCommandA_Visible = True
        ' All four label flags are written by every ShowHide_ routine, so they always reflect the
        ' last model set.
        lblCommandB_Visible = True
        lblDirectA_Visible = False
        lblDirectB_Visible = False

        ' In this routine visibility and enable take the same value slot by slot, so a hidden
        ' numeric is also disabled.
        nmCmd1A_Visible = True
        nmCmd1B_Visible = True
        nmCmd2A_Visible = True
        nmCmd2B_Visible = True
        nmCmd3A_Visible = True
        nmCmd3B_Visible = True
        nmCmd4A_Visible = True
        nmCmd4B_Visible = True
        ' Ports 5 to 8 are hidden here, yet Update_34044_201 still fills slots 8 to 15 from the
        ' input readings; the strings are built whatever these flags say.
        nmCmd5A_Visible = False
        nmCmd5B_Visible = False
        nmCmd6A_Visible = False
        nmCmd6B_Visible = False
        nmCmd7A_Visible = False
        nmCmd7B_Visible = False
        nmCmd8A_Visible = False
        nmCmd8B_Visible = False

        ' Enable follows visibility: ports 1 to 4 on, ports 5 to 8 off.
        nmCmd1A_Enabled = True
        nmCmd1B_Enabled = True
        nmCmd2A_Enabled = True
        nmCmd2B_Enabled = True
        nmCmd3A_Enabled = True
        nmCmd3B_Enabled = True
        nmCmd4A_Enabled = True
        nmCmd4B_Enabled = True
        nmCmd5A_Enabled = False
        nmCmd5B_Enabled = False
        nmCmd6A_Enabled = False
        nmCmd6B_Enabled = False
        nmCmd7A_Enabled = False
        nmCmd7B_Enabled = False
        nmCmd8A_Enabled = False
        nmCmd8B_Enabled = False

        ' Written on each call even though the fields start True, because an earlier
        ' ShowHide_40010_201 call may have set them False.
        cbCmd52_Visible = True
        cbCmd53_Visible = True
        cbCmd54_Visible = True
        cbCmd55_Visible = True
        cbCmd56_Visible = True
        cbCmd57_Visible = True
        cbCmd58_Visible = True

    End Sub


    ''' <summary>
    ''' Hides every command label, direct label and numeric and disables all numerics; only the
    ''' extra commands stay shown. Update_34044_202 still builds all sixteen value strings from the
    ''' input readings.
    ''' </summary>
    Public Sub ShowHide_34044_202()

        lblCommandA_Visible = False
        lblCommandB_Visible = False
        lblDirectA_Visible = False
        lblDirectB_Visible = False

        ' Every numeric is hidden, and the enable block below sets each of them False as well.
        nmCmd1A_Visible = False
        nmCmd1B_Visible = False
        nmCmd2A_Visible = False
        nmCmd2B_Visible = False
        nmCmd3A_Visible = False
        nmCmd3B_Visible = False
        nmCmd4A_Visible = False
        nmCmd4B_Visible = False
        nmCmd5A_Visible = False
        nmCmd5B_Visible = False
        nmCmd6A_Visible = False
        nmCmd6B_Visible = False
        nmCmd7A_Visible = False
        nmCmd7B_Visible = False
        nmCmd8A_Visible = False
        nmCmd8B_Visible = False

        nmCmd1A_Enabled = False
        nmCmd1B_Enabled = False
        nmCmd2A_Enabled = False
        nmCmd2B_Enabled = False
        nmCmd3A_Enabled = False
        nmCmd3B_Enabled = False
        nmCmd4A_Enabled = False
        nmCmd4B_Enabled = False
        nmCmd5A_Enabled = False
        nmCmd5B_Enabled = False
        nmCmd6A_Enabled = False
        nmCmd6B_Enabled = False
        nmCmd7A_Enabled = False
        nmCmd7B_Enabled = False
        nmCmd8A_Enabled = False
        nmCmd8B_Enabled = False

        ' Set True again here, as in every ShowHide_ routine but one, so a prior
        ' ShowHide_40010_201 call does not leave the extra commands hidden.
        cbCmd52_Visible = True
        cbCmd53_Visible = True
        cbCmd54_Visible = True
        cbCmd55_Visible = True
        cbCmd56_Visible = True
        cbCmd57_Visible = True
        cbCmd58_Visible = True

    End Sub

    ''' <summary>
    ''' All sixteen numerics shown and enabled with the command labels; direct labels hidden. Pairs
    ''' with Update_34044_203, which reads output feedback for every slot, so each slot shown here
    ''' has a value string unless its config code is 0.
    ''' </summary>
    Public Sub ShowHide_34044_203()

        lblCommandA_Visible = True
        lblCommandB_Visible = True
        lblDirectA_Visible = False
        lblDirectB_Visible = False

        ' Every numeric is visible, and with the enable block below all sixteen are enabled in
        ' this layout.
        nmCmd1A_Visible = True
        nmCmd1B_Visible = True
        nmCmd2A_Visible = True
        nmCmd2B_Visible = True
        nmCmd3A_Visible = True
        nmCmd3B_Visible = True
        nmCmd4A_Visible = True
        nmCmd4B_Visible = True
        ' Showing ports 5 to 8 is where this layout differs from ShowHide_34044_201.
        nmCmd5A_Visible = True
        nmCmd5B_Visible = True
        nmCmd6A_Visible = True
        nmCmd6B_Visible = True
        nmCmd7A_Visible = True
        nmCmd7B_Visible = True
        nmCmd8A_Visible = True
        nmCmd8B_Visible = True

        nmCmd1A_Enabled = True
        nmCmd1B_Enabled = True
        nmCmd2A_Enabled = True
        nmCmd2B_Enabled = True
        nmCmd3A_Enabled = True
        nmCmd3B_Enabled = True
        nmCmd4A_Enabled = True
        nmCmd4B_Enabled = True
        nmCmd5A_Enabled = True
        nmCmd5B_Enabled = True
        nmCmd6A_Enabled = True
        nmCmd6B_Enabled = True
        nmCmd7A_Enabled = True
        nmCmd7B_Enabled = True
        nmCmd8A_Enabled = True
        nmCmd8B_Enabled = True

        ' Extra commands shown, as in every routine but ShowHide_40010_201.
        cbCmd52_Visible = True
        cbCmd53_Visible = True
        cbCmd54_Visible = True
        cbCmd55_Visible = True
        cbCmd56_Visible = True
        cbCmd57_Visible = True
        cbCmd58_Visible = True

    End Sub

    ''' <summary>
    ''' Like ShowHide_34044_203 but also shows the direct labels and sets twelve direction flags. It
    ''' is the only ShowHide_ routine that turns any cbDir flag on.
    ''' </summary>
    Public Sub ShowHide_34044_204()
        ' All points are to operate according to the data in portConfig variable

        lblCommandA_Visible = True
        lblCommandB_Visible = True
        ' One of two routines that show the direct labels; the other is ShowHide_40044_201.
        lblDirectA_Visible = True
        lblDirectB_Visible = True

        ' Numerics and enable flags match ShowHide_34044_203; the direct labels and the direction
        ' flags are the only additions.
        nmCmd1A_Visible = True
        nmCmd1B_Visible = True
        nmCmd2A_Visible = True
        nmCmd2B_Visible = True
        nmCmd3A_Visible = True
        nmCmd3B_Visible = True
        nmCmd4A_Visible = True
        nmCmd4B_Visible = True
        nmCmd5A_Visible = True
        nmCmd5B_Visible = True
        nmCmd6A_Visible = True
        nmCmd6B_Visible = True
        nmCmd7A_Visible = True
        nmCmd7B_Visible = True
        nmCmd8A_Visible = True
        nmCmd8B_Visible = True


        nmCmd1A_Enabled = True
        nmCmd1B_Enabled = True
        nmCmd2A_Enabled = True
        nmCmd2B_Enabled = True
        nmCmd3A_Enabled = True
        nmCmd3B_Enabled = True
        nmCmd4A_Enabled = True
        nmCmd4B_Enabled = True
        nmCmd5A_Enabled = True
        nmCmd5B_Enabled = True
        nmCmd6A_Enabled = True
        nmCmd6B_Enabled = True
        nmCmd7A_Enabled = True
        nmCmd7B_Enabled = True
        nmCmd8A_Enabled = True
        nmCmd8B_Enabled = True


        ' Direction flags for ports 1 and 3 are not written here, so they keep what an earlier
        ' call left: False from startup or after ShowHide_40044_201, or the values from a previous
        ' call of this routine.
        cbDir2A_Visible = True
        cbDir2B_Visible = True
        cbDir4A_Visible = True
        cbDir4B_Visible = True
        cbDir5A_Visible = True
        cbDir5B_Visible = True
        cbDir6A_Visible = True
        cbDir6B_Visible = True
        cbDir7A_Visible = True
        cbDir7B_Visible = True
        cbDir8A_Visible = True
        cbDir8B_Visible = True

        ' Extra commands shown, as in every routine but ShowHide_40010_201.
        cbCmd52_Visible = True
        cbCmd53_Visible = True
        cbCmd54_Visible = True
        cbCmd55_Visible = True
        cbCmd56_Visible = True
        cbCmd57_Visible = True
        cbCmd58_Visible = True

    End Sub

    ''' <summary>
    ''' Writes the same values as ShowHide_34044_203: command labels on, direct labels off, all
    ''' sixteen numerics shown and enabled, extra commands shown. Direction flags are left as they
    ''' were.
    ''' </summary>
    Public Sub ShowHide_34044_205()
        ' All points are to operate according to the data in portConfig variable

        lblCommandA_Visible = True
        lblCommandB_Visible = True
        lblDirectA_Visible = False
        lblDirectB_Visible = False

        nmCmd1A_Visible = True
        nmCmd1B_Visible = True
        nmCmd2A_Visible = True
        nmCmd2B_Visible = True
        nmCmd3A_Visible = True
        nmCmd3B_Visible = True
        nmCmd4A_Visible = True
        nmCmd4B_Visible = True
        nmCmd5A_Visible = True
        nmCmd5B_Visible = True
        nmCmd6A_Visible = True
        nmCmd6B_Visible = True
        nmCmd7A_Visible = True
        nmCmd7B_Visible = True
        nmCmd8A_Visible = True
        nmCmd8B_Visible = True


        nmCmd1A_Enabled = True
        nmCmd1B_Enabled = True
        nmCmd2A_Enabled = True
        nmCmd2B_Enabled = True
        nmCmd3A_Enabled = True
        nmCmd3B_Enabled = True
        nmCmd4A_Enabled = True
        nmCmd4B_Enabled = True
        nmCmd5A_Enabled = True
        nmCmd5B_Enabled = True
        nmCmd6A_Enabled = True
        nmCmd6B_Enabled = True
        nmCmd7A_Enabled = True
        nmCmd7B_Enabled = True
        nmCmd8A_Enabled = True
        nmCmd8B_Enabled = True

        ' Extra commands shown; the value is rewritten here because the fields are shared with the
        ' other models' routines.
        cbCmd52_Visible = True
        cbCmd53_Visible = True
        cbCmd54_Visible = True
        cbCmd55_Visible = True
        cbCmd56_Visible = True
        cbCmd57_Visible = True
        cbCmd58_Visible = True

    End Sub

    ''' <summary>
    ''' Shows all sixteen numerics but enables only side A of each port and shows only the side A
    ''' command label; the B sides stay visible and disabled.
    ''' </summary>
    Public Sub ShowHide_34044_207()
        'Point 5 change dependant on the present position (On/Off) and is control with PLC (Direct)
        'Point 6 only has the UP command control (ex: microswitch)

        lblCommandA_Visible = True
        ' Only the A command label is shown, in step with the enable block below, where only A
        ' sides are enabled.
        lblCommandB_Visible = False
        lblDirectA_Visible = False
        lblDirectB_Visible = False

        ' All sixteen numerics are visible, so the disabled B sides still appear beside the
        ' enabled A sides.
        nmCmd1A_Visible = True
        nmCmd1B_Visible = True
        nmCmd2A_Visible = True
        nmCmd2B_Visible = True
        nmCmd3A_Visible = True
        nmCmd3B_Visible = True
        nmCmd4A_Visible = True
        nmCmd4B_Visible = True
        nmCmd5A_Visible = True
        nmCmd5B_Visible = True
        nmCmd6A_Visible = True
        nmCmd6B_Visible = True
        nmCmd7A_Visible = True
        nmCmd7B_Visible = True
        nmCmd8A_Visible = True
        nmCmd8B_Visible = True

        ' The alternating True and False follow the slot pairing: A sides (even slots) enabled, B
        ' sides (odd slots) disabled. Update_34044_207 likewise reads output feedback for A sides
        ' and input readings for B sides.
        nmCmd1A_Enabled = True
        nmCmd1B_Enabled = False
        nmCmd2A_Enabled = True
        nmCmd2B_Enabled = False
        nmCmd3A_Enabled = True
        nmCmd3B_Enabled = False
        nmCmd4A_Enabled = True
        nmCmd4B_Enabled = False
        nmCmd5A_Enabled = True
        nmCmd5B_Enabled = False
        nmCmd6A_Enabled = True
        nmCmd6B_Enabled = False
        nmCmd7A_Enabled = True
        nmCmd7B_Enabled = False
        nmCmd8A_Enabled = True
        nmCmd8B_Enabled = False

        ' Extra commands shown, as in every routine but ShowHide_40010_201.
        cbCmd52_Visible = True
        cbCmd53_Visible = True
        cbCmd54_Visible = True
        cbCmd55_Visible = True
        cbCmd56_Visible = True
        cbCmd57_Visible = True
        cbCmd58_Visible = True

    End Sub

    ''' <summary>
    ''' Shows command and direct labels and the numerics for ports 1 to 4, and clears every
    ''' direction flag. It is the only routine that resets all sixteen cbDir flags, so calling it
    ''' after ShowHide_34044_204 turns off the direction flags that routine set.
    ''' </summary>
    Public Sub ShowHide_40044_201()

        ' All points are to operate according to the data in portConfig variable

        lblCommandA_Visible = True
        lblCommandB_Visible = True
        ' The direct labels are shown here while every direction flag is cleared below, so labels
        ' and cbDir flags do not move together.
        lblDirectA_Visible = True
        lblDirectB_Visible = True

        nmCmd1A_Visible = True
        nmCmd1B_Visible = True
        nmCmd2A_Visible = True
        nmCmd2B_Visible = True
        nmCmd3A_Visible = True
        nmCmd3B_Visible = True
        nmCmd4A_Visible = True
        nmCmd4B_Visible = True
        ' Ports 5 to 8 are hidden, and Update_40044_201 does not write slots 8 to 15 at all, so
        ' those slots stay Nothing.
        nmCmd5A_Visible = False
        nmCmd5B_Visible = False
        nmCmd6A_Visible = False
        nmCmd6B_Visible = False
        nmCmd7A_Visible = False
        nmCmd7B_Visible = False
        nmCmd8A_Visible = False
        nmCmd8B_Visible = False

        ' Enable follows visibility: ports 1 to 4 on, ports 5 to 8 off.
        nmCmd1A_Enabled = True
        nmCmd1B_Enabled = True
        nmCmd2A_Enabled = True
        nmCmd2B_Enabled = True
        nmCmd3A_Enabled = True
        nmCmd3B_Enabled = True
        nmCmd4A_Enabled = True
        nmCmd4B_Enabled = True
        nmCmd5A_Enabled = False
        nmCmd5B_Enabled = False
        nmCmd6A_Enabled = False
        nmCmd6B_Enabled = False
        nmCmd7A_Enabled = False
        nmCmd7B_Enabled = False
        nmCmd8A_Enabled = False
        nmCmd8B_Enabled = False

        ' Clearing all sixteen here undoes ShowHide_34044_204, the only routine that sets any of
        ' them True.
        cbDir1A_Visible = False
        cbDir1B_Visible = False
        cbDir2A_Visible = False
        cbDir2B_Visible = False
        cbDir3A_Visible = False
        cbDir3B_Visible = False
        cbDir4A_Visible = False
        cbDir4B_Visible = False
        cbDir5A_Visible = False
        cbDir5B_Visible = False
        cbDir6A_Visible = False
        cbDir6B_Visible = False
        cbDir7A_Visible = False
        cbDir7B_Visible = False
        cbDir8A_Visible = False
        cbDir8B_Visible = False

        ' Extra commands shown, as in every routine but ShowHide_40010_201.
        cbCmd52_Visible = True
        cbCmd53_Visible = True
        cbCmd54_Visible = True
        cbCmd55_Visible = True
        cbCmd56_Visible = True
        cbCmd57_Visible = True
        cbCmd58_Visible = True

    End Sub


    ''' <summary>
    ''' Writes the same values as ShowHide_34044_202: every label and numeric hidden and disabled,
    ''' only the extra commands shown. Direction flags are left as they were.
    ''' </summary>
    Public Sub ShowHide_40044_202()

        lblCommandA_Visible = False
        lblCommandB_Visible = False
        lblDirectA_Visible = False
        lblDirectB_Visible = False

        ' All numerics hidden, while Update_40044_202 still builds strings for ports 1 to 4.
        nmCmd1A_Visible = False
        nmCmd1B_Visible = False
        nmCmd2A_Visible = False
        nmCmd2B_Visible = False
        nmCmd3A_Visible = False
        nmCmd3B_Visible = False
        nmCmd4A_Visible = False
        nmCmd4B_Visible = False
        nmCmd5A_Visible = False
        nmCmd5B_Visible = False
        nmCmd6A_Visible = False
        nmCmd6B_Visible = False
        nmCmd7A_Visible = False
        nmCmd7B_Visible = False
        nmCmd8A_Visible = False
        nmCmd8B_Visible = False

        ' Each numeric is disabled as well as hidden.
        nmCmd1A_Enabled = False
        nmCmd1B_Enabled = False
        nmCmd2A_Enabled = False
        nmCmd2B_Enabled = False
        nmCmd3A_Enabled = False
        nmCmd3B_Enabled = False
        nmCmd4A_Enabled = False
        nmCmd4B_Enabled = False
        nmCmd5A_Enabled = False
        nmCmd5B_Enabled = False
        nmCmd6A_Enabled = False
        nmCmd6B_Enabled = False
        nmCmd7A_Enabled = False
        nmCmd7B_Enabled = False
        nmCmd8A_Enabled = False
        nmCmd8B_Enabled = False


        ' Extra commands stay shown, the only visible group in this layout.
        cbCmd52_Visible = True
        cbCmd53_Visible = True
        cbCmd54_Visible = True
        cbCmd55_Visible = True
        cbCmd56_Visible = True
        cbCmd57_Visible = True
        cbCmd58_Visible = True

    End Sub

    ''' <summary>
    ''' Command labels on, direct labels off, numerics for ports 1 to 4 shown and enabled, ports 5
    ''' to 8 hidden and disabled, extra commands shown: the same flag values ShowHide_34044_201
    ''' writes.
    ''' </summary>
    Public Sub ShowHide_40044_205()
        ' All points are to operate according to the data in portConfig variable

        lblCommandA_Visible = True
        lblCommandB_Visible = True
        lblDirectA_Visible = False
        lblDirectB_Visible = False

        nmCmd1A_Visible = True
        nmCmd1B_Visible = True
        nmCmd2A_Visible = True
        nmCmd2B_Visible = True
        nmCmd3A_Visible = True
        nmCmd3B_Visible = True
        nmCmd4A_Visible = True
        nmCmd4B_Visible = True
        ' Ports 5 to 8 hidden; Update_40044_205 sets slots 8 to 15 to "" for them.
        nmCmd5A_Visible = False
        nmCmd5B_Visible = False
        nmCmd6A_Visible = False
        nmCmd6B_Visible = False
        nmCmd7A_Visible = False
        nmCmd7B_Visible = False
        nmCmd8A_Visible = False
        nmCmd8B_Visible = False


        ' Enable follows visibility: ports 1 to 4 on, ports 5 to 8 off.
        nmCmd1A_Enabled = True
        nmCmd1B_Enabled = True
        nmCmd2A_Enabled = True
        nmCmd2B_Enabled = True
        nmCmd3A_Enabled = True
        nmCmd3B_Enabled = True
        nmCmd4A_Enabled = True
        nmCmd4B_Enabled = True
        nmCmd5A_Enabled = False
        nmCmd5B_Enabled = False
        nmCmd6A_Enabled = False
        nmCmd6B_Enabled = False
        nmCmd7A_Enabled = False
        nmCmd7B_Enabled = False
        nmCmd8A_Enabled = False
        nmCmd8B_Enabled = False

        cbCmd52_Visible = True
        cbCmd53_Visible = True
        cbCmd54_Visible = True
        cbCmd55_Visible = True
        cbCmd56_Visible = True
        cbCmd57_Visible = True
        cbCmd58_Visible = True

    End Sub

    ''' <summary>
    ''' Narrowest layout: numerics for ports 1 and 2 only, and the only routine that hides the seven
    ''' extra commands. The next ShowHide_ call for any other model sets them True again, since
    ''' every routine writes them.
    ''' </summary>
    Public Sub ShowHide_40010_201()
        ' All points are to operate according to the data in portConfig variable

        lblCommandA_Visible = True
        lblCommandB_Visible = True
        lblDirectA_Visible = False
        lblDirectB_Visible = False

        ' Only ports 1 and 2 (slots 0 to 3) have numerics shown in this layout.
        nmCmd1A_Visible = True
        nmCmd1B_Visible = True
        nmCmd2A_Visible = True
        nmCmd2B_Visible = True
        nmCmd3A_Visible = False
        nmCmd3B_Visible = False
        nmCmd4A_Visible = False
        nmCmd4B_Visible = False
        nmCmd5A_Visible = False
        nmCmd5B_Visible = False
        nmCmd6A_Visible = False
        nmCmd6B_Visible = False
        nmCmd7A_Visible = False
        nmCmd7B_Visible = False
        nmCmd8A_Visible = False
        nmCmd8B_Visible = False


        ' Enable follows visibility: ports 1 and 2 on, ports 3 to 8 off.
        nmCmd1A_Enabled = True
        nmCmd1B_Enabled = True
        nmCmd2A_Enabled = True
        nmCmd2B_Enabled = True
        nmCmd3A_Enabled = False
        nmCmd3B_Enabled = False
        nmCmd4A_Enabled = False
        nmCmd4B_Enabled = False
        nmCmd5A_Enabled = False
        nmCmd5B_Enabled = False
        nmCmd6A_Enabled = False
        nmCmd6B_Enabled = False
        nmCmd7A_Enabled = False
        nmCmd7B_Enabled = False
        nmCmd8A_Enabled = False
        nmCmd8B_Enabled = False


        ' The only place the extra commands are hidden. Because the fields start True and every
        ' other ShowHide_ routine sets them True, switching from this model to any other shows
        ' them again.
        cbCmd52_Visible = False
        cbCmd53_Visible = False
        cbCmd54_Visible = False
        cbCmd55_Visible = False
        cbCmd56_Visible = False
        cbCmd57_Visible = False
        cbCmd58_Visible = False
    End Sub

    ' ######################################################
    ' # DATA UPDATE MODULES UI UPDATE DATA
    ' # UPDATE PORT DATA
    ' ######################################################

    Public Sub Update_OFFLINE()
        ' received when a module is OFFLINE
        sPortValue = New String(16) {}
        ' Fresh arrays replace the old ones, so a reference to sPortValue or sPortStatus taken
        ' before this call still sees the previous strings. New String(16) {} has upper bound 16,
        ' which gives seventeen elements, each Nothing until written.
        sPortStatus = New String(16) {}

        ' Slots 0 to 15 are set to "" one by one; slot 16 is never written and stays Nothing, as
        ' in every Update_ routine. No ShowHide_ flag is changed, so the last layout stays in
        ' place while the strings go blank.
        sPortValue(0) = ""
        sPortStatus(0) = ""

        sPortValue(1) = ""
        sPortStatus(1) = ""

        sPortValue(2) = ""
        sPortStatus(2) = ""

        sPortValue(3) = ""
        sPortStatus(3) = ""

        sPortValue(4) = ""
        sPortStatus(4) = ""

        sPortValue(5) = ""
        sPortStatus(5) = ""

        sPortValue(6) = ""
        sPortStatus(6) = ""

        sPortValue(7) = ""
        sPortStatus(7) = ""

        sPortValue(8) = ""
        sPortStatus(8) = ""

        sPortValue(9) = ""
        sPortStatus(9) = ""

        sPortValue(10) = ""
        sPortStatus(10) = ""

        sPortValue(11) = ""
        sPortStatus(11) = ""

        sPortValue(12) = ""
        sPortStatus(12) = ""

        sPortValue(13) = ""
        sPortStatus(13) = ""

        sPortValue(14) = ""
        sPortStatus(14) = ""

        sPortValue(15) = ""
        sPortStatus(15) = ""

    End Sub

    ''' <summary>
    ''' Builds the strings for model 34044_201. Ports 1 to 4 (slots 0 to 7) show output feedback,
    ''' adding "A" for config codes 1 to 4. Ports 5A and 6A show input readings with "b" for codes 1
    ''' and 2, the B sides of ports 5 to 8 add unit suffixes by code, and ports 7A and 8A also
    ''' handle the counter and pulse-train codes. Code 0 blanks a slot; any other code shows the
    ''' bare reading.
    ''' </summary>
    Public Sub Update_34044_201()

        ' UI update data layer at BelroNex model specification
        '
        ' Data is to be updated by the data update module according to the information
        ' contained in the UI, Actions, Ports and Cmd values variable
        '

        ' Update the data containing the port values
        sPortValue = New String(16) {}
        ' Both arrays are reallocated before any slot is filled, and each Select below writes both
        ' arrays for its slot in every branch, so slots 0 to 15 are all written by the end.
        sPortStatus = New String(16) {}

        ' Worked example: PortConfig(0) = 2 with ui_outFeed1A = "1.5" gives sPortValue(0) =
        ' "1.5A"; PortConfig(0) = 0 gives ""; PortConfig(0) = 7 gives "1.5" with no suffix. For
        ' every non-zero code the status is ui_outStat1A unchanged.
        Select Case modSupport.PortConfig(0)
            Case 1, 2, 3, 4
                sPortValue(0) = modProcessUI.ui_outFeed1A & "A"
                sPortStatus(0) = modProcessUI.ui_outStat1A

            Case 0 ' disabled
                sPortValue(0) = ""
                sPortStatus(0) = ""

            Case Else

                sPortValue(0) = modProcessUI.ui_outFeed1A
                sPortStatus(0) = modProcessUI.ui_outStat1A

        End Select

        ' Port 1B
        Select Case modSupport.PortConfig(1)
            ' Slot 1 is port 1B; the B sides of ports 1 to 4 follow the same output-feedback rule
            ' as the A sides, so code 3 with ui_outFeed1B = "2.2" gives "2.2A".
            Case 1, 2, 3, 4
                sPortValue(1) = modProcessUI.ui_outFeed1B & "A"
                sPortStatus(1) = modProcessUI.ui_outStat1B

            Case 0 ' disabled
                sPortValue(1) = ""
                sPortStatus(1) = ""

            Case Else

                sPortValue(1) = modProcessUI.ui_outFeed1B
                sPortStatus(1) = modProcessUI.ui_outStat1B

        End Select

        ' Port 2A
        Select Case modSupport.PortConfig(2)
            Case 1, 2, 3, 4
                sPortValue(2) = modProcessUI.ui_outFeed2A & "A"
                sPortStatus(2) = modProcessUI.ui_outStat2A

            Case 0 ' disabled
                sPortValue(2) = ""
                sPortStatus(2) = ""

            Case Else

                sPortValue(2) = modProcessUI.ui_outFeed2A
                sPortStatus(2) = modProcessUI.ui_outStat2A

        End Select

        ' Port 2B
        Select Case modSupport.PortConfig(3)
            Case 1, 2, 3, 4
                sPortValue(3) = modProcessUI.ui_outFeed2B & "A"
                sPortStatus(3) = modProcessUI.ui_outStat2B

            Case 0 ' disabled
                sPortValue(3) = ""
                sPortStatus(3) = ""

            Case Else

                sPortValue(3) = modProcessUI.ui_outFeed2B
                sPortStatus(3) = modProcessUI.ui_outStat2B

        End Select

        ' Port 3A
        Select Case modSupport.PortConfig(4)
            Case 1, 2, 3, 4
                sPortValue(4) = modProcessUI.ui_outFeed3A & "A"
                sPortStatus(4) = modProcessUI.ui_outStat3A

            Case 0 ' disabled
                sPortValue(4) = ""
                sPortStatus(4) = ""

            Case Else

                sPortValue(4) = modProcessUI.ui_outFeed3A
                sPortStatus(4) = modProcessUI.ui_outStat3A

        End Select

        ' Port 3B
        Select Case modSupport.PortConfig(5)
            Case 1, 2, 3, 4
                sPortValue(5) = modProcessUI.ui_outFeed3B & "A"
                sPortStatus(5) = modProcessUI.ui_outStat3B

            Case 0 ' disabled
                sPortValue(5) = ""
                sPortStatus(5) = ""

            Case Else

                sPortValue(5) = modProcessUI.ui_outFeed3B
                sPortStatus(5) = modProcessUI.ui_outStat3B

        End Select

        ' Port 4A
        Select Case modSupport.PortConfig(6)
            Case 1, 2, 3, 4
                sPortValue(6) = modProcessUI.ui_outFeed4A & "A"
                sPortStatus(6) = modProcessUI.ui_outStat4A

            Case 0 ' disabled
                sPortValue(6) = ""
                sPortStatus(6) = ""

            Case Else

                sPortValue(6) = modProcessUI.ui_outFeed4A
                sPortStatus(6) = modProcessUI.ui_outStat4A

        End Select

        ' Port 4B
        Select Case modSupport.PortConfig(7)
            ' Slot 7 is the last output-feedback slot in this routine; from slot 8 on, ui_lblInput
            ' fields are read instead.
            Case 1, 2, 3, 4
                sPortValue(7) = modProcessUI.ui_outFeed4B & "A"
                sPortStatus(7) = modProcessUI.ui_outStat4B

            Case 0 ' disabled
                sPortValue(7) = ""
                sPortStatus(7) = ""

            Case Else

                sPortValue(7) = modProcessUI.ui_outFeed4B
                sPortStatus(7) = modProcessUI.ui_outStat4B

        End Select

        ' Port 5A
        Select Case modSupport.PortConfig(8)
            ' Port 5A switches from output feedback to input readings: ui_lblInput5A is shown,
            ' with "b" only for codes 1 and 2, while codes 3 and 4 now take Case Else and show the
            ' bare reading.
            Case 1, 2
                sPortValue(8) = modProcessUI.ui_lblInput5A & "b"
                sPortStatus(8) = modProcessUI.ui_outStat5A

            Case 0 ' disabled
                sPortValue(8) = ""
                sPortStatus(8) = ""

            Case Else

                sPortValue(8) = modProcessUI.ui_lblInput5A
                sPortStatus(8) = modProcessUI.ui_outStat5A

        End Select

        ' Slot 9 is port 5B (2 × 4 + 1). The suffix follows the code: 3 gives "mA", 4 to 6 give
        ' "v", 9 gives "%". With ui_lblInput5B = "7.2", code 3 gives "7.2mA". Codes 7, 8 and
        ' anything above 9 take Case Else and show the bare reading.
        Select Case modSupport.PortConfig(9)
            Case 0 ' disabled
                sPortValue(9) = ""
                sPortStatus(9) = ""

            Case 3  ' 4-20mA
                sPortValue(9) = modProcessUI.ui_lblInput5B & "mA"
                sPortStatus(9) = modProcessUI.ui_outStat5B

            Case 4, 5, 6 ' 0-10v
                sPortValue(9) = modProcessUI.ui_lblInput5B & "v"
                sPortStatus(9) = modProcessUI.ui_outStat5B

            Case 9  ' %
                sPortValue(9) = modProcessUI.ui_lblInput5B & "%"
                sPortStatus(9) = modProcessUI.ui_outStat5B

            Case 2, 1
                sPortValue(9) = modProcessUI.ui_lblInput5B & "b"
                sPortStatus(9) = modProcessUI.ui_outStat5B

            Case Else

                sPortValue(9) = modProcessUI.ui_lblInput5B
                sPortStatus(9) = modProcessUI.ui_outStat5B
        End Select

        ' Port 6A (slot 10) has the same two-branch input rule as port 5A; code 8 here shows the
        ' bare reading, since only ports 7A and 8A carry the counter branch.
        Select Case modSupport.PortConfig(10)
            Case 1, 2
                sPortValue(10) = modProcessUI.ui_lblInput6A & "b"
                sPortStatus(10) = modProcessUI.ui_outStat6A

            Case 0 ' disabled
                sPortValue(10) = ""
                sPortStatus(10) = ""

            Case Else

                sPortValue(10) = modProcessUI.ui_lblInput6A
                sPortStatus(10) = modProcessUI.ui_outStat6A
        End Select

        Select Case modSupport.PortConfig(11)
            Case 0 ' disabled
                sPortValue(11) = ""
                sPortStatus(11) = ""

            Case 3  ' 4-20mA
                sPortValue(11) = modProcessUI.ui_lblInput6B & "mA"
                sPortStatus(11) = modProcessUI.ui_outStat6B

            Case 4, 5, 6 ' 0-10v
                sPortValue(11) = modProcessUI.ui_lblInput6B & "v"
                sPortStatus(11) = modProcessUI.ui_outStat6B

            Case 9  ' %
                sPortValue(11) = modProcessUI.ui_lblInput6B & "%"
                sPortStatus(11) = modProcessUI.ui_outStat6B

            Case 2, 1
                sPortValue(11) = modProcessUI.ui_lblInput6B & "b"
                sPortStatus(11) = modProcessUI.ui_outStat6B

            Case Else

                sPortValue(11) = modProcessUI.ui_lblInput6B
                sPortStatus(11) = modProcessUI.ui_outStat6B
        End Select

        Select Case modSupport.PortConfig(12)
            Case 0 ' disabled
                sPortValue(12) = ""
                sPortStatus(12) = ""

            ' The counter code appends " Count" with a leading space, so a reading of "120" shows
            ' "120 Count"; the other suffixes are joined with no space.
            Case 8  ' counter
                sPortValue(12) = modProcessUI.ui_lblInput7A & " Count"
                sPortStatus(12) = modProcessUI.ui_outStat7A

            ' For the pulse-train code the status comes from ui_dcsp7A instead of ui_outStat7A: a
            ' reading of "50" and a duty of "25" give the value "50Hz " (trailing space) and the
            ' status "25% Duty". Only slots that have this Case 7 branch read a ui_dcsp field.
            Case 7  ' DCSP pulse train generator
                sPortValue(12) = modProcessUI.ui_lblInput7A & "Hz "
                sPortStatus(12) = modProcessUI.ui_dcsp7A & "% Duty"

            Case 1, 2
                sPortValue(12) = modProcessUI.ui_lblInput7A & "b"
                sPortStatus(12) = modProcessUI.ui_outStat7A

            Case Else ' Digital Input

                sPortValue(12) = modProcessUI.ui_lblInput7A
                sPortStatus(12) = modProcessUI.ui_outStat7A
        End Select

        ' Port 7B uses the B-side unit rule and does not share port 7A's counter or pulse-train
        ' branches, so code 7 on slot 13 shows the bare reading.
        Select Case modSupport.PortConfig(13)
            Case 0 ' disabled
                sPortValue(13) = ""
                sPortStatus(13) = ""

            Case 3  ' 4-20mA
                sPortValue(13) = modProcessUI.ui_lblInput7B & "mA"
                sPortStatus(13) = modProcessUI.ui_outStat7B

            Case 4, 5, 6 ' 0-10v
                sPortValue(13) = modProcessUI.ui_lblInput7B & "v"
                sPortStatus(13) = modProcessUI.ui_outStat7B

            Case 9  ' %
                sPortValue(13) = modProcessUI.ui_lblInput7B & "%"
                sPortStatus(13) = modProcessUI.ui_outStat7B

            Case 1, 2
                sPortValue(13) = modProcessUI.ui_lblInput7B & "b"
                sPortStatus(13) = modProcessUI.ui_outStat7B

            Case Else

                sPortValue(13) = modProcessUI.ui_lblInput7B
                sPortStatus(13) = modProcessUI.ui_outStat7B
        End Select

        ' Same branch set as slot 12, using the 8A fields. The order of the Case clauses does not
        ' change the result, because no code appears in two of them.
        Select Case modSupport.PortConfig(14)
            Case 0 ' disabled
                sPortValue(14) = ""
                sPortStatus(14) = ""
            Case 8  ' counter
                sPortValue(14) = modProcessUI.ui_lblInput8A & " Count"
                sPortStatus(14) = modProcessUI.ui_outStat8A

            Case 7  ' DCSP pulse train generator
                sPortValue(14) = modProcessUI.ui_lblInput8A & "Hz "
                sPortStatus(14) = modProcessUI.ui_dcsp8A & "% Duty"

            Case 1, 2
                sPortValue(14) = modProcessUI.ui_lblInput8A & "b"
                sPortStatus(14) = modProcessUI.ui_outStat8A

            Case Else ' Digital Input

                sPortValue(14) = modProcessUI.ui_lblInput8A
                sPortStatus(14) = modProcessUI.ui_outStat8A
        End Select

        Select Case modSupport.PortConfig(15)
            Case 0 ' disabled
                sPortValue(15) = ""
                sPortStatus(15) = ""

            ' Example: code 6 with ui_lblInput8B = "10" gives "10v"; code 0 blanks both value and
            ' status.
            Case 3  ' 4-20mA
                sPortValue(15) = modProcessUI.ui_lblInput8B & "mA"
                sPortStatus(15) = modProcessUI.ui_outStat8B

            Case 4, 5, 6 ' 0-10v
                sPortValue(15) = modProcessUI.ui_lblInput8B & "v"
                sPortStatus(15) = modProcessUI.ui_outStat8B

            Case 9  ' %
                sPortValue(15) = modProcessUI.ui_lblInput8B & "%"
                sPortStatus(15) = modProcessUI.ui_outStat8B

            Case 1, 2
                sPortValue(15) = modProcessUI.ui_lblInput8B & "b"
                sPortStatus(15) = modProcessUI.ui_outStat8B

            Case Else

                sPortValue(15) = modProcessUI.ui_lblInput8B
                sPortStatus(15) = modProcessUI.ui_outStat8B
        End Select

    End Sub

    ''' <summary>
    ''' Builds the strings for model 34044_202 from input readings (ui_lblInput fields) in all
    ''' sixteen slots. A sides add "b" for codes 1 and 2; B sides add "mA", "v", "%" or "b" by code;
    ''' ports 7A and 8A also handle the counter and pulse-train codes. Code 0 blanks a slot.
    ''' ShowHide_34044_202 hides every numeric for this model, but the strings are still built.
    ''' </summary>
    Public Sub Update_34044_202()

        ' UI update data layer at BelroNex model specification
        '
        ' Data is to be updated by the data update module according to the information
        ' contained in the UI, Actions, Ports and Cmd values variable
        '

        ' Update the data containing the port values
        sPortValue = New String(16) {}
        sPortStatus = New String(16) {}

        ' Unlike Update_34044_201, no slot here reads an output-feedback field, so codes 3 and 4
        ' on an A side show the bare input reading.
        Select Case modSupport.PortConfig(0)
            Case 1, 2
                ' Example: code 1 with ui_lblInput1A = "0" gives "0b"; code 3 gives "0", since A
                ' sides have no unit branches.
                sPortValue(0) = modProcessUI.ui_lblInput1A & "b"
                sPortStatus(0) = modProcessUI.ui_outStat1A

            Case 0 ' disabled
                sPortValue(0) = ""
                sPortStatus(0) = ""

            Case Else

                sPortValue(0) = modProcessUI.ui_lblInput1A
                sPortStatus(0) = modProcessUI.ui_outStat1A

        End Select

        ' Example: PortConfig(1) = 4 with ui_lblInput1B = "3.3" gives "3.3v"; code 9 with "40"
        ' gives "40%"; code 0 gives "" for both value and status.
        Select Case modSupport.PortConfig(1)
            Case 0 ' disabled
                sPortValue(1) = ""
                sPortStatus(1) = ""

            Case 3  ' 4-20mA
                sPortValue(1) = modProcessUI.ui_lblInput1B & "mA"
                sPortStatus(1) = modProcessUI.ui_outStat1B

            Case 4, 5, 6 ' 0-10v
                sPortValue(1) = modProcessUI.ui_lblInput1B & "v"
                sPortStatus(1) = modProcessUI.ui_outStat1B

            Case 9  ' %
                sPortValue(1) = modProcessUI.ui_lblInput1B & "%"
                sPortStatus(1) = modProcessUI.ui_outStat1B

            Case 2, 1
                sPortValue(1) = modProcessUI.ui_lblInput1B & "b"
                sPortStatus(1) = modProcessUI.ui_outStat1B

            Case Else

                sPortValue(1) = modProcessUI.ui_lblInput1B
                sPortStatus(1) = modProcessUI.ui_outStat1B
        End Select

        Select Case modSupport.PortConfig(2)
            Case 1, 2
                sPortValue(2) = modProcessUI.ui_lblInput2A & "b"
                sPortStatus(2) = modProcessUI.ui_outStat2A

            Case 0 ' disabled
                sPortValue(2) = ""
                sPortStatus(2) = ""

            Case Else

                sPortValue(2) = modProcessUI.ui_lblInput2A
                sPortStatus(2) = modProcessUI.ui_outStat2A

        End Select

        Select Case modSupport.PortConfig(3)
            Case 0 ' disabled
                sPortValue(3) = ""
                sPortStatus(3) = ""

            Case 3  ' 4-20mA
                sPortValue(3) = modProcessUI.ui_lblInput2B & "mA"
                sPortStatus(3) = modProcessUI.ui_outStat2B

            Case 4, 5, 6 ' 0-10v
                sPortValue(3) = modProcessUI.ui_lblInput2B & "v"
                sPortStatus(3) = modProcessUI.ui_outStat2B

            Case 9  ' %
                sPortValue(3) = modProcessUI.ui_lblInput2B & "%"
                sPortStatus(3) = modProcessUI.ui_outStat2B

            Case 2, 1
                sPortValue(3) = modProcessUI.ui_lblInput2B & "b"
                sPortStatus(3) = modProcessUI.ui_outStat2B

            Case Else

                sPortValue(3) = modProcessUI.ui_lblInput2B
                sPortStatus(3) = modProcessUI.ui_outStat2B
        End Select

        Select Case modSupport.PortConfig(4)
            Case 1, 2
                sPortValue(4) = modProcessUI.ui_lblInput3A & "b"
                sPortStatus(4) = modProcessUI.ui_outStat3A

            Case 0 ' disabled
                sPortValue(4) = ""
                sPortStatus(4) = ""

            Case Else

                sPortValue(4) = modProcessUI.ui_lblInput3A
                sPortStatus(4) = modProcessUI.ui_outStat3A

        End Select

        ' Ports 3B and 4B use the same B-side branches as port 1B; only the field names change.
        Select Case modSupport.PortConfig(5)
            Case 0 ' disabled
                sPortValue(5) = ""
                sPortStatus(5) = ""

            Case 3  ' 4-20mA
                sPortValue(5) = modProcessUI.ui_lblInput3B & "mA"
                sPortStatus(5) = modProcessUI.ui_outStat3B

            Case 4, 5, 6 ' 0-10v
                sPortValue(5) = modProcessUI.ui_lblInput3B & "v"
                sPortStatus(5) = modProcessUI.ui_outStat3B

            Case 9  ' %
                sPortValue(5) = modProcessUI.ui_lblInput3B & "%"
                sPortStatus(5) = modProcessUI.ui_outStat3B

            Case 2, 1
                sPortValue(5) = modProcessUI.ui_lblInput3B & "b"
                sPortStatus(5) = modProcessUI.ui_outStat3B

            Case Else

                sPortValue(5) = modProcessUI.ui_lblInput3B
                sPortStatus(5) = modProcessUI.ui_outStat3B
        End Select

        Select Case modSupport.PortConfig(6)
            Case 1, 2
                sPortValue(6) = modProcessUI.ui_lblInput4A & "b"
                sPortStatus(6) = modProcessUI.ui_outStat4A

            Case 0 ' disabled
                sPortValue(6) = ""
                sPortStatus(6) = ""

            Case Else

                sPortValue(6) = modProcessUI.ui_lblInput4A
                sPortStatus(6) = modProcessUI.ui_outStat4A

        End Select

        Select Case modSupport.PortConfig(7)
            Case 0 ' disabled
                sPortValue(7) = ""
                sPortStatus(7) = ""

            Case 3  ' 4-20mA
                sPortValue(7) = modProcessUI.ui_lblInput4B & "mA"
                sPortStatus(7) = modProcessUI.ui_outStat4B

            Case 4, 5, 6 ' 0-10v
                sPortValue(7) = modProcessUI.ui_lblInput4B & "v"
                sPortStatus(7) = modProcessUI.ui_outStat4B

            Case 9  ' %
                sPortValue(7) = modProcessUI.ui_lblInput4B & "%"
                sPortStatus(7) = modProcessUI.ui_outStat4B

            Case 2, 1
                sPortValue(7) = modProcessUI.ui_lblInput4B & "b"
                sPortStatus(7) = modProcessUI.ui_outStat4B

            Case Else

                sPortValue(7) = modProcessUI.ui_lblInput4B
                sPortStatus(7) = modProcessUI.ui_outStat4B
        End Select

        ' Port 5A follows the same A-side rule as ports 1A to 4A; the counter and pulse-train
        ' branches appear only from port 7A on.
        Select Case modSupport.PortConfig(8)
            Case 1, 2
                sPortValue(8) = modProcessUI.ui_lblInput5A & "b"
                sPortStatus(8) = modProcessUI.ui_outStat5A

            Case 0 ' disabled
                sPortValue(8) = ""
                sPortStatus(8) = ""

            Case Else

                sPortValue(8) = modProcessUI.ui_lblInput5A
                sPortStatus(8) = modProcessUI.ui_outStat5A

        End Select

        Select Case modSupport.PortConfig(9)
            Case 0 ' disabled
                sPortValue(9) = ""
                sPortStatus(9) = ""

            Case 3  ' 4-20mA
                sPortValue(9) = modProcessUI.ui_lblInput5B & "mA"
                sPortStatus(9) = modProcessUI.ui_outStat5B

            Case 4, 5, 6 ' 0-10v
                sPortValue(9) = modProcessUI.ui_lblInput5B & "v"
                sPortStatus(9) = modProcessUI.ui_outStat5B

            Case 9, 3 ' %
                sPortValue(9) = modProcessUI.ui_lblInput5B & "%"
                sPortStatus(9) = modProcessUI.ui_outStat5B

            Case 1, 2
                sPortValue(9) = modProcessUI.ui_lblInput5B & "b"
                sPortStatus(9) = modProcessUI.ui_outStat5B

            Case Else

                sPortValue(9) = modProcessUI.ui_lblInput5B
                sPortStatus(9) = modProcessUI.ui_outStat5B
        End Select

        ' Port 6A follows the A-side rule; the counter branch starts at port 7A.
        Select Case modSupport.PortConfig(10)
            Case 1, 2
                sPortValue(10) = modProcessUI.ui_lblInput6A & "b"
                sPortStatus(10) = modProcessUI.ui_outStat6A

            Case 0 ' disabled
                sPortValue(10) = ""
                sPortStatus(10) = ""

            Case Else

                sPortValue(10) = modProcessUI.ui_lblInput6A
                sPortStatus(10) = modProcessUI.ui_outStat6A

        End Select

        Select Case modSupport.PortConfig(11)
            Case 0 ' disabled
                sPortValue(11) = ""
                sPortStatus(11) = ""

            Case 3  ' 4-20mA
                sPortValue(11) = modProcessUI.ui_lblInput6B & "mA"
                sPortStatus(11) = modProcessUI.ui_outStat6B

            Case 4, 5, 6 ' 0-10v
                sPortValue(11) = modProcessUI.ui_lblInput6B & "v"
                sPortStatus(11) = modProcessUI.ui_outStat6B

            Case 9  ' %
                sPortValue(11) = modProcessUI.ui_lblInput6B & "%"
                sPortStatus(11) = modProcessUI.ui_outStat6B

            Case 2, 1
                sPortValue(11) = modProcessUI.ui_lblInput6B & "b"
                sPortStatus(11) = modProcessUI.ui_outStat6B

            Case Else

                sPortValue(11) = modProcessUI.ui_lblInput6B
                sPortStatus(11) = modProcessUI.ui_outStat6B
        End Select

        ' The pulse-train status reads ui_dcsp7A and appends "% Duty", the same mapping as in
        ' Update_34044_201.
        Select Case modSupport.PortConfig(12)
            Case 0 ' disabled
                sPortValue(12) = ""
                sPortStatus(12) = ""

            Case 8  ' counter
                sPortValue(12) = modProcessUI.ui_lblInput7A & " Count"
                sPortStatus(12) = modProcessUI.ui_outStat7A

            Case 7  ' DCSP pulse train generator
                sPortValue(12) = modProcessUI.ui_lblInput7A & "Hz "
                sPortStatus(12) = modProcessUI.ui_dcsp7A & "% Duty"

            Case 1, 2
                sPortValue(12) = modProcessUI.ui_lblInput7A & "b"
                sPortStatus(12) = modProcessUI.ui_outStat7A

            Case Else ' Digital Input

                sPortValue(12) = modProcessUI.ui_lblInput7A
                sPortStatus(12) = modProcessUI.ui_outStat7A
        End Select

        Select Case modSupport.PortConfig(13)
            Case 0 ' disabled
                sPortValue(13) = ""
                sPortStatus(13) = ""

            Case 3  ' 4-20mA
                sPortValue(13) = modProcessUI.ui_lblInput7B & "mA"
                sPortStatus(13) = modProcessUI.ui_outStat7B

            Case 4, 5, 6 ' 0-10v
                sPortValue(13) = modProcessUI.ui_lblInput7B & "v"
                sPortStatus(13) = modProcessUI.ui_outStat7B

            Case 9  ' %
                sPortValue(13) = modProcessUI.ui_lblInput7B & "%"
                sPortStatus(13) = modProcessUI.ui_outStat7B

            Case 1, 2
                sPortValue(13) = modProcessUI.ui_lblInput7B & "b"
                sPortStatus(13) = modProcessUI.ui_outStat7B

            Case Else

                sPortValue(13) = modProcessUI.ui_lblInput7B
                sPortStatus(13) = modProcessUI.ui_outStat7B
        End Select

        ' Port 8A: code 8 with ui_lblInput8A = "15" gives "15 Count". The status stays
        ' ui_outStat8A, because only code 7 switches to the duty field.
        Select Case modSupport.PortConfig(14)
            Case 0 ' disabled
                sPortValue(14) = ""
                sPortStatus(14) = ""

            Case 8  ' counter
                sPortValue(14) = modProcessUI.ui_lblInput8A & " Count"
                sPortStatus(14) = modProcessUI.ui_outStat8A

            Case 7  ' DCSP pulse train generator
                sPortValue(14) = modProcessUI.ui_lblInput8A & "Hz "
                sPortStatus(14) = modProcessUI.ui_dcsp8A & "% Duty"

            Case 1, 2
                sPortValue(14) = modProcessUI.ui_lblInput8A & "b"
                sPortStatus(14) = modProcessUI.ui_outStat8A

            Case Else ' Digital Input

                sPortValue(14) = modProcessUI.ui_lblInput8A
                sPortStatus(14) = modProcessUI.ui_outStat8A
        End Select

        Select Case modSupport.PortConfig(15)
            Case 0 ' disabled
                sPortValue(15) = ""
                sPortStatus(15) = ""

            Case 3  ' 4-20mA
                sPortValue(15) = modProcessUI.ui_lblInput8B & "mA"
                sPortStatus(15) = modProcessUI.ui_outStat8B

            Case 4, 5, 6 ' 0-10v
                sPortValue(15) = modProcessUI.ui_lblInput8B & "v"
                sPortStatus(15) = modProcessUI.ui_outStat8B

            Case 9  ' %
                sPortValue(15) = modProcessUI.ui_lblInput8B & "%"
                sPortStatus(15) = modProcessUI.ui_outStat8B

            Case 1, 2
                sPortValue(15) = modProcessUI.ui_lblInput8B & "b"
                sPortStatus(15) = modProcessUI.ui_outStat8B

            Case Else

                sPortValue(15) = modProcessUI.ui_lblInput8B
                sPortStatus(15) = modProcessUI.ui_outStat8B
        End Select

    End Sub

    ''' <summary>
    ''' Shows output feedback in every slot: config codes 1 to 4 append "A", code 0 blanks the slot,
    ''' and any other code shows the bare feedback. For each non-zero code the status comes from the
    ''' matching ui_outStat field, never a ui_dcsp field. Update_34044_204 and Update_34044_205
    ''' carry out the same mapping, slot for slot.
    ''' </summary>
    Public Sub Update_34044_203()

        ' Update the data containing the port values
        sPortValue = New String(16) {}
        sPortStatus = New String(16) {}

        ' Port 1A
        Select Case modSupport.PortConfig(0)
            ' Example: PortConfig(0) = 3 with ui_outFeed1A = "0.8" gives "0.8A"; code 5 gives
            ' "0.8"; code 0 gives "" in both arrays. Slots 2k and 2k+1 read ui_outFeed for port
            ' k+1, sides A and B.
            Case 1, 2, 3, 4
                sPortValue(0) = modProcessUI.ui_outFeed1A & "A"
                sPortStatus(0) = modProcessUI.ui_outStat1A

            Case 0 ' disabled
                sPortValue(0) = ""
                sPortStatus(0) = ""

            Case Else

                sPortValue(0) = modProcessUI.ui_outFeed1A
                sPortStatus(0) = modProcessUI.ui_outStat1A

        End Select

        ' Port 1B
        Select Case modSupport.PortConfig(1)
            Case 1, 2, 3, 4
                sPortValue(1) = modProcessUI.ui_outFeed1B & "A"
                sPortStatus(1) = modProcessUI.ui_outStat1B

            Case 0 ' disabled
                sPortValue(1) = ""
                sPortStatus(1) = ""

            Case Else

                sPortValue(1) = modProcessUI.ui_outFeed1B
                sPortStatus(1) = modProcessUI.ui_outStat1B
        End Select

        ' Port 2A
        Select Case modSupport.PortConfig(2)
            Case 1, 2, 3, 4
                sPortValue(2) = modProcessUI.ui_outFeed2A & "A"
                sPortStatus(2) = modProcessUI.ui_outStat2A

            Case 0 ' disabled
                sPortValue(2) = ""
                sPortStatus(2) = ""

            Case Else

                sPortValue(2) = modProcessUI.ui_outFeed2A
                sPortStatus(2) = modProcessUI.ui_outStat2A
        End Select

        ' Port 2B
        Select Case modSupport.PortConfig(3)
            Case 1, 2, 3, 4
                sPortValue(3) = modProcessUI.ui_outFeed2B & "A"
                sPortStatus(3) = modProcessUI.ui_outStat2B

            Case 0 ' disabled
                sPortValue(3) = ""
                sPortStatus(3) = ""

            Case Else

                sPortValue(3) = modProcessUI.ui_outFeed2B
                sPortStatus(3) = modProcessUI.ui_outStat2B
        End Select

        ' Port 3A
        Select Case modSupport.PortConfig(4)
            Case 1, 2, 3, 4
                sPortValue(4) = modProcessUI.ui_outFeed3A & "A"
                sPortStatus(4) = modProcessUI.ui_outStat3A

            Case 0 ' disabled
                sPortValue(4) = ""
                sPortStatus(4) = ""

            Case Else

                sPortValue(4) = modProcessUI.ui_outFeed3A
                sPortStatus(4) = modProcessUI.ui_outStat3A
        End Select

        ' Port 3B
        Select Case modSupport.PortConfig(5)
            Case 1, 2, 3, 4
                sPortValue(5) = modProcessUI.ui_outFeed3B & "A"
                sPortStatus(5) = modProcessUI.ui_outStat3B

            Case 0 ' disabled
                sPortValue(5) = ""
                sPortStatus(5) = ""

            Case Else

                sPortValue(5) = modProcessUI.ui_outFeed3B
                sPortStatus(5) = modProcessUI.ui_outStat3B
        End Select

        ' Port 4A
        Select Case modSupport.PortConfig(6)
            Case 1, 2, 3, 4
                sPortValue(6) = modProcessUI.ui_outFeed4A & "A"
                sPortStatus(6) = modProcessUI.ui_outStat4A

            Case 0 ' disabled
                sPortValue(6) = ""
                sPortStatus(6) = ""

            Case Else

                sPortValue(6) = modProcessUI.ui_outFeed4A
                sPortStatus(6) = modProcessUI.ui_outStat4A
        End Select

        ' Port 4B
        Select Case modSupport.PortConfig(7)
            Case 1, 2, 3, 4
                sPortValue(7) = modProcessUI.ui_outFeed4B & "A"
                sPortStatus(7) = modProcessUI.ui_outStat4B

            Case 0 ' disabled
                sPortValue(7) = ""
                sPortStatus(7) = ""

            Case Else

                sPortValue(7) = modProcessUI.ui_outFeed4B
                sPortStatus(7) = modProcessUI.ui_outStat4B

        End Select

        ' Port 5A
        Select Case modSupport.PortConfig(8)
            ' From port 5 on, this model still reads output feedback, unlike Update_34044_201,
            ' which switches to input readings at slot 8.
            Case 1, 2, 3, 4
                sPortValue(8) = modProcessUI.ui_outFeed5A & "A"
                sPortStatus(8) = modProcessUI.ui_outStat5A

            Case 0 ' disabled
                sPortValue(8) = ""
                sPortStatus(8) = ""

            Case Else

                sPortValue(8) = modProcessUI.ui_outFeed5A
                sPortStatus(8) = modProcessUI.ui_outStat5A

        End Select

        ' Port 5B
        Select Case modSupport.PortConfig(9)
            Case 1, 2, 3, 4
                sPortValue(9) = modProcessUI.ui_outFeed5B & "A"
                sPortStatus(9) = modProcessUI.ui_outStat5B

            Case 0 ' disabled
                sPortValue(9) = ""
                sPortStatus(9) = ""

            Case Else

                sPortValue(9) = modProcessUI.ui_outFeed5B
                sPortStatus(9) = modProcessUI.ui_outStat5B

        End Select

        ' Port 6A
        Select Case modSupport.PortConfig(10)
            Case 1, 2, 3, 4
                sPortValue(10) = modProcessUI.ui_outFeed6A & "A"
                sPortStatus(10) = modProcessUI.ui_outStat6A

            Case 0 ' disabled
                sPortValue(10) = ""
                sPortStatus(10) = ""

            Case Else

                sPortValue(10) = modProcessUI.ui_outFeed6A
                sPortStatus(10) = modProcessUI.ui_outStat6A
        End Select

        ' Port 6B
        Select Case modSupport.PortConfig(11)
            Case 1, 2, 3, 4
                sPortValue(11) = modProcessUI.ui_outFeed6B & "A"
                sPortStatus(11) = modProcessUI.ui_outStat6B

            Case 0 ' disabled
                sPortValue(11) = ""
                sPortStatus(11) = ""

            Case Else

                sPortValue(11) = modProcessUI.ui_outFeed6B
                sPortStatus(11) = modProcessUI.ui_outStat6B

        End Select


        ' Port 7A
        Select Case modSupport.PortConfig(12)
            ' Ports 7 and 8 also use output feedback here. There are no counter or pulse-train
            ' branches, so codes 7 and 8 show the bare feedback.
            Case 1, 2, 3, 4
                sPortValue(12) = modProcessUI.ui_outFeed7A & "A"
                sPortStatus(12) = modProcessUI.ui_outStat7A

            Case 0 ' disabled
                sPortValue(12) = ""
                sPortStatus(12) = ""

            Case Else

                sPortValue(12) = modProcessUI.ui_outFeed7A
                sPortStatus(12) = modProcessUI.ui_outStat7A

        End Select

        ' Port 7B
        Select Case modSupport.PortConfig(13)
            Case 1, 2, 3, 4
                sPortValue(13) = modProcessUI.ui_outFeed7B & "A"
                sPortStatus(13) = modProcessUI.ui_outStat7B

            Case 0 ' disabled
                sPortValue(13) = ""
                sPortStatus(13) = ""

            Case Else

                sPortValue(13) = modProcessUI.ui_outFeed7B
                sPortStatus(13) = modProcessUI.ui_outStat7B

        End Select

        ' Port 8A
        Select Case modSupport.PortConfig(14)
            Case 1, 2, 3, 4
                sPortValue(14) = modProcessUI.ui_outFeed8A & "A"
                sPortStatus(14) = modProcessUI.ui_outStat8A

            Case 0 ' disabled
                sPortValue(14) = ""
                sPortStatus(14) = ""

            Case Else

                sPortValue(14) = modProcessUI.ui_outFeed8A
                sPortStatus(14) = modProcessUI.ui_outStat8A

        End Select


        ' Port 8B
        Select Case modSupport.PortConfig(15)
            ' Slot 15 is the last one written; slot 16 stays Nothing.
            Case 1, 2, 3, 4
                sPortValue(15) = modProcessUI.ui_outFeed8B & "A"
                sPortStatus(15) = modProcessUI.ui_outStat8B

            Case 0 ' disabled
                sPortValue(15) = ""
                sPortStatus(15) = ""

            Case Else

                sPortValue(15) = modProcessUI.ui_outFeed8B
                sPortStatus(15) = modProcessUI.ui_outStat8B

        End Select

    End Sub

    ''' <summary>
    ''' Same slot-for-slot mapping as Update_34044_203; ShowHide_34044_204 is the layout that also
    ''' shows the direct labels and sets direction flags.
    ''' </summary>
    Public Sub Update_34044_204()

        ' Update the data containing the port values
        sPortValue = New String(16) {}
        sPortStatus = New String(16) {}

        ' Port 1A
        Select Case modSupport.PortConfig(0)
            ' Codes 1 to 4 share one branch, so the "A" suffix does not tell them apart; codes
            ' above 4 lose the suffix.
            Case 1, 2, 3, 4
                sPortValue(0) = modProcessUI.ui_outFeed1A & "A"
                sPortStatus(0) = modProcessUI.ui_outStat1A

            Case 0 ' disabled
                sPortValue(0) = ""
                sPortStatus(0) = ""

            Case Else

                sPortValue(0) = modProcessUI.ui_outFeed1A
                sPortStatus(0) = modProcessUI.ui_outStat1A

        End Select

        ' Port 1B
        Select Case modSupport.PortConfig(1)
            Case 1, 2, 3, 4
                sPortValue(1) = modProcessUI.ui_outFeed1B & "A"
                sPortStatus(1) = modProcessUI.ui_outStat1B

            Case 0 ' disabled
                sPortValue(1) = ""
                sPortStatus(1) = ""

            Case Else

                sPortValue(1) = modProcessUI.ui_outFeed1B
                sPortStatus(1) = modProcessUI.ui_outStat1B
        End Select

        ' Port 2A
        Select Case modSupport.PortConfig(2)
            Case 1, 2, 3, 4
                sPortValue(2) = modProcessUI.ui_outFeed2A & "A"
                sPortStatus(2) = modProcessUI.ui_outStat2A

            Case 0 ' disabled
                sPortValue(2) = ""
                sPortStatus(2) = ""

            Case Else

                sPortValue(2) = modProcessUI.ui_outFeed2A
                sPortStatus(2) = modProcessUI.ui_outStat2A
        End Select

        ' Port 2B
        Select Case modSupport.PortConfig(3)
            Case 1, 2, 3, 4
                sPortValue(3) = modProcessUI.ui_outFeed2B & "A"
                sPortStatus(3) = modProcessUI.ui_outStat2B

            Case 0 ' disabled
                sPortValue(3) = ""
                sPortStatus(3) = ""

            Case Else

                sPortValue(3) = modProcessUI.ui_outFeed2B
                sPortStatus(3) = modProcessUI.ui_outStat2B
        End Select

        ' Port 3A
        Select Case modSupport.PortConfig(4)
            Case 1, 2, 3, 4
                sPortValue(4) = modProcessUI.ui_outFeed3A & "A"
                sPortStatus(4) = modProcessUI.ui_outStat3A

            Case 0 ' disabled
                sPortValue(4) = ""
                sPortStatus(4) = ""

            Case Else

                sPortValue(4) = modProcessUI.ui_outFeed3A
                sPortStatus(4) = modProcessUI.ui_outStat3A
        End Select

        ' Port 3B
        Select Case modSupport.PortConfig(5)
            Case 1, 2, 3, 4
                sPortValue(5) = modProcessUI.ui_outFeed3B & "A"
                sPortStatus(5) = modProcessUI.ui_outStat3B

            Case 0 ' disabled
                sPortValue(5) = ""
                sPortStatus(5) = ""

            Case Else

                sPortValue(5) = modProcessUI.ui_outFeed3B
                sPortStatus(5) = modProcessUI.ui_outStat3B
        End Select

        ' Port 4A
        Select Case modSupport.PortConfig(6)
            Case 1, 2, 3, 4
                sPortValue(6) = modProcessUI.ui_outFeed4A & "A"
                sPortStatus(6) = modProcessUI.ui_outStat4A

            Case 0 ' disabled
                sPortValue(6) = ""
                sPortStatus(6) = ""

            Case Else

                sPortValue(6) = modProcessUI.ui_outFeed4A
                sPortStatus(6) = modProcessUI.ui_outStat4A
        End Select

        ' Port 4B
        Select Case modSupport.PortConfig(7)
            Case 1, 2, 3, 4
                sPortValue(7) = modProcessUI.ui_outFeed4B & "A"
                sPortStatus(7) = modProcessUI.ui_outStat4B

            Case 0 ' disabled
                sPortValue(7) = ""
                sPortStatus(7) = ""

            Case Else

                sPortValue(7) = modProcessUI.ui_outFeed4B
                sPortStatus(7) = modProcessUI.ui_outStat4B

        End Select

        ' Port 5A
        Select Case modSupport.PortConfig(8)
            ' Slots 8 to 15 read ui_outFeed5A to ui_outFeed8B, the same fields Update_34044_203
            ' uses.
            Case 1, 2, 3, 4
                sPortValue(8) = modProcessUI.ui_outFeed5A & "A"
                sPortStatus(8) = modProcessUI.ui_outStat5A

            Case 0 ' disabled
                sPortValue(8) = ""
                sPortStatus(8) = ""

            Case Else

                sPortValue(8) = modProcessUI.ui_outFeed5A
                sPortStatus(8) = modProcessUI.ui_outStat5A

        End Select

        ' Port 5B
        Select Case modSupport.PortConfig(9)
            Case 1, 2, 3, 4
                sPortValue(9) = modProcessUI.ui_outFeed5B & "A"
                sPortStatus(9) = modProcessUI.ui_outStat5B

            Case 0 ' disabled
                sPortValue(9) = ""
                sPortStatus(9) = ""

            Case Else

                sPortValue(9) = modProcessUI.ui_outFeed5B
                sPortStatus(9) = modProcessUI.ui_outStat5B

        End Select

        ' Port 6A
        Select Case modSupport.PortConfig(10)
            Case 1, 2, 3, 4
                sPortValue(10) = modProcessUI.ui_outFeed6A & "A"
                sPortStatus(10) = modProcessUI.ui_outStat6A

            Case 0 ' disabled
                sPortValue(10) = ""
                sPortStatus(10) = ""

            Case Else

                sPortValue(10) = modProcessUI.ui_outFeed6A
                sPortStatus(10) = modProcessUI.ui_outStat6A
        End Select

        ' Port 6B
        Select Case modSupport.PortConfig(11)
            Case 1, 2, 3, 4
                sPortValue(11) = modProcessUI.ui_outFeed6B & "A"
                sPortStatus(11) = modProcessUI.ui_outStat6B

            Case 0 ' disabled
                sPortValue(11) = ""
                sPortStatus(11) = ""

            Case Else

                sPortValue(11) = modProcessUI.ui_outFeed6B
                sPortStatus(11) = modProcessUI.ui_outStat6B

        End Select


        ' Port 7A
        Select Case modSupport.PortConfig(12)
            Case 1, 2, 3, 4
                sPortValue(12) = modProcessUI.ui_outFeed7A & "A"
                sPortStatus(12) = modProcessUI.ui_outStat7A

            Case 0 ' disabled
                sPortValue(12) = ""
                sPortStatus(12) = ""

            Case Else

                sPortValue(12) = modProcessUI.ui_outFeed7A
                sPortStatus(12) = modProcessUI.ui_outStat7A

        End Select

        ' Port 7B
        Select Case modSupport.PortConfig(13)
            Case 1, 2, 3, 4
                sPortValue(13) = modProcessUI.ui_outFeed7B & "A"
                sPortStatus(13) = modProcessUI.ui_outStat7B

            Case 0 ' disabled
                sPortValue(13) = ""
                sPortStatus(13) = ""

            Case Else

                sPortValue(13) = modProcessUI.ui_outFeed7B
                sPortStatus(13) = modProcessUI.ui_outStat7B

        End Select

        ' Port 8A
        Select Case modSupport.PortConfig(14)
            Case 1, 2, 3, 4
                sPortValue(14) = modProcessUI.ui_outFeed8A & "A"
                sPortStatus(14) = modProcessUI.ui_outStat8A

            Case 0 ' disabled
                sPortValue(14) = ""
                sPortStatus(14) = ""

            Case Else

                sPortValue(14) = modProcessUI.ui_outFeed8A
                sPortStatus(14) = modProcessUI.ui_outStat8A

        End Select


        ' Port 8B
        Select Case modSupport.PortConfig(15)
            Case 1, 2, 3, 4
                sPortValue(15) = modProcessUI.ui_outFeed8B & "A"
                sPortStatus(15) = modProcessUI.ui_outStat8B

            Case 0 ' disabled
                sPortValue(15) = ""
                sPortStatus(15) = ""

            Case Else

                sPortValue(15) = modProcessUI.ui_outFeed8B
                sPortStatus(15) = modProcessUI.ui_outStat8B

        End Select

    End Sub

    ''' <summary>
    ''' Same mapping as Update_34044_203 and Update_34044_204. Each of the three carries its own
    ''' copy of the sixteen Select blocks, so a change to the feedback suffix has to be made in all
    ''' three to keep them in step.
    ''' </summary>
    Public Sub Update_34044_205()

        ' Update the data containing the port values
        sPortValue = New String(16) {}
        sPortStatus = New String(16) {}

        ' Port 1A
        Select Case modSupport.PortConfig(0)
            Case 1, 2, 3, 4
                sPortValue(0) = modProcessUI.ui_outFeed1A & "A"
                sPortStatus(0) = modProcessUI.ui_outStat1A

            Case 0 ' disabled
                sPortValue(0) = ""
                sPortStatus(0) = ""

            Case Else

                sPortValue(0) = modProcessUI.ui_outFeed1A
                sPortStatus(0) = modProcessUI.ui_outStat1A

        End Select

        ' Port 1B
        Select Case modSupport.PortConfig(1)
            Case 1, 2, 3, 4
                sPortValue(1) = modProcessUI.ui_outFeed1B & "A"
                sPortStatus(1) = modProcessUI.ui_outStat1B

            Case 0 ' disabled
                sPortValue(1) = ""
                sPortStatus(1) = ""

            Case Else

                sPortValue(1) = modProcessUI.ui_outFeed1B
                sPortStatus(1) = modProcessUI.ui_outStat1B
        End Select

        ' Port 2A
        Select Case modSupport.PortConfig(2)
            Case 1, 2, 3, 4
                sPortValue(2) = modProcessUI.ui_outFeed2A & "A"
                sPortStatus(2) = modProcessUI.ui_outStat2A

            Case 0 ' disabled
                sPortValue(2) = ""
                sPortStatus(2) = ""

            Case Else

                sPortValue(2) = modProcessUI.ui_outFeed2A
                sPortStatus(2) = modProcessUI.ui_outStat2A
        End Select

        ' Port 2B
        Select Case modSupport.PortConfig(3)
            Case 1, 2, 3, 4
                sPortValue(3) = modProcessUI.ui_outFeed2B & "A"
                sPortStatus(3) = modProcessUI.ui_outStat2B

            Case 0 ' disabled
                sPortValue(3) = ""
                sPortStatus(3) = ""

            Case Else

                sPortValue(3) = modProcessUI.ui_outFeed2B
                sPortStatus(3) = modProcessUI.ui_outStat2B
        End Select

        ' Port 3A
        Select Case modSupport.PortConfig(4)
            Case 1, 2, 3, 4
                sPortValue(4) = modProcessUI.ui_outFeed3A & "A"
                sPortStatus(4) = modProcessUI.ui_outStat3A

            Case 0 ' disabled
                sPortValue(4) = ""
                sPortStatus(4) = ""

            Case Else

                sPortValue(4) = modProcessUI.ui_outFeed3A
                sPortStatus(4) = modProcessUI.ui_outStat3A
        End Select

        ' Port 3B
        Select Case modSupport.PortConfig(5)
            Case 1, 2, 3, 4
                sPortValue(5) = modProcessUI.ui_outFeed3B & "A"
                sPortStatus(5) = modProcessUI.ui_outStat3B

            Case 0 ' disabled
                sPortValue(5) = ""
                sPortStatus(5) = ""

            Case Else

                sPortValue(5) = modProcessUI.ui_outFeed3B
                sPortStatus(5) = modProcessUI.ui_outStat3B
        End Select

        ' Port 4A
        Select Case modSupport.PortConfig(6)
            Case 1, 2, 3, 4
                sPortValue(6) = modProcessUI.ui_outFeed4A & "A"
                sPortStatus(6) = modProcessUI.ui_outStat4A

            Case 0 ' disabled
                sPortValue(6) = ""
                sPortStatus(6) = ""

            Case Else

                sPortValue(6) = modProcessUI.ui_outFeed4A
                sPortStatus(6) = modProcessUI.ui_outStat4A
        End Select

        ' Port 4B
        Select Case modSupport.PortConfig(7)
            Case 1, 2, 3, 4
                sPortValue(7) = modProcessUI.ui_outFeed4B & "A"
                sPortStatus(7) = modProcessUI.ui_outStat4B

            Case 0 ' disabled
                sPortValue(7) = ""
                sPortStatus(7) = ""

            Case Else

                sPortValue(7) = modProcessUI.ui_outFeed4B
                sPortStatus(7) = modProcessUI.ui_outStat4B

        End Select

        ' Port 5A
        Select Case modSupport.PortConfig(8)
            Case 1, 2, 3, 4
                sPortValue(8) = modProcessUI.ui_outFeed5A & "A"
                sPortStatus(8) = modProcessUI.ui_outStat5A

            Case 0 ' disabled
                sPortValue(8) = ""
                sPortStatus(8) = ""

            Case Else

                sPortValue(8) = modProcessUI.ui_outFeed5A
                sPortStatus(8) = modProcessUI.ui_outStat5A

        End Select

        ' Port 5B
        Select Case modSupport.PortConfig(9)
            ' Example: PortConfig(9) = 4 with ui_outFeed5B = "3" gives "3A"; code 0 blanks both
            ' arrays for slot 9.
            Case 1, 2, 3, 4
                sPortValue(9) = modProcessUI.ui_outFeed5B & "A"
                sPortStatus(9) = modProcessUI.ui_outStat5B

            Case 0 ' disabled
                sPortValue(9) = ""
                sPortStatus(9) = ""

            Case Else

                sPortValue(9) = modProcessUI.ui_outFeed5B
                sPortStatus(9) = modProcessUI.ui_outStat5B

        End Select

        ' Port 6A
        Select Case modSupport.PortConfig(10)
            Case 1, 2, 3, 4
                sPortValue(10) = modProcessUI.ui_outFeed6A & "A"
                sPortStatus(10) = modProcessUI.ui_outStat6A

            Case 0 ' disabled
                sPortValue(10) = ""
                sPortStatus(10) = ""

            Case Else

                sPortValue(10) = modProcessUI.ui_outFeed6A
                sPortStatus(10) = modProcessUI.ui_outStat6A

        End Select

        ' Port 6B
        Select Case modSupport.PortConfig(11)
            Case 1, 2, 3, 4
                sPortValue(11) = modProcessUI.ui_outFeed6B & "A"
                sPortStatus(11) = modProcessUI.ui_outStat6B

            Case 0 ' disabled
                sPortValue(11) = ""
                sPortStatus(11) = ""

            Case Else

                sPortValue(11) = modProcessUI.ui_outFeed6B
                sPortStatus(11) = modProcessUI.ui_outStat6B


        End Select
        ' Port 7A
        Select Case modSupport.PortConfig(12)
            Case 1, 2, 3, 4
                sPortValue(12) = modProcessUI.ui_outFeed7A & "A"
                sPortStatus(12) = modProcessUI.ui_outStat7A

            Case 0 ' disabled
                sPortValue(12) = ""
                sPortStatus(12) = ""

            Case Else

                sPortValue(12) = modProcessUI.ui_outFeed7A
                sPortStatus(12) = modProcessUI.ui_outStat7A

        End Select

        ' Port 7B
        Select Case modSupport.PortConfig(13)
            Case 1, 2, 3, 4
                sPortValue(13) = modProcessUI.ui_outFeed7B & "A"
                sPortStatus(13) = modProcessUI.ui_outStat7B

            Case 0 ' disabled
                sPortValue(13) = ""
                sPortStatus(13) = ""

            Case Else

                sPortValue(13) = modProcessUI.ui_outFeed7B
                sPortStatus(13) = modProcessUI.ui_outStat7B

        End Select

        ' Port 8A
        Select Case modSupport.PortConfig(14)
            Case 1, 2, 3, 4
                sPortValue(14) = modProcessUI.ui_outFeed8A & "A"
                sPortStatus(14) = modProcessUI.ui_outStat8A

            Case 0 ' disabled
                sPortValue(14) = ""
                sPortStatus(14) = ""

            Case Else

                sPortValue(14) = modProcessUI.ui_outFeed8A
                sPortStatus(14) = modProcessUI.ui_outStat8A

        End Select


        ' Port 8B
        Select Case modSupport.PortConfig(15)
            Case 1, 2, 3, 4
                sPortValue(15) = modProcessUI.ui_outFeed8B & "A"
                sPortStatus(15) = modProcessUI.ui_outStat8B

            Case 0 ' disabled
                sPortValue(15) = ""
                sPortStatus(15) = ""

            Case Else

                sPortValue(15) = modProcessUI.ui_outFeed8B
                sPortStatus(15) = modProcessUI.ui_outStat8B
        End Select

    End Sub

    ''' <summary>
    ''' Mixes the two sources by side. A sides (even slots) show output feedback with "v" for config
    ''' codes 5, 6 and 7, and B sides (odd slots) show input readings with "b" for codes 1 and 2.
    ''' Code 0 blanks either side; other codes show the bare reading. This matches
    ''' ShowHide_34044_207, which enables only the A-side numerics.
    ''' </summary>
    Public Sub Update_34044_207()

        ' UI update data layer at BelroNex model specification
        '
        ' Data is to be updated by the data update module according to the information
        ' contained in the UI, Actions, Ports and Cmd values variable
        '

        ' Update the data containing the port values
        sPortValue = New String(16) {}
        sPortStatus = New String(16) {}

        ' Port 1A
        Select Case modSupport.PortConfig(0)
            ' Example: PortConfig(0) = 6 with ui_outFeed1A = "4.5" gives "4.5v". Code 2 on this A
            ' side takes Case Else and gives "4.5" with no suffix, unlike the "A" suffix other
            ' models add for codes 1 to 4.
            Case 5, 6, 7
                sPortValue(0) = modProcessUI.ui_outFeed1A & "v"
                sPortStatus(0) = modProcessUI.ui_outStat1A

            Case 0 ' disabled
                sPortValue(0) = ""
                sPortStatus(0) = ""

            Case Else

                sPortValue(0) = modProcessUI.ui_outFeed1A
                sPortStatus(0) = modProcessUI.ui_outStat1A

        End Select

        ' Port 1B
        Select Case modSupport.PortConfig(1)
            ' B-side example: PortConfig(1) = 1 with ui_lblInput1B = "1" gives "1b"; code 5 on a B
            ' side takes Case Else and shows the bare reading.
            Case 1, 2
                sPortValue(1) = modProcessUI.ui_lblInput1B & "b"
                sPortStatus(1) = modProcessUI.ui_outStat1B

            Case 0 ' disabled
                sPortValue(1) = ""
                sPortStatus(1) = ""

            Case Else

                sPortValue(1) = modProcessUI.ui_lblInput1B
                sPortStatus(1) = modProcessUI.ui_outStat1B
        End Select


        ' Port 2A
        Select Case modSupport.PortConfig(2)
            Case 5, 6, 7
                sPortValue(2) = modProcessUI.ui_outFeed2A & "v"
                sPortStatus(2) = modProcessUI.ui_outStat2A

            Case 0 ' disabled
                sPortValue(2) = ""
                sPortStatus(2) = ""

            Case Else

                sPortValue(2) = modProcessUI.ui_outFeed2A
                sPortStatus(2) = modProcessUI.ui_outStat2A

        End Select

        ' Port 2B
        Select Case modSupport.PortConfig(3)
            Case 1, 2
                sPortValue(3) = modProcessUI.ui_lblInput2B & "b"
                sPortStatus(3) = modProcessUI.ui_outStat2B

            Case 0 ' disabled
                sPortValue(3) = ""
                sPortStatus(3) = ""

            Case Else

                sPortValue(3) = modProcessUI.ui_lblInput2B
                sPortStatus(3) = modProcessUI.ui_outStat2B
        End Select

        ' Port 3A
        Select Case modSupport.PortConfig(4)
            Case 5, 6, 7
                sPortValue(4) = modProcessUI.ui_outFeed3A & "v"
                sPortStatus(4) = modProcessUI.ui_outStat3A

            Case 0 ' disabled
                sPortValue(4) = ""
                sPortStatus(4) = ""

            Case Else

                sPortValue(4) = modProcessUI.ui_outFeed3A
                sPortStatus(4) = modProcessUI.ui_outStat3A

        End Select

        ' Port 3B
        Select Case modSupport.PortConfig(5)
            Case 1, 2
                sPortValue(5) = modProcessUI.ui_lblInput3B & "b"
                sPortStatus(5) = modProcessUI.ui_outStat3B

            Case 0 ' disabled
                sPortValue(5) = ""
                sPortStatus(5) = ""

            Case Else

                sPortValue(5) = modProcessUI.ui_lblInput3B
                sPortStatus(5) = modProcessUI.ui_outStat3B
        End Select

        ' Port 4A
        Select Case modSupport.PortConfig(6)
            Case 5, 6, 7
                sPortValue(6) = modProcessUI.ui_outFeed4A & "v"
                sPortStatus(6) = modProcessUI.ui_outStat4A

            Case 0 ' disabled
                sPortValue(6) = ""
                sPortStatus(6) = ""

            Case Else

                sPortValue(6) = modProcessUI.ui_outFeed4A
                sPortStatus(6) = modProcessUI.ui_outStat4A

        End Select

        ' Port 4B
        Select Case modSupport.PortConfig(7)
            Case 1, 2
                sPortValue(7) = modProcessUI.ui_lblInput4B & "b"
                sPortStatus(7) = modProcessUI.ui_outStat4B

            Case 0 ' disabled
                sPortValue(7) = ""
                sPortStatus(7) = ""

            Case Else

                sPortValue(7) = modProcessUI.ui_lblInput4B
                sPortStatus(7) = modProcessUI.ui_outStat4B

        End Select

        ' Port 5A
        Select Case modSupport.PortConfig(8)
            ' Same A-side rule for port 5A. No slot in this routine has counter or pulse-train
            ' branches, so codes 8 and 9 show bare readings on A sides, and codes 3 to 9 do so on
            ' B sides.
            Case 5, 6, 7
                sPortValue(8) = modProcessUI.ui_outFeed5A & "v"
                sPortStatus(8) = modProcessUI.ui_outStat5A

            Case 0 ' disabled
                sPortValue(8) = ""
                sPortStatus(8) = ""

            Case Else

                sPortValue(8) = modProcessUI.ui_outFeed5A
                sPortStatus(8) = modProcessUI.ui_outStat5A

        End Select

        ' Port 5B
        Select Case modSupport.PortConfig(9)
            Case 1, 2
                sPortValue(9) = modProcessUI.ui_lblInput5B & "b"
                sPortStatus(9) = modProcessUI.ui_outStat5B

            Case 0 ' disabled
                sPortValue(9) = ""
                sPortStatus(9) = ""

            Case Else

                sPortValue(9) = modProcessUI.ui_lblInput5B
                sPortStatus(9) = modProcessUI.ui_outStat5B

        End Select

        ' Port 6A
        Select Case modSupport.PortConfig(10)
            Case 5, 6, 7
                sPortValue(10) = modProcessUI.ui_outFeed6A & "v"
                sPortStatus(10) = modProcessUI.ui_outStat6A

            Case 0 ' disabled
                sPortValue(10) = ""
                sPortStatus(10) = ""

            Case Else

                sPortValue(10) = modProcessUI.ui_outFeed6A
                sPortStatus(10) = modProcessUI.ui_outStat6A

        End Select

        ' Port 6B
        Select Case modSupport.PortConfig(11)
            Case 1, 2
                sPortValue(11) = modProcessUI.ui_lblInput6B & "b"
                sPortStatus(11) = modProcessUI.ui_outStat6B

            Case 0 ' disabled
                sPortValue(11) = ""
                sPortStatus(11) = ""

            Case Else

                sPortValue(11) = modProcessUI.ui_lblInput6B
                sPortStatus(11) = modProcessUI.ui_outStat6B

        End Select


        ' Port 7A
        Select Case modSupport.PortConfig(12)
            ' Code 7 on an A side takes the "v" branch here, whereas in the routines that read
            ' ui_lblInput with a pulse-train branch it selects "Hz ".
            Case 5, 6, 7
                sPortValue(12) = modProcessUI.ui_outFeed7A & "v"
                sPortStatus(12) = modProcessUI.ui_outStat7A

            Case 0 ' disabled
                sPortValue(12) = ""
                sPortStatus(12) = ""

            Case Else

                sPortValue(12) = modProcessUI.ui_outFeed7A
                sPortStatus(12) = modProcessUI.ui_outStat7A

        End Select

        ' Port 7B
        Select Case modSupport.PortConfig(13)
            Case 1, 2
                sPortValue(13) = modProcessUI.ui_lblInput7B & "b"
                sPortStatus(13) = modProcessUI.ui_outStat7B

            Case 0 ' disabled
                sPortValue(13) = ""
                sPortStatus(13) = ""

            Case Else

                sPortValue(13) = modProcessUI.ui_lblInput7B
                sPortStatus(13) = modProcessUI.ui_outStat7B

        End Select

        ' Port 8A
        Select Case modSupport.PortConfig(14)
            Case 5, 6, 7
                sPortValue(14) = modProcessUI.ui_outFeed8A & "v"
                sPortStatus(14) = modProcessUI.ui_outStat8A

            Case 0 ' disabled
                sPortValue(14) = ""
                sPortStatus(14) = ""

            Case Else

                sPortValue(14) = modProcessUI.ui_outFeed8A
                sPortStatus(14) = modProcessUI.ui_outStat8A

        End Select


        ' Port 8B
        Select Case modSupport.PortConfig(15)
            ' Slot 15 is the last one written; slot 16 stays Nothing.
            Case 1, 2
                sPortValue(15) = modProcessUI.ui_lblInput8B & "b"
                sPortStatus(15) = modProcessUI.ui_outStat8B

            Case 0 ' disabled
                sPortValue(15) = ""
                sPortStatus(15) = ""

            Case Else

                sPortValue(15) = modProcessUI.ui_lblInput8B
                sPortStatus(15) = modProcessUI.ui_outStat8B
        End Select

    End Sub

    ''' <summary>
    ''' Fills slots 0 to 7 only. Ports 1 and 2 show output feedback with "A" for codes 1 to 4, and
    ''' ports 3 and 4 show input readings with the full suffix set, counter and pulse-train
    ''' included. Slots 8 to 15 are not written and stay Nothing in the fresh arrays, whereas
    ''' Update_40044_202 and Update_40044_205 set them to "".
    ''' </summary>
    Public Sub Update_40044_201()

        ' UI update data layer at BelroNex model specification
        '
        ' Data is to be updated by the data update module according to the information
        ' contained in the UI, Actions, Ports and Cmd values variable
        '

        ' Update the data containing the port values
        sPortValue = New String(16) {}
        sPortStatus = New String(16) {}

        ' Port 1A
        Select Case modSupport.PortConfig(0)
            ' Ports 1 and 2 use the output-feedback rule of Update_34044_203: codes 1 to 4 add
            ' "A", code 0 blanks the slot.
            Case 1, 2, 3, 4
                sPortValue(0) = modProcessUI.ui_outFeed1A & "A"
                sPortStatus(0) = modProcessUI.ui_outStat1A

            Case 0 ' disabled
                sPortValue(0) = ""
                sPortStatus(0) = ""

            Case Else

                sPortValue(0) = modProcessUI.ui_outFeed1A
                sPortStatus(0) = modProcessUI.ui_outStat1A

        End Select

        ' Port 1B
        Select Case modSupport.PortConfig(1)
            Case 1, 2, 3, 4
                sPortValue(1) = modProcessUI.ui_outFeed1B & "A"
                sPortStatus(1) = modProcessUI.ui_outStat1B

            Case 0 ' disabled
                sPortValue(1) = ""
                sPortStatus(1) = ""

            Case Else

                sPortValue(1) = modProcessUI.ui_outFeed1B
                sPortStatus(1) = modProcessUI.ui_outStat1B

        End Select


        ' Port 2A
        Select Case modSupport.PortConfig(2)
            Case 1, 2, 3, 4
                sPortValue(2) = modProcessUI.ui_outFeed2A & "A"
                sPortStatus(2) = modProcessUI.ui_outStat2A

            Case 0 ' disabled
                sPortValue(2) = ""
                sPortStatus(2) = ""

            Case Else

                sPortValue(2) = modProcessUI.ui_outFeed2A
                sPortStatus(2) = modProcessUI.ui_outStat2A

        End Select

        ' Port 2B
        Select Case modSupport.PortConfig(3)
            Case 1, 2, 3, 4
                sPortValue(3) = modProcessUI.ui_outFeed2B & "A"
                sPortStatus(3) = modProcessUI.ui_outStat2B

            Case 0 ' disabled
                sPortValue(3) = ""
                sPortStatus(3) = ""

            Case Else

                sPortValue(3) = modProcessUI.ui_outFeed2B
                sPortStatus(3) = modProcessUI.ui_outStat2B

        End Select

        ' Port 3A
        Select Case modSupport.PortConfig(4)
            ' Ports 3 and 4 have no Case 0 branch, so code 0 takes Case Else and shows the bare
            ' reading and status rather than blanks. Example: code 3 with ui_lblInput3A = "12"
            ' gives "12mA"; code 8 with "300" gives "300 Count".
            Case 3 ' 4-20mA
                sPortValue(4) = modProcessUI.ui_lblInput3A & "mA"
                sPortStatus(4) = modProcessUI.ui_outStat3A

            Case 5, 4, 6 ' 0-10v
                sPortValue(4) = modProcessUI.ui_lblInput3A & "v"
                sPortStatus(4) = modProcessUI.ui_outStat3A

            Case 9  ' %
                sPortValue(4) = modProcessUI.ui_lblInput3A & "%"
                sPortStatus(4) = modProcessUI.ui_outStat3A

            Case 1, 2
                sPortValue(4) = modProcessUI.ui_lblInput3A & "b"
                sPortStatus(4) = modProcessUI.ui_outStat3A

            ' The pulse-train status reads ui_dcsp3A: a reading of "1000" with a duty of "40"
            ' gives the value "1000Hz " and the status "40% Duty".
            Case 7  ' DCSP pulse train generator
                sPortValue(4) = modProcessUI.ui_lblInput3A & "Hz "
                sPortStatus(4) = modProcessUI.ui_dcsp3A & "% Duty"

            Case 8
                sPortValue(4) = modProcessUI.ui_lblInput3A & " Count"
                sPortStatus(4) = modProcessUI.ui_outStat3A

            Case Else

                sPortValue(4) = modProcessUI.ui_lblInput3A
                sPortStatus(4) = modProcessUI.ui_outStat3A

        End Select

        ' Port 3B
        Select Case modSupport.PortConfig(5)
            ' Port 3B uses the same seven branches as port 3A with its own fields, including
            ' ui_dcsp3B for the duty status.
            Case 3 ' 4-20mA
                sPortValue(5) = modProcessUI.ui_lblInput3B & "mA"
                sPortStatus(5) = modProcessUI.ui_outStat3B

            Case 5, 4, 6 ' 0-10v
                sPortValue(5) = modProcessUI.ui_lblInput3B & "v"
                sPortStatus(5) = modProcessUI.ui_outStat3B

            Case 9  ' %
                sPortValue(5) = modProcessUI.ui_lblInput3B & "%"
                sPortStatus(5) = modProcessUI.ui_outStat3B

            Case 2, 1
                sPortValue(5) = modProcessUI.ui_lblInput3B & "b"
                sPortStatus(5) = modProcessUI.ui_outStat3B

            Case 7  ' DCSP pulse train generator
                sPortValue(5) = modProcessUI.ui_lblInput3B & "Hz "
                sPortStatus(5) = modProcessUI.ui_dcsp3B & "% Duty"

            Case 8
                sPortValue(5) = modProcessUI.ui_lblInput3B & " Count"
                sPortStatus(5) = modProcessUI.ui_outStat3B

            Case Else

                sPortValue(5) = modProcessUI.ui_lblInput3B
                sPortStatus(5) = modProcessUI.ui_outStat3B

        End Select

        ' Port 4A
        Select Case modSupport.PortConfig(6)
            ' Example: code 5 with ui_lblInput4A = "2.5" gives "2.5v"; code 9 with "70" gives
            ' "70%".
            Case 3 ' 4-20mA
                sPortValue(6) = modProcessUI.ui_lblInput4A & "mA"
                sPortStatus(6) = modProcessUI.ui_outStat4A

            Case 5, 4, 6 ' 0-10v
                sPortValue(6) = modProcessUI.ui_lblInput4A & "v"
                sPortStatus(6) = modProcessUI.ui_outStat4A

            Case 9  ' %
                sPortValue(6) = modProcessUI.ui_lblInput4A & "%"
                sPortStatus(6) = modProcessUI.ui_outStat4A

            Case 1, 2
                sPortValue(6) = modProcessUI.ui_lblInput4A & "b"
                sPortStatus(6) = modProcessUI.ui_outStat4A

            Case 7  ' DCSP pulse train generator
                sPortValue(6) = modProcessUI.ui_lblInput4A & "Hz "
                sPortStatus(6) = modProcessUI.ui_dcsp4A & "% Duty"

            Case 8
                sPortValue(6) = modProcessUI.ui_lblInput4A & " Count"
                sPortStatus(6) = modProcessUI.ui_outStat4A

            Case Else

                sPortValue(6) = modProcessUI.ui_lblInput4A
                sPortStatus(6) = modProcessUI.ui_outStat4A

        End Select

        ' Port 4B
        Select Case modSupport.PortConfig(7)
            Case 3 ' 4-20mA
                sPortValue(7) = modProcessUI.ui_lblInput4B & "mA"
                sPortStatus(7) = modProcessUI.ui_outStat4B

            Case 5, 4, 6 ' 0-10v
                sPortValue(7) = modProcessUI.ui_lblInput4B & "v"
                sPortStatus(7) = modProcessUI.ui_outStat4B

            Case 9  ' %
                sPortValue(7) = modProcessUI.ui_lblInput4B & "%"
                sPortStatus(7) = modProcessUI.ui_outStat4B

            Case 1, 2
                sPortValue(7) = modProcessUI.ui_lblInput4B & "b"
                sPortStatus(7) = modProcessUI.ui_outStat4B

            Case 7  ' DCSP pulse train generator
                sPortValue(7) = modProcessUI.ui_lblInput4B & "Hz "
                sPortStatus(7) = modProcessUI.ui_dcsp4B & "% Duty"

            Case 8
                sPortValue(7) = modProcessUI.ui_lblInput4B & " Count"
                sPortStatus(7) = modProcessUI.ui_outStat4B

            Case Else

                sPortValue(7) = modProcessUI.ui_lblInput4B
                sPortStatus(7) = modProcessUI.ui_outStat4B

        End Select


    End Sub

    ''' <summary>
    ''' Ports 1 and 2 show input readings (A sides add "b" for codes 1 and 2, B sides add unit
    ''' suffixes by code). Ports 3 and 4 show input readings with the full set, counter and
    ''' pulse-train included. Slots 8 to 15 are set to "" at the end. ShowHide_40044_202 hides every
    ''' numeric for this model.
    ''' </summary>
    Public Sub Update_40044_202()

        ' UI update data layer at BelroNex model specification
        '
        ' Data is to be updated by the data update module according to the information
        ' contained in the UI, Actions, Ports and Cmd values variable
        '

        ' Update the data containing the port values
        sPortValue = New String(16) {}
        sPortStatus = New String(16) {}

        ' Port 1A
        Select Case modSupport.PortConfig(0)
            ' Port 1A reads input readings here, not output feedback as in Update_40044_201, so
            ' code 3 gives the bare reading.
            Case 1, 2
                sPortValue(0) = modProcessUI.ui_lblInput1A & "b"
                sPortStatus(0) = modProcessUI.ui_outStat1A

            Case 0 ' disabled
                sPortValue(0) = ""
                sPortStatus(0) = ""

            Case Else

                sPortValue(0) = modProcessUI.ui_lblInput1A
                sPortStatus(0) = modProcessUI.ui_outStat1A

        End Select

        ' Port 1B
        Select Case modSupport.PortConfig(1)
            ' Example: PortConfig(1) = 9 with ui_lblInput1B = "65" gives "65%". Codes 7 and 8 are
            ' not listed for port 1B and show the bare reading.
            Case 0 ' disabled
                sPortValue(1) = ""
                sPortStatus(1) = ""
            Case 3 ' 4-20mA
                sPortValue(1) = modProcessUI.ui_lblInput1B & "mA"
                sPortStatus(1) = modProcessUI.ui_outStat1B

            Case 5, 4, 6 ' 0-10v
                sPortValue(1) = modProcessUI.ui_lblInput1B & "v"
                sPortStatus(1) = modProcessUI.ui_outStat1B

            Case 9  ' %
                sPortValue(1) = modProcessUI.ui_lblInput1B & "%"
                sPortStatus(1) = modProcessUI.ui_outStat1B

            Case 2, 1
                sPortValue(1) = modProcessUI.ui_lblInput1B & "b"
                sPortStatus(1) = modProcessUI.ui_outStat1B
            Case Else

                sPortValue(1) = modProcessUI.ui_lblInput1B
                sPortStatus(1) = modProcessUI.ui_outStat1B
        End Select

        ' Port 2A
        Select Case modSupport.PortConfig(2)
            Case 1, 2
                sPortValue(2) = modProcessUI.ui_lblInput2A & "b"
                sPortStatus(2) = modProcessUI.ui_outStat2A

            Case 0 ' disabled
                sPortValue(2) = ""
                sPortStatus(2) = ""
            Case Else

                sPortValue(2) = modProcessUI.ui_lblInput2A
                sPortStatus(2) = modProcessUI.ui_outStat2A
        End Select

        ' Port 2B
        Select Case modSupport.PortConfig(3)
            Case 0 ' disabled
                sPortValue(3) = ""
                sPortStatus(3) = ""

            Case 3 ' 4-20mA
                sPortValue(3) = modProcessUI.ui_lblInput2B & "mA"
                sPortStatus(3) = modProcessUI.ui_outStat2B

            Case 5, 4, 6 ' 0-10v
                sPortValue(3) = modProcessUI.ui_lblInput2B & "v"
                sPortStatus(3) = modProcessUI.ui_outStat2B

            Case 9  ' %
                sPortValue(3) = modProcessUI.ui_lblInput2B & "%"
                sPortStatus(3) = modProcessUI.ui_outStat2B

            Case 2, 1
                sPortValue(3) = modProcessUI.ui_lblInput2B & "b"
                sPortStatus(3) = modProcessUI.ui_outStat2B

            Case Else

                sPortValue(3) = modProcessUI.ui_lblInput2B
                sPortStatus(3) = modProcessUI.ui_outStat2B
        End Select

        ' Port 3A
        Select Case modSupport.PortConfig(4)
            ' Port 3A matches Update_40044_201 branch for branch, including that it has no Case 0
            ' branch, so code 0 shows the bare reading.
            Case 3 ' 4-20mA
                sPortValue(4) = modProcessUI.ui_lblInput3A & "mA"
                sPortStatus(4) = modProcessUI.ui_outStat3A

            Case 5, 4, 6 ' 0-10v
                sPortValue(4) = modProcessUI.ui_lblInput3A & "v"
                sPortStatus(4) = modProcessUI.ui_outStat3A

            Case 9  ' %
                sPortValue(4) = modProcessUI.ui_lblInput3A & "%"
                sPortStatus(4) = modProcessUI.ui_outStat3A

            Case 1, 2
                sPortValue(4) = modProcessUI.ui_lblInput3A & "b"
                sPortStatus(4) = modProcessUI.ui_outStat3A

            Case 7  ' DCSP pulse train generator
                sPortValue(4) = modProcessUI.ui_lblInput3A & "Hz "
                sPortStatus(4) = modProcessUI.ui_dcsp3A & "% Duty"

            Case 8
                sPortValue(4) = modProcessUI.ui_lblInput3A & " Count"
                sPortStatus(4) = modProcessUI.ui_outStat3A

            Case Else

                sPortValue(4) = modProcessUI.ui_lblInput3A
                sPortStatus(4) = modProcessUI.ui_outStat3A

        End Select


        ' Port 3B
        Select Case modSupport.PortConfig(5)
            Case 3 ' 4-20mA
                sPortValue(5) = modProcessUI.ui_lblInput3B & "mA"
                sPortStatus(5) = modProcessUI.ui_outStat3B

            Case 5, 4, 6 ' 0-10v
                sPortValue(5) = modProcessUI.ui_lblInput3B & "v"
                sPortStatus(5) = modProcessUI.ui_outStat3B

            Case 9  ' %
                sPortValue(5) = modProcessUI.ui_lblInput3B & "%"
                sPortStatus(5) = modProcessUI.ui_outStat3B

            Case 2, 1
                sPortValue(5) = modProcessUI.ui_lblInput3B & "b"
                sPortStatus(5) = modProcessUI.ui_outStat3B

            Case 7  ' DCSP pulse train generator
                sPortValue(5) = modProcessUI.ui_lblInput3B & "Hz "
                sPortStatus(5) = modProcessUI.ui_dcsp3B & "% Duty"

            Case 8
                sPortValue(5) = modProcessUI.ui_lblInput3B & " Count"
                sPortStatus(5) = modProcessUI.ui_outStat3B

            Case Else

                sPortValue(5) = modProcessUI.ui_lblInput3B
                sPortStatus(5) = modProcessUI.ui_outStat3B

        End Select


        ' Port 4A
        Select Case modSupport.PortConfig(6)
            ' Example: code 7 with ui_lblInput4A = "500" and ui_dcsp4A = "60" gives "500Hz " and
            ' "60% Duty".
            Case 3 ' 4-20mA
                sPortValue(6) = modProcessUI.ui_lblInput4A & "mA"
                sPortStatus(6) = modProcessUI.ui_outStat4A

            Case 5, 4, 6 ' 0-10v
                sPortValue(6) = modProcessUI.ui_lblInput4A & "v"
                sPortStatus(6) = modProcessUI.ui_outStat4A

            Case 9  ' %
                sPortValue(6) = modProcessUI.ui_lblInput4A & "%"
                sPortStatus(6) = modProcessUI.ui_outStat4A

            Case 1, 2
                sPortValue(6) = modProcessUI.ui_lblInput4A & "b"
                sPortStatus(6) = modProcessUI.ui_outStat4A

            Case 7  ' DCSP pulse train generator
                sPortValue(6) = modProcessUI.ui_lblInput4A & "Hz "
                sPortStatus(6) = modProcessUI.ui_dcsp4A & "% Duty"

            Case 8
                sPortValue(6) = modProcessUI.ui_lblInput4A & " Count"
                sPortStatus(6) = modProcessUI.ui_outStat4A

            Case Else

                sPortValue(6) = modProcessUI.ui_lblInput4A
                sPortStatus(6) = modProcessUI.ui_outStat4A

        End Select

        ' Port 4B
        Select Case modSupport.PortConfig(7)
            Case 3 ' 4-20mA
                sPortValue(7) = modProcessUI.ui_lblInput4B & "mA"
                sPortStatus(7) = modProcessUI.ui_outStat4B

            Case 5, 4, 6 ' 0-10v
                sPortValue(7) = modProcessUI.ui_lblInput4B & "v"
                sPortStatus(7) = modProcessUI.ui_outStat4B

            Case 9  ' %
                sPortValue(7) = modProcessUI.ui_lblInput4B & "%"
                sPortStatus(7) = modProcessUI.ui_outStat4B

            Case 2, 1
                sPortValue(7) = modProcessUI.ui_lblInput4B & "b"
                sPortStatus(7) = modProcessUI.ui_outStat4B

            Case 7  ' DCSP pulse train generator
                sPortValue(7) = modProcessUI.ui_lblInput4B & "Hz "
                sPortStatus(7) = modProcessUI.ui_dcsp4B & "% Duty"

            Case 8
                sPortValue(7) = modProcessUI.ui_lblInput4B & " Count"
                sPortStatus(7) = modProcessUI.ui_outStat4B

            Case Else

                sPortValue(7) = modProcessUI.ui_lblInput4B
                sPortStatus(7) = modProcessUI.ui_outStat4B

        End Select

        ' These explicit blanks leave "" rather than Nothing in slots 8 to 15; slot 16 is still
        ' Nothing.
        sPortValue(8) = ""
        sPortStatus(8) = ""
        sPortValue(9) = ""
        sPortStatus(9) = ""
        sPortValue(10) = ""
        sPortStatus(10) = ""
        sPortValue(11) = ""
        sPortStatus(11) = ""
        sPortValue(12) = ""
        sPortStatus(12) = ""
        sPortValue(13) = ""
        sPortStatus(13) = ""
        sPortValue(14) = ""
        sPortStatus(14) = ""
        sPortValue(15) = ""
        sPortStatus(15) = ""

    End Sub

    ''' <summary>
    ''' Ports 1 to 4 (slots 0 to 7) show output feedback with "A" for codes 1 to 4 and blanks for
    ''' code 0. Slots 8 to 15 are set to "" at the end. No input reading or ui_dcsp field is read.
    ''' </summary>
    Public Sub Update_40044_205()
        ' UI update data layer at BelroNex model specification
        '
        ' Data is to be updated by the data update module according to the information
        ' contained in the UI, Actions, Ports and Cmd values variable
        '

        ' Update the data containing the port values
        sPortValue = New String(16) {}
        sPortStatus = New String(16) {}

        ' Port 1A
        Select Case modSupport.PortConfig(0)
            ' Example: PortConfig(0) = 1 with ui_outFeed1A = "2" gives "2A"; code 9 gives "2".
            Case 1, 2, 3, 4
                sPortValue(0) = modProcessUI.ui_outFeed1A & "A"
                sPortStatus(0) = modProcessUI.ui_outStat1A

            Case 0 ' disabled
                sPortValue(0) = ""
                sPortStatus(0) = ""

            Case Else

                sPortValue(0) = modProcessUI.ui_outFeed1A
                sPortStatus(0) = modProcessUI.ui_outStat1A

        End Select


        ' Port 1B
        Select Case modSupport.PortConfig(1)
            Case 1, 2, 3, 4
                sPortValue(1) = modProcessUI.ui_outFeed1B & "A"
                sPortStatus(1) = modProcessUI.ui_outStat1B

            Case 0 ' disabled
                sPortValue(1) = ""
                sPortStatus(1) = ""

            Case Else

                sPortValue(1) = modProcessUI.ui_outFeed1B
                sPortStatus(1) = modProcessUI.ui_outStat1B

        End Select

        ' Port 2A
        Select Case modSupport.PortConfig(2)
            Case 1, 2, 3, 4
                sPortValue(2) = modProcessUI.ui_outFeed2A & "A"
                sPortStatus(2) = modProcessUI.ui_outStat2A

            Case 0 ' disabled
                sPortValue(2) = ""
                sPortStatus(2) = ""

            Case Else

                sPortValue(2) = modProcessUI.ui_outFeed2A
                sPortStatus(2) = modProcessUI.ui_outStat2A

        End Select

        ' Port 2B
        Select Case modSupport.PortConfig(3)
            Case 1, 2, 3, 4
                sPortValue(3) = modProcessUI.ui_outFeed2B & "A"
                sPortStatus(3) = modProcessUI.ui_outStat2B

            Case 0 ' disabled
                sPortValue(3) = ""
                sPortStatus(3) = ""

            Case Else

                sPortValue(3) = modProcessUI.ui_outFeed2B
                sPortStatus(3) = modProcessUI.ui_outStat2B

        End Select

        ' Port 3A
        Select Case modSupport.PortConfig(4)
            ' Ports 3 and 4 keep the output-feedback rule here, unlike Update_40044_201 and
            ' Update_40044_202, which switch those ports to input readings.
            Case 1, 2, 3, 4
                sPortValue(4) = modProcessUI.ui_outFeed3A & "A"
                sPortStatus(4) = modProcessUI.ui_outStat3A

            Case 0 ' disabled
                sPortValue(4) = ""
                sPortStatus(4) = ""

            Case Else

                sPortValue(4) = modProcessUI.ui_outFeed3A
                sPortStatus(4) = modProcessUI.ui_outStat3A

        End Select

        ' Port 3B
        Select Case modSupport.PortConfig(5)
            Case 1, 2, 3, 4
                sPortValue(5) = modProcessUI.ui_outFeed3B & "A"
                sPortStatus(5) = modProcessUI.ui_outStat3B

            Case 0 ' disabled
                sPortValue(5) = ""
                sPortStatus(5) = ""

            Case Else

                sPortValue(5) = modProcessUI.ui_outFeed3B
                sPortStatus(5) = modProcessUI.ui_outStat3B

        End Select

        ' Port 4A
        Select Case modSupport.PortConfig(6)
            Case 1, 2, 3, 4
                sPortValue(6) = modProcessUI.ui_outFeed4A & "A"
                sPortStatus(6) = modProcessUI.ui_outStat4A

            Case 0 ' disabled
                sPortValue(6) = ""
                sPortStatus(6) = ""

            Case Else

                sPortValue(6) = modProcessUI.ui_outFeed4A
                sPortStatus(6) = modProcessUI.ui_outStat4A

        End Select

        ' Port 4B
        Select Case modSupport.PortConfig(7)
            Case 1, 2, 3, 4
                sPortValue(7) = modProcessUI.ui_outFeed4B & "A"
                sPortStatus(7) = modProcessUI.ui_outStat4B

            Case 0 ' disabled
                sPortValue(7) = ""
                sPortStatus(7) = ""

            Case Else

                sPortValue(7) = modProcessUI.ui_outFeed4B
                sPortStatus(7) = modProcessUI.ui_outStat4B

        End Select

        ' Ports 5 to 8 hold "" after this routine, matching ShowHide_40044_205, which hides and
        ' disables those numerics.
        sPortValue(8) = ""
        sPortStatus(8) = ""
        sPortValue(9) = ""
        sPortStatus(9) = ""
        sPortValue(10) = ""
        sPortStatus(10) = ""
        sPortValue(11) = ""
        sPortStatus(11) = ""
        sPortValue(12) = ""
        sPortStatus(12) = ""
        sPortValue(13) = ""
        sPortStatus(13) = ""
        sPortValue(14) = ""
        sPortStatus(14) = ""
        sPortValue(15) = ""
        sPortStatus(15) = ""
    End Sub

    ''' <summary>
    ''' Model 40010_201 allocates new arrays and writes slots 0 to 7 only, so slots 8 to 15 stay
    ''' Nothing. No port here has a Case 0 branch: code 0 falls to Case
    ''' Else and shows the raw reading and status instead of blanks. ShowHide_40010_201 hides the
    ''' numerics for ports 3 and 4, but this routine still fills slots 4 to 7.
    ''' </summary>
    Public Sub Update_40010_201()
        ' UI update data layer at BelroNex model specification
        '
        ' Data is to be updated by the data update module according to the information
        ' contained in the UI, Actions, Ports and Cmd values variable
        '

        ' Update the data containing the port values
        sPortValue = New String(16) {}
        sPortStatus = New String(16) {}

        ' Port 1A
        Select Case modSupport.PortConfig(0)
            ' Here the "A" suffix is tied to codes 11, 12 and 13 rather than the codes 1 to 4 that
            ' other output-feedback slots use. Example: PortConfig(0) = 12 with ui_outFeed1A =
            ' "0.4" gives "0.4A"; code 2 gives "0.4".
            Case 11, 12, 13
                sPortValue(0) = modProcessUI.ui_outFeed1A & "A"
                sPortStatus(0) = modProcessUI.ui_outStat1A
            Case Else
                sPortValue(0) = modProcessUI.ui_outFeed1A
                sPortStatus(0) = modProcessUI.ui_outStat1A
        End Select


        ' Port 1B
        Select Case modSupport.PortConfig(1)
            ' Codes 1 to 4 on ports 1 and 2 show the bare feedback here, since only codes 11 to 13
            ' add "A".
            Case 11, 12, 13
                sPortValue(1) = modProcessUI.ui_outFeed1B & "A"
                sPortStatus(1) = modProcessUI.ui_outStat1B
            Case Else
                sPortValue(1) = modProcessUI.ui_outFeed1B
                sPortStatus(1) = modProcessUI.ui_outStat1B
        End Select

        ' Port 2A
        Select Case modSupport.PortConfig(2)
            Case 11, 12, 13
                sPortValue(2) = modProcessUI.ui_outFeed2A & "A"
                sPortStatus(2) = modProcessUI.ui_outStat2A
            Case Else
                sPortValue(2) = modProcessUI.ui_outFeed2A
                sPortStatus(2) = modProcessUI.ui_outStat2A
        End Select

        ' Port 2B
        Select Case modSupport.PortConfig(3)
            Case 11, 12, 13
                sPortValue(3) = modProcessUI.ui_outFeed2B & "A"
                sPortStatus(3) = modProcessUI.ui_outStat2B
            Case Else
                sPortValue(3) = modProcessUI.ui_outFeed2B
                sPortStatus(3) = modProcessUI.ui_outStat2B
        End Select

        ' Port 3A
        Select Case modSupport.PortConfig(4)
            ' Ports 3 and 4 use the input-reading set with no counter or pulse-train branches, so
            ' codes 7 and 8 show the bare reading. Example: code 4 with ui_lblInput3A = "9.1"
            ' gives "9.1v".
            Case 3 ' 4-20mA
                sPortValue(4) = modProcessUI.ui_lblInput3A & "mA"
                sPortStatus(4) = modProcessUI.ui_outStat3A

            Case 5, 4, 6 ' 0-10v
                sPortValue(4) = modProcessUI.ui_lblInput3A & "v"
                sPortStatus(4) = modProcessUI.ui_outStat3A

            Case 9  ' %
                sPortValue(4) = modProcessUI.ui_lblInput3A & "%"
                sPortStatus(4) = modProcessUI.ui_outStat3A

            Case 1, 2
                sPortValue(4) = modProcessUI.ui_lblInput3A & "b"
                sPortStatus(4) = modProcessUI.ui_outStat3A

            Case Else

                sPortValue(4) = modProcessUI.ui_lblInput3A
                sPortStatus(4) = modProcessUI.ui_outStat3A

        End Select

        ' Port 3B
        Select Case modSupport.PortConfig(5)
            ' Example: code 9 with ui_lblInput3B = "80" gives "80%"; code 1 with "1" gives "1b".
            Case 3 ' 4-20mA
                sPortValue(5) = modProcessUI.ui_lblInput3B & "mA"
                sPortStatus(5) = modProcessUI.ui_outStat3B

            Case 5, 4, 6 ' 0-10v
                sPortValue(5) = modProcessUI.ui_lblInput3B & "v"
                sPortStatus(5) = modProcessUI.ui_outStat3B

            Case 9  ' %
                sPortValue(5) = modProcessUI.ui_lblInput3B & "%"
                sPortStatus(5) = modProcessUI.ui_outStat3B

            Case 2, 1
                sPortValue(5) = modProcessUI.ui_lblInput3B & "b"
                sPortStatus(5) = modProcessUI.ui_outStat3B

            Case Else

                sPortValue(5) = modProcessUI.ui_lblInput3B
                sPortStatus(5) = modProcessUI.ui_outStat3B
        End Select

        ' Port 4A
        Select Case modSupport.PortConfig(6)
            Case 3 ' 4-20mA
                sPortValue(6) = modProcessUI.ui_lblInput4A & "mA"
                sPortStatus(6) = modProcessUI.ui_outStat4A

            Case 5, 4, 6 ' 0-10v
                sPortValue(6) = modProcessUI.ui_lblInput4A & "v"
                sPortStatus(6) = modProcessUI.ui_outStat4A

            Case 9  ' %
                sPortValue(6) = modProcessUI.ui_lblInput4A & "%"
                sPortStatus(6) = modProcessUI.ui_outStat4A

            Case 1, 2
                sPortValue(6) = modProcessUI.ui_lblInput4A & "b"
                sPortStatus(6) = modProcessUI.ui_outStat4A

            Case Else

                sPortValue(6) = modProcessUI.ui_lblInput4A
                sPortStatus(6) = modProcessUI.ui_outStat4A
        End Select

        ' Port 4B
        Select Case modSupport.PortConfig(7)
            Case 3 ' 4-20mA
                sPortValue(7) = modProcessUI.ui_lblInput4B & "mA"
                sPortStatus(7) = modProcessUI.ui_outStat4B

            Case 5, 4, 6 ' 0-10v
                sPortValue(7) = modProcessUI.ui_lblInput4B & "v"
                sPortStatus(7) = modProcessUI.ui_outStat4B

            Case 9  ' %
                sPortValue(7) = modProcessUI.ui_lblInput4B & "%"
                sPortStatus(7) = modProcessUI.ui_outStat4B

            Case 1, 2
                sPortValue(7) = modProcessUI.ui_lblInput4B & "b"
                sPortStatus(7) = modProcessUI.ui_outStat4B

            Case Else

                sPortValue(7) = modProcessUI.ui_lblInput4B
                sPortStatus(7) = modProcessUI.ui_outStat4B
        End Select

    End Sub

    ' ######################################################
    ' # END DATA UPDATE MODULES UI UPDATE DATA
    ' # UPDATE PORT DATA
    ' ######################################################

End Module
