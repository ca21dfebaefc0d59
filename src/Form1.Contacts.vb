' Runs the main form's startup and shutdown and drives two list views, one of contacts and one of
' contact groups. On load every panel is hidden and docked to fill. The saved port and baud rate
' are then read and a connection is attempted. On closing, a send in progress blocks exit, and an
' open connection is closed. Clicking a group fills the contact list from cUSTOMERMASTERGENERAL,
' and the mouse-down handlers copy the clicked row into shared strings (sItmname, sSubitem to
' sSubitem6) that later handlers read. Drags share sDragSource and the hover fields: dropping
' contacts on a group moves them there with an UPDATE, and dropping a group on another merges the
' two.
Imports System.Data.OleDb
Imports GsmComm.GsmCommunication
Imports GsmComm.PduConverter
Imports System.IO
Imports System.IO.Ports
Imports System.Runtime.InteropServices
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Private Sub Form1_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

    End Sub

    Private Sub Form1_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        Try
            ' msgOperation "S" marks a send in progress; cancelling the close keeps the form open
            ' until that send is aborted.
            If msgOperation = "S" Then
                e.Cancel = True
                MsgBox("Message sending in progress. If you want to exit." & vbCr & "Abort message sending and try again.!", MsgBoxStyle.Information)
                Return
            End If
            ' The connection is closed only if it is open, so a session that never connected
            ' closes without calling Close.
            If sms.IsOpen() Then
                sms.Close()
            End If

        Catch ex As Exception
            ' NotifyIcon is disposed here only on the path where one of the checks above throws.
            NotifyIcon.Dispose()
        End Try
    End Sub

    Private Sub Form1_Layout(ByVal sender As Object, ByVal e As System.Windows.Forms.LayoutEventArgs) Handles Me.Layout

    End Sub

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Try
            NotifyIcon.Text = strAppTitle
            ' All panels start hidden; docking each to Fill below lets whichever one is shown
            ' later take the whole client area.
            pnlContacts.Visible = False
            pnlMessages.Visible = False
            pnlShortSMS.Visible = False
            pnlImpContacts.Visible = False
            pnlDevices.Visible = False
            pnlOutbox.Visible = False
            pnlReports.Visible = False
            pnlRetryFailed.Visible = False
            pnlDynamicSMS.Visible = False

            ' Zero speed and zero value leave the status bar still at startup.
            statusPbar.MarqueeAnimationSpeed = 0
            statusPbar.Value = 0

            pnlContacts.Dock = DockStyle.Fill
            pnlMessages.Dock = DockStyle.Fill
            pnlShortSMS.Dock = DockStyle.Fill
            pnlImpContacts.Dock = DockStyle.Fill
            pnlDevices.Dock = DockStyle.Fill
            pnlOutbox.Dock = DockStyle.Fill
            pnlReports.Dock = DockStyle.Fill
            pnlRetryFailed.Dock = DockStyle.Fill
            pnlDynamicSMS.Dock = DockStyle.Fill

            tsbtnFlash.Image = My.Resources.Execute
            tsBtnSign.Image = My.Resources.Signature
            tsShortSMSOptions.Text = "Options :"

            statUslabel.Text = ""
            ' Abort and Disconnect begin disabled because nothing is being sent and no device is
            ' connected yet.
            tsbtnAbort.Enabled = False
            btnDisconnect.Enabled = False
            tsConnectStatus.Image = My.Resources.Disconnect
            tslblSignal.Image = My.Resources.No_signal
            Call lpExistDir(lfWriteCSIDL)
            lpAddmenu(tsddbtnMsgTemplate)
            Call SearchAllPorts()
            lblTo.Text = ""
            lblOptions.Text = ""
            lblCharacters.Text = ""
            lblRetryTo.Text = ""
            lblRetryOptions.Text = ""
            lblRetryCharacters.Text = ""
            Call SetTrvNode(lfOutBoxCnt)

            ' DoEvents lets pending paint messages run before lpConnect makes its connection
            ' attempt on this thread.
            Application.DoEvents()
            Application.DoEvents()

            ' Any exception from lpConnect, such as a missing dev.ini, lands in the Catch, which
            ' still calls AboutBox_Load, so that call happens on both paths.
            Call lpConnect()
            Application.DoEvents()
            AboutBox.AboutBox_Load(e, e)

        Catch ex As Exception
            AboutBox.AboutBox_Load(e, e)
        End Try

    End Sub

    ''' <summary>
    ''' Reads dev.ini under sEnvPath\drariTo2013 into a two-slot array: line one is the port name
    ''' and line two the baud rate. It puts them into the combo boxes and then calls
    ''' btnConnect_Click directly with Nothing arguments, just as a button press would, after the
    ''' values are in place.
    ''' </summary>
    Private Sub lpConnect()
        Dim line As Integer = 0
        Dim arrData(1) As String
        Using sr1 As New StreamReader(sEnvPath & "\drariTo2013\dev.ini", False)
            While Not sr1.EndOfStream
                arrData(line) = sr1.ReadLine
                line += 1
            End While
        End Using
        ' A one-line file leaves arrData(1) as Nothing, so the baud rate box gets no text.
        cmbPort.Text = arrData(0)
        cmbBaudrate.Text = arrData(1)
        Call btnConnect_Click(Nothing, Nothing)
    End Sub

#Region "Contact Part"

    Private Sub tsCntAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsCntAdd.Click
        Cursor = Cursors.Arrow
        ' ssOperation is set to "A" or "E" before ShowDialog, so the shared flag already marks add
        ' or edit when NewContact opens.
        ssOperation = "A"
        NewContact.ShowDialog()
        Cursor = Cursors.Arrow

    End Sub

    Private Sub tsCntEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsCntEdit.Click

        Cursor = Cursors.WaitCursor

        ssOperation = "E"

        ' Keeps the selected row highlighted while the modal dialog holds focus.
        lstCnt.HideSelection = False

        NewContact.ShowDialog()

        Cursor = Cursors.Arrow

    End Sub

    ''' <summary>
    ''' The header's prefix records the sort order, and m_SortingColumn is shared with lstCntGrp.
    ''' Clicking "Name" gives "&gt; Name" (ascending); clicking it again sees "&gt; ", strips it and
    ''' shows "&lt; Name" (descending); a third click returns to ascending. Clicking another column
    ''' strips the prefix from the old header and starts that column ascending.
    ''' </summary>
    Private Sub lstCnt_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles lstCnt.ColumnClick
        Dim clicked_column As ColumnHeader = lstCnt.Columns(e.Column)
        Dim sort_order As SortOrder

        If m_SortingColumn Is Nothing Then
            sort_order = SortOrder.Ascending
        Else
            If clicked_column.Equals(m_SortingColumn) Then
                If m_SortingColumn.Text.StartsWith("> ") Then
                    sort_order = SortOrder.Descending
                Else
                    sort_order = SortOrder.Ascending
                End If
            Else
                sort_order = SortOrder.Ascending
            End If
            ' Substring(2) removes the two-character prefix added on the previous click; it relies
            ' on the header held in m_SortingColumn carrying one.
            m_SortingColumn.Text = m_SortingColumn.Text.Substring(2)
        End If
        m_SortingColumn = clicked_column
        If sort_order = SortOrder.Ascending Then
            m_SortingColumn.Text = "> " & m_SortingColumn.Text
        Else
            m_SortingColumn.Text = "< " & m_SortingColumn.Text
        End If

        ' ClsListViewSorter receives the column index and order, and Sort applies it at once.
        lstCnt.ListViewItemSorter = New ClsListViewSorter(e.Column, sort_order)

        lstCnt.Sort()

    End Sub

    ''' <summary>
    ''' Reorders contacts within lstCnt by inserting clones of the selected rows near the row under
    ''' the drop point and removing the originals.
    ''' </summary>
    Private Sub lstCnt_DragDrop(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles lstCnt.DragDrop


        e.Data.SetData("Lv1")

        If lstCnt.SelectedItems.Count = 0 Then
            Exit Sub
        End If

        Dim dropLocation As Point = lstCnt.PointToClient(New Point(e.X, e.Y))
        Dim dropRowItem As ListViewItem = lstCnt.GetItemAt(dropLocation.X, dropLocation.Y)
        ' A drop below the last row or on empty space hits no item and changes nothing.
        If dropRowItem Is Nothing Then
            Exit Sub
        End If
        Dim dropIndex As Integer = dropRowItem.Index
        Dim selectedRows(lstCnt.SelectedItems.Count) As ListViewItem

        For i As Integer = 0 To lstCnt.SelectedItems.Count - 1
            '-- get the list of selected items
            selectedRows(i) = lstCnt.SelectedItems(i)
        Next

        ' Dragging the row at 2 onto row 5 inserts the clone at 6; removing the original then
        ' shifts it to 5, just after the drop row. Dragging row 5 onto row 2 inserts at 2, before
        ' the drop row. For several rows moved upward, dropIndex + i keeps their order.
        For i As Integer = 0 To lstCnt.SelectedItems.Count - 1
            Dim dragItem As ListViewItem = selectedRows(i)
            Dim itemIndex As Integer = dropIndex
            ' Dropping a row on itself ends the whole handler, so any later selected rows stay
            ' where they are.
            If dragItem.Index = itemIndex Then
                Exit Sub
            ElseIf dragItem.Index < itemIndex Then

                itemIndex = itemIndex + 1
            Else

                itemIndex = dropIndex + i
            End If

            Dim insertitem As ListViewItem = dragItem.Clone
            '-- insert the cloned item
            lstCnt.Items.Insert(itemIndex, insertitem)
            '-- remove the source item
            lstCnt.Items.Remove(dragItem)
        Next

    End Sub

    Private Sub lstCnt_DragEnter(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles lstCnt.DragEnter
        ' Make sure that the data object has a listviewitem array.
        If e.Data.GetDataPresent("System.Windows.Forms.ListViewItem()") Then
            ' The format string must match the one lstCnt_ItemDrag gives its DataObject; otherwise
            ' the effect here is None.
            e.Effect = DragDropEffects.Move
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub

    ''' <summary>
    ''' Packs the selection into an array under a fixed format name that lstCnt_DragEnter checks and
    ''' lstCntGrp_DragDrop reads back. sDragSource records that the drag began in the contact list.
    ''' </summary>
    Private Sub lstCnt_ItemDrag(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ItemDragEventArgs) Handles lstCnt.ItemDrag

        '-- make an array of the selected items
        Dim selectedItems(sender.SelectedItems.Count - 1) As ListViewItem
        Dim selectedItem As ListViewItem
        Dim i As Integer = 0

        sDragSource = "lstCnt"

        For Each selectedItem In sender.SelectedItems
            selectedItems(i) = selectedItem
            i += 1
        Next

        sender.DoDragDrop(New DataObject("System.Windows.Forms.ListViewItem()", selectedItems), DragDropEffects.Move)

    End Sub

    ''' <summary>
    ''' Edit and Delete are disabled on leaving the list. lstCnt_MouseClick re-enables them from the
    ''' selection count: one row enables both, several enable Delete only, and none enables neither.
    ''' </summary>
    Private Sub lstCnt_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstCnt.LostFocus

        tsCntEdit.Enabled = False
        tsCntDelete.Enabled = False

    End Sub

    Private Sub lstCnt_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lstCnt.MouseClick
        If lstCnt.SelectedItems.Count = 1 Then
            tsCntEdit.Enabled = True
            tsCntDelete.Enabled = True
        End If
        If lstCnt.SelectedItems.Count > 1 Then
            tsCntEdit.Enabled = False
            tsCntDelete.Enabled = True
        End If
        If lstCnt.SelectedItems.Count = 0 Then
            tsCntEdit.Enabled = False
            tsCntDelete.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' Copies the clicked contact's seven columns into shared fields in display order: name,
    ''' mobile, group, street 1, street 2, city, PIN. The fields are cleared first, so a click on
    ''' empty space leaves them empty: HitTest returns no item there, and the swallowed exception
    ''' stops the copy.
    ''' </summary>
    Private Sub lstCnt_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lstCnt.MouseDown

        sItmname = ""
        sSubitem = ""
        sSubitem2 = ""
        sSubitem3 = ""
        sSubitem4 = ""
        sSubitem5 = ""
        sSubitem6 = ""
        iItmIND = 0

        Try
            Dim lvhti As ListViewHitTestInfo = Me.lstCnt.HitTest(e.Location)
            Dim itm1 As Integer = lvhti.Item.SubItems.IndexOf(lvhti.SubItem)
            iItmIND = lvhti.Item.Index
            Dim itm As Integer = lvhti.Item.Index
            sItmname = lstCnt.Items(iItmIND).Text

            sSubitem = lstCnt.Items(itm).SubItems(1).Text
            sSubitem2 = lstCnt.Items(itm).SubItems(2).Text
            sSubitem3 = lstCnt.Items(itm).SubItems(3).Text
            sSubitem4 = lstCnt.Items(itm).SubItems(4).Text
            sSubitem5 = lstCnt.Items(itm).SubItems(5).Text
            sSubitem6 = lstCnt.Items(itm).SubItems(6).Text
        Catch ex As Exception
        End Try

    End Sub

    Private Sub lstCnt_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstCnt.SelectedIndexChanged

    End Sub

#End Region

#Region "Contact Group Part"

    ''' <summary>
    ''' Uses the same toggle as lstCnt_ColumnClick and shares m_SortingColumn with it, so a click
    ''' here strips the prefix from a header last sorted in the other list.
    ''' </summary>
    Private Sub lstCntGrp_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles lstCntGrp.ColumnClick
        Dim clicked_column As ColumnHeader = lstCntGrp.Columns(e.Column)
        Dim sort_order As SortOrder

        If m_SortingColumn Is Nothing Then
            sort_order = SortOrder.Ascending
        Else
            If clicked_column.Equals(m_SortingColumn) Then
                If m_SortingColumn.Text.StartsWith("> ") Then
                    sort_order = SortOrder.Descending
                Else
                    sort_order = SortOrder.Ascending
                End If
            Else
                sort_order = SortOrder.Ascending
            End If
            m_SortingColumn.Text = m_SortingColumn.Text.Substring(2)
        End If
        m_SortingColumn = clicked_column
        If sort_order = SortOrder.Ascending Then
            m_SortingColumn.Text = "> " & m_SortingColumn.Text
        Else
            m_SortingColumn.Text = "< " & m_SortingColumn.Text
        End If

        lstCntGrp.ListViewItemSorter = New ClsListViewSorter(e.Column, sort_order)

        lstCntGrp.Sort()

    End Sub

    ''' <summary>
    ''' Handles both kinds of drag, told apart by sDragSource: contacts from lstCnt are moved into
    ''' the group under the pointer, and a group from lstCntGrp is merged into it.
    ''' </summary>
    Private Sub lstCntGrp_DragDrop(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles lstCntGrp.DragDrop
        Dim sqlString As String
        Dim sFromGroup As String
        Dim im As Integer
        Dim icmd As OleDb.OleDbCommand
        Dim knt, iExisting As Integer
        Dim li As ListViewItem
        Dim sContactName As String

        ' The hover highlight from lstCntGrp_DragOver is cleared first, so it goes even when the
        ' drop ends early.
        lstCntGrp.BeginUpdate()
        ClearLVHighlight(Me.lstCntGrp)
        lstCntGrp.EndUpdate()

        ' mobjHoverItem is the item last found under the pointer in DragOver; Nothing means the
        ' drop landed off every row.
        If mobjHoverItem Is Nothing Then
            Exit Sub
        End If
        mintSavedHoverIndex = mobjHoverItem.Index
        Dim sTargetGroup As String = lstCntGrp.Items(mintSavedHoverIndex).Text
        icmd = New OleDb.OleDbCommand()

        li = New ListViewItem
        myItems = e.Data.GetData("System.Windows.Forms.ListViewItem()")
        knt = 0
        ' sDragSource, set by whichever ItemDrag started the drag, decides which branch runs. Dropped data
        ' that holds no list items moves no contact.
        If sDragSource = "lstCnt" And myItems IsNot Nothing Then
            For Each li In myItems
                sContactName = myItems(knt).SubItems(0).Text
                sSubitem = myItems(knt).SubItems(1).Text
                sFromGroup = myItems(knt).SubItems(2).Text
                ' Counts rows already holding this mobile number in the target group. Quotes are
                ' doubled because this check builds a literal SQL string.
                iExisting = lfRCountNEW("nAME", "cUSTOMERMASTERGENERAL", "mOBILENO='" & Replace(sSubitem, "'", "''") & "' AND cUSTOMERCATE='" & Replace(sTargetGroup, "'", "''") & "'", "")
                ' A duplicate is reported and skipped, and the remaining dragged contacts are
                ' still processed.
                If iExisting > 0 Then
                    Cursor = Cursors.Arrow
                    MsgBox("Contact " & sContactName & " already exists in " & sTargetGroup & " group.", MsgBoxStyle.Critical, strAppTitle)
                Else
                    ' OleDb placeholders are positional, so the three AddWithValue calls must stay
                    ' in the order target group, mobile, source group.
                    sqlString = "UPDATE cUSTOMERMASTERGENERAL SET cUSTOMERCATE=? WHERE mOBILENO=? AND cUSTOMERCATE=?"
                    Dim sqlCmd As New OleDbCommand(sqlString, Cnn)
                    sqlCmd.Parameters.AddWithValue("?", sTargetGroup)
                    sqlCmd.Parameters.AddWithValue("?", sSubitem)
                    ' sFromGroup comes from subitem 2, which holds cUSTOMERCATE because of the column
                    ' order used when lstCnt is filled.
                    sqlCmd.Parameters.AddWithValue("?", sFromGroup)
                    sqlCmd.ExecuteNonQuery()
                    sqlCmd.Dispose()
                    Cnn.Close()
                End If
                knt += 1
            Next
            ' sSubitem2 holds the group from the last mouse-down, either a contact row's group
            ' column or a group row's name, and the contact list reloads for that group.
            lpLOADCONTACTS(lstCnt, sSubitem2)
            lpLOADCNTGRP(Me.lstCntGrp)
            tsCntEdit.Enabled = False
            tsCntDelete.Enabled = False
        End If
        If sDragSource = "lstCntGrp" Then
            If lstCntGrp.SelectedItems.Count > 0 Then
                ' lstCntGrp_MouseDown set sSubitem2 to the dragged group's name, so dropping a
                ' group on itself does nothing.
                If sSubitem2 = sTargetGroup Then
                    Cursor = Cursors.Arrow
                    Exit Sub
                End If
                If MsgBox("Do you want to merge '" & sSubitem2 & "' group with '" & sTargetGroup & "' group?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, strAppTitle) = MsgBoxResult.No Then
                    Exit Sub
                End If
                ' A True result ends the handler without reloading either list. Otherwise the
                ' contact list is reloaded with an empty group argument, and the groups are
                ' reloaded.
                If lfMergeCntGrp(sSubitem2, sTargetGroup) Then
                    Exit Sub
                End If
                lpLOADCONTACTS(lstCnt, "")
                lpLOADCNTGRP(Me.lstCntGrp)
            End If
        End If

    End Sub

    ''' <summary>
    ''' The format tested is the type name of the selected-items collection, which is what
    ''' lstCntGrp_ItemDrag passes. lstCntGrp_DragOver sets Move on each pass, so the effect chosen
    ''' here holds only until the first DragOver.
    ''' </summary>
    Private Sub lstCntGrp_DragEnter(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles lstCntGrp.DragEnter

        If e.Data.GetDataPresent(lstCnt.SelectedItems.GetType.ToString, False) Then
            e.Effect = DragDropEffects.Move
        Else
            e.Effect = DragDropEffects.None
        End If

    End Sub

    ''' <summary>
    ''' Runs repeatedly during a drag. It picks the scroll direction for tmrLVScroll, keeps
    ''' mobjHoverItem on the row under the pointer, and highlights that row.
    ''' </summary>
    Private Sub lstCntGrp_DragOver(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles lstCntGrp.DragOver

        ' get the current mouse position
        Dim objMousePosn As New Point(0, 0)
        objMousePosn.X = e.X
        objMousePosn.Y = e.Y
        objMousePosn = lstCntGrp.PointToClient(objMousePosn)

        ' Retrieve a reference to the List-Item that the Mouse is
        ' over.
        mobjHoverItem = lstCntGrp.GetItemAt(objMousePosn.X, objMousePosn.Y)

        ' The scroll zones are half a font height deep, using integer division. With a Font.Height
        ' of 13 each zone is 6 pixels: Y from 0 to 6 sets direction 0, and Y within 6 pixels of
        ' the bottom edge sets direction 1.
        If (objMousePosn.Y <= lstCntGrp.Font.Height \ 2) Then
            ' Hovering near the TOP of the ListView, so Scroll Up
            mintScrollDirection = 0
            tmrLVScroll.Enabled = True
        ElseIf (objMousePosn.Y >= (lstCntGrp.ClientSize.Height - (lstCntGrp.Font.Height \ 2))) Then
            ' Hovering near the BOTTOM of the ListView, so Scroll
            ' Down
            mintScrollDirection = 1
            tmrLVScroll.Enabled = True
        Else
            ' Hovering in CENTER of ListView, stop scrolling
            tmrLVScroll.Enabled = False
        End If
        e.Effect = DragDropEffects.Move
        objMousePosn.X = e.X
        objMousePosn.Y = e.Y
        objMousePosn = lstCntGrp.PointToClient(objMousePosn)

        ' Retrieve a reference to the List-Item that the Mouse is
        ' over.
        mobjHoverItem = lstCntGrp.GetItemAt(objMousePosn.X, objMousePosn.Y)

        ' If the return object is Nothing, then the mouse is not
        ' in the client area.
        If IsNothing(mobjHoverItem) Then
            Return
        End If

        ' try not to waste time repainting if it is still near the
        ' item it was at on the previous MouseMove event
        If (mintSavedHoverIndex = mobjHoverItem.Index) Then
            Return
        Else
            ' Only one row is highlighted at a time: all rows are cleared, then the hovered row
            ' turns beige. Its index is saved for the comparison above and for lstCntGrp_DragDrop.
            lstCntGrp.BeginUpdate()
            ClearLVHighlight(Me.lstCntGrp)
            mobjHoverItem.BackColor = Color.Beige
            mobjHoverItem.ForeColor = Color.Black
            lstCntGrp.EndUpdate()

            mintSavedHoverIndex = mobjHoverItem.Index
        End If

    End Sub

    Private Sub lstCntGrp_ItemDrag(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ItemDragEventArgs) Handles lstCntGrp.ItemDrag

        ' sDragSource tells lstCntGrp_DragDrop to treat this drag as a group merge.
        sDragSource = "lstCntGrp"
        lstCntGrp.DoDragDrop(lstCntGrp.SelectedItems, DragDropEffects.Move)

    End Sub

    Private Sub lstCntGrp_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstCntGrp.LostFocus

        tsCntGrpEdit.Enabled = False
        tsCntGrpDelete.Enabled = False

    End Sub

    ''' <summary>
    ''' Applies the same selection-count rule as lstCnt_MouseClick to the group Edit and Delete
    ''' buttons.
    ''' </summary>
    Private Sub lstCntGrp_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lstCntGrp.MouseClick

        If lstCntGrp.SelectedItems.Count = 1 Then
            tsCntGrpEdit.Enabled = True
            tsCntGrpDelete.Enabled = True
        End If
        If lstCntGrp.SelectedItems.Count > 1 Then
            tsCntGrpEdit.Enabled = False
            tsCntGrpDelete.Enabled = True
        End If
        If lstCntGrp.SelectedItems.Count = 0 Then
            tsCntGrpEdit.Enabled = False
            tsCntGrpDelete.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' A left press on a group row records its name in sSubitem2 and refills lstCnt with that
    ''' group's contacts in name order. Any other button only clears sSubitem2 and iItmIND.
    ''' </summary>
    Private Sub lstCntGrp_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lstCntGrp.MouseDown

        sSubitem2 = ""
        iItmIND = 0
        If e.Button <> Windows.Forms.MouseButtons.Left Then
            Exit Sub
        End If
        Try
            ' On empty space lvhti.Item is Nothing, so the next line throws, and the swallowed
            ' exception leaves lstCnt unchanged.
            Dim lvhti As ListViewHitTestInfo = Me.lstCntGrp.HitTest(e.Location)
            Dim itm1 As Integer = lvhti.Item.SubItems.IndexOf(lvhti.SubItem)
            iItmIND = lvhti.Item.Index
            sSubitem2 = lstCntGrp.Items(iItmIND).Text

            Dim sqlString As String
            Dim sqlCmd As New OleDb.OleDbCommand
            Dim li As New ListViewItem
            Dim pli As New ListViewItem
            Dim inc As Integer
            Dim myReader As System.Data.OleDb.OleDbDataReader

            lstCnt.Items.Clear()
            inc = 1
            ' The selected column order fixes the subitem positions: 0 name, 1 mobile, 2 group,
            ' then 3 to 6 for address and PIN. lstCnt_MouseDown and lstCntGrp_DragDrop index by
            ' these numbers.
            sqlString = "SELECT nAME,mOBILENO,cUSTOMERCATE,sTREET1,sTREET2,cITY,pIN FROM cUSTOMERMASTERGENERAL WHERE cUSTOMERCATE=? ORDER BY nAME ASC"
            ' A new connection is built from sConnString here instead of using Cnn, and it is
            ' closed after the reader.
            sqlCmd.Connection = New System.Data.OleDb.OleDbConnection(sConnString)
            sqlCmd.CommandText = sqlString
            sqlCmd.Parameters.AddWithValue("?", sSubitem2)
            sqlCmd.Connection.Open()
            myReader = sqlCmd.ExecuteReader
            If myReader.HasRows = True Then
                Do While myReader.Read()
                    li = lstCnt.Items.Add(myReader.Item("nAME"))
                    li.SubItems.Add(myReader.Item("mOBILENO"))
                    li.SubItems.Add(myReader.Item("cUSTOMERCATE"))
                    li.SubItems.Add(myReader.Item("sTREET1"))
                    li.SubItems.Add(myReader.Item("sTREET2"))
                    li.SubItems.Add(myReader.Item("cITY"))
                    li.SubItems.Add(myReader.Item("pIN"))
                    inc += 1
                Loop
            End If
            myReader.Close()
            sqlCmd.Connection.Close()
            sqlCmd.Dispose()
            ' The contact fields are cleared so no contact from the previous group stays recorded,
            ' while sSubitem2 keeps the group name for a later drop.
            sItmname = ""
            sSubitem = ""
            sSubitem3 = ""
            sSubitem4 = ""
            sSubitem5 = ""
            sSubitem6 = ""

            Exit Sub

        Catch ex As Exception
        End Try

    End Sub

    Private Sub lstCntGrp_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstCntGrp.SelectedIndexChanged

    End Sub

#End Region

End Class
