' Queues outgoing text messages as rows in the GROUPMSG table, which are marked as pending by
' STATUS FALSE and OPTION1 'Outbox'. Rows come from typed numbers, from the numbers listed for a
' contact group, or from checked spreadsheet rows whose » placeholders are filled per row. Before
' storing, apostrophes become ^ and double quotes become |, and both readers reverse this.
' lpOutboxmsg fills the Outbox listview and lpSendOutbox sends on threadOutbox, and both read
' pending rows in RNO order, so lvwInd points each sent row at its listview item. msgOperation "S"
' marks a running send, and bAbort and threadOutbox are shared with the abort button.
Imports System.Drawing
Imports System.Windows.Forms
Imports GsmComm.GsmCommunication
Imports GsmComm.PduConverter
Imports GsmComm.Interfaces
Imports System.Threading
Imports System.Drawing.Printing
Imports System.Data.OleDb
Imports Microsoft.Office
Imports Microsoft.Office.Interop.Excel
Imports System.Runtime.InteropServices.Marshal

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Queues the typed message either once per number listed in lvwStatus (group mode) or once per
    ''' comma-separated number in txtSMSRecipients. Date and time are put into the SQL as text,
    ''' while number and message go through ? parameters. OleDb binds these by position, so the
    ''' AddWithValue order must follow the column order and the @ names are ignored.
    ''' </summary>
    Private Sub tsbtnsendOutbox_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnsendOutbox.Click
        Dim dtCnt As Integer, lngCommas As Long, lngPnt, lngPntLast As Integer
        Dim strSQL As String
        Dim sp, ep As Integer
        Dim strNoList, strNo As String
        Dim lngComma As Long
        Dim strItem As String
        Dim intIlvw As Integer
        ' msgOperation is "S" while threadOutbox is sending, so nothing new is queued during a
        ' send.
        If msgOperation = "S" Then
            MsgBox("Please wait, message sending in progress.", MsgBoxStyle.Information)
            Exit Sub
        End If

        ' This only requires one of the two fields to be filled. The branch taken below depends on
        ' optGroups.Checked, not on which field was filled.
        If txtSMSRecipients.Text = "" And cmbCntGroup.Text = "" Then
            MsgBox("Enter recipient's phone number" & vbCr & Space(24) & "(Or) " & vbCr & "Select the group you wish to send.", MsgBoxStyle.Information, strAppTitle)
            txtSMSRecipients.Focus()
            Exit Sub
        End If
        '
        If Len(Trim(txtSMSText.Text)) = 0 Or txtSMSText.Text = "Type your message here!" Then
            MsgBox("Message is empty. Type your message!", MsgBoxStyle.Information, strAppTitle)
            txtSMSText.Focus()
            Exit Sub
        End If

        smsTxt = txtSMSText.Text : txtSMSText.Focus()
        Dim Cmd As New OleDbCommand
        Dim lv As New ListViewItem("LstOutbox")
        Dim dtDate As Date = Date.Now
        Dim vt, vtt As String
        vt = "d" : vtt = "T"
        ' lpOutboxmsg and lpSendOutbox map ^ and | back. A ^ or | that the user typed is therefore
        ' read back as ' or ".
        smsTxt = Replace(smsTxt, "'", "^")
        smsTxt = Replace(smsTxt, """", "|")

        If optGroups.Checked = True Then
            DBCon()
            ' Subitem 1 of each lvwStatus item is the number. If the list is empty, no row is
            ' inserted but "Sent to Outbox." is still shown.
            For intIlvw = 0 To lvwStatus.Items.Count - 1
                strItem = lvwStatus.Items.Item(intIlvw).SubItems(1).Text
                strSQL = "INSERT INTO GROUPMSG " & _
                            "(DT,TM,CUSTOMERCATE,MOBILENO,MESSAGE,STATUS,OPTION1) " & _
                            "VALUES ('" & dtDate.ToString(vt) & "','" & dtDate.ToString(vtt) & "'," & _
                            "?,?,?,FALSE,'Outbox'" & ")"
                Cmd = New OleDbCommand(strSQL, Cnn)
                ' When no group is selected, CStr(Nothing) & "" stores an empty string.
                Cmd.Parameters.AddWithValue("@CUSTOMERCATE", CStr(cmbCntGroup.SelectedItem) & "")
                Cmd.Parameters.AddWithValue("@MOBILENO", strItem)
                Cmd.Parameters.AddWithValue("@MESSAGE", smsTxt)
                Cmd.ExecuteNonQuery()
            Next
            lvwStatus.Items.Clear()
            cmbCntGroup.SelectedIndex = -1
            MsgBox("Sent to Outbox.", MsgBoxStyle.Information)
            'NEW GROUP SENDING ENDS HERE
        Else
            'Single .No sending starts here
            Do
                ' Counts the commas so the For loop below runs once per number. For example,
                ' "111,222,333" gives lngCommas = 2 and three passes.
                sp = ep + 1
                ep = InStr(sp, txtSMSRecipients.Text, ",")
                If ep = 0 Then Exit Do
                lngCommas = lngCommas + 1
            Loop
            ' lngPnt stays 1 because strNoList is cut down to the text after the comma on each
            ' pass, so the next number always starts at position 1.
            lngPnt = 1
            strNoList = txtSMSRecipients.Text
            DBCon()
            For lngPntLast = 1 To lngCommas + 1
                ' An empty remainder comes from a trailing comma. For example, "111,222," leaves
                ' "" on the third pass, and the jump goes straight to cleanup.
                If strNoList = "" Then ' checks for string in the Nos.collection
                    GoTo GotoLast1
                End If
                lngComma = InStr(strNoList, ",")
                dtCnt = dtCnt + 1
                ' With no comma left, the whole remainder is the last number. After inserting it,
                ' GoTo leaves the loop.
                If lngComma = 0 Then ' inserting the last No. when no comma is left
                    '
                    strSQL = "INSERT INTO GROUPMSG " & _
                             "(DT,TM,CUSTOMERCATE,MOBILENO,MESSAGE,STATUS,OPTION1) " & _
                             "VALUES ('" & dtDate.ToString(vt) & "','" & dtDate.ToString(vtt) & "',' '," & _
                             "?,?,FALSE,'Outbox')"
                    Cmd = New OleDbCommand(strSQL, Cnn)
                    Cmd.Parameters.AddWithValue("@MOBILENO", strNoList)
                    Cmd.Parameters.AddWithValue("@MESSAGE", smsTxt)
                    Cmd.ExecuteNonQuery()
                    GoTo GotoLast1
                End If

                ' Takes the text before the first comma. For "111, 222", lngComma = 4, so "111" is
                ' stored and the remainder becomes " 222". A space after a comma stays part of the
                ' next number.
                strNo = Mid(strNoList, lngPnt, lngComma - 1)
                strSQL = "INSERT INTO GROUPMSG " & _
                         "(DT,TM,CUSTOMERCATE,MOBILENO,MESSAGE,STATUS,OPTION1) " & _
                         "VALUES ('" & dtDate.ToString(vt) & "','" & dtDate.ToString(vtt) & "',' ',?,?,FALSE,'Outbox')"
                Cmd = New OleDbCommand(strSQL, Cnn)
                Cmd.Parameters.AddWithValue("@MOBILENO", strNo)
                Cmd.Parameters.AddWithValue("@MESSAGE", smsTxt)
                Cmd.ExecuteNonQuery()
                strNo = Mid(strNoList, lngComma + 1)
                strNoList = strNo : sp = lngComma + 1
            Next
            'next Outbox RECORD INSERT
GotoLast1:
            ' Only the single-number path clears txtSMSRecipients. The group path instead resets
            ' cmbCntGroup.
            lvwStatus.Items.Clear()
            txtSMSRecipients.Clear()
            MsgBox("Sent to Outbox.", MsgBoxStyle.Information)
        End If
        Cmd.Dispose()
        ' Refreshes the Outbox count on the tree node.
        SetTrvNode(lfOutBoxCnt())
    End Sub

    ''' <summary>
    ''' Reloads Ctrl with pending Outbox rows in RNO order. Each row shows the number, the unescaped
    ''' message, the date and time, the group, "Waiting" and the RNO. tsBtnForward is enabled only
    ''' when rows exist. Exceptions are swallowed with no message, so the list may be left partly
    ''' filled.
    ''' </summary>
    Sub lpOutboxmsg(ByVal Ctrl As System.Windows.Forms.ListView)
        Dim strSQL As String = ""
        Dim intCount As Integer
        Dim strM As String
        Dim lvwIt As New ListViewItem()
        Dim lvw As New ListViewItem()
        Dim Cmd As New OleDbCommand
        Dim reader As OleDbDataReader
        'setting default text-on controls
        tsCharacters.Text = "Characters :"
        tsOptions.Text = "Options :"
        tsTo.Text = "To :"
        txtOutbox.Clear()
        Ctrl.Items.Clear() ' listview control initializations
        strSQL = "SELECT DT,TM,CUSTOMERCATE,MOBILENO,MESSAGE,STATUS,RNO" & _
                 " FROM GROUPMSG WHERE STATUS=FALSE AND OPTION1='Outbox' ORDER BY RNO"

        Try
            DBCon()
            Cmd = New OleDbCommand(strSQL, Cnn)
            reader = Cmd.ExecuteReader
            If reader.HasRows = True Then
                Do While reader.Read
                    intCount = intCount + 1
                    lvwIt = Ctrl.Items.Add(reader("MOBILENO")) ' add MObile No to listview
                    strM = Replace(reader("MESSAGE"), "^", "'")
                    strM = Replace(strM, "|", """")
                    lvwIt.SubItems.Add(strM) ' add msg to list view control listview
                    ' DT is reformatted as dd/MM/yyyy, and TM is appended in the form it was
                    ' stored in.
                    lvwIt.SubItems.Add(Format(reader("DT"), "dd/MM/yyyy") & " " & reader("TM"))
                    ' Group sends store the group name, single sends store ' ' and spreadsheet
                    ' sends store 'Dynamic SMS'. A null value shows as blank.
                    If IsDBNull(reader("CUSTOMERCATE")) Then
                        lvwIt.SubItems.Add("")
                    Else
                        lvwIt.SubItems.Add(reader("CUSTOMERCATE"))
                    End If
                    lvwIt.SubItems.Add("Waiting")
                    ' RNO is subitem index 5, the same index that tsBtnDelete_Click passes to
                    ' lpDELretry.
                    lvwIt.SubItems.Add(reader("RNO"))
                Loop
                tsBtnForward.Enabled = True
            Else
                tsBtnForward.Enabled = False
            End If
            reader.Close() : Cmd.Dispose()

        Catch ex As System.Exception
        End Try

    End Sub

    ''' <summary>
    ''' Runs on threadOutbox. For each pending row in RNO order it unescapes the message, appends
    ''' strailString, waits one second, builds PDUs with CreateConcatMessage and sends them with
    ''' SendMultiple. A result above 0 counts as sent. Progress goes to the listview item at lvwInd,
    ''' so that item order must match the order lpOutboxmsg loaded.
    ''' </summary>
    Public Sub lpSendOutbox()
        Dim Cmd As OleDbCommand
        Dim lvw As New ListViewItem()
        Dim pdu() As OutgoingSmsPdu
        Dim reader As OleDbDataReader
        Dim strNo As String = ""
        Dim strMsg As String = ""
        ' Resets lvwInd so the first pending row updates listview item 0.
        lvwInd = 0
        Try
            lpSendOutED(False) ' enb/disb buttons
            lpState(0, ProgressBarStyle.Marquee, 20)
            SetStatusText("Preparing to send..")
            DBCon()
            Cmd = New OleDbCommand("select MOBILENO,MESSAGE,RNO FROM GROUPMSG WHERE OPTION1='Outbox' AND STATUS=FALSE ORDER BY RNO", Cnn)
            reader = Cmd.ExecuteReader
            If reader.HasRows Then
                lpState(0, ProgressBarStyle.Marquee, 20)
                Do While reader.Read
                    ' bAbort is checked only between messages. A message already handed to
                    ' SendMultiple is not interrupted.
                    If bAbort Then Exit Do
                    strNo = reader("mobileno")
                    strMsg = reader("message")
                    strMsg = Replace(strMsg, "^", "'")
                    strMsg = Replace(strMsg, "|", """")
                    ' strailString is appended after unescaping, so it counts toward the text that
                    ' CreateConcatMessage splits.
                    strMsg &= strailString
                    SetStatusText("Sending  " & strNo)
                    SetLvOutbox("Sending..", lvwInd)
                    Threading.Thread.Sleep(1000)
                    pdu = CreateConcatMessage(strMsg, strNo, False, False)
                    If Not pdu Is Nothing Then
                        ' Only rows that sent are passed by RNO to lpUPDgrpSMS. Failed rows are
                        ' not touched here, so they remain STATUS FALSE and are picked up by the
                        ' next send.
                        If SendMultiple(pdu) > 0 Then
                            SetLvOutbox("Sent", lvwInd)
                            lvwInd = lvwInd + 1
                            lpUPDgrpSMS(CInt(reader("rno")))
                        Else
                            SetLvOutbox("Failed", lvwInd)
                            lvwInd = lvwInd + 1
                        End If
                    Else
                        ' No parts could be built for this number; the next row has the next index.
                        lvwInd = lvwInd + 1
                    End If
                    ' Scrolls to the item just handled, which is the one before the already
                    ' advanced lvwInd.
                    setlvTopitemOutbox(lvwInd - 1)
                Loop
                lvwInd = lvwInd + 1
            End If
            ' This path does the same cleanup as normal completion. It also clears bAbort so the
            ' next send does not stop at once.
            If bAbort Then
                msgOperation = ""
                lpState(0, ProgressBarStyle.Blocks, 0)
                SetStatusText("")
                lpSendOutED(True)
                reader.Close()
                Cmd.Dispose()
                Cnn.Close()
                SetTrvNode(lfOutBoxCnt())
                bAbort = False
                MsgBox("Sending aborted.", MsgBoxStyle.Information, strAppTitle)
                Exit Sub
            End If
            msgOperation = ""
            lpState(0, ProgressBarStyle.Blocks, 0)
            SetStatusText("")
            lpSendOutED(True)
            reader.Close()
            Cmd.Dispose()
            Cnn.Close()
            SetTrvNode(lfOutBoxCnt())
            MsgBox("Completed.", MsgBoxStyle.Information, strAppTitle)
        Catch ex As Exception
            msgOperation = ""
            lpState(0, ProgressBarStyle.Blocks, 0)
            SetStatusText("")
            lpSendOutED(True)
            threadOutbox.Abort()
        End Try
    End Sub

    ''' <summary>
    ''' Needs a connected sms device. msgOperation is set to "S" before the thread starts, so the
    ''' queue, send and Outbox menu handlers treat a send as running. IsBackground means the thread
    ''' does not keep the process alive when the form closes.
    ''' </summary>
    Private Sub tsBtnForward_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsBtnForward.Click
        If msgOperation = "S" Then
            MsgBox("Please wait, message sending in progress.", MsgBoxStyle.Information)
            Exit Sub
        End If
        If sms.IsConnected = False Then
            MsgBox("Device is not connected.!", MsgBoxStyle.Information, strAppTitle)
            Exit Sub
        End If
        msgOperation = "S"
        threadOutbox = New Threading.Thread(AddressOf lpSendOutbox)
        threadOutbox.IsBackground = True
        bAbort = False
        threadOutbox.Start()

    End Sub


    ''' <summary>
    ''' Stops the send at once through Thread.Abort rather than bAbort, so it can interrupt a
    ''' message in progress. The confirmation defaults to No. The list is then reloaded from the
    ''' table, lvwInd returns to 0 and msgOperation is cleared so a new send can start.
    ''' </summary>
    Private Sub tsbtnOutAbort_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnOutAbort.Click
        If MessageBox.Show("Do you want to abort sending message(s).?", "Abort", MessageBoxButtons.YesNo, MessageBoxIcon.Stop, MessageBoxDefaultButton.Button2) <> Windows.Forms.DialogResult.Yes Then Exit Sub
        lpSendOutED(True) ' enb/disb buttons
        lpState(0, ProgressBarStyle.Continuous, 0) ' to show red image
        SetStatusText("Sending aborted.") ' update listview
        threadOutbox.Abort()
        MsgBox("Sending aborted.", MsgBoxStyle.Critical)
        lpOutboxmsg(LstOutbox) ' update listView with latest remaining msgs
        lvwInd = 0 ' reset the global listview Index
        msgOperation = ""
    End Sub
    '******************************
    Private Sub OutboxToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OutboxToolStripMenuItem.Click
        ' Shows only the Outbox panel. The list is reloaded only when no send is running, because
        ' a reload during a send would lose the item order that lvwInd depends on.
        Cursor = Cursors.WaitCursor
        pnlContacts.Visible = False
        pnlMessages.Visible = False
        pnlShortSMS.Visible = False
        pnlDevices.Visible = False
        pnlReports.Visible = False
        pnlRetryFailed.Visible = False
        pnlDynamicSMS.Visible = False
        pnlOutbox.Visible = True
        pnlOutbox.Dock = DockStyle.Fill
        If msgOperation <> "S" Then
            tsBtnDelete.Enabled = False
            tsbtnOutAbort.Enabled = False
            lpOutboxmsg(LstOutbox)
        End If
        Cursor = Cursors.Arrow
    End Sub

    ''' <summary>
    ''' Asks for confirmation, then passes LstOutbox and RNO column 5 to lpDELretry and reloads the
    ''' list. If no item has focus, FocusedItem is Nothing; the resulting exception lands in the
    ''' Catch and shows "No record(s) were selected."
    ''' </summary>
    Private Sub tsBtnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsBtnDelete.Click
        Dim strMsg As String
        Try
            If LstOutbox.Items.Count > 0 Then
                ' checks for record existance
                If LstOutbox.FocusedItem.Selected = True Then
                    LstOutbox.HideSelection = False
                    strMsg = MsgBox("Are you sure want to delete selected record(s)?", MsgBoxStyle.YesNo + MsgBoxStyle.Question + MsgBoxStyle.DefaultButton2, strAppTitle)
                    If strMsg = vbYes Then
                        Call lpDELretry(LstOutbox, 5)
                        lpOutboxmsg(LstOutbox)
                    Else
                        ' no activity
                        If LstOutbox.SelectedItems.Count = 1 Then tsBtnDelete.Enabled = True
                        tsBtnDelete.Enabled = True
                    End If
                End If
            End If
            LstOutbox.HideSelection = True
            SetTrvNode(lfOutBoxCnt())
        Catch ex As Exception
            MsgBox("No record(s) were selected.", MsgBoxStyle.Information, strAppTitle)
        End Try
    End Sub

    Private Sub TreeView1_Move(ByVal sender As Object, ByVal e As System.EventArgs) Handles TreeView1.Move

    End Sub

    Private Sub CloseToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloseToolStripMenuItem.Click

    End Sub
    ''' <summary>
    ''' Queues one message per checked lvXls item. Each »n» token in txtDynamicMsg is replaced with
    ''' lfGetColData(n, item index). The number comes from the subitem whose index is given by
    ''' cmbColumns.Text. Rows are stored with CUSTOMERCATE 'Dynamic SMS'.
    ''' </summary>
    Private Sub tsbtndySendOutbox_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtndySendOutbox.Click

        Dim Cmd As New OleDbCommand
        Dim dateDt As Date = Date.Now
        Dim IndxEnd As Integer
        Dim strSQL As String
        Dim IndxOcc As Integer
        Dim IndxCur As Integer
        Dim tstr As String
        Dim rstr As String
        Dim str As String ' to hold dynamic text
        Dim strTemp As String ' temp text
        Dim strColData As String
        Dim strM As String ' mobile no.

        'EXCEL FILE EXISTANCE
        If lvXls.CheckedItems.Count = 0 Then
            MsgBox("There is no excel file (or) no items are selected.", MsgBoxStyle.Critical)
            Exit Sub
        End If

        If Len(txtDynamicMsg.Text) = 0 Or Trim(txtDynamicMsg.Text) = "" Then
            MsgBox("Message is empty. Please type your message.", MsgBoxStyle.Information)
            txtDynamicMsg.Focus()
            Exit Sub
        ElseIf Trim(txtDynamicMsg.Text) = "Type your message here!" Then
            MsgBox("Message is empty. Please type your message.", MsgBoxStyle.Information)
            txtDynamicMsg.Focus()
            Exit Sub
        End If
        'Mobile.No column
        If cmbColumns.SelectedIndex = -1 Then
            MsgBox("Select the mobile.no column from the excel file.", MsgBoxStyle.Information)
            cmbColumns.Focus()
            Exit Sub
        End If

        Dim mobCol As Integer
        Try

            ' If cmbColumns.Text is not an integer, mobCol stays 0 and subitem 0 is read as the
            ' number.
            Integer.TryParse(cmbColumns.Text, mobCol)
            DBCon()
            For IndxCur = 0 To lvXls.Items.Count - 1
                If lvXls.Items(IndxCur).Checked = True Then
                    str = txtDynamicMsg.Text
                    IndxOcc = InStr(1, txtDynamicMsg.Text, "»")

                    ' Example trace for "Dear »1»!": IndxOcc = 6, IndxEnd = 8, tstr = "»1»" and
                    ' rstr = "1". Every "»1»" is then replaced with the text of column 1, and the
                    ' loop repeats while any » remains.
                    While IndxOcc
                        IndxOcc = InStr(1, str, "»")
                        IndxEnd = InStr(IndxOcc + 1, str, "»") ' find the next occurance
                        tstr = Mid(str, IndxOcc, (IndxEnd - IndxOcc + 1))
                        rstr = Replace(tstr, "»", "") ' extracting the occurance
                        strColData = lfGetColData(Val(rstr), IndxCur) ' taking text from corresponding column
                        str = Replace(str, "»" & rstr & "»", strColData) ' creating new message with new data
                        IndxOcc = InStr(1, str, "»")
                        ' An unclosed » leaves IndxEnd at 0. The handler then stops without
                        ' inserting this item, here or through the Catch, and rows already
                        ' inserted for earlier items stay in the table.
                        If IndxEnd = 0 Then
                            Me.Cursor = Cursors.Default
                            Exit Sub
                        End If
                    End While

                    strTemp = str  ' New created message
                    strTemp = Replace(strTemp, "'", "^")
                    strTemp = Replace(strTemp, """", "|")
                    strM = lvXls.Items(IndxCur).SubItems(mobCol).Text
                    strSQL = "INSERT INTO GROUPMSG " & _
                            "(DT,TM,CUSTOMERCATE,MOBILENO,MESSAGE,STATUS,OPTION1) " & _
                            "VALUES ('" & dateDt.ToString("d") & "','" & dateDt.ToString("T") & "','" & _
                            "Dynamic SMS" & "',?,?,FALSE,'Outbox'" & ")"
                    Cmd = New OleDbCommand(strSQL, Cnn)
                    Cmd.Parameters.AddWithValue("@MOBILENO", strM)
                    Cmd.Parameters.AddWithValue("@MESSAGE", strTemp)
                    Cmd.ExecuteNonQuery()
                End If
            Next
            Cmd.Dispose()
            lvXls.Items.Clear()
            cmbColumns.SelectedIndex = -1
            SetTrvNode(lfOutBoxCnt())
            MsgBox("Sent to Outbox.", MsgBoxStyle.Information)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, strAppTitle)
        End Try
    End Sub

    ''' <summary>
    ''' Counts every Outbox row, including rows whose STATUS is no longer FALSE, unlike the lists,
    ''' which show only pending rows. COUNT always yields one row, so the value is read and Exit Try
    ''' leaves with it set. Any error returns 0.
    ''' </summary>
    Private Function lfOutBoxCnt() As Integer
        Dim CMD As OleDbCommand
        Try
            DBCon()
            Dim reader As OleDbDataReader
            Dim strSQL As String = "SELECT COUNT(MOBILENO) as X FROM GROUPMSG WHERE OPTION1='Outbox'"
            CMD = New OleDbCommand(strSQL, Cnn)
            reader = CMD.ExecuteReader
            If reader.HasRows Then
                reader.Read()
                lfOutBoxCnt = reader("X")
                reader.Close()
                CMD.Connection.Close()
                Exit Try
            End If
            Return 0
        Catch ex As Exception
            lfOutBoxCnt = 0
        End Try
    End Function
End Class
