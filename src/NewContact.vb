Imports System.Data.OleDb
Public Class NewContact
    Dim strAppTitle As String = "drariTo 2013 lite"
    Private Sub NewContact_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' ssOperation is "A" (add) or "E" (edit). In Edit mode the fields are the contact pressed
        ' in lstCnt, as lstCnt_MouseDown left them in sItmname and sSubitem to sSubitem6.
        If ssOperation = "A" Then
            Me.Text = "Contact [ Add ]"
            txtName.Text = ""
            txtMobile.Text = ""
            CmbGroup.Text = ""
            txtStreet1.Text = ""
            txtStreet2.Text = ""
            txtCity.Text = ""
            txtPin.Text = ""
        ElseIf ssOperation = "E" Then
            Me.Text = "Contact [ Edit ]"
            txtName.Text = sItmname
            txtMobile.Text = sSubitem
            CmbGroup.Text = sSubitem2
            txtStreet1.Text = sSubitem3
            txtStreet2.Text = sSubitem4
            txtCity.Text = sSubitem5
            txtPin.Text = sSubitem6
        End If
        lpGroup()
        txtName.Select()
    End Sub
    Private Sub lpGroup()
        Dim cmd As New OleDbCommand
        Dim RecSO As OleDbDataReader
        Try
            CmbGroup.Items.Clear()
            cmd.CommandText = "SELECT cATEGORY FROM cUSTOMERCATEGORYMASTER"
            cmd.Connection = New OleDbConnection(sConnString)
            cmd.Connection.Open()
            RecSO = cmd.ExecuteReader
            Do While RecSO.Read
                Me.CmbGroup.Items.Add(RecSO.Item("cATEGORY"))
            Loop
            RecSO.Close()
            cmd.Connection.Close()
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Adds the contact (the dialog stays open for the next one) or updates the contact found by
    ''' its old number and group (the dialog closes). A number may be in a group only once.
    ''' </summary>
    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        Dim cmd As OleDbCommand
        Dim dtr As OleDbDataReader
        Dim bExists As Boolean
        Dim sGroup As String = Trim(CmbGroup.Text)
        Dim sOldNo As String = ""
        Dim sOldGroup As String = ""
        If Trim(txtName.Text) = "" Then
            MsgBox("Enter a valid Name..!", MsgBoxStyle.Information, strAppTitle)
            txtName.Focus()
        ElseIf Trim(txtMobile.Text) = "" Then
            MsgBox("Enter a valid Mobile number..!", MsgBoxStyle.Information, strAppTitle)
            txtMobile.Focus()
        ElseIf sGroup = "" Then
            MsgBox("Enter a valid Groupname..!", MsgBoxStyle.Information, strAppTitle)
            CmbGroup.Focus()
        Else
            Try
                ' In Edit mode the contact's own row is no clash, so it stays in place when its
                ' number and group are kept.
                If ssOperation = "E" Then
                    sOldNo = If(sSubitem, "")
                    sOldGroup = If(sSubitem2, "")
                End If
                Cnn = New OleDbConnection(sConnString)
                Cnn.Open()
                cmd = New OleDbCommand("Select mOBILENO FROM cUSTOMERMASTERGENERAL WHERE mOBILENO=? AND cUSTOMERCATE=? AND NOT (mOBILENO=? AND cUSTOMERCATE=?)", Cnn)
                cmd.Parameters.AddWithValue("@mOBILENO", Trim(txtMobile.Text))
                cmd.Parameters.AddWithValue("@cUSTOMERCATE", sGroup)
                cmd.Parameters.AddWithValue("@oLDMOBILENO", sOldNo)
                cmd.Parameters.AddWithValue("@oLDCUSTOMERCATE", sOldGroup)
                dtr = cmd.ExecuteReader
                bExists = dtr.HasRows
                dtr.Close()
                If bExists Then
                    Cnn.Close()
                    MsgBox("Mobile number already exists in " & sGroup & " group.", MsgBoxStyle.Information, strAppTitle)
                    txtMobile.Focus()
                    Exit Sub
                End If
                cmd = New OleDbCommand("Select cATEGORY FROM cUSTOMERCATEGORYMASTER WHERE cATEGORY=?", Cnn)
                cmd.Parameters.AddWithValue("@cATEGORY", sGroup)
                dtr = cmd.ExecuteReader
                bExists = dtr.HasRows
                dtr.Close()
                If Not bExists Then
                    ' Declining to create the group returns without saving the contact.
                    If MsgBox("Group name doesn't exist. Do you want to create.?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, strAppTitle) <> vbYes Then
                        Cnn.Close()
                        Exit Sub
                    End If
                    cmd = New OleDbCommand("Insert into cUSTOMERCATEGORYMASTER VALUES(?)", Cnn)
                    cmd.Parameters.AddWithValue("@cATEGORY", sGroup)
                    cmd.ExecuteNonQuery()
                    CmbGroup.Items.Add(sGroup)
                End If
                If ssOperation = "E" Then
                    cmd = New OleDbCommand("UPDATE cUSTOMERMASTERGENERAL SET nAME=?,mOBILENO=?,cUSTOMERCATE=?,sTREET1=?,sTREET2=?,cITY=?,pIN=? WHERE mOBILENO=? AND cUSTOMERCATE=?", Cnn)
                Else
                    cmd = New OleDbCommand("Insert into cUSTOMERMASTERGENERAL (nAME,mOBILENO,cUSTOMERCATE,sTREET1,sTREET2,cITY,pIN) values(?,?,?,?,?,?,?)", Cnn)
                End If
                ' The lists add every field as text, so an empty field is saved as "".
                cmd.Parameters.AddWithValue("@nAME", Trim(txtName.Text))
                cmd.Parameters.AddWithValue("@mOBILENO", Trim(txtMobile.Text))
                cmd.Parameters.AddWithValue("@cUSTOMERCATE", sGroup)
                cmd.Parameters.AddWithValue("@sTREET1", Trim(txtStreet1.Text))
                cmd.Parameters.AddWithValue("@sTREET2", Trim(txtStreet2.Text))
                cmd.Parameters.AddWithValue("@cITY", Trim(txtCity.Text))
                cmd.Parameters.AddWithValue("@pIN", Trim(txtPin.Text))
                If ssOperation = "E" Then
                    cmd.Parameters.AddWithValue("@oLDMOBILENO", sOldNo)
                    cmd.Parameters.AddWithValue("@oLDCUSTOMERCATE", sOldGroup)
                End If
                cmd.ExecuteNonQuery()
                Cnn.Close()
                ' The contact list is reloaded for the contact's group, so the contact shows.
                lpLOADCONTACTS(Form1.lstCnt, sGroup)
                lpLOADCNTGRP(Form1.lstCntGrp)
                Form1.tsCntEdit.Enabled = False
                Form1.tsCntDelete.Enabled = False
                If ssOperation = "E" Then
                    ssOperation = ""
                    Me.Close()
                Else
                    ' In Add mode the dialog stays open, with the group kept, for the next contact.
                    txtName.Clear()
                    txtMobile.Clear()
                    txtStreet1.Clear()
                    txtStreet2.Clear()
                    txtCity.Clear()
                    txtPin.Clear()
                    txtName.Focus()
                End If
                sItmname = ""
                sSubitem = ""
                sSubitem2 = ""
                sSubitem3 = ""
                sSubitem4 = ""
                sSubitem5 = ""
                sSubitem6 = ""
            Catch excp As Exception
                MsgBox(excp.Message)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Re-enables the main window's edit and delete buttons. The dialog closes through the button's
    ''' DialogResult.
    ''' </summary>
    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Form1.lstCnt.HideSelection = True
        Form1.tsCntEdit.Enabled = True
        Form1.tsCntDelete.Enabled = True
    End Sub
End Class
