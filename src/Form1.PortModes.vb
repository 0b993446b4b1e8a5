' Keeps Form1's port-setup controls consistent and writes chosen port modes into the shared
' PortConfig array, with each behaviour chosen by HardwareID. On every model but IDM366, a click
' on a direction box leaves exactly one box of its A/B pair checked; on IDM3012, paired command
' values are mirrored. A nonzero entry in cbOutMode or cbInMode stamps that mode onto a
' model-specific block of PortConfig and disables most per-port buttons in that block. Entry 0
' re-enables those buttons, so each button can open diaPortConf to set its own port and gains. The
' bulk path refreshes the fields through UpdatePortFields30 when its box has focus, and the dialog
' path refreshes them after OK.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Makes each handled A/B direction pair act as a two-way switch. The handler runs after the
    ''' click has toggled the sender's Checked. A box that is now checked clears its partner, and a
    ''' box that is now clear is checked again. So a click can never leave the pair with neither box
    ''' set. For example, clicking a clear cbDir2A leaves cbDir2A checked and cbDir2B clear;
    ''' clicking cbDir2A again while it is checked re-checks it and nothing changes. Setting Checked
    ''' from code raises no Click, so clearing the partner does not re-enter this handler.
    ''' </summary>
    Private Sub DirSelect(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbDir1A.Click, cbDir1B.Click, cbDir2B.Click, _
    cbDir4B.Click, cbDir5B.Click, cbDir6B.Click, cbDir7B.Click, _
    cbDir8B.Click, cbDir2A.Click, cbDir4A.Click, cbDir5A.Click, _
    cbDir6A.Click, cbDir7A.Click, cbDir8A.Click

        ' Only IDM366 is excluded. Every other HardwareID, including values never named in this
        ' file, falls into Case Else and gets the pairing, while IDM366 boxes toggle on their own.
        Select Case HardwareID
            ' ------------------------------------------------------------------------------------------------------------------------------
            Case IDModels.IDM366

            Case Else
                If sender Is cbDir1A Then
                    If cbDir1A.Checked = True Then
                        cbDir1B.Checked = False
                    Else
                        ' This undoes a click that has just cleared the only checked box of the
                        ' pair.
                        cbDir1A.Checked = True
                    End If
                ElseIf sender Is cbDir1B Then
                    If cbDir1B.Checked = True Then
                        cbDir1A.Checked = False
                    Else
                        cbDir1B.Checked = True
                    End If
                ElseIf sender Is cbDir2A Then
                    If cbDir2A.Checked = True Then
                        cbDir2B.Checked = False
                    Else
                        cbDir2A.Checked = True
                    End If
                ElseIf sender Is cbDir2B Then
                    If cbDir2B.Checked = True Then
                        cbDir2A.Checked = False
                    Else
                        cbDir2B.Checked = True
                    End If
                ElseIf sender Is cbDir3A Then
                    If cbDir3A.Checked = True Then
                        cbDir3B.Checked = False
                    Else
                        cbDir3A.Checked = True
                    End If
                ElseIf sender Is cbDir3B Then
                    If cbDir3B.Checked = True Then
                        cbDir3A.Checked = False
                    Else
                        cbDir3B.Checked = True
                    End If
                ElseIf sender Is cbDir4A Then
                    If cbDir4A.Checked = True Then
                        cbDir4B.Checked = False
                    Else
                        cbDir4A.Checked = True
                    End If
                ElseIf sender Is cbDir4B Then
                    If cbDir4B.Checked = True Then
                        cbDir4A.Checked = False
                    Else
                        cbDir4B.Checked = True
                    End If
                ElseIf sender Is cbDir5A Then
                    If cbDir5A.Checked = True Then
                        cbDir5B.Checked = False
                    Else
                        cbDir5A.Checked = True
                    End If
                ElseIf sender Is cbDir5B Then
                    If cbDir5B.Checked = True Then
                        cbDir5A.Checked = False
                    Else
                        cbDir5B.Checked = True
                    End If
                ElseIf sender Is cbDir6A Then
                    If cbDir6A.Checked = True Then
                        cbDir6B.Checked = False
                    Else
                        cbDir6A.Checked = True
                    End If
                ElseIf sender Is cbDir6B Then
                    If cbDir6B.Checked = True Then
                        cbDir6A.Checked = False
                    Else
                        cbDir6B.Checked = True
                    End If
                ElseIf sender Is cbDir7A Then
                    If cbDir7A.Checked = True Then
                        cbDir7B.Checked = False
                    Else
                        cbDir7A.Checked = True
                    End If
                ElseIf sender Is cbDir7B Then
                    If cbDir7B.Checked = True Then
                        cbDir7A.Checked = False
                    Else
                        cbDir7B.Checked = True
                    End If
                ElseIf sender Is cbDir8A Then
                    If cbDir8A.Checked = True Then
                        cbDir8B.Checked = False
                    Else
                        cbDir8A.Checked = True
                    End If
                ElseIf sender Is cbDir8B Then
                    If cbDir8B.Checked = True Then
                        cbDir8A.Checked = False
                    Else
                        cbDir8B.Checked = True
                    End If
                End If
        End Select

    End Sub

    ''' <summary>
    ''' On IDM3012 only, the A and B command values of pairs 2 and 4 to 8 are tied together, and
    ''' whichever one changes is copied to its partner. When setting the partner raises its own
    ''' ValueChanged, this handler runs again with the partner as sender. The inequality test then
    ''' finds both values equal and stops, which keeps the pair from bouncing back and forth. For
    ''' example, setting nmCmd5B to 40 copies 40 into nmCmd5A, whose event sees 40 = 40 and returns.
    ''' Other models leave each pair independent.
    ''' </summary>
    Private Sub PairedOutputCheck(ByVal sender As Object, ByVal e As System.EventArgs) Handles nmCmd2A.ValueChanged, nmCmd2B.ValueChanged, _
        nmCmd4A.ValueChanged, nmCmd4B.ValueChanged, _
        nmCmd5A.ValueChanged, nmCmd5B.ValueChanged, _
        nmCmd6A.ValueChanged, nmCmd6B.ValueChanged, _
        nmCmd7A.ValueChanged, nmCmd7B.ValueChanged, _
        nmCmd8A.ValueChanged, nmCmd8B.ValueChanged

        Select Case HardwareID
            ' ------------------------------------------------------------------------------------------------------------------------------
            Case IDModels.IDM3012
                If sender Is nmCmd2A Then
                    If nmCmd2A.Value <> nmCmd2B.Value Then
                        nmCmd2B.Value = nmCmd2A.Value
                    End If
                ElseIf sender Is nmCmd2B Then
                    If nmCmd2B.Value <> nmCmd2A.Value Then
                        nmCmd2A.Value = nmCmd2B.Value
                    End If
                ElseIf sender Is nmCmd4A Then
                    If nmCmd4A.Value <> nmCmd4B.Value Then
                        nmCmd4B.Value = nmCmd4A.Value
                    End If
                ElseIf sender Is nmCmd4B Then
                    If nmCmd4B.Value <> nmCmd4A.Value Then
                        nmCmd4A.Value = nmCmd4B.Value
                    End If
                ElseIf sender Is nmCmd5A Then
                    If nmCmd5A.Value <> nmCmd5B.Value Then
                        nmCmd5B.Value = nmCmd5A.Value
                    End If
                ElseIf sender Is nmCmd5B Then
                    If nmCmd5B.Value <> nmCmd5A.Value Then
                        nmCmd5A.Value = nmCmd5B.Value
                    End If
                ElseIf sender Is nmCmd6A Then
                    If nmCmd6A.Value <> nmCmd6B.Value Then
                        nmCmd6B.Value = nmCmd6A.Value
                    End If
                ElseIf sender Is nmCmd6B Then
                    If nmCmd6B.Value <> nmCmd6A.Value Then
                        nmCmd6A.Value = nmCmd6B.Value
                    End If
                ElseIf sender Is nmCmd7A Then
                    If nmCmd7A.Value <> nmCmd7B.Value Then
                        nmCmd7B.Value = nmCmd7A.Value
                    End If
                ElseIf sender Is nmCmd7B Then
                    If nmCmd7B.Value <> nmCmd7A.Value Then
                        nmCmd7A.Value = nmCmd7B.Value
                    End If
                ElseIf sender Is nmCmd8A Then
                    If nmCmd8A.Value <> nmCmd8B.Value Then
                        nmCmd8B.Value = nmCmd8A.Value
                    End If
                ElseIf sender Is nmCmd8B Then
                    If nmCmd8B.Value <> nmCmd8A.Value Then
                        nmCmd8A.Value = nmCmd8B.Value
                    End If
                End If
        End Select

    End Sub

    ''' <summary>
    ''' Applies a bulk mode from cbOutMode or cbInMode to a model-specific range of PortConfig. A
    ''' nonzero selection is written to every port in that range, and the matching per-port buttons
    ''' are disabled because those ports now follow the bulk box. Selection 0 only re-enables the
    ''' buttons and leaves PortConfig as it was. Button bCnfgNA edits port 2(N-1) and bCnfgNB edits
    ''' port 2(N-1)+1, which is how each disabled list lines up with the indices written. A model or
    ''' box without a branch changes nothing here.
    ''' </summary>
    Private Sub cbXXXMode_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbOutMode.SelectedIndexChanged, cbInMode.SelectedIndexChanged

        Dim cbChg As ComboBox
        ' DirectCast throws InvalidCastException if the sender is not a ComboBox; both handled
        ' events come from combo boxes.
        cbChg = DirectCast(sender, ComboBox)

        Select Case HardwareID
            ' ------------------------------------------------------------------------------------------------------------------------------
            Case IDModels.IDM96Cmd
                ' Here and in every case below, the boxes are told apart by their Name strings, so
                ' renaming either control stops its branches without any compile error. On
                ' IDM96Cmd, the output box owns ports 0 to 7 (buttons 1A to 4B) and the input box
                ' owns ports 8 to 15 (5A to 8B). The stored value is the list position, so picking
                ' the third entry writes 2 into each of the eight ports.
                If cbChg.Name = "cbOutMode" Then
                    If cbOutMode.SelectedIndex <> 0 Then
                        PortConfig(0) = cbOutMode.SelectedIndex
                        PortConfig(1) = cbOutMode.SelectedIndex
                        PortConfig(2) = cbOutMode.SelectedIndex
                        PortConfig(3) = cbOutMode.SelectedIndex
                        PortConfig(4) = cbOutMode.SelectedIndex
                        PortConfig(5) = cbOutMode.SelectedIndex
                        PortConfig(6) = cbOutMode.SelectedIndex
                        PortConfig(7) = cbOutMode.SelectedIndex
                        ' A disabled button raises no Click, so bCnfg_Click cannot change one of
                        ' these ports while the bulk mode holds.
                        bCnfg1A.Enabled = False
                        bCnfg2A.Enabled = False
                        bCnfg3A.Enabled = False
                        bCnfg4A.Enabled = False
                        bCnfg1B.Enabled = False
                        bCnfg2B.Enabled = False
                        bCnfg3B.Enabled = False
                        bCnfg4B.Enabled = False
                    Else
                        bCnfg1A.Enabled = True
                        bCnfg2A.Enabled = True
                        bCnfg3A.Enabled = True
                        bCnfg4A.Enabled = True
                        bCnfg1B.Enabled = True
                        bCnfg2B.Enabled = True
                        bCnfg3B.Enabled = True
                        bCnfg4B.Enabled = True
                    End If
                End If

                If cbChg.Name = "cbInMode" Then
                    If cbInMode.SelectedIndex <> 0 Then
                        PortConfig(8) = cbInMode.SelectedIndex
                        PortConfig(9) = cbInMode.SelectedIndex
                        PortConfig(10) = cbInMode.SelectedIndex
                        PortConfig(11) = cbInMode.SelectedIndex
                        PortConfig(12) = cbInMode.SelectedIndex
                        PortConfig(13) = cbInMode.SelectedIndex
                        PortConfig(14) = cbInMode.SelectedIndex
                        PortConfig(15) = cbInMode.SelectedIndex
                        bCnfg5A.Enabled = False
                        bCnfg6A.Enabled = False
                        bCnfg7A.Enabled = False
                        bCnfg8A.Enabled = False
                        bCnfg5B.Enabled = False
                        bCnfg6B.Enabled = False
                        bCnfg7B.Enabled = False
                        bCnfg8B.Enabled = False
                    Else
                        bCnfg5A.Enabled = True
                        bCnfg6A.Enabled = True
                        bCnfg7A.Enabled = True
                        bCnfg8A.Enabled = True
                        bCnfg5B.Enabled = True
                        bCnfg6B.Enabled = True
                        bCnfg7B.Enabled = True
                        bCnfg8B.Enabled = True
                    End If
                End If

                ' ------------------------------------------------------------------------------------------------------------------------------
            Case IDModels.IDM30MNET
                ' IDM30MNET has only an input branch, which covers all sixteen ports and all
                ' sixteen buttons; a change to cbOutMode alters nothing on this model.
                If cbChg.Name = "cbInMode" Then
                    If cbInMode.SelectedIndex <> 0 Then
                        PortConfig(0) = cbInMode.SelectedIndex
                        PortConfig(1) = cbInMode.SelectedIndex
                        PortConfig(2) = cbInMode.SelectedIndex
                        PortConfig(3) = cbInMode.SelectedIndex
                        PortConfig(4) = cbInMode.SelectedIndex
                        PortConfig(5) = cbInMode.SelectedIndex
                        PortConfig(6) = cbInMode.SelectedIndex
                        PortConfig(7) = cbInMode.SelectedIndex
                        PortConfig(8) = cbInMode.SelectedIndex
                        PortConfig(9) = cbInMode.SelectedIndex
                        PortConfig(10) = cbInMode.SelectedIndex
                        PortConfig(11) = cbInMode.SelectedIndex
                        PortConfig(12) = cbInMode.SelectedIndex
                        PortConfig(13) = cbInMode.SelectedIndex
                        PortConfig(14) = cbInMode.SelectedIndex
                        PortConfig(15) = cbInMode.SelectedIndex
                        bCnfg1A.Enabled = False
                        bCnfg2A.Enabled = False
                        bCnfg3A.Enabled = False
                        bCnfg4A.Enabled = False
                        bCnfg5A.Enabled = False
                        bCnfg6A.Enabled = False
                        bCnfg7A.Enabled = False
                        bCnfg8A.Enabled = False
                        bCnfg1B.Enabled = False
                        bCnfg2B.Enabled = False
                        bCnfg3B.Enabled = False
                        bCnfg4B.Enabled = False
                        bCnfg5B.Enabled = False
                        bCnfg6B.Enabled = False
                        bCnfg7B.Enabled = False
                        bCnfg8B.Enabled = False
                    Else
                        bCnfg1A.Enabled = True
                        bCnfg2A.Enabled = True
                        bCnfg3A.Enabled = True
                        bCnfg4A.Enabled = True
                        bCnfg5A.Enabled = True
                        bCnfg6A.Enabled = True
                        bCnfg7A.Enabled = True
                        bCnfg8A.Enabled = True
                        bCnfg1B.Enabled = True
                        bCnfg2B.Enabled = True
                        bCnfg3B.Enabled = True
                        bCnfg4B.Enabled = True
                        bCnfg5B.Enabled = True
                        bCnfg6B.Enabled = True
                        bCnfg7B.Enabled = True
                        bCnfg8B.Enabled = True
                    End If
                End If
                ' ------------------------------------------------------------------------------------------------------------------------------
            Case IDModels.IDP6000
                ' On IDP6000, a nonzero output mode sets every port to the list position except
                ' ports 0 and 4, which are forced to 1. Only bCnfg1A and bCnfg3A (ports 0 and 4)
                ' stay enabled, so those two can still be set one at a time. Choosing index 4
                ' gives 1,4,4,4,1,4,4,4 and then 4 for ports 8 to 15.
                If cbChg.Name = "cbOutMode" Then
                    If cbOutMode.SelectedIndex <> 0 Then
                        PortConfig(0) = 1
                        PortConfig(1) = cbOutMode.SelectedIndex
                        PortConfig(2) = cbOutMode.SelectedIndex
                        PortConfig(3) = cbOutMode.SelectedIndex
                        PortConfig(4) = 1
                        PortConfig(5) = cbOutMode.SelectedIndex
                        PortConfig(6) = cbOutMode.SelectedIndex
                        PortConfig(7) = cbOutMode.SelectedIndex
                        PortConfig(8) = cbOutMode.SelectedIndex
                        PortConfig(9) = cbOutMode.SelectedIndex
                        PortConfig(10) = cbOutMode.SelectedIndex
                        PortConfig(11) = cbOutMode.SelectedIndex
                        PortConfig(12) = cbOutMode.SelectedIndex
                        PortConfig(13) = cbOutMode.SelectedIndex
                        PortConfig(14) = cbOutMode.SelectedIndex
                        PortConfig(15) = cbOutMode.SelectedIndex
                        bCnfg1A.Enabled = True
                        bCnfg2A.Enabled = False
                        bCnfg3A.Enabled = True
                        bCnfg4A.Enabled = False
                        bCnfg5A.Enabled = False
                        bCnfg6A.Enabled = False
                        bCnfg7A.Enabled = False
                        bCnfg8A.Enabled = False
                        bCnfg1B.Enabled = False
                        bCnfg2B.Enabled = False
                        bCnfg3B.Enabled = False
                        bCnfg4B.Enabled = False
                        bCnfg5B.Enabled = False
                        bCnfg6B.Enabled = False
                        bCnfg7B.Enabled = False
                        bCnfg8B.Enabled = False
                    Else
                        bCnfg1A.Enabled = True
                        bCnfg2A.Enabled = True
                        bCnfg3A.Enabled = True
                        bCnfg4A.Enabled = True
                        bCnfg5A.Enabled = True
                        bCnfg6A.Enabled = True
                        bCnfg7A.Enabled = True
                        bCnfg8A.Enabled = True
                        bCnfg1B.Enabled = True
                        bCnfg2B.Enabled = True
                        bCnfg3B.Enabled = True
                        bCnfg4B.Enabled = True
                        bCnfg5B.Enabled = True
                        bCnfg6B.Enabled = True
                        bCnfg7B.Enabled = True
                        bCnfg8B.Enabled = True
                    End If
                End If

            Case IDModels.IDM3012
                ' IDM3012 forces ports 0, 1, 4 and 5 to 1 and gives the rest the list position,
                ' again leaving only bCnfg1A and bCnfg3A usable. With index 2 the array becomes
                ' 1,1,2,2,1,1 and then 2 for ports 6 to 15.
                If cbChg.Name = "cbOutMode" Then
                    If cbOutMode.SelectedIndex <> 0 Then
                        PortConfig(0) = 1
                        PortConfig(1) = 1
                        PortConfig(2) = cbOutMode.SelectedIndex
                        PortConfig(3) = cbOutMode.SelectedIndex
                        PortConfig(4) = 1
                        PortConfig(5) = 1
                        PortConfig(6) = cbOutMode.SelectedIndex
                        PortConfig(7) = cbOutMode.SelectedIndex
                        PortConfig(8) = cbOutMode.SelectedIndex
                        PortConfig(9) = cbOutMode.SelectedIndex
                        PortConfig(10) = cbOutMode.SelectedIndex
                        PortConfig(11) = cbOutMode.SelectedIndex
                        PortConfig(12) = cbOutMode.SelectedIndex
                        PortConfig(13) = cbOutMode.SelectedIndex
                        PortConfig(14) = cbOutMode.SelectedIndex
                        PortConfig(15) = cbOutMode.SelectedIndex
                        bCnfg1A.Enabled = True
                        bCnfg2A.Enabled = False
                        bCnfg3A.Enabled = True
                        bCnfg4A.Enabled = False
                        bCnfg5A.Enabled = False
                        bCnfg6A.Enabled = False
                        bCnfg7A.Enabled = False
                        bCnfg8A.Enabled = False
                        bCnfg1B.Enabled = False
                        bCnfg2B.Enabled = False
                        bCnfg3B.Enabled = False
                        bCnfg4B.Enabled = False
                        bCnfg5B.Enabled = False
                        bCnfg6B.Enabled = False
                        bCnfg7B.Enabled = False
                        bCnfg8B.Enabled = False
                    Else
                        ' Returning to entry 0 re-enables every button except bCnfg1B and bCnfg3B
                        ' (ports 1 and 5). Within this handler those two stay disabled in both
                        ' states.
                        bCnfg1A.Enabled = True
                        bCnfg2A.Enabled = True
                        bCnfg3A.Enabled = True
                        bCnfg4A.Enabled = True
                        bCnfg5A.Enabled = True
                        bCnfg6A.Enabled = True
                        bCnfg7A.Enabled = True
                        bCnfg8A.Enabled = True
                        bCnfg1B.Enabled = False
                        bCnfg2B.Enabled = True
                        bCnfg3B.Enabled = False
                        bCnfg4B.Enabled = True
                        bCnfg5B.Enabled = True
                        bCnfg6B.Enabled = True
                        bCnfg7B.Enabled = True
                        bCnfg8B.Enabled = True
                    End If
                End If

                ' ------------------------------------------------------------------------------------------------------------------------------
            Case IDModels.IDW4000
                ' IDW4000 applies the input box only to the odd ports 1, 3 and so on up to 15,
                ' which are the B buttons. The A buttons and even ports are untouched in both
                ' states.
                If cbChg.Name = "cbInMode" Then
                    If cbInMode.SelectedIndex <> 0 Then
                        PortConfig(1) = cbInMode.SelectedIndex
                        PortConfig(3) = cbInMode.SelectedIndex
                        PortConfig(5) = cbInMode.SelectedIndex
                        PortConfig(7) = cbInMode.SelectedIndex
                        PortConfig(9) = cbInMode.SelectedIndex
                        PortConfig(11) = cbInMode.SelectedIndex
                        PortConfig(13) = cbInMode.SelectedIndex
                        PortConfig(15) = cbInMode.SelectedIndex
                        bCnfg1B.Enabled = False
                        bCnfg2B.Enabled = False
                        bCnfg3B.Enabled = False
                        bCnfg4B.Enabled = False
                        bCnfg5B.Enabled = False
                        bCnfg6B.Enabled = False
                        bCnfg7B.Enabled = False
                        bCnfg8B.Enabled = False
                    Else
                        bCnfg1B.Enabled = True
                        bCnfg2B.Enabled = True
                        bCnfg3B.Enabled = True
                        bCnfg4B.Enabled = True
                        bCnfg5B.Enabled = True
                        bCnfg6B.Enabled = True
                        bCnfg7B.Enabled = True
                        bCnfg8B.Enabled = True
                    End If
                End If
                ' ------------------------------------------------------------------------------------------------------------------------------
            Case IDModels.IDM366
                ' IDM366 stores the IDModes value named by the box's text rather than the list
                ' position, so the list order need not follow the enum. Enum.Parse here is
                ' case-sensitive and throws ArgumentException if the text names no IDModes member.
                ' Output covers ports 0 to 3 (1A, 1B, 2A, 2B) and input covers ports 4 to 7 (3A,
                ' 3B, 4A, 4B).
                Dim idmoChg As Integer
                idmoChg = 0
                If cbChg.Name = "cbOutMode" Then
                    If cbOutMode.SelectedIndex <> 0 Then
                        idmoChg = CType([Enum].Parse(GetType(IDModes), cbOutMode.Text), IDModes)
                        PortConfig(0) = idmoChg
                        PortConfig(1) = idmoChg
                        PortConfig(2) = idmoChg
                        PortConfig(3) = idmoChg
                        bCnfg1A.Enabled = False
                        bCnfg2A.Enabled = False
                        bCnfg1B.Enabled = False
                        bCnfg2B.Enabled = False
                    Else
                        bCnfg1A.Enabled = True
                        bCnfg2A.Enabled = True
                        bCnfg1B.Enabled = True
                        bCnfg2B.Enabled = True
                    End If
                End If

                If cbChg.Name = "cbInMode" Then
                    If cbInMode.SelectedIndex <> 0 Then
                        idmoChg = CType([Enum].Parse(GetType(IDModes), cbInMode.Text), IDModes)
                        PortConfig(4) = idmoChg
                        PortConfig(5) = idmoChg
                        PortConfig(6) = idmoChg
                        PortConfig(7) = idmoChg
                        bCnfg3A.Enabled = False
                        bCnfg4A.Enabled = False
                        bCnfg3B.Enabled = False
                        bCnfg4B.Enabled = False
                    Else
                        bCnfg3A.Enabled = True
                        bCnfg4A.Enabled = True
                        bCnfg3B.Enabled = True
                        bCnfg4B.Enabled = True
                    End If
                End If
                ' ------------------------------------------------------------------------------------------------------------------------------
            Case IDModels.IDZ3000
                ' IDZ3000 reacts to the input box only, spreading its position over ports 0 to 7
                ' and locking buttons 1A to 4B; ports 8 to 15 are left alone.
                If cbChg.Name = "cbInMode" Then
                    If cbInMode.SelectedIndex <> 0 Then
                        PortConfig(0) = cbInMode.SelectedIndex
                        PortConfig(1) = cbInMode.SelectedIndex
                        PortConfig(2) = cbInMode.SelectedIndex
                        PortConfig(3) = cbInMode.SelectedIndex
                        PortConfig(4) = cbInMode.SelectedIndex
                        PortConfig(5) = cbInMode.SelectedIndex
                        PortConfig(6) = cbInMode.SelectedIndex
                        PortConfig(7) = cbInMode.SelectedIndex
                        bCnfg1A.Enabled = False
                        bCnfg1B.Enabled = False
                        bCnfg2A.Enabled = False
                        bCnfg2B.Enabled = False
                        bCnfg3A.Enabled = False
                        bCnfg3B.Enabled = False
                        bCnfg4A.Enabled = False
                        bCnfg4B.Enabled = False
                    Else
                        bCnfg1A.Enabled = True
                        bCnfg1B.Enabled = True
                        bCnfg2A.Enabled = True
                        bCnfg2B.Enabled = True
                        bCnfg3A.Enabled = True
                        bCnfg3B.Enabled = True
                        bCnfg4A.Enabled = True
                        bCnfg4B.Enabled = True
                    End If
                End If

                ' ------------------------------------------------------------------------------------------------------------------------------
            Case IDModels.IDN8448
                ' IDN8448 follows the IDM366 rules: the enum value comes from the text, output
                ' goes to ports 0 to 3 and input to ports 4 to 7. Each Case is its own block, so
                ' this idmoChg is a separate variable from the one above.
                Dim idmoChg As Integer
                idmoChg = 0
                If cbChg.Name = "cbOutMode" Then
                    If cbOutMode.SelectedIndex <> 0 Then
                        idmoChg = CType([Enum].Parse(GetType(IDModes), cbOutMode.Text), IDModes)
                        PortConfig(0) = idmoChg
                        PortConfig(1) = idmoChg
                        PortConfig(2) = idmoChg
                        PortConfig(3) = idmoChg
                        bCnfg1A.Enabled = False
                        bCnfg1B.Enabled = False
                        bCnfg2A.Enabled = False
                        bCnfg2B.Enabled = False
                    Else
                        bCnfg1A.Enabled = True
                        bCnfg1B.Enabled = True
                        bCnfg2A.Enabled = True
                        bCnfg2B.Enabled = True
                    End If
                End If
                If cbChg.Name = "cbInMode" Then
                    If cbInMode.SelectedIndex <> 0 Then
                        idmoChg = CType([Enum].Parse(GetType(IDModes), cbInMode.Text), IDModes)
                        PortConfig(4) = idmoChg
                        PortConfig(5) = idmoChg
                        PortConfig(6) = idmoChg
                        PortConfig(7) = idmoChg
                        bCnfg3A.Enabled = False
                        bCnfg3B.Enabled = False
                        bCnfg4A.Enabled = False
                        bCnfg4B.Enabled = False
                    Else
                        bCnfg3A.Enabled = True
                        bCnfg3B.Enabled = True
                        bCnfg4A.Enabled = True
                        bCnfg4B.Enabled = True
                    End If
                End If
                ' ------------------------------------------------------------------------------------------------------------------------------
        End Select
        ' The refresh runs only when the changed box has focus, which a user's selection gives it.
        ' A SelectedIndex set from code while focus is elsewhere still updates PortConfig and the
        ' buttons but skips UpdatePortFields30.
        If cbChg.Focused Then
            UpdatePortFields30()
        End If

    End Sub

    ''' <summary>
    ''' A port button sets its one port in diaPortConf. The port's label beside it, laid out by
    ''' DefaultMainForm30, says Input or Output, as the bulk handler above groups the ports, and the
    ''' dialog offers that bulk box's modes, with PWMi and its gains added for an output. OK stores
    ''' the mode as the bulk handler does for the part and refreshes the port fields and captions.
    ''' Cancel changes nothing.
    ''' </summary>
    Private Sub bCnfg_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bCnfg1A.Click, bCnfg1B.Click, _
        bCnfg2A.Click, bCnfg2B.Click, bCnfg3A.Click, bCnfg3B.Click, bCnfg4A.Click, bCnfg4B.Click, _
        bCnfg5A.Click, bCnfg5B.Click, bCnfg6A.Click, bCnfg6B.Click, bCnfg7A.Click, bCnfg7B.Click, _
        bCnfg8A.Click, bCnfg8B.Click

        Dim b As Button = DirectCast(sender, Button)
        ' Rows 1 to 8 of tblConfig hold ports 1 to 8, the A button in column 1 and the B button in
        ' column 3, each with its label to its left. bCnfg3B (row 3, column 3) is port
        ' (3 - 1) * 2 + 1 = 5, the PortConfig index UpdateMainPortText gives it.
        Dim col As Integer = tblConfig.GetColumn(b)
        ' The \ operator is integer division, so column 1 gives 0 for A and column 3 gives 1 for
        ' B. For example, bCnfg8A at row 8, column 1 is port 7 * 2 + 0 = 14.
        Dim port As Integer = (tblConfig.GetRow(b) - 1) * 2 + col \ 2
        ' The label is the control one column to the left in the same row. If that cell is empty,
        ' lbl is Nothing and the next line throws NullReferenceException, so each button needs its
        ' label beside it.
        Dim lbl As Control = tblConfig.GetControlFromPosition(col - 1, tblConfig.GetRow(b))
        ' The test is a case-sensitive prefix match, so any other text, Output included, picks
        ' cbOutMode's list.
        Dim cbBulk As ComboBox = If(lbl.Text.StartsWith("Input"), cbInMode, cbOutMode)

        ' ShowDialog does not dispose the form when it closes, so cbMode and the gain boxes can
        ' still be read after OK; Using disposes the dialog once they have been read.
        Using dlg As New diaPortConf
            dlg.Text = lbl.Text
            ' The dialog gets the bulk box's items in the same order, entry 0 included. So for
            ' every entry but the PWMi one appended after them, a dialog position equals the bulk
            ' position that the bulk handler would store.
            For Each m As Object In cbBulk.Items
                dlg.cbMode.Items.Add(m)
            Next
            ' PWMi of the same enum as the box's items, OutModes or IDModes.
            If cbBulk Is cbOutMode Then dlg.cbMode.Items.Add([Enum].Parse(cbBulk.Items(0).GetType(), "PWMi"))
            ' The current mode is found by value: PortConfig(port) becomes a member of the items'
            ' enum type and IndexOf looks it up by equality. No match gives -1, which Math.Max
            ' turns into 0, so an unlisted stored value opens on the first entry. The bulk box
            ' must hold at least one enum item, or this line and the PWMi line above throw.
            dlg.cbMode.SelectedIndex = Math.Max(0, dlg.cbMode.Items.IndexOf([Enum].ToObject(cbBulk.Items(0).GetType(), PortConfig(port))))
            ' Kp and Ki are indexed by the same port number as PortConfig and are loaded whatever
            ' mode is shown.
            dlg.numKp.Value = Kp(port)
            dlg.numKi.Value = Ki(port)

            ' On OK the mode is stored under the bulk handler's rule for the model: IDM366 and
            ' IDN8448 keep the IDModes value named by the text, and other models keep the list
            ' position. On those other models, the appended PWMi entry is stored as one past the
            ' last bulk entry, so with four bulk entries it is stored as 4.
            If dlg.ShowDialog(Me) = DialogResult.OK Then
                If HardwareID = IDModels.IDM366 Or HardwareID = IDModels.IDN8448 Then
                    PortConfig(port) = CType([Enum].Parse(GetType(IDModes), dlg.cbMode.Text), IDModes)
                Else
                    PortConfig(port) = dlg.cbMode.SelectedIndex
                End If
                ' Gains are saved only when the dialog has left numKp enabled, and numKp alone
                ' gates both; otherwise this port keeps its earlier Kp and Ki.
                If dlg.numKp.Enabled Then
                    Kp(port) = dlg.numKp.Value
                    Ki(port) = dlg.numKi.Value
                End If
                ' Unlike the bulk handler, this refresh does not depend on which control has
                ' focus.
                UpdatePortFields30()
            End If
        End Using

    End Sub

End Class
