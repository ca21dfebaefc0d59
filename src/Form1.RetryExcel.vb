' Retries failed group SMS rows from the GROUPMSG table and builds per-row SMS text from an
' imported Excel sheet. A click on the resend button starts lpRSendGrp on a background thread. It
' reads unsent rows in RNO order, builds PDUs, sends them, marks each sent row through
' lpUPDgrpSMS, and writes each row's status into lvR through Invoke helpers. bAbort is the only
' link between the abort button and the worker, and it is checked once per row. ImportExcel loads
' the first worksheet into lvXls. Column-header clicks insert »n» placeholders, which the preview
' fills from the row named in txtSRow.
Imports GsmComm.PduConverter
Imports GsmComm.GsmCommunication
Imports GsmComm.PduConverter.SmartMessaging
Imports GsmComm.Interfaces
Imports System.Threading
Imports System.IO.Ports
Imports System.IO
Imports System.Data.SqlClient
Imports System.Data
Imports System.Data.OleDb
Imports Microsoft.Office.Core
Imports Microsoft.Office.Interop
Imports System.Runtime.InteropServices.Marshal
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Threading.Thread
Imports Microsoft.Office
Imports Microsoft.Office.Core.MsoControlStyle
Imports Microsoft.VisualBasic
Imports System.Text.RegularExpressions
Imports System.Net.Mail
Imports System.Data.Linq
Imports System.Math
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The checks run in order (confirmation, device connected, no send in progress) and each one
    ''' returns before any thread exists, so a refused click changes nothing.
    ''' </summary>
    Private Sub tsbtnRsendNew_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbtnRsendNew.Click

        If MsgBox("Do you want to retry failed message(s).?", MsgBoxStyle.YesNo + MsgBoxStyle.Information) = MsgBoxResult.No Then
            Exit Sub
        End If
        If Not sms.IsConnected() Then
            MsgBox("Device is not connected.!", MsgBoxStyle.Information, strAppTitle)
            Exit Sub
        End If
        If msgOperation = "S" Then
            MsgBox("Please wait! message sending in progress.", MsgBoxStyle.Information)
            Exit Sub
        End If


        ' The worker runs off the UI thread, so every control change it makes goes through the
        ' InvokeRequired helpers below. IsBackground lets the process exit without waiting for the
        ' worker.
        tRetry = New Threading.Thread(AddressOf lpRSendGrp)
        tRetry.IsBackground = True
        ' bAbort is reset before the thread starts, so an abort left over from an earlier run cannot
        ' end this one.
        bAbort = False
        tRetry.Start()
    End Sub
    'resend failed msg procedure
    Public Sub lpRSendGrp()
        Dim itm As New ListViewItem
        Dim mobno As String = ""
        ' lvwInd is the lvR row that receives the status of the current database row. It advances
        ' by one per row whatever the outcome, so the n-th row read is reported on the n-th lvR
        ' row counting from the start.
        lvwInd = Nothing
        Try
            lpCtrlED(True, "S")
            ' The resend button is disabled and abort enabled for the run. Every exit path below
            ' restores them with lpRSendED(True).
            lpRSendED(False)
            lpRAbortED(True)
            Call lpState(0, ProgressBarStyle.Marquee, 20)

            SetStatusText(("Preparing to send.."))
            GetSMSProperties()
            Call DBCon()
            ' Only rows with STATUS=FALSE and a null OPTION1 are picked. lpUPDgrpSMS sets
            ' STATUS=TRUE and OPTION1=NULL, so a sent row drops out of later retries, while failed
            ' rows stay selectable.
            Dim mCmd As New OleDbCommand("SELECT RNO,MOBILENO,MESSAGE FROM GROUPMSG WHERE STATUS=FALSE AND ISNULL(OPTION1) ORDER BY RNO", Cnn)
            Dim mDr As OleDbDataReader = mCmd.ExecuteReader()

            If mDr.HasRows Then
                Call lpState(0, ProgressBarStyle.Marquee, 20)
                While mDr.Read()
                    ' Abort is checked only before a row is sent, so a message already being sent
                    ' finishes first. GoTo then skips every remaining row.
                    If bAbort = True Then
                        GoTo canWhile
                    End If
                    mobno = mDr("mobileno")
                    SetStatusText(("Sending  " & mobno))
                    SetLvRetry(("Sending.."), lvwInd)

                    ' The one-second pause runs before each send, so a run of 10 rows takes at
                    ' least 10 seconds.
                    Sleep(1000)
                    ' The stored ^ and | turn back into quotes and strailString is appended to every
                    ' retried message. A Nothing result means no PDUs could be built, and the row is
                    ' shown as Failed.
                    Dim msgs() As OutgoingSmsPdu = CreateConcatMessage(Replace(Replace(mDr("MESSAGE"), "^", "'"), "|", """") & strailString, mDr("mobileno"), False, False)
                    If Not msgs Is Nothing Then
                        ' Only a positive count from SendMultiple counts as sent, and only then is
                        ' the database row updated. A zero leaves the row STATUS=FALSE for the
                        ' next retry.
                        If SendMultiple(msgs) > 0 Then
                            SetLvRetry(("Sent"), lvwInd)
                            lvwInd += 1
                            Call lpUPDgrpSMS(mDr("RNO"))
                        Else
                            SetLvRetry(("Failed"), lvwInd)
                            lvwInd += 1
                        End If
                    Else
                        SetLvRetry(("Failed"), lvwInd)
                        lvwInd += 1
                    End If

                    setlvTopitemlvr(lvwInd + 1)
                End While
canWhile:
                ' The label is reached both after an abort and after the last row is read, so
                ' lvwInd moves on once more in either case.
                lvwInd += 1
            End If
            ' The reader is closed before its connection, because the command shares Cnn with
            ' lpUPDgrpSMS.
            mDr.Close()
            mCmd.Connection.Close()

            ' bAbort is cleared here so that the next retry does not stop at once on a stale abort.
            If bAbort = True Then
                ' The abort path restores the progress bar, status text and buttons, and clears
                ' lvR, but it skips the reload done after a normal finish.
                lpState(0, ProgressBarStyle.Blocks, 0)
                SetStatusText(("")) 'clear status
                lpRSendED(True)
                lpCtrlED(True, "")
                SetlvWReset() 'reset listview
                MsgBox("Sending aborted.", MsgBoxStyle.Information)
                bAbort = False
                Exit Sub
            End If

            lpState(0, ProgressBarStyle.Blocks, 0)
            SetStatusText(("")) 'clear status
            lpRSendED(True)
            lpCtrlED(True, "")


            MsgBox("Completed.", MsgBoxStyle.Information, strAppTitle)
            ' After a normal finish lvR is emptied and then refilled by lpgrpmsgRetry.
            SetlvWReset() 'reset listview
            lpgrpmsgRetry(lvR, 1)
        Catch ex As Exception
            ' Any error in the loop or the query gives the same UI restore as the other paths
            ' before the message box, so the buttons never stay locked.
            lpState(0, ProgressBarStyle.Blocks, 0)
            SetStatusText(("")) 'clear status
            lpRSendED(True)
            lpCtrlED(True, "")
            MsgBox(ex.Message, MsgBoxStyle.Critical, strAppTitle)
            tRetry.Abort()
        End Try
    End Sub
    ''' <summary>
    ''' Sub-item 4 is the status column of lvR. iRow must be an existing row index.
    ''' </summary>
    Private Sub SetLvRetry(ByVal stext As String, ByVal iRow As Integer)
        ' When called from the worker, the method calls itself again on the UI thread through
        ' Invoke. Invoke waits until the cell is written. A row index past the end of lvR throws
        ' there, inside the worker's Try.
        If lvR.InvokeRequired Then
            lvR.Invoke(New Action(Of String, Integer)(AddressOf SetLvRetry), New Object() {stext, iRow})
        Else
            lvR.Items(iRow).SubItems(4).Text = stext

        End If
    End Sub
    ''' <summary>
    ''' Same work as SetLvRetry: writes sub-item 4 of row iRow on the UI thread.
    ''' </summary>
    Private Sub SetLvRetryState(ByVal stext As String, ByVal iRow As Integer)
        If lvR.InvokeRequired Then
            lvR.Invoke(New Action(Of String, Integer)(AddressOf SetLvRetryState), New Object() {stext, iRow})
        Else
            lvR.Items(iRow).SubItems(4).Text = stext
        End If
    End Sub
    ''' <summary>
    ''' The two buttons always end in opposite states: True enables resend and disables abort, False
    ''' does the reverse.
    ''' </summary>
    Private Sub lpRSendED(ByVal bln As Boolean)
        If tsRetryFailed.InvokeRequired Then
            tsRetryFailed.Invoke(New Action(Of Boolean)(AddressOf lpRSendED), New Object() {bln})
        Else
            If bln Then
                tsbtnRsendNew.Enabled = True
                tsbtnRabort.Enabled = False

            Else
                tsbtnRsendNew.Enabled = False
                tsbtnRabort.Enabled = True
            End If
        End If

    End Sub
    ''' <summary>
    ''' Only the abort button changes; the resend button keeps its state.
    ''' </summary>
    Private Sub lpRAbortED(ByVal bln As Boolean)
        If tsRetryFailed.InvokeRequired Then
            tsRetryFailed.Invoke(New Action(Of Boolean)(AddressOf lpRAbortED), New Object() {bln})
        Else
            tsbtnRabort.Enabled = bln
        End If
    End Sub
    Private Sub lpDynamicMsgED(ByVal bln As Boolean)
        If tsDynamicSMS.InvokeRequired Then
            tsDynamicSMS.Invoke(New Action(Of Boolean)(AddressOf lpDynamicMsgED), New Object() {bln})
        Else
            tsddbDyMsgTemp.Enabled = bln
        End If

    End Sub
    Private Sub tsddbtnMsgTemplate_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsddbtnMsgTemplate.Click
        strTempid = "compose"
    End Sub

    Private Sub tsbtnRabort_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbtnRabort.Click
        Try
            ' The default button is Button2 (No), so pressing Enter does not abort. Only the flag
            ' is set here; the worker stops before its next row.
            If MessageBox.Show("Do you want to abort sending message(s).?", "Abort", MessageBoxButtons.YesNo, MessageBoxIcon.Stop, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
                bAbort = True
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, strAppTitle)
        End Try
    End Sub
    ''' <summary>
    ''' The update runs on the shared Cnn while lpRSendGrp still has its reader open, once for each
    ''' row that was sent.
    ''' </summary>
    Private Sub lpUPDgrpSMS(ByVal lidno As Integer)
        Dim Cmd As OleDbCommand          'Command object
        Dim dte As DateTime = DateTime.Now
        Try


            ' OleDb parameters bind by position, not by name, so they must be added in the order
            ' DT, TM, RNO to match the three ? marks. A failed update is reported; the row stays
            ' STATUS=FALSE and is picked up again on the next retry.
            Dim sQuery As String = "UPDATE GROUPMSG SET DT=?,TM=?, STATUS=TRUE,OPTION1=NULL WHERE RNO=?"
            Cmd = New OleDbCommand(sQuery, Cnn)
            ' DT and TM are stored as text in the current culture's short-date ("d") and long-time
            ' ("T") formats, not as DateTime values.
            Cmd.Parameters.AddWithValue("@DT", dte.ToString("d"))
            Cmd.Parameters.AddWithValue("@TM", dte.ToString("T"))
            ' lidno matches the RNO read by the worker, so exactly the row just sent is updated.
            Cmd.Parameters.AddWithValue("@RNO", lidno)

            Cmd.ExecuteNonQuery()
            Cmd.Dispose()


        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, strAppTitle)
        End Try

    End Sub

    Private Sub lvR_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lvR.SelectedIndexChanged

    End Sub

    Private Sub tsShortSMSChar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsShortSMSChar.Click

    End Sub

    Private Sub TblLayoutShortSMS_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles TblLayoutShortSMS.Paint

    End Sub

    Private Sub tsbtnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnBrowse.Click
        Dim openfile As New OpenFileDialog

        openfile.Filter = "Excel Files (*.xls;*.xlsx)|*.xls;*.xlsx"
        openfile.FilterIndex = 3
        openfile.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)

        If openfile.ShowDialog() = Windows.Forms.DialogResult.OK Then

            ' The old rows are cleared before the import; ImportExcel itself rebuilds the columns.
            lvXls.Items.Clear()

            SetStatusText("Loading file...")
            ImportExcel(openfile.FileName)
            SetStatusText(" ")
        End If
        SetStatusText("") 'Empty

    End Sub

    ''' <summary>
    ''' Reads the first row of a 1-based two-dimensional array, such as a one-row Excel range value.
    ''' For a 1x3 array the indexes (1,1) to (1,3) fill theArray(0) to theArray(2), and Nothing
    ''' cells become "".
    ''' </summary>
    Private Function ConvertToStringArray(ByVal values As System.Array) As String()
        ' Create a new string array.
        Dim theArray As String() = New String(values.Length - 1) {}
        For i As Integer = 1 To values.Length
            If values.GetValue(1, i) Is Nothing Then
                theArray(i - 1) = ""
            Else
                theArray(i - 1) = values.GetValue(1, i).ToString()
            End If

        Next
        ' Return the new string array.
        Return theArray
    End Function

    Private Sub timerSignal_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles timerSignal.Tick
        ' Each tick starts a new thread, so the GetSignalQuality call on the modem does not block
        ' the UI.
        tSignal = New Thread(AddressOf lpFetchSignal)
        tSignal.IsBackground = True
        tSignal.Start()
    End Sub
    Private Sub lpFetchSignal()
        Try

            ' When the device is not connected, sinfo keeps its last value and the icon is set
            ' from that.
            If sms.IsConnected() = True Then
                sinfo = sms.GetSignalQuality()
            End If

            ' Strength bands are 1-10 low, 11-40 medium, 41-80 high and 81-100 full. Values
            ' outside these bands leave the icon as it was. The icon is set on the UI thread.
            Me.Invoke(New Action(Sub()
            ' Both the 41-60 and 61-80 branches show the same High_signal image.
            If sinfo.SignalStrength >= 1 And sinfo.SignalStrength <= 10 Then
                tslblSignal.Image = My.Resources.Low_signal
            ElseIf sinfo.SignalStrength >= 11 And sinfo.SignalStrength <= 40 Then
                tslblSignal.Image = My.Resources.Medium_signal
            ElseIf sinfo.SignalStrength >= 41 And sinfo.SignalStrength <= 60 Then
                tslblSignal.Image = My.Resources.High_signal
            ElseIf sinfo.SignalStrength >= 61 And sinfo.SignalStrength <= 80 Then
                tslblSignal.Image = My.Resources.High_signal
            ElseIf sinfo.SignalStrength >= 81 And sinfo.SignalStrength <= 100 Then
                tslblSignal.Image = My.Resources.Full_signal
            End If
            End Sub))
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' On Error Resume Next skips any failing statement. For an empty cell, Value is Nothing, so
    ''' .ToString() fails, sData stays "", and an empty sub-item is still added. This keeps every
    ''' row's sub-items aligned with the columns.
    ''' </summary>
    Private Sub ImportExcel(ByVal filename As String)
        On Error Resume Next
        Dim columnnumbers, rowNumbers As Integer
        Dim sData As String


        Dim oBook As Microsoft.Office.Interop.Excel.Workbook
        Dim oSheet As Microsoft.Office.Interop.Excel.Worksheet

        'Start Excel and get Application object
        Dim oXL As New Microsoft.Office.Interop.Excel.ApplicationClass()
        oXL.Visible = False

        Cursor = Cursors.WaitCursor

        oBook = oXL.Workbooks.Open(filename)

        oSheet = oBook.Worksheets(1)
        ' A used range of just $A$1 counts as empty, including a sheet whose only data is in A1.
        ' The form is reset and Excel is closed before leaving.
        If oSheet.UsedRange.Address(, , Microsoft.Office.Interop.Excel.XlReferenceStyle.xlA1) = "$A$1" Then
            Me.Cursor = Cursors.Default
            oSheet = Nothing
            oBook = Nothing
            oXL.Quit()
            tsbtnSendDynamic.Enabled = False
            tsbtnAbortDynamic.Enabled = False
            lvXls.Columns.Clear()
            txtSRow.Clear()
            txtERow.Clear()
            cmbColumns.Items.Clear()
            txtDynamicMsg.Clear()
            MsgBox("Excel sheet has no data.!", MsgBoxStyle.Information, strAppTitle)
            Exit Sub
        End If

        columnnumbers = oSheet.UsedRange.Columns.Count
        rowNumbers = oSheet.UsedRange.Rows.Count

        statusPbar.Style = ProgressBarStyle.Blocks
        ' The progress bar runs from 1 to rowNumbers, one step per sheet row.
        statusPbar.Maximum = rowNumbers

        ' Column 0 is Sr.no, and column k holds sheet column k. A placeholder »k» and the mobile
        ' column chosen in cmbColumns both use this numbering.
        lpAddlvwClm(columnnumbers)
        For row = 1 To rowNumbers
            statusPbar.Value = row
            ' The item text is the 1-based sheet row number, shown under Sr.no.
            Dim lvm As ListViewItem = lvXls.Items.Add(row) 'Adding row data to listview

            For column = 0 To columnnumbers - 1
                sData = ""
                sData = oSheet.Cells(row, column + 1).Value.ToString()
                If IsDBNull(sData) Then
                    lvm.SubItems.Add(" ") ' Add empty string 
                Else
                    lvm.SubItems.Add(sData)
                End If
            Next
            ' Every imported row starts checked.
            lvm.Checked = True
        Next
        lpState(0, ProgressBarStyle.Blocks, 0)
        'Close Excel and release the application

        oXL.Quit()
        oXL = Nothing
        lvXls.Refresh()

        tsbtnSendDynamic.Enabled = True
        tsbtndySendOutbox.Enabled = True
        Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' Counts filled cells down column A from row 1 and stops at the first empty one. With A1 to A3
    ''' filled and A4 empty, the loop ends with num = 4 and returns 3.
    ''' </summary>
    Private Function GetNumberOfRows(ByVal ws As Microsoft.Office.Interop.Excel.Worksheet) As Integer
        Dim num As Integer
        num = 1
        While ws.Cells(num, 1).Value IsNot Nothing
            num += 1
        End While

        num -= 1
        Return num
    End Function

    ''' <summary>
    ''' The same count as GetNumberOfRows, but across row 1. B1 empty after A1 gives 1.
    ''' </summary>
    Private Function GetNumberOfColumns(ByVal ws As Microsoft.Office.Interop.Excel.Worksheet) As Integer
        Dim num As Integer
        num = 1
        While ws.Cells(1, num).Value IsNot Nothing
            num += 1
        End While
        num -= 1
        Return num
    End Function

    Private Sub chkPreview_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkPreview.CheckedChanged
        On Error GoTo ErrHandler
        Dim intpos As Integer
        Dim intpos2 As Integer
        Dim strx As String
        Dim strcolno As String
        If chkPreview.Checked = True Then
            Dim str1 As String
            str1 = txtDynamicMsg.Text

            ' Each »n» pair is replaced with lfGetColData(n, start row - 1). For "Hi »2»" with
            ' txtSRow "1", strx is "»2»", and the pair becomes lvXls.Items(0).SubItems(2).Text.
            ' With no » left, the loop ends. An unpaired » leaves the preview as it was.
            intpos = InStr(1, str1, "»")
            Do While Not intpos = 0
                intpos = InStr(1, str1, "»")
                intpos2 = InStr(intpos + 1, str1, "»")
                strx = Mid$(str1, intpos, intpos2 - intpos + 1)
                strcolno = Replace(strx, "»", "")
                ' Val of an empty txtSRow is 0, so the row is -1. lfGetColData then returns "" and
                ' every placeholder comes out empty.
                str1 = Replace(str1, "»" & strcolno & "»", lfGetColData(Val(strcolno), Val(txtSRow.Text) - 1))
                intpos = InStr(1, str1, "»")
                If intpos2 = 0 Then
                    Me.Cursor = Cursors.Default
                    Exit Sub
                End If
            Loop

            txtDynamicMsgPrev.Text = str1
        Else
            txtDynamicMsgPrev.Text = ""
        End If
        Exit Sub
ErrHandler:
        Exit Sub
    End Sub

    ''' <summary>
    ''' A click on column 0 flips all check boxes, with bClm holding the current state. Any other
    ''' column inserts »n» at the caret, where n is the clicked column index.
    ''' </summary>
    Private Sub lvXls_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles lvXls.ColumnClick
        Dim i As Integer
        Dim col As Integer
        Dim row As Integer
        Dim item As New ListViewItem("lvXls")
        If e.Column = 0 Then
            If bClm = False Then
                For j = 0 To lvXls.Items.Count - 1
                    lvXls.Items(j).Checked = True
                Next
                bClm = True
                Exit Sub
            End If
            If bClm = True Then

                For j = 0 To lvXls.Items.Count - 1
                    lvXls.Items(j).Checked = False
                Next
                bClm = False
                Exit Sub
            End If
        End If
        'Initialize variables for cursor position
        'that will be used to find appropriate
        'row and column of current cursor position
        txtDynamicMsg.Focus()
        Dim pos As Integer
        Dim line As Integer
        Dim carpos As Integer
        ' Find out the position of the cursor in the
        ' text box from the starting
        pos = txtDynamicMsg.SelectionStart
        ' Found the line number of the the cursor position
        line = txtDynamicMsg.GetLineFromCharIndex(pos)
        ' Determine the column of the cursor position
        carpos = pos - txtDynamicMsg.GetFirstCharIndexFromLine(line)
        txtDynamicMsg.Text = txtDynamicMsg.Text.Insert(pos, "»" & e.Column.ToString & "»")
        ' pos + 3 puts the caret just after a single-digit token such as »4»; a token like »12» is
        ' four characters long.
        txtDynamicMsg.SelectionStart = pos + 3

    End Sub
    ''' <summary>
    ''' The shared item fields are cleared first. An out-of-range row or column makes the failing
    ''' line be skipped under On Error Resume Next, so the result is "".
    ''' </summary>
    Private Function lfGetColData(ByVal lCol As Integer, ByVal lRow As Integer)
        sItmname = ""
        sSubitem = ""
        sSubitem2 = ""
        sSubitem3 = ""
        sSubitem4 = ""
        sSubitem5 = ""
        sSubitem6 = ""
        iItmIND = Nothing
        On Error Resume Next 'Skip line if desired item is not available
        sItmname = lvXls.Items(lRow).Text

        sSubitem = lvXls.Items(lRow).SubItems(lCol).Text

        Return sSubitem

    End Function

    Private Sub txtDynamicMsg_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDynamicMsg.Enter

        'To Handle focus after error occurred
        If txtDynamicMsg.Text = "Type your message here!" Then
            txtDynamicMsg.Font = New Font("Tahoma", 9, FontStyle.Regular)
            txtDynamicMsg.Text = ""
            txtDynamicMsg.ForeColor = Color.Black
        End If


    End Sub

    Private Sub txtDynamicMsg_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDynamicMsg.GotFocus
        'To Handle focus after error occurred
        If txtDynamicMsg.Text = "Type your message here!" Then
            txtDynamicMsg.Font = New Font("Tahoma", 9, FontStyle.Regular)
            txtDynamicMsg.Text = ""
            txtDynamicMsg.ForeColor = Color.Black
        End If

    End Sub

    ''' <summary>
    ''' Same placeholder expansion as chkPreview_CheckedChanged, so the preview follows each edit
    ''' while the box is checked. The prompt text itself is never expanded.
    ''' </summary>
    Private Sub txtDynamicMsg_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDynamicMsg.TextChanged
        On Error GoTo ErrHandler
        Dim intpos As Integer
        Dim intpos2 As Integer
        Dim strx As String
        Dim strcolno As String
        If txtDynamicMsg.Text = "Type your message here!" Then
            Exit Sub
        End If
        If chkPreview.Checked = True Then
            Dim str1 As String
            str1 = txtDynamicMsg.Text

            intpos = InStr(1, str1, "»")
            Do While Not intpos = 0
                intpos = InStr(1, str1, "»")
                intpos2 = InStr(intpos + 1, str1, "»")
                strx = Mid$(str1, intpos, intpos2 - intpos + 1)
                strcolno = Replace(strx, "»", "")
                str1 = Replace(str1, "»" & strcolno & "»", lfGetColData(Val(strcolno), Val(txtSRow.Text) - 1))
                intpos = InStr(1, str1, "»")
                If intpos2 = 0 Then
                    Me.Cursor = Cursors.Default
                    Exit Sub
                End If
            Loop

            txtDynamicMsgPrev.Text = str1
        Else
            txtDynamicMsgPrev.Text = ""
        End If
        Exit Sub
ErrHandler:
        Exit Sub
    End Sub

    ''' <summary>
    ''' cmbColumns receives the numbers 1 to noOfcolumns. tsbtnSendDynamic parses the chosen number
    ''' into imobCol as the mobile-number column.
    ''' </summary>
    Private Sub lpAddlvwClm(ByVal noOfcolumns As Long)
        Dim n As Long
        lvXls.Columns.Clear()
        cmbColumns.Items.Clear()
        lvXls.Columns.Add("Sr.no", 60, HorizontalAlignment.Left)
        For n = 1 To noOfcolumns
            lvXls.Columns.Add("Column" & n, 100, HorizontalAlignment.Left)
            cmbColumns.Items.Add(n)
        Next

    End Sub

    Private Sub txtDynamicMsgPrev_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtDynamicMsgPrev.KeyDown
        ' Suppressing every key keeps the preview read-only while it stays selectable.
        e.SuppressKeyPress = True
    End Sub

    Private Sub txtDynamicMsgPrev_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDynamicMsgPrev.TextChanged

    End Sub

    ''' <summary>
    ''' Only digits and backspace (ControlChars.Back) get through. Char.IsNumber also lets through other
    ''' Unicode numeric characters.
    ''' </summary>
    Private Sub txtSRow_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSRow.KeyPress
        If Char.IsNumber(e.KeyChar) Then
            e.Handled = False
        ElseIf e.KeyChar = ControlChars.Back Then
            e.Handled = False
        Else
            e.Handled = True
        End If
    End Sub

    Private Sub txtERow_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtERow.KeyPress
        ' Same filter as txtSRow: digits and backspace only.
        If Char.IsNumber(e.KeyChar) Then
            e.Handled = False
        ElseIf e.KeyChar = ControlChars.Back Then
            e.Handled = False
        Else
            e.Handled = True
        End If
    End Sub

    Private Sub tsbtnSendDynamic_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbtnSendDynamic.Click

        Try
            Cursor = Cursors.WaitCursor
            If msgOperation = "S" Then
                Me.Cursor = Cursors.Default
                MsgBox("Please wait! message sending in progress.", MsgBoxStyle.Information)
                Exit Sub
            End If
            ' Validation runs in order: no send in progress, a mobile column chosen, non-empty
            ' text that is not the prompt, lfDMSGvalidate, and a connected device. The first
            ' failure resets the cursor and returns.
            If cmbColumns.SelectedIndex = -1 Then
                Cursor = Cursors.Default
                MsgBox("Please select mobile.no column.!", MsgBoxStyle.Information, strAppTitle)
                cmbColumns.Focus()
                cmbColumns.DroppedDown = True
                Exit Sub
            End If
            If Len(Trim(txtDynamicMsg.Text)) = 0 Or txtDynamicMsg.Text = "Type your message here!" Then
                Me.Cursor = Cursors.Default
                MsgBox("Please type your message.!", MsgBoxStyle.Information, strAppTitle)
                txtDynamicMsg.Focus()
                Exit Sub
            End If
            If Not lfDMSGvalidate(txtDynamicMsg.Text) Then
                Me.Cursor = Cursors.Default
                MsgBox("T h e r e   i s   a n   e r r o r   i n   m e s s a g e . " & vbCr & "R e - t y p e   t h e   m e s s a g e   a n d   t r y   a g a i n . !", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            If Not sms.IsConnected() Then
                Me.Cursor = Cursors.Default
                MsgBox("Device is not connected.!", MsgBoxStyle.Information, strAppTitle)
                Exit Sub
            End If
            smsTxt = txtDynamicMsg.Text
            ' The SelectedIndex check above means a listed number is chosen, so TryParse succeeds.
            ' smsTxt and imobCol are the fields lpDynamicStart works from.
            Int32.TryParse(cmbColumns.Text, imobCol)
            lpDynamicStart() 'Call Send Dynamic message
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub SetlvWReset() 'Clear the list view
        ' Uses MethodInvoker because it takes no arguments; like the other helpers, it clears lvR
        ' on the UI thread when called from the worker.
        If lvR.InvokeRequired Then
            lvR.Invoke(New MethodInvoker(AddressOf SetlvWReset))
        Else
            lvR.Items.Clear()
        End If

    End Sub
End Class
