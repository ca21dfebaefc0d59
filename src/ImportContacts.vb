Imports System.Data.OleDb
Imports Excel = Microsoft.Office.Interop.Excel
''' <summary>
''' Dialog that imports contacts from an Excel workbook into one group. Load fills the group list,
''' Browse puts the chosen path in txtFile, and OK reads the first sheet and writes each row through
''' the shared connection Cnn.
''' </summary>
Public Class ImportContacts
    Dim strAppTitle As String = "drariTo 2013 lite"
    Private Sub ImportContacts_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txtFile.Clear()
        lpGroup()
        CmbGroup.Select()
    End Sub
    ''' <summary>
    ''' Fills CmbGroup with every category in cUSTOMERCATEGORYMASTER. Any exception is caught and
    ''' ignored, so the list may be left empty.
    ''' </summary>
    Private Sub lpGroup()
        Dim cmd As New OleDbCommand
        Dim RecSO As OleDbDataReader
        Try
            ' Clearing first keeps a reload from listing a group twice.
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
    ''' Picks the sheet as the Dynamic SMS Browse does.
    ''' </summary>
    Private Sub cmdBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBrowse.Click
        Dim openfile As New OpenFileDialog
        openfile.Filter = "Excel Files (*.xls;*.xlsx)|*.xls;*.xlsx"
        openfile.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
        If openfile.ShowDialog() = Windows.Forms.DialogResult.OK Then
            txtFile.Text = openfile.FileName
        End If
    End Sub
    ''' <summary>
    ''' Adds each row of the first sheet (name, mobile number, street 1, street 2, city, pin) as a
    ''' contact of the group; a row without a number, or with a number already in the group, is
    ''' skipped. Row 1 is a contact like any other, as in ImportExcel.
    ''' </summary>
    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        Dim cmd As OleDbCommand
        Dim dtr As OleDbDataReader
        Dim oXL As Excel.Application
        Dim oSheet As Excel.Worksheet
        ' The group is trimmed, so " Friends " and "Friends" name the same group, and typed text
        ' need not be in the list.
        Dim sGroup As String = Trim(CmbGroup.Text)
        Dim sFld(5) As String
        Dim bExists As Boolean
        Dim row, col, iAdded As Integer
        If txtFile.Text = "" Then
            MsgBox("Select an Excel file..!", MsgBoxStyle.Information, strAppTitle)
            cmdBrowse.Focus()
        ElseIf sGroup = "" Then
            MsgBox("Enter a valid Groupname..!", MsgBoxStyle.Information, strAppTitle)
            CmbGroup.Focus()
        Else
            Try
                Me.Cursor = Cursors.WaitCursor
                oXL = New Excel.ApplicationClass()
                ' Worksheets is 1-based, so index 1 is the first sheet of the workbook.
                oSheet = oXL.Workbooks.Open(txtFile.Text).Worksheets(1)
                Cnn = New OleDbConnection(sConnString)
                Cnn.Open()
                ' OleDb binds ? placeholders by position, so the parameter names are only labels
                ' and the order of AddWithValue calls must match the order of the ? marks.
                cmd = New OleDbCommand("Select cATEGORY FROM cUSTOMERCATEGORYMASTER WHERE cATEGORY=?", Cnn)
                cmd.Parameters.AddWithValue("@cATEGORY", sGroup)
                dtr = cmd.ExecuteReader
                bExists = dtr.HasRows
                dtr.Close()
                If Not bExists Then
                    ' Declining to create the group returns without importing.
                    If MsgBox("Group name doesn't exist. Do you want to create.?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, strAppTitle) <> vbYes Then
                        oXL.Quit()
                        Cnn.Close()
                        Me.Cursor = Cursors.Arrow
                        Exit Sub
                    End If
                    ' The statement gives one value and no column list, so the row fills the
                    ' table's columns in order.
                    cmd = New OleDbCommand("Insert into cUSTOMERCATEGORYMASTER VALUES(?)", Cnn)
                    cmd.Parameters.AddWithValue("@cATEGORY", sGroup)
                    cmd.ExecuteNonQuery()
                End If
                ' The loop starts at row 1, so a header row is imported like any other row.
                For row = 1 To oSheet.UsedRange.Rows.Count
                    For col = 0 To 5
                        ' Array indexes 0 to 5 map to columns A to F. An empty cell yields
                        ' Nothing, which Convert.ToString turns into "". A number cell holding
                        ' 9876543210 becomes the text "9876543210".
                        sFld(col) = Trim(Convert.ToString(oSheet.Cells(row, col + 1).Value))
                    Next
                    ' Rows inserted earlier in this loop use the same connection, so they count
                    ' too. If rows 2 and 5 share a number, only row 2 is added.
                    cmd = New OleDbCommand("Select mOBILENO FROM cUSTOMERMASTERGENERAL WHERE mOBILENO=? AND cUSTOMERCATE=?", Cnn)
                    cmd.Parameters.AddWithValue("@mOBILENO", sFld(1))
                    cmd.Parameters.AddWithValue("@cUSTOMERCATE", sGroup)
                    dtr = cmd.ExecuteReader
                    bExists = dtr.HasRows
                    dtr.Close()
                    ' The query runs even for an empty number, but an empty number is never
                    ' inserted.
                    If sFld(1) <> "" And Not bExists Then
                        cmd = New OleDbCommand("Insert into cUSTOMERMASTERGENERAL (nAME,mOBILENO,cUSTOMERCATE,sTREET1,sTREET2,cITY,pIN) values(?,?,?,?,?,?,?)", Cnn)
                        cmd.Parameters.AddWithValue("@nAME", sFld(0))
                        cmd.Parameters.AddWithValue("@mOBILENO", sFld(1))
                        cmd.Parameters.AddWithValue("@cUSTOMERCATE", sGroup)
                        cmd.Parameters.AddWithValue("@sTREET1", sFld(2))
                        cmd.Parameters.AddWithValue("@sTREET2", sFld(3))
                        cmd.Parameters.AddWithValue("@cITY", sFld(4))
                        cmd.Parameters.AddWithValue("@pIN", sFld(5))
                        cmd.ExecuteNonQuery()
                        ' Only inserted rows are counted. Skipped rows are left out of the final
                        ' message.
                        iAdded += 1
                    End If
                Next
                oXL.Quit()
                Cnn.Close()
                ' Reloads the main window's contact list with an empty group argument, and its
                ' group list, so new contacts and any new group appear.
                lpLOADCONTACTS(Form1.lstCnt, "")
                lpLOADCNTGRP(Form1.lstCntGrp)
                Me.Cursor = Cursors.Arrow
                MsgBox(iAdded & " contact(s) added to " & sGroup & " group.", MsgBoxStyle.Information, strAppTitle)
                ' The dialog closes only after a full import. On an exception it stays open after
                ' showing the error.
                Me.Close()
            Catch excp As Exception
                Me.Cursor = Cursors.Arrow
                MsgBox(excp.Message)
            End Try
        End If
    End Sub
End Class
