' Manages the message-template list (lstMsg) and the template-group list (lstMsgGrp). Dragging
' templates onto a group moves them to that category in mESSAGEMASTER, dragging one group onto
' another merges the two, and toolbar buttons edit or delete templates and groups. Drag state
' passes through form fields: ItemDrag sets sDragSource, MouseDown records the pressed group in
' sSubitem2, DragOver tracks and highlights mobjHoverItem, and DragDrop reads all of them. Most
' database changes end by rebuilding both lists with lpLOADMSG and lpLOADMSGGRP. The rest of the
' file tracks SMS text length and encoding, toggles flash and signature, and fills the
' contact-group combo box.
Imports System.Drawing
Imports System.Data.OleDb
Imports System.Windows.Forms.ListView
Imports GsmComm.PduConverter

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "Msg Group ListView"

    ''' <summary>
    ''' Clears the hover highlight before anything else so the Beige marking from DragOver never
    ''' stays behind, even when the drop lands outside any item. The group under the cursor, lstVal,
    ''' becomes the target category.
    ''' </summary>
    Private Sub lstMsgGrp_DragDrop(sender As Object, e As DragEventArgs) Handles lstMsgGrp.DragDrop
        lstMsgGrp.BeginUpdate()
        ClearLVHighlight(lstMsgGrp)
        lstMsgGrp.EndUpdate()
        If mobjHoverItem Is Nothing Then Exit Sub
        mintSavedHoverIndex = mobjHoverItem.Index
        Dim lstVal As String = lstMsgGrp.Items.Item(mintSavedHoverIndex).Text
        Dim SQLCommand As New OleDbCommand
        Dim LvwItem As New ListViewItem
        ' The dropped items are read back as an array, and x indexes into it alongside the For
        ' Each, so clv itself is never read.
        myItems = DirectCast(e.Data.GetData("System.Windows.Forms.ListViewItem()"), ListViewItem())
        Dim x As Integer = 0
        Dim clv As ListViewItem
        Dim SQLString As String
        Dim p As Integer
        Dim sTemplateName As String
        ' sDragSource is set by the ItemDrag handler of the list the drag started from. This branch
        ' handles templates dropped onto a group.
        If sDragSource = "lstMsg" Then
            For Each clv In myItems
                sTemplateName = myItems(x).SubItems(0).Text
                sSubitem = myItems(x).SubItems(1).Text
                ' Counts rows in the target group that already have this name. Quotes are doubled
                ' so that a name such as Bob's becomes Bob''s and does not end the string literal
                ' in the filter.
                p = lfRCountNEW("mESSAGENAME", "mESSAGEMASTER", "mESSAGENAME='" & Replace(Trim(sTemplateName), "'", "''") & "' AND mESSAGECATEGORY='" & Replace(lstVal, "'", "''") & "'", "")
                If p > 0 Then
                    Me.Cursor = Cursors.Arrow
                    MsgBox("This template already exists in " & lstVal & " group.", MsgBoxStyle.Critical, strAppTitle)
                Else
                    ' Matches on name and current category (SubItems(1)), so a template with the
                    ' same name in another group is not moved.
                    SQLString = "UPDATE mESSAGEMASTER SET mESSAGECATEGORY=? WHERE mESSAGENAME=? AND  mESSAGECATEGORY=?"
                    SQLCommand = New OleDbCommand(SQLString, Cnn)
                    SQLCommand.Parameters.AddWithValue("?", lstVal)
                    SQLCommand.Parameters.AddWithValue("?", sTemplateName)
                    SQLCommand.Parameters.AddWithValue("?", sSubitem)
                    p = SQLCommand.ExecuteNonQuery()
                    SQLCommand.Dispose()
                End If
                x = x + 1
            Next

            ' Runs once after the whole loop, so each template has been checked and moved before
            ' the shared connection closes and both lists are rebuilt.
            Cnn.Close()
            lpLOADMSG(lstMsg, "")
            lpLOADMSGGRP(lstMsgGrp)
        End If

        '--- REARRANGE GROUPS ---

        If sDragSource = "lstMsgGrp" Then
            ' sSubitem2 is the group pressed in MouseDown when the drag began, and dropping a
            ' group onto itself does nothing.
            If lstMsgGrp.SelectedItems.Count > 0 Then 'Rearrange Groups
                If sSubitem2 = lstVal Then
                    Me.Cursor = Cursors.Arrow
                    Exit Sub
                End If
                If MsgBox("Do you want to merge '" & sSubitem2 & "' group with '" & lstVal & "' group?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, strAppTitle) = vbNo Then Exit Sub
                ' lfMergeMsgGrp starts at False and keeps that value after a plain merge, after
                ' the Yes, No and Cancel answers and after an error, so in each of those cases
                ' both lists are reloaded.
                If lfMergeMsgGrp(sSubitem2, lstVal) Then Exit Sub
                lpLOADMSG(lstMsg, "")
                lpLOADMSGGRP(lstMsgGrp)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Accepts a drag only when its data format equals the type name of a ListView SelectedItems
    ''' collection; ListView1 supplies only that type name.
    ''' </summary>
    Private Sub lstMsgGrp_DragEnter(sender As Object, e As DragEventArgs) Handles lstMsgGrp.DragEnter
        If e.Data.GetDataPresent(ListView1.SelectedItems.GetType.ToString, False) Then
            e.Effect = DragDropEffects.Move
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub

    ''' <summary>
    ''' e.X and e.Y are screen coordinates, so they are converted to client coordinates before the
    ''' hit test. With a 14-pixel font and a 200-pixel client height, Y &lt;= 7 starts tmrLVScroll
    ''' with direction 0, Y &gt;= 193 starts it with direction 1, and anything between stops the
    ''' timer.
    ''' </summary>
    Private Sub lstMsgGrp_DragOver(sender As Object, e As DragEventArgs) Handles lstMsgGrp.DragOver
        Dim ptTarget As Point = New Point(0, 0)
        ptTarget.X = e.X
        ptTarget.Y = e.Y
        ptTarget = lstMsgGrp.PointToClient(ptTarget)
        mobjHoverItem = lstMsgGrp.GetItemAt(ptTarget.X, ptTarget.Y)

        If ptTarget.Y <= lstMsgGrp.Font.Height \ 2 Then
            mintScrollDirection = 0
            tmrLVScroll.Enabled = True
        ElseIf ptTarget.Y >= lstMsgGrp.ClientSize.Height - lstMsgGrp.Font.Height \ 2 Then
            mintScrollDirection = 1
            tmrLVScroll.Enabled = True
        Else
            tmrLVScroll.Enabled = False
        End If

        e.Effect = DragDropEffects.Move

        ptTarget.X = e.X
        ptTarget.Y = e.Y
        ptTarget = lstMsgGrp.PointToClient(ptTarget)
        mobjHoverItem = lstMsgGrp.GetItemAt(ptTarget.X, ptTarget.Y)

        If IsNothing(mobjHoverItem) Then
        Else
            ' If the item is the same, return immediately
            If mintSavedHoverIndex = mobjHoverItem.Index Then
                Exit Sub
            Else
                ' Repaints only when the hovered item changes. BeginUpdate/EndUpdate batch the
                ' clear and the recolour into one redraw, and mintSavedHoverIndex records the item
                ' now highlighted.
                lstMsgGrp.BeginUpdate()
                ClearLVHighlight(lstMsgGrp)
                With mobjHoverItem
                    .BackColor = Color.Beige
                    .ForeColor = Color.Black
                End With
                lstMsgGrp.EndUpdate()
                mintSavedHoverIndex = mobjHoverItem.Index
            End If
        End If

    End Sub

    ''' <summary>
    ''' Marks the drag as a group drag so DragDrop takes the merge branch. The merge reads sSubitem2
    ''' and lstMsgGrp.SelectedItems, not this payload.
    ''' </summary>
    Private Sub lstMsgGrp_ItemDrag(sender As Object, e As ItemDragEventArgs) Handles lstMsgGrp.ItemDrag
        sDragSource = "lstMsgGrp"
        lstMsgGrp.DoDragDrop(lstMsg.SelectedItems, DragDropEffects.Move)
    End Sub

    ''' <summary>
    ''' Leaving the group list disables both group buttons until a later click enables them again.
    ''' </summary>
    Private Sub lstMsgGrp_LostFocus(sender As Object, e As EventArgs) Handles lstMsgGrp.LostFocus
        tsMsgGrpEdit.Enabled = False
        tsMsgGrpDelete.Enabled = False
    End Sub

    ''' <summary>
    ''' Edit needs exactly one selected group, delete stays enabled for several, and with none
    ''' selected both are off.
    ''' </summary>
    Private Sub lstMsgGrp_MouseClick(sender As Object, e As MouseEventArgs) Handles lstMsgGrp.MouseClick
        If lstMsgGrp.SelectedItems.Count = 1 Then
            tsMsgGrpEdit.Enabled = True
            tsMsgGrpDelete.Enabled = True
        End If
        If lstMsgGrp.SelectedItems.Count > 1 Then
            tsMsgGrpEdit.Enabled = False
            tsMsgGrpDelete.Enabled = True
        End If
        If lstMsgGrp.SelectedItems.Count = 0 Then
            tsMsgGrpEdit.Enabled = False
            tsMsgGrpDelete.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' A left press hit-tests the group under the mouse and refills lstMsg with that group's
    ''' templates in name order. On empty space lvhti.Item is Nothing, and the exception is
    ''' swallowed before lstMsg is cleared, so sSubitem2 stays empty and the template list is left
    ''' as it was.
    ''' </summary>
    Private Sub lstMsgGrp_MouseDown(sender As Object, e As MouseEventArgs) Handles lstMsgGrp.MouseDown
        Dim lvhti As ListViewHitTestInfo
        sSubitem2 = ""
        iItmIND = 0
        If e.Button = MouseButtons.Left Then
            Try
                lvhti = lstMsgGrp.HitTest(e.Location)
                lvhti.Item.SubItems.IndexOf(lvhti.SubItem)
                iItmIND = lvhti.Item.Index
                sSubitem2 = lstMsgGrp.Items.Item(iItmIND).Text
                Dim lstItem As New ListViewItem
                Dim LvwItem As New ListViewItem
                Dim SQLCommand As New OleDbCommand
                Dim iImage As Integer
                Dim myDataReader As OleDbDataReader
                lstMsg.Items.Clear()
                iImage = 1
                SQLCommand.CommandText = "SELECT mESSAGENAME,mESSAGECATEGORY FROM mESSAGEMASTER WHERE meSSAGECATEGORY=? ORDER BY mESSAGENAME ASC"
                SQLCommand.Parameters.AddWithValue("?", sSubitem2)
                ' Uses its own connection from sConnString rather than the shared Cnn, and closes
                ' it after reading.
                SQLCommand.Connection = New OleDbConnection(sConnString)
                SQLCommand.Connection.Open()
                myDataReader = SQLCommand.ExecuteReader
                If myDataReader.HasRows Then
                    While myDataReader.Read
                        lstItem = lstMsg.Items.Add(myDataReader.Item("mESSAGENAME"))
                        lstItem.SubItems.Add(myDataReader.Item("mESSAGECATEGORY"))
                    End While
                End If

                myDataReader.Close()
                SQLCommand.Connection.Close()
                SQLCommand.Dispose()
                ' Clears the remembered template fields, since the templates shown now belong to a
                ' different group.
                sItmname = ""
                sSubitem = ""
                sSubitem3 = ""
                sSubitem4 = ""
                sSubitem5 = ""
                sSubitem6 = ""

            Catch ex As Exception
            End Try
        End If
    End Sub

    Private Sub lstMsgGrp_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lstMsgGrp.SelectedIndexChanged
    End Sub

    ''' <summary>
    ''' First looks for RNO values present in both groups. If any exist, the user picks Yes
    ''' (lpUPDrec), No (lpUPDrecLeaveDUP) or Cancel, and the function leaves without running the
    ''' bulk update. If none exist, one UPDATE moves every row of fromGroup into toGroup through Cnn
    ''' after DBCon.
    ''' </summary>
    Private Function lfMergeMsgGrp(fromGroup As String, toGroup As String) As Boolean
        Dim SQLCommand As New OleDbCommand
        Dim SQLString, op As String
        lfMergeMsgGrp = False
        Try
            Call DBCon()
            Dim p As Long
            Dim myDataReader As OleDbDataReader
            ' A row in fromGroup counts as an overlap when its RNO also appears on a row in
            ' toGroup; for example, RNO 5 stored under both groups triggers the prompt.
            SQLString = "SELECT RNO FROM mESSAGEMASTER WHERE " _
            & "mESSAGECATEGORY =? AND RNO IN (SELECT RNO FROM mESSAGEMASTER WHERE mESSAGECATEGORY=?)"
            SQLCommand.CommandText = SQLString
            SQLCommand.Parameters.AddWithValue("?", fromGroup)
            SQLCommand.Parameters.AddWithValue("?", toGroup)
            SQLCommand.Connection = New OleDbConnection(sConnString)
            SQLCommand.Connection.Open()
            myDataReader = SQLCommand.ExecuteReader
            If myDataReader.HasRows = True Then
                Me.Cursor = Cursors.Arrow
                op = MsgBox("You are merging """ & fromGroup & """ group with """ & toGroup & """ group." + vbCr + "Some contact(s) already exists in " & toGroup & " group." + vbCr + vbCr + "Click Yes to update in merging group. No to add duplicates.", MsgBoxStyle.YesNoCancel + MsgBoxStyle.Information, strAppTitle)
                If op = vbYes Then 'Update the duplicate contacts
                    Call lpUPDrec(fromGroup, toGroup)
                    Exit Function
                End If
                If op = vbNo Then
                    Call lpUPDrecLeaveDUP(fromGroup, toGroup)
                    Exit Function
                End If
                If op = vbCancel Then Exit Function
                Return True
            End If
            SQLString = "UPDATE mESSAGEMASTER SET mESSAGECATEGORY=? " _
            & "WHERE mESSAGECATEGORY=?"
            Dim SQLCommandr As OleDbCommand
            SQLCommandr = New OleDbCommand(SQLString, Cnn)
            SQLCommandr.Parameters.AddWithValue("?", toGroup)
            SQLCommandr.Parameters.AddWithValue("?", fromGroup)
            p = SQLCommandr.ExecuteNonQuery
            SQLCommandr.Dispose()
            myDataReader.Close()

            Dim itmsCnt As Long
            ' With more than 12 templates (Count - 1 > 11), the list scrolls so the item at index
            ' Count - 11 is on top; for 20 items that is index 9.
            itmsCnt = lstMsg.Items.Count - 1
            If itmsCnt > 11 Then lstMsg.TopItem = lstMsg.Items.Item(lstMsg.Items.Count - 11)

            Cnn.Close()
        Catch myerror As Exception
            MsgBox(myerror.Message)
        Finally
            ' The overlap check's own connection, and with it its reader, is closed on every path.
            SQLCommand.Connection.Close()
            SQLCommand.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' Moves, one template at a time, only those names that do not already exist in the target
    ''' group. If the source holds A and B and the target already holds B, A moves and B stays in
    ''' the source group. Each lookup opens and closes its own connection, and the updates go
    ''' through Cnn.
    ''' </summary>
    Private Sub lpUPDrecLeaveDUP(strfGroup As String, strtGroup As String)
        Dim SQLCommand As New OleDbCommand
        Dim SQLCommandid As New OleDbCommand
        Dim s As String
        Dim myDataReader As OleDbDataReader
        Dim myDataReaderID As OleDbDataReader
        Dim p As Long
        s = "SELECT mESSAGENAME FROM mESSAGEMASTER"
        s = s & " WHERE mESSAGECATEGORY=?"
        SQLCommand.Parameters.AddWithValue("?", strfGroup)
        SQLCommand.Connection = New OleDbConnection(sConnString)
        SQLCommand.Connection.Open()
        SQLCommand.CommandText = s
        myDataReader = SQLCommand.ExecuteReader
        If myDataReader.HasRows Then
            While myDataReader.Read() = True
                ' Looks for the same name in the target group; when a row is found, nothing is
                ' updated for this template.
                s = "SELECT meSSAGENAME FROM meSSAGEMASTER WHERE mESSAGENAME=? AND mESSAGECATEGORY=?"
                SQLCommandid.Parameters.Clear()
                SQLCommandid.Parameters.AddWithValue("?", myDataReader.Item("mESSAGENAME"))
                SQLCommandid.Parameters.AddWithValue("?", strtGroup)
                SQLCommandid.Connection = New OleDbConnection(sConnString)
                SQLCommandid.Connection.Open()
                SQLCommandid.CommandText = s
                myDataReaderID = SQLCommandid.ExecuteReader
                If myDataReaderID.HasRows = True Then
                Else
                    s = "UPDATE meSSAGEMASTER SET mESSAGECATEGORY=?" _
                    & " WHERE mESSAGENAME=? AND mESSAGECATEGORY=?"
                    Dim SQLCommandr As OleDbCommand
                    SQLCommandr = New OleDbCommand(s, Cnn)
                    SQLCommandr.Parameters.AddWithValue("?", strtGroup)
                    SQLCommandr.Parameters.AddWithValue("?", myDataReader.Item("mESSAGENAME"))
                    SQLCommandr.Parameters.AddWithValue("?", strfGroup)
                    p = SQLCommandr.ExecuteNonQuery
                    SQLCommandr.Dispose()
                End If
                myDataReaderID.Close()
                SQLCommandid.Connection.Close()
            End While
        End If
        myDataReader.Close()
        SQLCommand.Connection.Close()
    End Sub

    ''' <summary>
    ''' ssOperation is set to "E" before the modal dialog opens. HideSelection False keeps the
    ''' chosen template visibly selected while the dialog has focus.
    ''' </summary>
    Private Sub tsMsgEdit_Click(sender As Object, e As EventArgs) Handles tsMsgEdit.Click
        Me.Cursor = Cursors.WaitCursor
        ssOperation = "E"
        lstMsg.HideSelection = False
        NewMsgTemplate.ShowDialog()
        Me.Cursor = Cursors.Arrow
    End Sub

    ''' <summary>
    ''' Proceeds only when the focused template is also selected. With no focused item, FocusedItem
    ''' is Nothing and the exception is reported as no message selected.
    ''' </summary>
    Private Sub tsMsgDelete_Click(sender As Object, e As EventArgs) Handles tsMsgDelete.Click
        Dim Ans As String
        Try
            If lstMsg.Items.Count > 0 Then
                If lstMsg.FocusedItem.Selected = True Then
                    lstMsg.HideSelection = False

                    Ans = MsgBox("Are you sure want to delete selected message(s)?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, strAppTitle)
                    If Ans = vbYes Then
                        Call lpDELmsg()
                    Else
                        ' On No, the buttons are re-enabled; Edit comes back only when exactly one
                        ' template is selected.
                        If lstMsg.SelectedItems.Count = 1 Then tsMsgEdit.Enabled = True
                        tsMsgDelete.Enabled = True
                    End If
                End If
            End If
            lstMsg.HideSelection = True
        Catch ex As Exception
            MsgBox("No message(s) were selected.", MsgBoxStyle.Information, strAppTitle)
        End Try
    End Sub

    ''' <summary>
    ''' Replaces Cnn with a fresh open connection and deletes each selected row by name and category
    ''' together, so equally named templates in other groups survive. Both lists are then rebuilt.
    ''' </summary>
    Private Sub lpDELmsg()
        Dim SQLCommand As OleDbCommand
        Dim listCNT, itemCNT As Integer
        listCNT = 0
        itemCNT = 1
        Dim RecIn As String
        Dim RecCat As String

        Try
            Cnn = New OleDbConnection(sConnString)
            Cnn.Open()
            For listCNT = 0 To lstMsg.Items.Count - 1
                If lstMsg.Items.Item(listCNT).Selected Then
                    RecIn = lstMsg.Items(listCNT).SubItems(0).Text
                    RecCat = lstMsg.Items(listCNT).SubItems(1).Text

                    Dim SQLString As String
                    SQLString = "Delete from mESSAGEMASTER where mESSAGENAME=? AND mESSAGECATEGORY=?"
                    SQLCommand = New OleDbCommand(SQLString, Cnn)
                    SQLCommand.Parameters.AddWithValue("?", RecIn)
                    SQLCommand.Parameters.AddWithValue("?", RecCat)
                    SQLCommand.ExecuteNonQuery()
                    SQLCommand.Dispose()
                    itemCNT = itemCNT + 1
                End If
            Next
            Cnn.Close()
            lpLOADMSG(lstMsg, "")
            lpLOADMSGGRP(lstMsgGrp)
        Catch myError As Exception
            MsgBox(myError.Message)
        End Try
    End Sub

    ''' <summary>
    ''' HideSelection False keeps the selected group highlighted while the modal dialog is open.
    ''' </summary>
    Private Sub tsMsgGrpEdit_Click(sender As Object, e As EventArgs) Handles tsMsgGrpEdit.Click
        Me.Cursor = Cursors.WaitCursor
        lstMsgGrp.HideSelection = False

        EditMsgGroup.ShowDialog()
        Me.Cursor = Cursors.Arrow
    End Sub

    ''' <summary>
    ''' iTemplateCount comes from the second column of the first selected group. With no selection
    ''' the lookup throws and the catch reports that no group was selected. Val gives 0 for text
    ''' that is not a number, which skips the extra warning.
    ''' </summary>
    Private Sub tsMsgGrpDelete_Click(sender As Object, e As EventArgs) Handles tsMsgGrpDelete.Click
        Dim iTemplateCount As Integer
        Dim Ans As String
        Try
            iTemplateCount = Val(lstMsgGrp.Items.Item(lstMsgGrp.SelectedItems.Item(0).Index).SubItems(1).Text)
            If lstMsgGrp.Items.Count > 0 Then
                lstMsgGrp.HideSelection = False

                Ans = MsgBox("Are you sure want to delete selected group?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, strAppTitle)
                If Ans = vbYes Then
                    ' A group that still holds templates needs a second confirmation, because
                    ' lpDELMsgGroup deletes its templates too.
                    If iTemplateCount > 0 Then
                        If MsgBox("All template(s) under this group will be deleted permanently." + vbCr + "Do you want to continue?", MsgBoxStyle.Critical + MsgBoxStyle.YesNo, strAppTitle) = MsgBoxResult.Yes Then
                            Call lpDELMsgGroup()
                        Else
                            tsMsgGrpEdit.Enabled = True
                            tsMsgGrpDelete.Enabled = True
                        End If
                    Else
                        Call lpDELMsgGroup()
                    End If
                Else
                    tsMsgGrpEdit.Enabled = True
                    tsMsgGrpDelete.Enabled = True
                End If
            End If
            lstMsgGrp.HideSelection = True
        Catch ex As Exception
            MsgBox("No group was selected.", MsgBoxStyle.Information, strAppTitle)
        End Try
    End Sub

    ''' <summary>
    ''' Acts only on the first selected group. Its templates are deleted before the category row in
    ''' mESSAGECATEGORYMASTER, and both lists are reloaded afterwards.
    ''' </summary>
    Private Sub lpDELMsgGroup()
        Dim SQLString As String
        Dim SQLCommand As OleDbCommand
        Dim rc As Integer

        Try
            Cnn = New OleDbConnection(sConnString)
            Cnn.Open()

            Dim iSelItem As Integer
            iSelItem = lstMsgGrp.SelectedItems(0).Index
            Dim itmGrp As String
            itmGrp = lstMsgGrp.Items.Item(iSelItem).SubItems(0).Text
            SQLString = "Delete from mESSAGEMASTER where mESSAGECATEGORY=?"
            SQLCommand = New OleDbCommand(SQLString, Cnn)
            SQLCommand.Parameters.AddWithValue("?", itmGrp)
            rc = SQLCommand.ExecuteNonQuery()
            SQLCommand.Dispose()

            SQLString = "Delete from mESSAGECATEGORYMASTER WHERE cATEGORY=?"
            SQLCommand = New OleDbCommand(SQLString, Cnn)
            SQLCommand.Parameters.AddWithValue("?", itmGrp)
            rc = SQLCommand.ExecuteNonQuery()
            SQLCommand.Dispose()

            Cnn.Close()
            lpLOADMSG(lstMsg, "")
            lpLOADMSGGRP(lstMsgGrp)
        Catch myerror As Exception
            MsgBox(myerror.Message)
        End Try
    End Sub

    ''' <summary>
    ''' On entry the placeholder text is removed and the font and colour are reset for real typing;
    ''' any other text is left alone.
    ''' </summary>
    Private Sub txtSMSText_Enter(sender As Object, e As EventArgs) Handles txtSMSText.Enter
        If txtSMSText.Text = "Type your message here!" Then
            txtSMSText.Font = New Font("Tahoma", 9, FontStyle.Regular)
            txtSMSText.Text = ""
            txtSMSText.ForeColor = Color.Black
        End If
    End Sub

    Private Sub txtSMSText_KeyDown(sender As Object, e As KeyEventArgs) Handles txtSMSText.KeyDown
    End Sub

    ''' <summary>
    ''' The status shows the character count from Len together with the encoding from IsUnicode, so
    ''' "Hello" shows GSM (5). Empty text clears the label, and the placeholder leaves it unchanged.
    ''' </summary>
    Private Sub txtSMSText_TextChanged(sender As Object, e As EventArgs) Handles txtSMSText.TextChanged
        Dim LenTxt As Integer
        LenTxt = Len(txtSMSText.Text)

        If LenTxt = 0 Then
            tsShortSMSChar.Text = ""
        Else
            If txtSMSText.Text = "Type your message here!" Then Exit Sub
            If IsUnicode(txtSMSText.Text) Then
                tsShortSMSChar.Text = "Unicode (" & LenTxt & ")"
            Else
                tsShortSMSChar.Text = "GSM (" & LenTxt & ")"
            End If
        End If
    End Sub

    ''' <summary>
    ''' A single character above code 255 makes the whole text Unicode. "é" (233) still counts as
    ''' GSM here, while "€" (8364) does not.
    ''' </summary>
    Public Shared Function IsUnicode(s As String) As Boolean
        For Each c As Char In s.ToCharArray()
            If AscW(c) > 255 Then Return True
        Next
        Return False
    End Function

    Private Sub ImportContactsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ImportContactsToolStripMenuItem.Click
        Me.Cursor = Cursors.WaitCursor
        ImportContacts.ShowDialog()
        Me.Cursor = Cursors.Arrow
    End Sub

    ''' <summary>
    ''' "All Groups" is added first and only when the category table has at least one row, so an
    ''' empty table leaves the combo box empty.
    ''' </summary>
    Sub lpGrploadShortSMS()
        Dim lstItem As New ListViewItem
        Dim LvwItem As New ListViewItem
        Dim SQLCommand As New OleDbCommand
        Dim SQLCommandID As New OleDbCommand
        Dim ch As New ColumnHeader
        cmbCntGroup.Items.Clear()
        Try

            SQLCommand.CommandText = "SELECT cATEGORY FROM cUSTOMERCATEGORYMASTER oRDER BY cATEGORY"
            SQLCommand.Connection = New OleDbConnection(sConnString)
            SQLCommand.Connection.Open()
            Dim myDataReader As OleDbDataReader
            myDataReader = SQLCommand.ExecuteReader
            If myDataReader.HasRows Then
                cmbCntGroup.Items.Add("All Groups")
                While myDataReader.Read

                    cmbCntGroup.Items.Add(myDataReader.Item("cATEGORY"))

                End While
            End If
            myDataReader.Close()
            SQLCommand.Connection.Close()
            SQLCommand.Dispose()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' bFlashOff holds the current state. Each click swaps the icon and the status label and flips
    ''' the flag.
    ''' </summary>
    Private Sub tsbtnFlash_Click(sender As Object, e As EventArgs) Handles tsbtnFlash.Click
        If bFlashOff Then
            tsbtnFlash.Image = My.Resources.Execute2
            tsShortSMSFlash.Text = "Flash SMS"
            tsShortSMSFlash.Font = New Font("Arial", 9, FontStyle.Italic)
            bFlashOff = False
        Else
            tsbtnFlash.Image = My.Resources.Execute
            tsShortSMSFlash.Text = ""
            bFlashOff = True
        End If
    End Sub

    ''' <summary>
    ''' Turning the signature on appends the value readINI returns for section Signature, key Sign,
    ''' from Options.ini under sEnvPath. Turning it off changes only the icon, label and flag, so
    ''' text already appended stays in the message.
    ''' </summary>
    Private Sub tsBtnSign_Click(sender As Object, e As EventArgs) Handles tsBtnSign.Click

        If bSignOff Then
            tsBtnSign.Image = My.Resources.Signature1
            tsShortSMSSign.Text = "Signature"
            bSignOff = False
            Dim SignT As String = readINI("Signature", "Sign", sEnvPath & "\drariTo2013\Options.ini")
            txtSMSText.AppendText(SignT)
        Else
            tsBtnSign.Image = My.Resources.Signature
            tsShortSMSSign.Text = ""
            bSignOff = True
        End If

    End Sub

#End Region

End Class
