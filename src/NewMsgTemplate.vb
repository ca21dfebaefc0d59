' Dialog for adding or editing a text message template that belongs to a named group, stored in
' mESSAGEMASTER with groups in mESSAGECATEGORYMASTER. On load it reads the shared mode flag
' ssOperation ("A" for add, "E" for edit), prefills from sItmname and sSubitem when editing, opens
' the shared connection Cnn and fills the group list. While the user types, the length and
' character class of the message are shown. OK validates the input, rejects duplicates, offers to
' create a missing group, writes the template, refreshes the lists on Form1 and clears the shared
' selection variables.
Imports System.Data
Imports System.Data.Odbc
Imports System.Data.OleDb
Public Class NewMsgTemplate
    ''' <summary>
    ''' Used as the caption of every message box this form shows.
    ''' </summary>
    Dim strAppTitle As String = "drariTo 2013 lite"
    Private Sub NewMsgTemplate_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If ssOperation = "A" Then
            Me.Text = "Message Template [ Add ]"
            txtMessage.Text = ""
            CmbGroup.Select()

        ElseIf ssOperation = "E" Then
            Me.Text = "Message Template [ Edit ]"
            txtMessage.Text = sItmname
            CmbGroup.Text = sSubitem
        End If
        CmbGroup.Select()
        ' Cnn stays open after load because cmdOK_Click runs its lookups, group inserts and
        ' updates on it; the group list itself uses a separate connection.
        Cnn = New OleDbConnection(sConnString)
        Cnn.Open()
        lpGroup()
    End Sub
    ''' <summary>
    ''' Reloads the group combo with every category row, using its own connection. Any exception is
    ''' swallowed, so a failed query just leaves the list empty or partly filled.
    ''' </summary>
    Private Sub lpGroup()
        Dim cmd As New OleDbCommand
        Dim RecSO As OleDbDataReader
        Try
            CmbGroup.Items.Clear()
            cmd.CommandText = "SELECT  cATEGORY FROM mESSAGECATEGORYMASTER"
            cmd.Connection = New OleDbConnection(sConnString)
            cmd.Connection.Open()
            RecSO = cmd.ExecuteReader
            If RecSO.HasRows Then
                Do While RecSO.Read
                    Me.CmbGroup.Items.Add(RecSO.Item("cATEGORY"))
                Loop
            End If
            CmbGroup.Select()
            RecSO.Close()
            cmd.Connection.Close()
            cmd.Dispose()
        Catch ex As Exception
        End Try
    End Sub
    Private Sub CmbGroup_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CmbGroup.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter behaves like Tab and moves focus to the next control instead of doing nothing
            ' in the combo.
            SendKeys.SendWait("{tab}")
        End If
    End Sub
    ''' <summary>
    ''' Returns True as soon as one character has a code above 255, and False for an empty string.
    ''' For example, "café" gives False because é is 233, while "5€" gives True because € is 8364.
    ''' </summary>
    Public Shared Function IsUnicode(ByVal s As String) As Boolean
        Dim arr As Char() = s.ToCharArray()
        Dim i As Integer
        For i = 0 To arr.Length - 1
            If AscW(arr(i)) > 255 Then
                Return True
            End If
        Next i
        Return False
    End Function

    ''' <summary>
    ''' Shows the length with a label. "Hello" shows "GSM (5)", "5€" shows "Unicode (2)", and an
    ''' empty box clears the label.
    ''' </summary>
    Private Sub txtMessage_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMessage.TextChanged
        Dim iLen As Integer
        iLen = Len(txtMessage.Text)
        If iLen = 0 Then
            txtCharacters.Text = ""
        Else
            If IsUnicode(txtMessage.Text) Then
                txtCharacters.Text = "Unicode (" & iLen & ")"
            Else
                txtCharacters.Text = "GSM (" & iLen & ")"
            End If
        End If
    End Sub
    ''' <summary>
    ''' Rejects an empty group or message, then follows the add or edit path chosen by ssOperation.
    ''' Both paths end in the shared cleanup after the edit block. Any exception is reported in a
    ''' message box rather than raised.
    ''' </summary>
    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        Dim cmd As OleDbCommand
        Dim dtr As OleDbDataReader
        Dim i, j As Integer
        Dim li As New ListViewItem
        Dim alert, strsql As String
        Dim cmdEdit As OleDbCommand
        Dim ssql As String
        Dim dr As OleDbDataReader
        If CmbGroup.Text = "" Or Len(CmbGroup.Text) = 0 Then
            MsgBox("Enter a valid Groupname..!", MsgBoxStyle.Information, strAppTitle)
            CmbGroup.Focus()
        ElseIf txtMessage.Text = "" Or Len(txtMessage.Text) = 0 Then
            MsgBox("Enter a valid Message..!", MsgBoxStyle.Information, strAppTitle)
            txtMessage.Focus()
        Else
            Try
                If ssOperation = "A" Then
                    ' OleDb binds ? placeholders by position and treats the parameter names only
                    ' as labels, so the order of the AddWithValue calls must match the order of
                    ' the ? marks.
                    strsql = "Select mESSAGENAME from mESSAGEMASTER where mESSAGECATEGORY=? and mESSAGENAME=?"
                    cmd = New OleDbCommand(strsql, Cnn)
                    cmd.Parameters.AddWithValue("@cATEGORY", CmbGroup.Text)
                    cmd.Parameters.AddWithValue("@mESSAGENAME", txtMessage.Text)
                    dtr = cmd.ExecuteReader
                    ' The same message name already exists in the same group, so nothing is saved
                    ' and the group text is selected for correction.
                    If dtr.HasRows Then
                        Me.Cursor = Cursors.Arrow
                        MsgBox("Template already exist in this group.!", MsgBoxStyle.Information, strAppTitle)
                        CmbGroup.SelectionStart = 0
                        CmbGroup.SelectionLength = Len(CmbGroup.Text)
                        CmbGroup.Focus()
                        Exit Sub
                    End If
                    dtr.Close()
                    strsql = "Select cATEGORY FROM mESSAGECATEGORYMASTER WHERE cATEGORY=?"
                    cmd = New OleDbCommand(strsql, Cnn)
                    cmd.Parameters.AddWithValue("@cATEGORY", CmbGroup.Text)
                    dtr = cmd.ExecuteReader
                    ' A group that is not in the category table can be created on the spot.
                    ' Answering No cancels the save with nothing written.
                    If Not dtr.HasRows Then
                        dtr.Close()
                        alert = MsgBox("Group name doesn't exist. Do you want to create.?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, strAppTitle)
                        If alert = vbYes Then
                            strsql = "Insert into mESSAGECATEGORYMASTER VALUES(?)"
                            cmd = New OleDbCommand(strsql, Cnn)
                            cmd.Parameters.AddWithValue("@cATEGORY", CmbGroup.Text)
                            j = cmd.ExecuteNonQuery()
                        Else
                            Me.Cursor = Cursors.Arrow
                            Exit Sub
                        End If

                    End If
                    strsql = "Insert into mESSAGEMASTER (mESSAGENAME,mESSAGECATEGORY,mESSAGENAMEFLD,cATEFLD) values(?,?,?,?)"
                    cmd = New OleDbCommand(strsql, Cnn)
                    ' The name and group are trimmed before they are stored, and two combined keys
                    ' are built from them. Message "Hi" in group "Sales" stores "Hi-Sales" and
                    ' "Sales-Hi".
                    cmd.Parameters.AddWithValue("@mESSAGENAME", Trim(txtMessage.Text))
                    cmd.Parameters.AddWithValue("@mESSAGECATEGORY", Trim(CmbGroup.Text))
                    cmd.Parameters.AddWithValue("@mESSAGENAMEFLD", Trim(txtMessage.Text) + "-" + Trim(CmbGroup.Text))
                    cmd.Parameters.AddWithValue("@cATEFLD", Trim(CmbGroup.Text) + "-" + Trim(txtMessage.Text))
                    j = cmd.ExecuteNonQuery()
                    ' The new row is added to Form1's message list at once, before the lists are
                    ' reloaded.
                    li = Form1.lstMsg.Items.Add(txtMessage.Text)
                    li.SubItems.Add(CmbGroup.Text)
                    Cnn.Close()
                    lpLOADMSG(Form1.lstMsg, sSubitem)
                    lpLOADMSGGRP(Form1.lstMsgGrp)
                    CmbGroup.Items.Clear()
                    txtMessage.Clear()
                    ' Scrolls so that the last items are visible. With 15 items, i is 14, which is
                    ' above 11, so TopItem becomes item index 4.
                    i = Form1.lstMsg.Items.Count - 1
                    If i > 11 Then
                        Form1.lstMsg.TopItem = Form1.lstMsg.Items.Item(Form1.lstMsg.Items.Count - 11)
                    End If
                    txtMessage.Focus()
                End If
                If ssOperation = "E" Then
                    cmdEdit = New OleDbCommand
                    ' The subquery returns rows only when the new group equals the old one, so the
                    ' duplicate warning appears only when a template is moved into a different
                    ' group that already has that name. With old "Sales" and new "Sales", NOT IN
                    ' excludes every row and no warning appears.
                    ssql = "SELECT mESSAGENAME FROM mESSAGEMASTER WHERE mESSAGENAME=? " & _
                      "AND mESSAGECATEGORY =? " & _
                       "AND mESSAGECATEGORY NOT IN (SELECT mESSAGECATEGORY " & _
                                                "FROM mESSAGEMASTER " & _
                                                "WHERE mESSAGECATEGORY=?)"
                    cmdEdit.CommandText = ssql
                    cmdEdit.Parameters.AddWithValue("@mESSAGENAME", txtMessage.Text)
                    cmdEdit.Parameters.AddWithValue("@mESSAGECATEGORY", CmbGroup.Text)
                    ' If sSubitem is Nothing, an empty string is passed instead.
                    cmdEdit.Parameters.AddWithValue("@oLDCATEGORY", If(sSubitem, ""))
                    cmdEdit.Connection = New OleDbConnection(sConnString)
                    cmdEdit.Connection.Open()
                    dr = cmdEdit.ExecuteReader
                    If dr.HasRows Then
                        Me.Cursor = Cursors.Arrow
                        MsgBox("Template already exists in " & CmbGroup.Text & " group.", MsgBoxStyle.Information, strAppTitle)
                        CmbGroup.SelectionStart = 0
                        CmbGroup.SelectionLength = Len(CmbGroup.Text)
                        CmbGroup.Focus()
                        dr.Close()
                        cmdEdit.Connection.Close()
                        Exit Sub
                    End If
                    dr.Close()
                    cmdEdit.Connection.Close()
                    cmdEdit.Dispose()
                    strsql = "Select cATEGORY FROM mESSAGECATEGORYMASTER WHERE cATEGORY=?"
                    cmd = New OleDbCommand(strsql, Cnn)
                    cmd.Parameters.AddWithValue("@cATEGORY", CmbGroup.Text)
                    dtr = cmd.ExecuteReader
                    ' Same rule as the add path: a missing group is created only if the user
                    ' agrees, and No abandons the edit.
                    If Not dtr.HasRows Then
                        dtr.Close()
                        alert = MsgBox("Group name doesn't exist. Do you want to create?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, strAppTitle)
                        If alert = vbYes Then
                            strsql = "Insert into mESSAGECATEGORYMASTER VALUES(?)"
                            cmd = New OleDbCommand(strsql, Cnn)
                            cmd.Parameters.AddWithValue("@cATEGORY", CmbGroup.Text)
                            j = cmd.ExecuteNonQuery()
                            strsql = "UPDATE mESSAGEMASTER SET " & _
                             "mESSAGENAME=?,mESSAGECATEGORY=? "

                            ' The row is found by its old group and old name, then rewritten with
                            ' the text currently in the form.
                            strsql = strsql + "WHERE mESSAGECATEGORY=? AND mESSAGENAME=?"
                            cmdEdit = New OleDbCommand(strsql, Cnn)
                            cmdEdit.Parameters.AddWithValue("@mESSAGENAME", txtMessage.Text)
                            cmdEdit.Parameters.AddWithValue("@mESSAGECATEGORY", CmbGroup.Text)
                            cmdEdit.Parameters.AddWithValue("@oLDCATEGORY", If(sSubitem, ""))
                            cmdEdit.Parameters.AddWithValue("@oLDNAME", If(sItmname, ""))
                            j = cmdEdit.ExecuteNonQuery()
                            cmdEdit.Dispose()
                            Cnn.Close()
                            ' The message list is reloaded for the newly created group name.
                            lpLOADMSG(Form1.lstMsg, CmbGroup.Text)
                            lpLOADMSGGRP(Form1.lstMsgGrp)
                        Else
                            Me.Cursor = Cursors.Arrow
                            Exit Sub
                        End If

                    Else
                        strsql = "UPDATE mESSAGEMASTER SET " & _
                         "mESSAGENAME=?,mESSAGECATEGORY=? "

                        strsql = strsql + "WHERE mESSAGECATEGORY=? AND mESSAGENAME=?"
                        cmdEdit = New OleDbCommand(strsql, Cnn)
                        cmdEdit.Parameters.AddWithValue("@mESSAGENAME", txtMessage.Text)
                        cmdEdit.Parameters.AddWithValue("@mESSAGECATEGORY", CmbGroup.Text)
                        cmdEdit.Parameters.AddWithValue("@oLDCATEGORY", If(sSubitem, ""))
                        cmdEdit.Parameters.AddWithValue("@oLDNAME", If(sItmname, ""))
                        j = cmdEdit.ExecuteNonQuery()
                        cmdEdit.Dispose()
                        Cnn.Close()
                        ' Here the list is reloaded for the old group held in sSubitem.
                        lpLOADMSG(Form1.lstMsg, sSubitem)
                        lpLOADMSGGRP(Form1.lstMsgGrp)
                    End If
                    ' Clearing the mode and closing the form does not leave this method, so the
                    ' cleanup below still runs for edits.
                    ssOperation = ""
                    Me.Close()
                End If
                ' Shared cleanup for both paths. It disables Form1's edit button, keeps the end of
                ' the list visible, and blanks the shared selection variables so a later dialog
                ' does not reuse the old template.
                CmbGroup.Items.Clear()
                txtMessage.Clear()
                Form1.tsMsgEdit.Enabled = False
                i = Form1.lstMsg.Items.Count - 1
                If i > 11 Then
                    Form1.lstMsg.TopItem = Form1.lstMsg.Items.Item(Form1.lstMsg.Items.Count - 11)
                End If
                sItmname = ""
                sSubitem = ""
                sSubitem2 = ""
                sSubitem3 = ""
                sSubitem4 = ""
                sSubitem5 = ""
                sSubitem6 = ""

            Catch excp As Exception
                ' Database or connection errors are shown only as their message text.
                MsgBox(excp.Message)

            End Try
        End If
    End Sub

    ''' <summary>
    ''' Restores Form1's list selection display and re-enables its edit and delete buttons.
    ''' </summary>
    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Form1.lstMsg.HideSelection = True
        Form1.tsMsgEdit.Enabled = True
        Form1.tsMsgDelete.Enabled = True
    End Sub


    Private Sub txtCharacters_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCharacters.KeyDown
        ' Suppressing every key makes the counter box read-only to typing while it can still be
        ' updated from code.
        e.SuppressKeyPress = True
    End Sub

    Private Sub txtCharacters_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCharacters.TextChanged

    End Sub
End Class
