''' <summary>
''' Shows received CAN messages as one list row per message tag, refreshing each row with the latest
''' ID and data bytes on every timer tick. Messages are read from the shared IncomingCANMessages
''' list. Rows are kept in the shared keyed collection cListViewItems, so each tag gets at most one
''' row and the rows are put back when the form loads. AddMsg creates a row for an unseen tag, and
''' UpdateDisplay then rewrites only the cells whose text changed, for messages flagged for display.
''' The view stays sorted by the ID column and then the first data byte, so row indices shift and
''' are looked up again by tag on each pass.
''' </summary>
Public Class frmMonitor

    ''' <summary>
    ''' While True, UpdateDisplay still looks up row indices but adds no rows and writes no cells;
    ''' bClear_Click holds it True while the shared lists are emptied.
    ''' </summary>
    Dim HaltUpdate As Boolean

    Private Sub frmMonitor_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Rows kept in the shared collection from earlier are put back in the view in the
        ' collection's order, before sorting is turned on.
        If (cListViewItems.Count > 0) Then
            For Each MsgIndex As ListViewItem In cListViewItems
                MsgView.BeginUpdate()
                MsgView.Items.Add(MsgIndex)
                MsgView.Update()
                MsgView.EndUpdate()
            Next
        End If

        MsgView.Sorting = SortOrder.Ascending
        ' Orders rows by the ID text in SubItems(1) and breaks ties with the first data byte in
        ' SubItems(3); both are text compares, so "1A" sorts before "FE05".
        MsgView.ListViewItemSorter = New ListViewItemComparer(1, 3)
    End Sub

    ''' <summary>
    ''' Creates a row for a message whose tag is not yet in cListViewItems and returns the row's
    ''' index in the sorted view, or -1 when the tag already has a row. The cells are the empty item
    ''' text, the joined ID(1)/ID(2) text, ID(3), then eight data cells, which match the SubItems(1)
    ''' to (10) that UpdateDisplay writes.
    ''' </summary>
    Private Function AddMsg(ByVal CAN_MSG As CAN_Message) As Integer
        Dim ListIndex As Integer = -1
        If cListViewItems.Contains(CAN_MSG.Tag) = False Then
            MsgView.BeginUpdate()
            Dim NewLVItem As New ListViewItem
            NewLVItem.Tag = CAN_MSG.Tag
            ' ID(2) is zero-padded to two digits, so ID(1)=&HFE with ID(2)=&H05 shows as "FE05".
            NewLVItem.SubItems.Add(Hex(CAN_MSG.ID(1)) & Hex(CAN_MSG.ID(2)).PadLeft(2, "0"c))
            NewLVItem.SubItems.Add(Hex(CAN_MSG.ID(3)))
            ' Bytes past DL are left blank. A DL outside 0 to 8 adds no data cells, so the later
            ' write to SubItems(3) throws and that message is skipped on that pass.
            Select Case CAN_MSG.DL
                Case 0
                    NewLVItem.SubItems.Add("")
                    NewLVItem.SubItems.Add("")
                    NewLVItem.SubItems.Add("")
                    NewLVItem.SubItems.Add("")
                    NewLVItem.SubItems.Add("")
                    NewLVItem.SubItems.Add("")
                    NewLVItem.SubItems.Add("")
                    NewLVItem.SubItems.Add("")
                Case 1
                    ' Data bytes use Hex without padding, so a byte of 5 shows as "5" and one of
                    ' 18 shows as "12".
                    NewLVItem.SubItems.Add(Hex(CAN_MSG.Data(0)))
                    NewLVItem.SubItems.Add("")
                    NewLVItem.SubItems.Add("")
                    NewLVItem.SubItems.Add("")
                    NewLVItem.SubItems.Add("")
                    NewLVItem.SubItems.Add("")
                    NewLVItem.SubItems.Add("")
                    NewLVItem.SubItems.Add("")
                Case 2
                    NewLVItem.SubItems.Add(Hex(CAN_MSG.Data(0)))
                    NewLVItem.SubItems.Add(Hex(CAN_MSG.Data(1)))
                    NewLVItem.SubItems.Add("")
                    NewLVItem.SubItems.Add("")
                    NewLVItem.SubItems.Add("")
                    NewLVItem.SubItems.Add("")
                    NewLVItem.SubItems.Add("")
                    NewLVItem.SubItems.Add("")
                Case 3
                    NewLVItem.SubItems.Add(Hex(CAN_MSG.Data(0)))
                    NewLVItem.SubItems.Add(Hex(CAN_MSG.Data(1)))
                    NewLVItem.SubItems.Add(Hex(CAN_MSG.Data(2)))
                    NewLVItem.SubItems.Add("")
                    NewLVItem.SubItems.Add("")
                    NewLVItem.SubItems.Add("")
                    NewLVItem.SubItems.Add("")
                    NewLVItem.SubItems.Add("")
                Case 4
                    NewLVItem.SubItems.Add(Hex(CAN_MSG.Data(0)))
                    NewLVItem.SubItems.Add(Hex(CAN_MSG.Data(1)))
                    NewLVItem.SubItems.Add(Hex(CAN_MSG.Data(2)))
                    NewLVItem.SubItems.Add(Hex(CAN_MSG.Data(3)))
                    NewLVItem.SubItems.Add("")
                    NewLVItem.SubItems.Add("")
                    NewLVItem.SubItems.Add("")
                    NewLVItem.SubItems.Add("")
                Case 5
                    NewLVItem.SubItems.Add(Hex(CAN_MSG.Data(0)))
                    NewLVItem.SubItems.Add(Hex(CAN_MSG.Data(1)))
                    NewLVItem.SubItems.Add(Hex(CAN_MSG.Data(2)))
                    NewLVItem.SubItems.Add(Hex(CAN_MSG.Data(3)))
                    NewLVItem.SubItems.Add(Hex(CAN_MSG.Data(4)))
                    NewLVItem.SubItems.Add("")
                    NewLVItem.SubItems.Add("")
                    NewLVItem.SubItems.Add("")
                Case 6
                    NewLVItem.SubItems.Add(Hex(CAN_MSG.Data(0)))
                    NewLVItem.SubItems.Add(Hex(CAN_MSG.Data(1)))
                    NewLVItem.SubItems.Add(Hex(CAN_MSG.Data(2)))
                    NewLVItem.SubItems.Add(Hex(CAN_MSG.Data(3)))
                    NewLVItem.SubItems.Add(Hex(CAN_MSG.Data(4)))
                    NewLVItem.SubItems.Add(Hex(CAN_MSG.Data(5)))
                    NewLVItem.SubItems.Add("")
                    NewLVItem.SubItems.Add("")
                Case 7
                    NewLVItem.SubItems.Add(Hex(CAN_MSG.Data(0)))
                    NewLVItem.SubItems.Add(Hex(CAN_MSG.Data(1)))
                    NewLVItem.SubItems.Add(Hex(CAN_MSG.Data(2)))
                    NewLVItem.SubItems.Add(Hex(CAN_MSG.Data(3)))
                    NewLVItem.SubItems.Add(Hex(CAN_MSG.Data(4)))
                    NewLVItem.SubItems.Add(Hex(CAN_MSG.Data(5)))
                    NewLVItem.SubItems.Add(Hex(CAN_MSG.Data(6)))
                    NewLVItem.SubItems.Add("")
                Case 8
                    NewLVItem.SubItems.Add(Hex(CAN_MSG.Data(0)))
                    NewLVItem.SubItems.Add(Hex(CAN_MSG.Data(1)))
                    NewLVItem.SubItems.Add(Hex(CAN_MSG.Data(2)))
                    NewLVItem.SubItems.Add(Hex(CAN_MSG.Data(3)))
                    NewLVItem.SubItems.Add(Hex(CAN_MSG.Data(4)))
                    NewLVItem.SubItems.Add(Hex(CAN_MSG.Data(5)))
                    NewLVItem.SubItems.Add(Hex(CAN_MSG.Data(6)))
                    NewLVItem.SubItems.Add(Hex(CAN_MSG.Data(7)))
            End Select
            NewLVItem.UseItemStyleForSubItems = True
            ' With Sorting on, Add places the row at its sorted position, so the Index read below
            ' can differ from the row count, and later adds can shift it again.
            MsgView.Items.Add(NewLVItem)
            MsgView.Update()
            ' Keying by the tag is what lets the Contains check above reject a second row for the
            ' same message.
            cListViewItems.Add(NewLVItem, CAN_MSG.Tag)
            MsgView.EndUpdate()
            ListIndex = NewLVItem.Index
        Else
            ListIndex = -1
        End If
        Return ListIndex
    End Function

    ''' <summary>
    ''' Walks every incoming message, and only those with ControlMsg set are shown. For each one,
    ''' the row index is first looked up by tag and a row is added if the tag is new. When the
    ''' message's UpdateDisplay flag is set, its cells are rewritten and the flag is cleared, so a
    ''' message whose flag stays clear costs no writes. A failure on one message is written to the
    ''' debug output, and the loop moves on to the next message.
    ''' </summary>
    Public Sub UpdateDisplay()
        'routine will record only the last received data for each message

        Try
            ' Layout is suspended for the whole pass and resumed on both the normal path and the
            ' error path.
            MsgView.SuspendLayout()
            For Each CANMsg As CAN_Message In IncomingCANMessages
                Try
                If CANMsg.ControlMsg = True Then
                    ' Indices shift as sorted rows are inserted, so the stored index is refreshed
                    ' on every pass from the row with the same tag, rather than kept from when the
                    ' row was added.
                    For Each lvitem As ListViewItem In cListViewItems
                        If CANMsg.Tag.Equals(lvitem.Tag) Then
                            CANMsg.ListviewIndex = lvitem.Index
                        End If
                    Next
                    If Not HaltUpdate Then
                        Dim GetAddIndex As Integer = AddMsg(CANMsg)
                        ' -1 means the row already existed, so the index found by the tag scan
                        ' above is kept.
                        If GetAddIndex > -1 Then
                            CANMsg.ListviewIndex = GetAddIndex
                        End If
                        If CANMsg.UpdateDisplay Then
                            ' Label1 is hidden as soon as any message is written to its row.
                            Label1.Visible = False
                            Dim ItemUpdate As String = ""
                            ' All eight bytes are converted first, so Data must have at least
                            ' eight elements even when DL is smaller; otherwise the inner Catch
                            ' skips this message. Bytes at or past DL are then blanked: DL 3
                            ' leaves cells 3 to 5 filled and cells 6 to 10 empty. A DL below 0 or
                            ' above 8 matches no case, and all eight bytes are shown.
                            Dim DataDispString As String() = {Hex(CANMsg.Data(0)), Hex(CANMsg.Data(1)), Hex(CANMsg.Data(2)), Hex(CANMsg.Data(3)), Hex(CANMsg.Data(4)), Hex(CANMsg.Data(5)), Hex(CANMsg.Data(6)), Hex(CANMsg.Data(7))}
                            Select Case CANMsg.DL
                                Case 0
                                    DataDispString(0) = ""
                                    DataDispString(1) = ""
                                    DataDispString(2) = ""
                                    DataDispString(3) = ""
                                    DataDispString(4) = ""
                                    DataDispString(5) = ""
                                    DataDispString(6) = ""
                                    DataDispString(7) = ""
                                Case 1
                                    DataDispString(1) = ""
                                    DataDispString(2) = ""
                                    DataDispString(3) = ""
                                    DataDispString(4) = ""
                                    DataDispString(5) = ""
                                    DataDispString(6) = ""
                                    DataDispString(7) = ""
                                Case 2
                                    DataDispString(2) = ""
                                    DataDispString(3) = ""
                                    DataDispString(4) = ""
                                    DataDispString(5) = ""
                                    DataDispString(6) = ""
                                    DataDispString(7) = ""
                                Case 3
                                    DataDispString(3) = ""
                                    DataDispString(4) = ""
                                    DataDispString(5) = ""
                                    DataDispString(6) = ""
                                    DataDispString(7) = ""
                                Case 4
                                    DataDispString(4) = ""
                                    DataDispString(5) = ""
                                    DataDispString(6) = ""
                                    DataDispString(7) = ""
                                Case 5
                                    DataDispString(5) = ""
                                    DataDispString(6) = ""
                                    DataDispString(7) = ""
                                Case 6
                                    DataDispString(6) = ""
                                    DataDispString(7) = ""
                                Case 7
                                    DataDispString(7) = ""
                            End Select
                            ItemUpdate = Hex(CANMsg.ID(1)) & Hex(CANMsg.ID(2)).PadLeft(2, "0"c)
                            ' Each cell is written only when its text differs, so a repeated frame
                            ' with the same bytes leaves the row untouched.
                            If MsgView.Items.Item(CANMsg.ListviewIndex).SubItems.Item(1).Text <> ItemUpdate Then
                                MsgView.Items.Item(CANMsg.ListviewIndex).SubItems.Item(1).Text = ItemUpdate
                            End If

                            ItemUpdate = Hex(CANMsg.ID(3))
                            If MsgView.Items.Item(CANMsg.ListviewIndex).SubItems.Item(2).Text <> ItemUpdate Then
                                MsgView.Items.Item(CANMsg.ListviewIndex).SubItems.Item(2).Text = ItemUpdate
                            End If
                            'data field
                            ItemUpdate = DataDispString(0)
                            If MsgView.Items.Item(CANMsg.ListviewIndex).SubItems.Item(3).Text <> ItemUpdate Then
                                MsgView.Items.Item(CANMsg.ListviewIndex).SubItems.Item(3).Text = ItemUpdate
                            End If
                            'data field
                            ItemUpdate = DataDispString(1)
                            If MsgView.Items.Item(CANMsg.ListviewIndex).SubItems.Item(4).Text <> ItemUpdate Then
                                MsgView.Items.Item(CANMsg.ListviewIndex).SubItems.Item(4).Text = ItemUpdate
                            End If
                            'data field
                            ItemUpdate = DataDispString(2)
                            If MsgView.Items.Item(CANMsg.ListviewIndex).SubItems.Item(5).Text <> ItemUpdate Then
                                MsgView.Items.Item(CANMsg.ListviewIndex).SubItems.Item(5).Text = ItemUpdate
                            End If
                            'data field
                            ItemUpdate = DataDispString(3)
                            If MsgView.Items.Item(CANMsg.ListviewIndex).SubItems.Item(6).Text <> ItemUpdate Then
                                MsgView.Items.Item(CANMsg.ListviewIndex).SubItems.Item(6).Text = ItemUpdate
                            End If
                            'data field
                            ItemUpdate = DataDispString(4)
                            If MsgView.Items.Item(CANMsg.ListviewIndex).SubItems.Item(7).Text <> ItemUpdate Then
                                MsgView.Items.Item(CANMsg.ListviewIndex).SubItems.Item(7).Text = ItemUpdate
                            End If
                            'data field
                            ItemUpdate = DataDispString(5)
                            If MsgView.Items.Item(CANMsg.ListviewIndex).SubItems.Item(8).Text <> ItemUpdate Then
                                MsgView.Items.Item(CANMsg.ListviewIndex).SubItems.Item(8).Text = ItemUpdate
                            End If
                            'data field
                            ItemUpdate = DataDispString(6)
                            If MsgView.Items.Item(CANMsg.ListviewIndex).SubItems.Item(9).Text <> ItemUpdate Then
                                MsgView.Items.Item(CANMsg.ListviewIndex).SubItems.Item(9).Text = ItemUpdate
                            End If
                            'data field
                            ItemUpdate = DataDispString(7)
                            If MsgView.Items.Item(CANMsg.ListviewIndex).SubItems.Item(10).Text <> ItemUpdate Then
                                MsgView.Items.Item(CANMsg.ListviewIndex).SubItems.Item(10).Text = ItemUpdate
                            End If
                            ' The row is rewritten again only once something sets this flag again.
                            CANMsg.UpdateDisplay = False
                        End If
                    End If
                End If
                Catch exMsg As Exception
                    ' Per-message catch: an error on one message, such as an index with no
                    ' matching row, skips only that message for this pass.
                    Debug.WriteLine(exMsg.Message)
                End Try
            Next
            MsgView.ResumeLayout()
        Catch ex As Exception
            MsgView.ResumeLayout()
            Debug.WriteLine(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Each tick runs one display pass over the incoming messages.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        UpdateDisplay()
    End Sub

    Private Sub bClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bClear.Click
        ' All three lists are emptied together. If only the view were cleared, the tags left in
        ' cListViewItems would stop AddMsg from recreating rows, and the stored indices would
        ' point past the empty view.
        HaltUpdate = True
        MsgView.Items.Clear()
        cListViewItems.Clear()
        IncomingCANMessages.Clear()
        HaltUpdate = False
    End Sub

    ''' <summary>
    ''' This class is an implementation of the 'IComparer' interface.
    ''' </summary>
    Public Class ListViewItemComparer
        Implements IComparer
        Private col As Integer
        Private col2 As Integer
        ''' <summary>
        ''' column1 is the primary sort column and column2 is the tie-breaker; both are SubItems
        ''' indices, where 0 is the item's own text.
        ''' </summary>
        Public Sub New(ByVal column1 As Integer, ByVal column2 As Integer)
            col = column1
            col2 = column2
        End Sub
        ''' <summary>
        ''' Compares the text of column col first and falls back to col2 only on a tie, using
        ''' String.Compare's culture-aware ordering, and returns negative, zero or positive as
        ''' IComparer requires. Both arguments must be ListViewItems with enough subitems. For
        ''' example, ID cells "1A0" and "1A0" tie, so data cells "12" and "5" decide the order, and
        ''' "12" comes first because '1' sorts before '5'.
        ''' </summary>
        Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare
            Dim ix As Integer
            ix = String.Compare((CType(x, ListViewItem)).SubItems(col).Text, (CType(y, ListViewItem)).SubItems(col).Text)
            If ix = 0 Then
                ix = String.Compare((CType(x, ListViewItem)).SubItems(col2).Text, (CType(y, ListViewItem)).SubItems(col2).Text)
            End If
            Return ix
        End Function
    End Class

End Class
