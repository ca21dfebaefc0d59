' Keeps a log of group SMS messages in the GROUPMSG table and shows it on two list views, a report
' view filtered by date range and a retry view that covers all dates. Rows are filtered by sent
' status and are read only where OPTION1 is null. The insert methods write apostrophes as ^ and
' double quotes as |, and every reader turns them back before display. Each database method calls
' DBCon first and then runs its command on the shared Cnn connection. Clicking a row fills the
' shared sSubitem2, sSubitem3 and iItmIND fields and the preview controls. The report list can be
' copied into a new Excel workbook.
Imports GsmComm.GsmCommunication
Imports System.Data.OleDb
Imports Excel = Microsoft.Office.Interop.Excel
Imports GsmComm.PduConverter
Imports System.IO.Ports

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills Ctrl with today's GROUPMSG rows: Sentstatus 0 gives sent rows, 1 gives failed rows and
    ''' 2 gives both. Any other value leaves sSql empty, so the command fails and its message is
    ''' shown in the Catch. Columns are added in a fixed order: running number, date and time,
    ''' mobile, message, status, group, RNO.
    ''' </summary>
    Sub lpgrpmsgRpt(ByVal Ctrl As System.Windows.Forms.ListView, ByVal Sentstatus As Integer)
        Dim n As Integer
        Dim sSql As String = ""
        Dim i, Item As New ListViewItem
        Dim Cmd As New OleDbCommand

        ' Clears the message preview so nothing from an earlier selection stays on screen after
        ' the reload.
        lblCharacters.Text = ""
        lblOptions.Text = ""
        lblTo.Text = ""
        txtMessage.Clear()

        Ctrl.Items.Clear()
        ' Both pickers show today, matching the query below.
        dtpFrom.Value = Today
        dtpTo.Value = Today

        If Sentstatus = 0 Then
            ' The backslash escapes make Format write literal slashes whatever the locale, and
            ' #...# is a date literal in the Access SQL dialect. Using the same date for both
            ' bounds limits the query to one day.
            sSql = "SELECT RNO,DT,TM,CUSTOMERCATE,MOBILENO,MESSAGE,STATUS FROM GROUPMSG " & _
               "WHERE DT>=#" & Format(Now(), "MM\/dd\/yyyy") & "# AND DT<=#" & Format(Now(), "MM\/dd\/yyyy") & "# AND STATUS=TRUE" _
              & " AND ISNULL(OPTION1) ORDER BY RNO"
        ElseIf Sentstatus = 1 Then
            sSql = "SELECT RNO,DT,TM,CUSTOMERCATE,MOBILENO,MESSAGE,STATUS FROM GROUPMSG " & _
             "WHERE DT>=#" & Format(Now(), "MM\/dd\/yyyy") & "# AND DT<=#" & Format(Now(), "MM\/dd\/yyyy") & "# AND STATUS=FALSE" _
            & " AND ISNULL(OPTION1) ORDER BY RNO"
        ElseIf Sentstatus = 2 Then
            sSql = "SELECT RNO,DT,TM,CUSTOMERCATE,MOBILENO,MESSAGE,STATUS FROM GROUPMSG " & _
            "WHERE DT>=#" & Format(Now(), "MM\/dd\/yyyy") & "# AND DT<=#" & Format(Now(), "MM\/dd\/yyyy") & "#" _
            & " AND ISNULL(OPTION1) ORDER BY RNO"
        End If
        Try
            DBCon()
            Cmd = New OleDbCommand(sSql, Cnn)
            Dim reader As OleDbDataReader = Cmd.ExecuteReader
            If reader.HasRows = True Then
                While reader.Read()
                    n = n + 1
                    ' n is the 1-based display number and is not RNO. RNO goes into the last
                    ' subitem, index 6.
                    Item = Ctrl.Items.Add(n)
                    Item.SubItems.Add(Format(reader("DT"), "dd/MM/yyyy") & " " & reader("TM"))
                    Item.SubItems.Add(reader("MOBILENO"))
                    ' Undoes the storage escaping: ^ becomes ' and | becomes ".
                    Dim strMsg As String = Replace(reader("MESSAGE"), "^", Chr(39))
                    strMsg = Replace(strMsg, "|", Chr(34))
                    Item.SubItems.Add(strMsg)
                    If reader("STATUS") = True Then
                        Item.SubItems.Add("Sent")
                    Else
                        Item.SubItems.Add("Fail")
                    End If
                    Item.SubItems.Add(reader("CUSTOMERCATE"))
                    Item.SubItems.Add(reader("RNO"))
                End While
                ' Scrolls so that the last 14 rows are visible. With 20 rows, TopItem becomes
                ' Items(6), which shows rows 6 to 19.
                If n > 14 Then
                    Ctrl.TopItem() = Ctrl.Items(Ctrl.Items.Count - 14)
                End If
                ' Export is enabled only when the query returned at least one row.
                tsbtnRptExport.Enabled = True
            Else
                tsbtnRptExport.Enabled = False
            End If
            reader.Close()
            Cmd.Dispose()

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, strAppTitle)
        End Try
    End Sub

    ''' <summary>
    ''' Adds one GROUPMSG row for a single recipient. The message text comes from the shared smsTxt
    ''' field, not from a parameter. lStatus is placed directly into the SQL as a number, and the
    ''' other values go in as parameters.
    ''' </summary>
    Private Sub lpINSgrpSMS(ByVal sGroup As String, ByVal strMobile As String, ByVal lStatus As Integer)
        Dim Cmd As OleDbCommand
        Dim dtNow As DateTime = System.DateTime.Now
        Dim strSql As String

        ' Stores ' as ^ and " as | in the row. For example, Don't is stored as Don^t. smsTxt keeps
        ' the typed text for the recipients still to be sent to.
        Dim sMsg As String = Replace(smsTxt, Chr(39), "^")
        sMsg = Replace(sMsg, Chr(34), "|")

        Try
            DBCon()

            ' OleDb matches ? placeholders by position, so the AddWithValue calls must stay in
            ' column order. The names given to them are not used for matching.
            strSql = "INSERT INTO GROUPMSG (DT,TM,CUSTOMERCATE,MOBILENO,MESSAGE,STATUS) " & _
                        "VALUES (?,?,?,?,?," & _
                         lStatus & ")"

            Cmd = New OleDbCommand(strSql, Cnn)
            ' DT and TM are stored as text in the current culture's short date ("d") and long time
            ' ("T") formats.
            Cmd.Parameters.AddWithValue("@DT", dtNow.ToString("d"))
            Cmd.Parameters.AddWithValue("@TM", dtNow.ToString("T"))
            Cmd.Parameters.AddWithValue("@CUSTOMERCATE", sGroup)
            Cmd.Parameters.AddWithValue("@MOBILENO", strMobile)
            Cmd.Parameters.AddWithValue("@MESSAGE", sMsg)
            Cmd.ExecuteNonQuery()

            Cmd.Dispose()
        Catch de As Exception
            MsgBox(de.Message, MsgBoxStyle.Critical, strAppTitle)
        End Try

    End Sub

    ''' <summary>
    ''' Inserts a row whose MESSAGE is strMsg exactly as the caller passed it. The escaping step
    ''' below rewrites the shared smsTxt field in place and does not change strMsg.
    ''' </summary>
    Private Sub lpINSdynaSMS(ByVal sGroup As String, ByVal strMobile As String, ByVal lStatus As Integer, ByVal strMsg As String)
        Dim Cmd As OleDbCommand
        Dim dtNow As DateTime = System.DateTime.Now
        Dim strSql As String

        smsTxt = Replace(smsTxt, Chr(39), "^")
        smsTxt = Replace(smsTxt, Chr(34), "|")

        Try
            DBCon()

            strSql = "INSERT INTO GROUPMSG (DT,TM,CUSTOMERCATE,MOBILENO,MESSAGE,STATUS) " & _
                        "VALUES (?,?,?,?,?," & _
                         lStatus & ")"

            Cmd = New OleDbCommand(strSql, Cnn)
            Cmd.Parameters.AddWithValue("@DT", dtNow.ToString("d"))
            Cmd.Parameters.AddWithValue("@TM", dtNow.ToString("T"))
            Cmd.Parameters.AddWithValue("@CUSTOMERCATE", sGroup)
            Cmd.Parameters.AddWithValue("@MOBILENO", strMobile)
            Cmd.Parameters.AddWithValue("@MESSAGE", strMsg)
            Cmd.ExecuteNonQuery()

            Cmd.Dispose()
        Catch de As Exception
            MsgBox(de.Message, MsgBoxStyle.Critical, strAppTitle)
        End Try

    End Sub

    Private Sub TreeView1_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeView1.AfterSelect
    End Sub

    ''' <summary>
    ''' Reloads lv1 for the dtpFrom to dtpTo range. Filter index 0 gives sent rows, 1 gives failed
    ''' rows, and any other index, including -1 when nothing is chosen, gives all rows. Unlike
    ''' lpgrpmsgRpt, this handler closes Cnn when it finishes.
    ''' </summary>
    Private Sub btnRptsubmit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRptsubmit.Click
        Dim n As Integer
        Dim i, Item As New ListViewItem
        Dim Cmd As New OleDbCommand

        lblCharacters.Text = ""
        lblOptions.Text = ""
        lblTo.Text = ""
        txtMessage.Clear()

        lv1.Items.Clear()

        Dim sSql As String
        If cmbFilterby.SelectedIndex = 0 Then
            sSql = "SELECT RNO,DT,TM,CUSTOMERCATE,MOBILENO,MESSAGE,STATUS FROM GROUPMSG " & _
               "WHERE DT>=#" & Format(dtpFrom.Value, "MM\/dd\/yyyy") & "# AND DT<=#" & Format(dtpTo.Value, "MM\/dd\/yyyy") & "# AND STATUS=TRUE" _
             & " AND ISNULL(OPTION1) ORDER BY RNO"

        ElseIf cmbFilterby.SelectedIndex = 1 Then
            sSql = "SELECT RNO,DT,TM,CUSTOMERCATE,MOBILENO,MESSAGE,STATUS FROM GROUPMSG " & _
               "WHERE DT>=#" & Format(dtpFrom.Value, "MM\/dd\/yyyy") & "# AND DT<=#" & Format(dtpTo.Value, "MM\/dd\/yyyy") & "# AND STATUS=FALSE" _
             & " AND ISNULL(OPTION1) ORDER BY RNO"
        Else
            sSql = "SELECT RNO,DT,TM,CUSTOMERCATE,MOBILENO,MESSAGE,STATUS FROM GROUPMSG " & _
                  "WHERE DT>=#" & Format(dtpFrom.Value, "MM\/dd\/yyyy") & "# AND DT<=#" & Format(dtpTo.Value, "MM\/dd\/yyyy") & "#" _
                & " AND ISNULL(OPTION1) ORDER BY RNO"
        End If

        Try
            Me.Cursor = Cursors.WaitCursor
            DBCon()
            Cmd = New OleDb.OleDbCommand(sSql, Cnn)
            Dim reader As OleDbDataReader = Cmd.ExecuteReader()
            If reader.HasRows = True Then
                While reader.Read()
                    n = n + 1
                    Item = lv1.Items.Add(n)
                    Item.SubItems.Add(Format(reader("DT"), "dd/MM/yyyy") & " " & reader("TM"))
                    Item.SubItems.Add(reader("MOBILENO"))
                    ' Applies the same unescaping as lpgrpmsgRpt in one nested call.
                    Item.SubItems.Add(Replace(Replace(reader("MESSAGE"), "^", Chr(39)), "|", Chr(34)))
                    If reader("STATUS") = True Then
                        Item.SubItems.Add("Sent")
                    Else
                        Item.SubItems.Add("Fail")
                    End If
                    Item.SubItems.Add(reader("CUSTOMERCATE"))
                    Item.SubItems.Add(reader("RNO"))
                End While
                tsbtnRptExport.Enabled = True
            Else
                tsbtnRptExport.Enabled = False
            End If
            reader.Close()
            Cmd.Dispose()
            Cnn.Close()
            lv1.Focus()
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            ' Resets the cursor in the error path as well, so a failed query does not leave the
            ' wait cursor showing.
            Me.Cursor = Cursors.Default
            MsgBox(ex.Message, MsgBoxStyle.Critical, strAppTitle)
        End Try
    End Sub

    Private Sub lv1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles lv1.LostFocus
        tsbtnRptDelete.Enabled = False
    End Sub

    Private Sub lv1_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lv1.MouseClick
        ' Delete is enabled only while a row is selected. The LostFocus handler above turns it off
        ' again.
        If lv1.SelectedItems.Count > 0 Then
            tsbtnRptDelete.Enabled = True
        Else
            tsbtnRptDelete.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Shows the clicked row's mobile number and message in the preview. The shared fields are
    ''' reset first. If the click lands on blank space, HitTest returns no item, the empty Catch
    ''' absorbs the resulting exception, and the fields and preview stay empty.
    ''' </summary>
    Private Sub lv1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lv1.MouseDown

        If lv1.Items.Count = 0 Then Exit Sub

        sItmname = ""
        sSubitem = ""
        sSubitem2 = ""
        sSubitem3 = ""
        sSubitem4 = ""
        sSubitem5 = ""
        sSubitem6 = ""
        iItmIND = 0
        lblCharacters.Text = ""
        lblOptions.Text = ""
        lblTo.Text = ""
        txtMessage.Clear()
        Try
            Dim lvi As ListViewItem
            Dim lvsi As ListViewItem.ListViewSubItem
            Dim lvih As ListViewHitTestInfo = lv1.HitTest(e.Location)

            lvi = lvih.Item
            lvsi = lvih.SubItem
            ' Isi and lvsi are computed but only the row index is used below.
            Dim Isi As Integer = lvi.SubItems.IndexOf(lvsi)
            iItmIND = lvi.Index
            Dim selectedIndex As Integer = lvi.Index

            ' Subitem 2 is the mobile number and subitem 3 is the unescaped message, following the
            ' column order used by the loaders.
            sSubitem2 = lv1.Items(selectedIndex).SubItems(2).Text
            sSubitem3 = lv1.Items(selectedIndex).SubItems(3).Text
            lblTo.Text = sSubitem2
            txtMessage.Text = sSubitem3
            ' Shows the message length in characters.
            lblCharacters.Text = Len(sSubitem3)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub lv1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lv1.SelectedIndexChanged

    End Sub

    Private Sub txtMessage_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtMessage.KeyDown
        ' Suppresses every key press, so the preview box cannot be edited from the keyboard.
        e.SuppressKeyPress = True
    End Sub

    Private Sub txtMessage_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMessage.TextChanged

    End Sub

    ''' <summary>
    ''' Copies lv1 into a new Excel workbook. Row 1 holds the column header texts and each list item
    ''' goes on the row after it. Once the sheet is filled, Excel is made visible and the workbook
    ''' is left open.
    ''' </summary>
    Private Sub tsbtnRptExport_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbtnRptExport.Click
        Try
            Dim i, j As Integer
            Dim ApplnExcel As New Excel.Application
            If lv1.Items.Count = 0 Then
                MsgBox("No data to export.!", MsgBoxStyle.Information, strAppTitle)
                Exit Sub
            End If
            Me.Cursor = Cursors.WaitCursor
            SetStatusText("Please wait...")
            ApplnExcel = New Excel.ApplicationClass
            Dim oBook As Excel.Workbook
            Dim oSheet As Excel.Worksheet
            Dim colA As Excel.Range
            Dim colB As Excel.Range
            Dim colC As Excel.Range
            Dim colD As Excel.Range
            oBook = ApplnExcel.Workbooks.Add
            oSheet = oBook.ActiveSheet

            colA = oSheet.Columns("A:A")
            colB = oSheet.Columns("B:B")
            colC = oSheet.Columns("C:C")
            colD = oSheet.Columns("D:D")
            ' Sets the widths of the first four columns: the row number, date and time, mobile
            ' number and a wide message column.
            colA.ColumnWidth = 5
            colB.ColumnWidth = 22
            colC.ColumnWidth = 15
            colD.ColumnWidth = 100
            For i = 0 To lv1.Columns.Count - 1
                oSheet.Cells(1, i + 1) = lv1.Columns(i).Text
            Next
            Dim iTotal As Integer
            iTotal = lv1.Items.Count
            ' The progress bar maximum is the row count, and lpState is called once per row with
            ' that row's index.
            statusPbar.Maximum = iTotal
            For i = 0 To iTotal - 1
                lpState(i, ProgressBarStyle.Continuous, 25)
                For j = 0 To lv1.Items(i).SubItems.Count - 1
                    ' Row i of the list goes to sheet row i + 2, because sheet row 1 holds the
                    ' headers and Excel cells are 1-based.
                    oSheet.Cells(i + 2, j + 1) = Trim(lv1.Items(i).SubItems(j).Text)
                Next
            Next
            ApplnExcel.Visible = True
            dlg.Filter = "Excel Files (*.xlsx)|*.xlsx"
            dlg.FilterIndex = 1
            SetStatusText("")
            ' Clears the status text and calls lpState with 0 once the copy is done.
            lpState(0, ProgressBarStyle.Blocks, 0)

            ApplnExcel = Nothing
            oBook = Nothing
            oSheet = Nothing
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MsgBox(ex.Message, MsgBoxStyle.Critical, strAppTitle)
        End Try
    End Sub

    ''' <summary>
    ''' Same loading logic as lpgrpmsgRpt but with no date filter, so it covers the whole table.
    ''' Sentstatus 0 gives sent rows, 1 gives failed rows and 2 gives all rows. It also sets the
    ''' retry toolbar: send is enabled only when rows were found, and abort is disabled in both
    ''' cases.
    ''' </summary>
    Sub lpgrpmsgRetry(ByVal Ctrl As System.Windows.Forms.ListView, ByVal Sentstatus As Integer)
        Dim n As Integer
        Dim sSql As String = ""
        Dim i, Item As New ListViewItem
        Dim Cmd As New OleDbCommand

        lblRetryCharacters.Text = ""
        lblRetryOptions.Text = ""
        lblRetryTo.Text = ""

        Ctrl.Items.Clear()
        If Sentstatus = 0 Then
            sSql = "SELECT RNO,DT,TM,CUSTOMERCATE,MOBILENO,MESSAGE,STATUS FROM GROUPMSG " & _
              "WHERE STATUS=TRUE" _
             & " AND ISNULL(OPTION1) ORDER BY RNO"
        ElseIf Sentstatus = 1 Then
            sSql = "SELECT RNO,DT,TM,CUSTOMERCATE,MOBILENO,MESSAGE,STATUS FROM GROUPMSG " & _
             "WHERE STATUS=FALSE" _
            & " AND ISNULL(OPTION1) ORDER BY RNO"
        ElseIf Sentstatus = 2 Then
            sSql = "SELECT RNO,DT,TM,CUSTOMERCATE,MOBILENO,MESSAGE,STATUS FROM GROUPMSG" _
            & " WHERE ISNULL(OPTION1) ORDER BY RNO"
        End If
        Try
            DBCon()
            Cmd = New OleDbCommand(sSql, Cnn)
            Dim reader As OleDbDataReader = Cmd.ExecuteReader
            If reader.HasRows = True Then
                tsbtnRsendNew.Enabled = True
                tsbtnRabort.Enabled = False
                While reader.Read()
                    n = n + 1
                    Item = Ctrl.Items.Add(n)
                    Item.SubItems.Add(Format(reader("DT"), "dd/MM/yyyy") & " " & reader("TM"))
                    Item.SubItems.Add(reader("MOBILENO"))
                    Dim strMsg As String = Replace(reader("MESSAGE"), "^", Chr(39))
                    strMsg = Replace(strMsg, "|", Chr(34))
                    Item.SubItems.Add(strMsg)
                    If reader("STATUS") = True Then
                        Item.SubItems.Add("Sent")
                    Else
                        Item.SubItems.Add("Fail")
                    End If
                    Item.SubItems.Add(reader("CUSTOMERCATE"))
                    Item.SubItems.Add(reader("RNO"))
                End While
            Else
                tsbtnRsendNew.Enabled = False
                tsbtnRabort.Enabled = False
            End If
            reader.Close()
            Cmd.Dispose()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, strAppTitle)
        End Try
    End Sub

    Private Sub lvR_ColumnWidthChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnWidthChangedEventArgs) Handles lvR.ColumnWidthChanged

    End Sub

    Private Sub lvR_ColumnWidthChanging(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ColumnWidthChangingEventArgs) Handles lvR.ColumnWidthChanging

    End Sub

    Private Sub lvR_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvR.LostFocus
        tsbtnDelmsg.Enabled = False
    End Sub

    ''' <summary>
    ''' The two checks together enable Delete exactly when at least one row is selected.
    ''' </summary>
    Private Sub lvR_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lvR.MouseClick
        If lvR.SelectedItems.Count > 0 Then
            tsbtnDelmsg.Enabled = True
        End If
        If lvR.SelectedItems.Count = 0 Then
            tsbtnDelmsg.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Mirrors lv1_MouseDown for the retry list. It resets the same shared fields and fills the
    ''' retry preview controls from subitems 2 and 3. A click on blank space leaves them cleared.
    ''' </summary>
    Private Sub lvR_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lvR.MouseDown
        If lvR.Items.Count = 0 Then Exit Sub

        sItmname = ""
        sSubitem = ""
        sSubitem2 = ""
        sSubitem3 = ""
        sSubitem4 = ""
        sSubitem5 = ""
        sSubitem6 = ""
        iItmIND = 0

        lblRetryCharacters.Text = ""
        lblRetryOptions.Text = ""
        lblRetryTo.Text = ""
        txtRetryMessage.Clear()
        Try
            Dim lvi As ListViewItem
            Dim lvsi As ListViewItem.ListViewSubItem
            Dim lvih As ListViewHitTestInfo = lvR.HitTest(e.Location)

            lvi = lvih.Item
            lvsi = lvih.SubItem
            Dim Isi As Integer = lvi.SubItems.IndexOf(lvsi)
            iItmIND = lvi.Index
            Dim selectedIndex As Integer = lvi.Index

            sSubitem2 = lvR.Items(selectedIndex).SubItems(2).Text
            sSubitem3 = lvR.Items(selectedIndex).SubItems(3).Text
            lblRetryTo.Text = sSubitem2
            txtRetryMessage.Text = sSubitem3
            lblRetryCharacters.Text = Len(sSubitem3)
        Catch ex As Exception
        End Try
    End Sub

End Class
