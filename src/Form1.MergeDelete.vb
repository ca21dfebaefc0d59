' Merges and deletes contact groups, deletes contacts and message rows, and handles sorting, drag
' reordering and toolbar state for the message lists. A merge first looks for mobile numbers that
' are in both groups. With no overlap it relabels every source row in one UPDATE; otherwise the
' user picks a per-contact merge (lpUPDrec), a plain relabel, or Cancel. The delete routines read
' their keys from sub-items of the selected ListView rows, run parameterized DELETEs over the
' shared Cnn field after putting a fresh connection into it, and then reload their lists. Both
' column-click handlers share m_SortingColumn and the "> " or "< " header prefix that marks the
' sort direction.
Imports System.Data.OleDb
Imports System.Security.Cryptography
Imports System.Runtime.InteropServices
Imports System.Text.RegularExpressions
Imports Microsoft.Win32
Imports System.Drawing

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    'merge contact groups
    Private Function lfMergeCntGrp(ByVal fromGroup As String, ByVal toGroup As String) As Boolean
        ' Only the unmatched Else of the message-box result sets the return value to True; every
        ' other path, including success, leaves the default False.
        Dim Command As New OleDbCommand
        Dim dr As OleDbDataReader

        Try

            Call DBCon()

            Dim Ssql As String
            ' Finds source-group rows whose mobile number also exists in the target group. For
            ' example, if group A holds 111 and 222 and group B holds 111, only A's row for 111 is
            ' returned.
            Ssql = "SELECT NAME,MOBILENO FROM cUSTOMERMASTERGENERAL WHERE cUSTOMERCATE =? AND mOBILENO IN (SELECT mOBILENO FROM cUSTOMERMASTERGENERAL WHERE cUSTOMERCATE=?)"
            Command.CommandText = Ssql
            ' OleDb ignores parameter names and binds by position, so the "?" values must be added
            ' in the order the placeholders appear: the source group first, then the target group.
            Command.Parameters.AddWithValue("?", If(fromGroup, ""))
            Command.Parameters.AddWithValue("?", If(toGroup, ""))
            Command.Connection = New OleDbConnection(sConnString)
            Command.Connection.Open()

            dr = Command.ExecuteReader
            If dr.HasRows Then
                ' The arrow cursor is restored before the modal message box so the user isn't left
                ' with a wait cursor while answering.
                Me.Cursor = Cursors.Arrow
                Dim results As String
                results = MsgBox("You are merging """ + fromGroup + """ group with """ + toGroup + """ group." + vbCr + "Some contact(s) already exists in " + toGroup + " group." + vbCr + vbCr + "Click Yes to update in merging group. No to add duplicates.", MsgBoxStyle.YesNoCancel + MsgBoxStyle.Information, strAppTitle)
                If results = vbYes Then
                    ' Yes runs the row-by-row merge, which overwrites matching target rows and
                    ' moves the rest.
                    Call lpUPDrec(fromGroup, toGroup)
                ElseIf results = vbNo Then
                    ' No moves every contact, duplicates included, with the same UPDATE as below.
                    Dim CommandNo As New OleDbCommand("UPDATE cUSTOMERMASTERGENERAL SET cUSTOMERCATE=? WHERE cUSTOMERCATE=?", Cnn)
                    ' The first placeholder is the new category (target) and the second is the
                    ' WHERE match (source), so swapping these two lines would move the target
                    ' group into the source group instead.
                    CommandNo.Parameters.AddWithValue("?", If(toGroup, ""))
                    CommandNo.Parameters.AddWithValue("?", If(fromGroup, ""))
                    CommandNo.ExecuteNonQuery()
                    CommandNo.Dispose()
                    Exit Function
                ElseIf results = vbCancel Then
                    Exit Function
                Else
                    lfMergeCntGrp = True
                    Exit Function
                End If
            Else
                ' With no shared mobile numbers, a single UPDATE relabels the whole source group.
                ' This goes through Cnn, which must already be open for ExecuteNonQuery to run.
                Ssql = "UPDATE cUSTOMERMASTERGENERAL SET cUSTOMERCATE=? WHERE cUSTOMERCATE=?"
                Dim Command1 As New OleDbCommand(Ssql, Cnn)
                Command1.Parameters.AddWithValue("?", If(toGroup, ""))
                Command1.Parameters.AddWithValue("?", If(fromGroup, ""))
                Dim dtCount As Long
                dtCount = Command1.ExecuteNonQuery()
                Command1.Dispose()
                dr.Close()
                Dim rc As Long
                ' Scrolls the contact list toward its end once it has 13 or more items. With 20
                ' items, rc is 19 and TopItem becomes the item at index 9.
                rc = lstCnt.Items.Count - 1
                If rc > 11 Then
                    lstCnt.TopItem = lstCnt.Items.Item(lstCnt.Items.Count - 11)
                End If


                Cnn.Close()
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            ' Every path closes the check query's reader, its connection and Cnn.
            If dr IsNot Nothing Then dr.Close()
            Command.Connection.Close()
            Command.Dispose()
            Cnn.Close()
        End Try

    End Function

    ''' <summary>
    ''' For each source-group row (read over its own connection), checks the target group for the
    ''' same mobile number. If it is found, the target row takes the source row's name and address
    ''' and the source row is deleted; otherwise the source row's category is changed to the target
    ''' group. All writes go through Cnn, which must be open when this is called.
    ''' </summary>
    Private Sub lpUPDrec(ByVal strfGroup As String, ByVal strtGroup As String)
        Dim Command As New OleDbCommand
        Dim Command1 As New OleDbCommand

        Dim dr As OleDbDataReader

        Dim strSQL As String
        strSQL = "SELECT mOBILENO,nAME,cUSTOMERCATE,sTREET1,sTREET2,tOWNAREA,CITY,PIN FROM cUSTOMERMASTERGENERAL"
        strSQL = strSQL + " WHERE cUSTOMERCATE=?"

        ' The reader stays open for the whole loop on this separate connection, while the per-row
        ' UPDATE and DELETE commands run on Cnn.
        Command.Connection = New OleDbConnection(sConnString)
        Command.Connection.Open()

        Dim dtCount As Long
        Dim Command2 As OleDbCommand
        Command.CommandText = strSQL
        Command.Parameters.AddWithValue("?", If(strfGroup, ""))

        dr = Command.ExecuteReader
        If dr.HasRows = True Then
            Do While dr.Read()

                strSQL = "SELECT mOBILENO,nAME FROM cUSTOMERMASTERGENERAL WHERE cUSTOMERCATE=? AND mOBILENO=?"

                Dim drExisting As OleDbDataReader
                ' Each iteration opens a new connection for the existence check, and that
                ' connection is closed at the bottom of the loop.
                Command1.Connection = New OleDbConnection(sConnString)
                Command1.Connection.Open()
                Command1.CommandText = strSQL
                ' Command1 is reused across rows, so the old parameters are cleared first. Without
                ' this the second row would carry four parameters and bind the earlier row's
                ' values.
                Command1.Parameters.Clear()
                Command1.Parameters.AddWithValue("?", If(strtGroup, ""))
                Command1.Parameters.AddWithValue("?", dr("MOBILENO").ToString())

                drExisting = Command1.ExecuteReader
                If drExisting.HasRows Then
                    ' Overwrites the target row that has this mobile number with the source row's
                    ' fields. The WHERE clause uses mobile plus target group, so rows for the same
                    ' number in other groups are not touched.
                    strSQL = "UPDATE cUSTOMERMASTERGENERAL SET nAME=?,mOBILENO=?,cUSTOMERCATE=?,"
                    strSQL = strSQL & "sTREET1=?,sTREET2=?,tOWNAREA=?,cITY=?,"
                    strSQL = strSQL & "pIN=? WHERE mOBILENO=? AND cUSTOMERCATE=?"

                    Command2 = New OleDbCommand(strSQL, Cnn)
                    Command2.Parameters.AddWithValue("?", dr("nAME").ToString())
                    Command2.Parameters.AddWithValue("?", dr("mOBILENO").ToString())
                    Command2.Parameters.AddWithValue("?", If(strtGroup, ""))
                    Command2.Parameters.AddWithValue("?", dr("sTREET1").ToString())
                    Command2.Parameters.AddWithValue("?", dr("sTREET2").ToString())
                    Command2.Parameters.AddWithValue("?", dr("tOWNAREA").ToString())
                    Command2.Parameters.AddWithValue("?", dr("CITY").ToString())
                    Command2.Parameters.AddWithValue("?", dr("pIN").ToString())
                    Command2.Parameters.AddWithValue("?", dr("MOBILENO").ToString())
                    Command2.Parameters.AddWithValue("?", If(strtGroup, ""))
                    dtCount = Command2.ExecuteNonQuery()
                    Command2.Dispose()

                    ' After the copy, the source group's row for this number is removed, so a
                    ' merged contact ends up with exactly one row in the target group.
                    strSQL = "DELETE FROM cUSTOMERMASTERGENERAL WHERE cUSTOMERCATE=? AND mOBILENO=?"
                    Command2 = New OleDbCommand(strSQL, Cnn)
                    Command2.Parameters.AddWithValue("?", If(strfGroup, ""))
                    Command2.Parameters.AddWithValue("?", dr("mOBILENO").ToString())
                    dtCount = Command2.ExecuteNonQuery()
                    Command2.Dispose()
                Else
                    ' No clash in the target group, so the source row is simply relabelled.
                    ' Matching on both mobile and source group keeps the update limited to this
                    ' one row.
                    strSQL = "UPDATE cUSTOMERMASTERGENERAL SET cUSTOMERCATE=? WHERE mOBILENO=? AND cUSTOMERCATE=?"

                    Command2 = New OleDbCommand(strSQL, Cnn)
                    Command2.Parameters.AddWithValue("?", If(strtGroup, ""))
                    Command2.Parameters.AddWithValue("?", dr("MOBILENO").ToString())
                    Command2.Parameters.AddWithValue("?", If(strfGroup, ""))
                    dtCount = Command2.ExecuteNonQuery()
                    Command2.Dispose()
                End If

                drExisting.Close()
                Command1.Connection.Close()

            Loop
        End If
        dr.Close()
        Command.Connection.Close()

    End Sub

    ''' <summary>
    ''' Asks for confirmation and deletes the selected contacts. If the user declines, the edit
    ''' button is re-enabled for a single selection and the delete button for any selection.
    ''' </summary>
    Private Sub tsCntDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsCntDelete.Click
        Try
            If lstCnt.Items.Count > 0 Then
                ' If no item has focus, FocusedItem is Nothing and the resulting exception is
                ' caught, so the user sees the "No contact(s) were selected." message.
                If lstCnt.FocusedItem.Selected Then
                    ' Keeps the selection highlighted while the message box takes focus from the
                    ' list; it is switched back after the dialog.
                    lstCnt.HideSelection = False
                    Dim results As String
                    results = MsgBox("Are you sure want to delete selected contact(s)?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical, strAppTitle)
                    If results = vbYes Then
                        lpDELContact()
                    Else
                        If lstCnt.SelectedItems.Count = 1 Then
                            tsCntEdit.Enabled = True
                        End If

                        tsCntDelete.Enabled = True
                    End If
                End If
            End If

            lstCnt.HideSelection = True
        Catch ex As Exception
            MsgBox("No contact(s) were selected.", MsgBoxStyle.Information, strAppTitle)
        End Try
    End Sub

    ''' <summary>
    ''' Deletes every selected contact row, then reloads both the contact list and the group list.
    ''' Any exception is swallowed, so rows already deleted stay deleted and the lists are not
    ''' reloaded.
    ''' </summary>
    Private Sub lpDELContact()
        Dim Command As OleDbCommand
        Dim i As Integer = 0
        Dim RC As Integer = 1
        Dim RecAff As Integer
        Try
            Cnn = New OleDbConnection(sConnString)
            Cnn.Open()
            For i = 0 To lstCnt.Items.Count - 1

                If lstCnt.Items(i).Selected = True Then
                    Dim strNo, strGroup As String
                    Dim strCmd, strExp As String
                    ' Sub-item 1 holds the mobile number and sub-item 2 the group. Deleting by
                    ' both removes only this group's row for that number.
                    strNo = lstCnt.Items(i).SubItems(1).Text
                    strGroup = lstCnt.Items(i).SubItems(2).Text
                    strExp = "Delete from cUSTOMERMASTERGENERAL where mOBILENO=? AND cUSTOMERCATE=?"
                    Command = New OleDbCommand(strExp, Cnn)
                    Command.Parameters.AddWithValue("?", strNo)
                    Command.Parameters.AddWithValue("?", strGroup)
                    RecAff = Command.ExecuteNonQuery
                    Command.Dispose()

                    RC = RC + 1
                End If

            Next

            ' The connection is closed before reloading, so the loaders don't share it.
            Cnn.Close()
            Call lpLOADCONTACTS(lstCnt, "")
            Call lpLOADCNTGRP(lstCntGrp)

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Deletes GROUPMSG rows for the selected items of any ListView. The caller passes the index of
    ''' the sub-item that holds RNO, because different lists keep it in different columns.
    ''' </summary>
    Private Sub lpDELretry(ByVal ctrl As System.Windows.Forms.ListView, ByVal index As Integer)
        Dim Command As OleDbCommand
        Dim i As Integer = 0
        Dim RC As Integer = 1
        Dim RecAff As Integer
        Try
            Cnn = New OleDbConnection(sConnString)
            Cnn.Open()
            For i = 0 To ctrl.Items.Count - 1

                If ctrl.Items(i).Selected = True Then
                    Dim strNo, strsRNo As String
                    Dim strCmd, strExp As String
                    strNo = ctrl.Items(i).SubItems(2).Text
                    strsRNo = ctrl.Items(i).SubItems(index).Text

                    strExp = "Delete from GROUPMSG where RNO=?"
                    Command = New OleDbCommand(strExp, Cnn)
                    Command.Parameters.AddWithValue("?", strsRNo)
                    RecAff = Command.ExecuteNonQuery
                    Command.Dispose()

                    RC = RC + 1
                End If

            Next

            Cnn.Close()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Same delete as lpDELretry, but fixed to lv1 with RNO in sub-item 6. Afterwards it refreshes
    ''' the report by calling the submit handler directly with Nothing arguments.
    ''' </summary>
    Private Sub lpDELrpt()
        Dim Command As OleDbCommand
        Dim i As Integer = 0
        Dim RC As Integer = 1
        Dim RecAff As Integer
        Try
            Cnn = New OleDbConnection(sConnString)
            Cnn.Open()
            For i = 0 To lv1.Items.Count - 1

                If lv1.Items(i).Selected = True Then
                    Dim strNo, strsRNo As String
                    Dim strCmd, strExp As String
                    strNo = lv1.Items(i).SubItems(2).Text
                    strsRNo = lv1.Items(i).SubItems(6).Text

                    strExp = "Delete from GROUPMSG where RNO=?"
                    Command = New OleDbCommand(strExp, Cnn)
                    Command.Parameters.AddWithValue("?", strsRNo)
                    RecAff = Command.ExecuteNonQuery
                    Command.Dispose()

                    RC = RC + 1
                End If

            Next

            Cnn.Close()
            Call btnRptsubmit_Click(Nothing, Nothing)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' ShowDialog blocks until the edit dialog closes, so the wait cursor stays up and the
    ''' selection stays visible for the dialog's whole lifetime.
    ''' </summary>
    Private Sub tsCntGrpEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsCntGrpEdit.Click
        Me.Cursor = Cursors.WaitCursor

        lstCntGrp.HideSelection = False
        EditCntGroup.ShowDialog()

        Me.Cursor = Cursors.Arrow

    End Sub

    ''' <summary>
    ''' Asks for confirmation twice, because deleting a group also deletes its contacts. Declining
    ''' either prompt re-enables the group edit and delete buttons.
    ''' </summary>
    Private Sub tsCntGrpDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsCntGrpDelete.Click
        Try
            If lstCntGrp.Items.Count > 0 Then
                lstCntGrp.HideSelection = False
                Dim results As String
                results = MsgBox("Are you sure want to delete selected group?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical, strAppTitle)
                If results = vbYes Then

                    If MsgBox("All contact(s) under this group will be deleted permanently." + vbCr + "Do you want to continue?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical, strAppTitle) = vbYes Then
                        Call lpDELGroup()
                    Else
                        tsCntGrpEdit.Enabled = True
                        tsCntGrpDelete.Enabled = True
                    End If
                Else
                    tsCntGrpEdit.Enabled = True
                    tsCntGrpDelete.Enabled = True
                End If
            End If

            lstCntGrp.HideSelection = True
        Catch ex As Exception
            MsgBox("No group was selected.", MsgBoxStyle.Information, strAppTitle)
        End Try
    End Sub

    ''' <summary>
    ''' Only the first selected group is deleted. With no selection, Item(0) throws and the Catch
    ''' reports it, so nothing is removed.
    ''' </summary>
    Private Sub lpDELGroup()
        Try
            Cnn = New OleDbConnection(sConnString)
            Cnn.Open()
            Dim Command As OleDbCommand
            Dim iSelected As Integer = lstCntGrp.SelectedItems.Item(0).Index
            Dim iDelete As Integer
            Dim sCntGrp As String = lstCntGrp.Items.Item(iSelected).SubItems(0).Text
            ' The group's contacts are deleted before the category row itself. If the first DELETE
            ' fails, the Catch skips the second one and the category remains.
            Dim Delete As String = "Delete from cUSTOMERMASTERGENERAL where cUSTOMERCATE=?"
            Command = New OleDbCommand(Delete, Cnn)
            Command.Parameters.AddWithValue("?", sCntGrp)
            iDelete = Command.ExecuteNonQuery
            Command.Dispose()
            Delete = "Delete from cUSTOMERCATEGORYMASTER WHERE cATEGORY=?"
            Command = New OleDbCommand(Delete, Cnn)
            Command.Parameters.AddWithValue("?", sCntGrp)
            iDelete = Command.ExecuteNonQuery
            Command.Dispose()
            Cnn.Close()
            ' Both lists are reloaded so the removed group and its contacts disappear from the
            ' display.
            Call lpLOADCONTACTS(lstCnt, "")
            Call lpLOADCNTGRP(lstCntGrp)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, strAppTitle)
        End Try
    End Sub

    Private Sub tsMsgAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsMsgAdd.Click
        Me.Cursor = Cursors.WaitCursor
        ' The operation flag is set before ShowDialog, which blocks until the template dialog
        ' closes.
        ssOperation = "A"
        NewMsgTemplate.ShowDialog()

        Me.Cursor = Cursors.Arrow

    End Sub

    Private Sub lstMsg_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles lstMsg.ColumnClick

        'Get the new sorting column.
        Dim sorting_column As ColumnHeader = lstMsg.Columns(e.Column)

        'Figure out the new sorting order.

        Dim new_sorting_order As SortOrder

        ' m_SortingColumn is shared with lstMsgGrp_ColumnClick. Every header stored in it has been
        ' given a two-character prefix, so Substring(2) below always strips exactly that prefix,
        ' even when the previous column belongs to the other list.
        If m_SortingColumn Is Nothing Then
            'New column. Sort ascending.
            new_sorting_order = SortOrder.Ascending
        Else
            'See if this is the same column.
            If sorting_column.Equals(m_SortingColumn) Then
                'Same column. Switch the sort order.
                If m_SortingColumn.Text.StartsWith("> ") Then
                    ' A "> " prefix means the column is currently ascending, so the same click
                    ' flips it to descending. For example, "> Name" becomes "Name" and then "<
                    ' Name", and a third click returns it to "> Name".
                    new_sorting_order = SortOrder.Descending
                Else
                    new_sorting_order = SortOrder.Ascending
                End If
            Else
                'New column. Sort ascending.
                new_sorting_order = SortOrder.Ascending
            End If

            'Remove the old sort indicator.
            m_SortingColumn.Text = _
                m_SortingColumn.Text.Substring(2)
        End If

        'Display the new sort order.
        m_SortingColumn = sorting_column
        If new_sorting_order = SortOrder.Ascending Then
            ' The prefix written here is what the next click reads to choose the direction.
            m_SortingColumn.Text = "> " & m_SortingColumn.Text
        Else
            m_SortingColumn.Text = "< " & m_SortingColumn.Text
        End If

        'Create a comparer.
        lstMsg.ListViewItemSorter = New _
            ClsListViewSorter(e.Column, new_sorting_order)

        'Sort.
        lstMsg.Sort()

    End Sub

    Private Sub lstMsg_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles lstMsg.DragDrop

        e.Data.SetData("Lv1")
        If lstMsg.SelectedItems.Count = 0 Then
            Exit Sub
        End If
        ' The drop coordinates arrive in screen space and must be converted to the list's client
        ' space before the hit test.
        Dim pt As Point = lstMsg.PointToClient(New Point(e.X, e.Y))
        Dim DropItem As ListViewItem = lstMsg.GetItemAt(pt.X, pt.Y)
        If DropItem Is Nothing Then
            Exit Sub
        End If
        Dim Index As Integer = DropItem.Index
        ' The selected items are copied first because inserting and removing items during the loop
        ' changes the live SelectedItems collection.
        Dim SelectedItems(lstMsg.SelectedItems.Count) As ListViewItem
        Dim i As Integer
        Dim j As Integer

        For i = 0 To lstMsg.SelectedItems.Count - 1
            SelectedItems(i) = lstMsg.SelectedItems.Item(i)
        Next
        For i = 0 To lstMsg.SelectedItems.Count - 1
            Dim Item As ListViewItem = SelectedItems(i)
            Dim TrueIndex As Integer = Index
            ' Dropping a selected item onto itself ends the whole move at that point.
            If Item.Index = TrueIndex Then
                Exit Sub
            End If
            ' An item from above the target is inserted one slot past it, because removing the
            ' original then shifts it back. For example, item 2 dropped on item 5 is inserted at 6
            ' and ends at 5 once index 2 is removed. An item from below is inserted at the target
            ' plus its position in the selection.
            If Item.Index < TrueIndex Then
                TrueIndex += 1
            Else : TrueIndex = Index + i
            End If
            ' A clone is inserted before the original is removed, so the target index is computed
            ' while the original still occupies its slot.
            Dim NewItem As ListViewItem = Item.Clone
            lstMsg.Items.Insert(TrueIndex, NewItem)
            lstMsg.Items.Remove(Item)
        Next

    End Sub

    Private Sub lstMsg_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles lstMsg.DragEnter
        ' Only data in the custom ListViewItem-array format set by the ItemDrag handler is
        ' accepted, and always as a move.
        If e.Data.GetDataPresent("System.Windows.Forms.ListViewItem()") Then
            e.Effect = DragDropEffects.Move
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub

    Private Sub lstMsg_ItemDrag(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemDragEventArgs) Handles lstMsg.ItemDrag

        ' sender is typed as Object, so SelectedItems and DoDragDrop are late-bound calls on the
        ' ListView that raised the event.
        Dim ItemArray(sender.SelectedItems.Count - 1) As ListViewItem
        Dim i As Integer = 0
        ' sDragSource records which list started the drag.
        sDragSource = "lstMsg"
        For Each Item As ListViewItem In sender.SelectedItems
            ItemArray(i) = Item
            i += 1
        Next
        ' The selected items are wrapped under the same format name that DragEnter checks for.
        sender.DoDragDrop(New DataObject("System.Windows.Forms.ListViewItem()", ItemArray), DragDropEffects.Move)

    End Sub

    Private Sub lstMsg_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstMsg.LostFocus
        ' The message edit and delete buttons are disabled whenever the list loses focus;
        ' MouseClick re-enables them.
        tsMsgEdit.Enabled = False
        tsMsgDelete.Enabled = False
    End Sub

    Private Sub lstMsg_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lstMsg.MouseClick
        ' One selected item enables both edit and delete, several enable delete only, and none
        ' disables both.
        If lstMsg.SelectedItems.Count = 1 Then
            tsMsgEdit.Enabled = True
            tsMsgDelete.Enabled = True
        End If
        If lstMsg.SelectedItems.Count > 1 Then
            tsMsgEdit.Enabled = False
            tsMsgDelete.Enabled = True
        End If
        If lstMsg.SelectedItems.Count = 0 Then
            tsMsgEdit.Enabled = False
            tsMsgDelete.Enabled = False
        End If
    End Sub

    Private Sub lstMsg_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lstMsg.MouseDown
        Dim intIndex As Integer

        ' The shared item fields are reset first, so a click on empty space, where ht.Item is
        ' Nothing and the exception is swallowed, leaves them empty and zero.
        sItmname = ""
        sSubitem = ""
        iItmIND = 0
        Dim itm As ListViewItem
        Try
            Dim ht As ListViewHitTestInfo = lstMsg.HitTest(e.Location)
            Dim si As Integer = ht.Item.SubItems.IndexOf(ht.SubItem)
            iItmIND = ht.Item.Index
            intIndex = ht.Item.Index
            sItmname = lstMsg.Items.Item(iItmIND).Text
            ' Stores the clicked row's text and its second column for use elsewhere through these
            ' shared fields.
            sSubitem = lstMsg.Items.Item(intIndex).SubItems(1).Text
        Catch ex As Exception
        End Try
    End Sub

    Private Sub lstMsg_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstMsg.SelectedIndexChanged

    End Sub

    Private Sub lstMsgGrp_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles lstMsgGrp.ColumnClick

        'Get the new sorting column.
        Dim sorting_column As ColumnHeader = lstMsgGrp.Columns(e.Column)

        'Figure out the new sorting order.

        Dim new_sorting_order As SortOrder

        ' Uses the same m_SortingColumn as lstMsg, so a click here strips the sort prefix from
        ' whichever header was last marked in either list.
        If m_SortingColumn Is Nothing Then
            'New column. Sort ascending.
            new_sorting_order = SortOrder.Ascending
        Else
            'See if this is the same column.
            If sorting_column.Equals(m_SortingColumn) Then
                'Same column. Switch the sort order.
                If m_SortingColumn.Text.StartsWith("> ") Then
                    new_sorting_order = SortOrder.Descending
                Else
                    new_sorting_order = SortOrder.Ascending
                End If
            Else
                'New column. Sort ascending.
                new_sorting_order = SortOrder.Ascending
            End If

            'Remove the old sort indicator.
            m_SortingColumn.Text = _
                m_SortingColumn.Text.Substring(2)
        End If

        'Display the new sort order.
        m_SortingColumn = sorting_column
        If new_sorting_order = SortOrder.Ascending Then
            m_SortingColumn.Text = "> " & m_SortingColumn.Text
        Else
            m_SortingColumn.Text = "< " & m_SortingColumn.Text
        End If

        'Create a comparer.
        lstMsgGrp.ListViewItemSorter = New _
            ClsListViewSorter(e.Column, new_sorting_order)

        'Sort.
        lstMsgGrp.Sort()

    End Sub

End Class
