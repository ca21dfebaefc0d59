' Renames a message-template group through a small dialog. Load puts the shared sSubitem2 in the
' text box. OK checks the new name against the other groups, renames the group's row and then
' every template in mESSAGEMASTER that carries the old name, reloads Form1's template and group
' lists, and closes. Cancel only hides the selection in Form1's group list and re-enables its Edit
' and Delete buttons. Each click opens a new connection into the shared Cnn.
Imports System.Data.OleDb
Public Class EditMsgGroup
    Dim strAppTitle As String = "drariTo 2013 lite"
    Private Sub EditMsgGroup_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' sSubitem2 is the group pressed in lstMsgGrp (lstMsgGrp_MouseDown).
        txtGroup.Text = sSubitem2
        txtGroup.SelectAll()
        txtGroup.Select()
    End Sub
    ''' <summary>
    ''' Renames the group and moves its templates to the new name. A name another group has is
    ''' refused; the group's own name in another case is not.
    ''' </summary>
    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        Dim cmd As OleDbCommand
        Dim dtr As OleDbDataReader
        Dim bExists As Boolean
        Dim sGroup As String = Trim(txtGroup.Text)
        ' A Nothing group becomes "", so the old-name parameters are always bound to a string.
        Dim sOldGroup As String = If(sSubitem2, "")
        If sGroup = "" Then
            MsgBox("Enter a valid Groupname..!", MsgBoxStyle.Information, strAppTitle)
            txtGroup.Focus()
        Else
            Try
                Cnn = New OleDbConnection(sConnString)
                Cnn.Open()
                ' The second marker keeps the group's own row out of the check, so renaming Offers
                ' to Offers finds no row and both updates run with unchanged values.
                cmd = New OleDbCommand("Select cATEGORY FROM mESSAGECATEGORYMASTER WHERE cATEGORY=? AND cATEGORY<>?", Cnn)
                cmd.Parameters.AddWithValue("@cATEGORY", sGroup)
                cmd.Parameters.AddWithValue("@oLDCATEGORY", sOldGroup)
                dtr = cmd.ExecuteReader
                bExists = dtr.HasRows
                ' The reader is closed before the next command runs on the same connection.
                dtr.Close()
                If bExists Then
                    Cnn.Close()
                    MsgBox("Group name already exists.!", MsgBoxStyle.Information, strAppTitle)
                    txtGroup.Focus()
                    Exit Sub
                End If
                ' The group's row is renamed before its templates. An exception in either update
                ' goes to the Catch, and the dialog stays open.
                cmd = New OleDbCommand("UPDATE mESSAGECATEGORYMASTER SET cATEGORY=? WHERE cATEGORY=?", Cnn)
                cmd.Parameters.AddWithValue("@cATEGORY", sGroup)
                cmd.Parameters.AddWithValue("@oLDCATEGORY", sOldGroup)
                cmd.ExecuteNonQuery()
                cmd = New OleDbCommand("UPDATE mESSAGEMASTER SET mESSAGECATEGORY=? WHERE mESSAGECATEGORY=?", Cnn)
                cmd.Parameters.AddWithValue("@mESSAGECATEGORY", sGroup)
                cmd.Parameters.AddWithValue("@oLDMESSAGECATEGORY", sOldGroup)
                cmd.ExecuteNonQuery()
                Cnn.Close()
                ' The template list showed the pressed group, so it shows the renamed one.
                sSubitem2 = sGroup
                lpLOADMSG(Form1.lstMsg, sGroup)
                lpLOADMSGGRP(Form1.lstMsgGrp)
                Form1.lstMsgGrp.HideSelection = True
                Me.Close()
            Catch excp As Exception
                MsgBox(excp.Message)
            End Try
        End If
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Form1.lstMsgGrp.HideSelection = True
        Form1.tsMsgGrpEdit.Enabled = True
        Form1.tsMsgGrpDelete.Enabled = True
    End Sub
End Class
