' Drives the dynamic SMS feature of the main form. A template whose »n» markers name columns of
' the lvXls grid is filled in once for each checked row, stored in the DYNAMICMESSAGES table and
' sent from a background thread. lpDynamicStart empties that table, refills it, clears bAbort and
' starts lfSendDynamicThread. The worker reads the rows back, sends each one, logs the result
' through lpINSdynaSMS and restores the toolbar, while the Abort button only sets bAbort, which
' the worker checks between rows. Toolbar and progress updates go through Invoke so that the
' worker thread can call them.
Imports System.IO.Ports
Imports System.Globalization.CultureInfo
Imports System.ComponentModel.Design
Imports System.Data.OleDb
Imports System.Drawing.SystemIcons
Imports GsmComm.GsmCommunication
Imports GsmComm.PduConverter
Imports GsmComm.PduConverter.SmartMessaging
Imports System.Threading
Imports VB = Microsoft.VisualBasic

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "dynamic sms"

    ''' <summary>
    ''' Fills in the template for each checked row of lvXls on the calling thread and logs each
    ''' mobile number, taken from column imobCol, with status 1 once CreateConcatMessage returns a
    ''' PDU array. Any exception ends the whole run with a message box. Every path returns Nothing.
    ''' </summary>
    Private Function lfSendDynamic()
        Dim intInvalid As Integer
        Dim intValid As Integer = 1
        Dim objPdu() As GsmComm.PduConverter.OutgoingSmsPdu
        Dim sMobile As String = ""
        Dim i2 As Integer
        Dim lv As New ListViewItem("lvXls")
        Dim cnt2 As Integer = lvXls.Items.Count
        Dim i, j, k As Integer
        Dim s1, s2, s3, s4 As String
        Dim iCol As Integer

        Try

            ' The bar runs from 0 to the full row count with a step of 10. IncrementPB(i + 1)
            ' therefore follows the row index, unchecked rows included.
            CallInitializePBInThread(0, cnt2, 10, 0, "Sending...", ProgressBarStyle.Blocks)

            s1 = ""
            for i = 0 to cnt2 - 1
                ' An unchecked row jumps to label 1 just before Next, so it is neither filled in
                ' nor logged.
                If lvXls.Items(i).Checked = False Then GoTo 1
                sMobile = lvXls.Items(i).SubItems(imobCol).Text
                i2 = CInt(lvXls.Items(i).SubItems(0).Text - 1)
                IncrementPB(i + 1, "Sending " & sMobile)
                s1 = smsTxt
                ' Each pass takes the first »...» pair, reads the text between the markers as a
                ' column index and replaces every copy of that marker with the row's cell. For
                ' "Dear »2», due »5»" with SubItems(2) = "Ann": j = 6, k = 8, s3 = "»2»", and s1
                ' becomes "Dear Ann, due »5»". The next pass then handles »5». A cell value that
                ' itself contains » is treated as a marker on a later pass.
                j = InStr(1, s1, "»")
                do While j > 0
                    j = InStr(1, s1, "»")
                    k = InStr(j + 1, s1, "»")
                    s3 = Mid(s1, j, k - j + 1)
                    s2 = Replace(s3, "»", "")
                    ' When the text between the markers is not a number, TryParse leaves iCol at
                    ' 0, so the marker is filled from the first column.
                    Integer.TryParse(s2, iCol)
                    s4 = lvXls.Items(i).SubItems(iCol).Text
                    s1 = Replace(s1, "»" & s2 & "»", s4)
                    j = InStr(1, s1, "»")
                    If k = 0 Then
                    End If
                Loop

                   objPdu = CreateConcatMessage(s1, sMobile, False, False)
                    If objPdu Is Nothing = False Then lpINSdynaSMS("Dynamic SMS", sMobile, 1, s1)
1:
            Next
            InitializePB(0, 0, 10, 0, "Completed..", ProgressBarStyle.Blocks)
            Return Nothing

        Catch ex As Exception
            MessageBox.Show(ex.Message, strAppTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return Nothing
        End Try

    End Function

    ''' <summary>
    ''' When bln is False, the toolbar enters its sending state: Send, Browse, the template menu and
    ''' Send-to-outbox are disabled and Abort is enabled. True reverses each of these. A call from
    ''' the worker thread is re-posted to the UI thread through tsDynamicSMS.Invoke and waits there
    ''' until it has been applied.
    ''' </summary>
    Private Sub lpSendDYED(ByVal bln As Boolean)
        If tsDynamicSMS.InvokeRequired Then
            tsDynamicSMS.Invoke(New Action(Of Boolean)(AddressOf lpSendDYED), bln)
        Else
            If bln = False Then
                tsbtnSendDynamic.Enabled = False
                tsbtnAbortDynamic.Enabled = True
                tsbtnBrowse.Enabled = False
                tsddbDyMsgTemp.Enabled = False
                tsbtndySendOutbox.Enabled = False

            Else
                tsbtnSendDynamic.Enabled = True
                tsbtnAbortDynamic.Enabled = False
                tsbtnBrowse.Enabled = True
                tsddbDyMsgTemp.Enabled = True
                tsbtndySendOutbox.Enabled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Sets only the Browse button, marshalled through tsDynamicSMS in the same way as lpSendDYED,
    ''' so the worker's error path can call it.
    ''' </summary>
    Private Sub lpBrowseDYED(ByVal bln As Boolean)
        If tsDynamicSMS.InvokeRequired Then
            tsDynamicSMS.Invoke(New Action(Of Boolean)(AddressOf lpBrowseDYED), bln)
        Else
            tsbtnBrowse.Enabled = bln
        End If
    End Sub
    ''' <summary>
    ''' Sets only the Abort button, marshalled in the same way.
    ''' </summary>
    Private Sub lpAbortDYED(ByVal bln As Boolean)
        If tsDynamicSMS.InvokeRequired Then
            tsDynamicSMS.Invoke(New Action(Of Boolean)(AddressOf lpAbortDYED), bln)
        Else
            tsbtnAbortDynamic.Enabled = bln
        End If
    End Sub

    ''' <summary>
    ''' Deletes the selected rows of the retry list lvR after a Yes/No prompt whose default is No.
    ''' When no item has focus, FocusedItem is Nothing, and the exception this raises is what shows
    ''' "No record(s) were selected."
    ''' </summary>
    Private Sub tsbtnDelmsg_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbtnDelmsg.Click
        Dim strv As String
        Try
            If lvR.Items.Count > 0 Then
                If lvR.FocusedItem.Selected = True Then
                    ' Turning HideSelection off keeps the chosen rows highlighted while the prompt
                    ' has focus. It is turned back on after the prompt unless an exception skips
                    ' that step.
                    lvR.HideSelection = False
                    strv = MsgBox("Are you sure want to delete selected record(s)?", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, strAppTitle)
                    If strv = MsgBoxResult.Yes Then
                        ' The delete must come before the reload, so that lpgrpmsgRetry shows only
                        ' the rows that remain.
                        Call lpDELretry(lvR, 6)
                        Call lpgrpmsgRetry(lvR, 1)
                    Else
                        If lvR.SelectedItems.Count = 1 Then
                            tsbtnDelmsg.Enabled = True
                        End If
                        tsbtnDelmsg.Enabled = True
                    End If
                End If
            End If
            lvR.HideSelection = True
        Catch ex As Exception
            MsgBox("No record(s) were selected.", MsgBoxStyle.Information, strAppTitle)
        End Try
    End Sub

    ''' <summary>
    ''' Shows the reports panel alone and fills lv1 through lpgrpmsgRpt.
    ''' </summary>
    Private Sub ReportsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReportsToolStripMenuItem.Click

        pnlContacts.Visible = False
        pnlMessages.Visible = False
        pnlShortSMS.Visible = False
        pnlDynamicSMS.Visible = False
        pnlDevices.Visible = False
        pnlOutbox.Visible = False
        pnlRetryFailed.Visible = False
        pnlReports.Visible = True
        pnlReports.Dock = DockStyle.Fill
        tsbtnRptDelete.Enabled = False
        Call lpgrpmsgRpt(lv1, 2)
        ' Setting index 2 raises cmbFilterby_SelectedIndexChanged only if the index actually
        ' changes; that handler then runs btnRptsubmit_Click.
        cmbFilterby.SelectedIndex = 2
    End Sub

    Private Sub DynamicSMSToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DynamicSMSToolStripMenuItem.Click

        Me.Cursor = Cursors.WaitCursor
        pnlContacts.Visible = False
        pnlMessages.Visible = False
        pnlShortSMS.Visible = False
        pnlDevices.Visible = False
        pnlReports.Visible = False
        pnlRetryFailed.Visible = False
        pnlDynamicSMS.Dock = DockStyle.Fill
        pnlDynamicSMS.Visible = True
        pnlOutbox.Visible = False

        ' While msgOperation is "S", the value the worker passes to lpCtrlED when a send begins,
        ' the panel is only shown and the toolbar is left alone, so a running send keeps Abort
        ' enabled.
        If msgOperation <> "S" Then

            ' The grey italic placeholder is restored only when the box is blank or already holds
            ' the placeholder, so typed text is kept.
            If (Len(Trim(txtDynamicMsg.Text)) = 0) Or (txtDynamicMsg.Text = "Type your message here!") Then
                txtDynamicMsg.Text = "Type your message here!"
                txtDynamicMsg.Font = New System.Drawing.Font("Arial", 18, FontStyle.Italic)
                txtDynamicMsg.ForeColor = Color.LightGray
            End If


            ' Sending is offered only when lvXls has at least two rows. With one row or none, both
            ' send buttons stay disabled.
            If lvXls.Items.Count > 1 Then
                tsbtnSendDynamic.Enabled = True
                tsbtndySendOutbox.Enabled = True
            Else
                tsbtnSendDynamic.Enabled = False
                tsbtndySendOutbox.Enabled = False
            End If
            tsbtnAbortDynamic.Enabled = False
            lpAddmenu(tsddbDyMsgTemp)

        End If
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub RetryFailedToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RetryFailedToolStripMenuItem.Click
        pnlContacts.Visible = False
        pnlMessages.Visible = False
        pnlShortSMS.Visible = False
        pnlDynamicSMS.Visible = False
        pnlDevices.Visible = False
        pnlReports.Visible = False
        pnlOutbox.Visible = False
        pnlRetryFailed.Visible = True
        pnlRetryFailed.Dock = DockStyle.Fill
        ' The retry list is reloaded only when no send is in progress.
        If msgOperation <> "S" Then Call lpgrpmsgRetry(lvR, 1)
        tsbtnDelmsg.Enabled = False
        tsbtnAbortDynamic.Enabled = False

    End Sub


    ''' <summary>
    ''' Prepares a send. It empties DYNAMICMESSAGES, writes one filled-in message per checked row
    ''' and starts lfSendDynamicThread on a background thread. cmbColumns.Text gives the index of
    ''' the mobile-number column; non-numeric text leaves that index at 0.
    ''' </summary>
    Private Sub lpDynamicStart()
        Dim i As Integer
        Dim Cmd As New OleDb.OleDbCommand
        Dim sStoredMsg As String
        Dim icol As Integer
        Integer.TryParse(cmbColumns.Text, icol)
        Dim vmob, s2, vmsg, vid As String
        Dim vdat As DateTime = DateTime.Now
        Call DBCon()
        ' The table is emptied first so that the worker reads only this batch.
        Cmd = New OleDb.OleDbCommand("DELETE FROM DYNAMICMESSAGES", Cnn)
        Cmd.ExecuteNonQuery()
        Cmd.Dispose()
        Dim j As Integer
        Dim row As Integer
        For row = 0 To lvXls.Items.Count - 1
            With lvXls
                If .Items(row).Checked = True Then
                    vmsg = smsTxt
                    Dim s1, s4 As String
                    ' The loop is entered when txtDynamicMsg.Text contains a », but the markers
                    ' are then found and replaced in vmsg, which starts from smsTxt.
                    i = InStr(1, txtDynamicMsg.Text, "»")

                    Do While i > 0
                        i = InStr(1, vmsg, "»")
                        j = InStr(i + 1, vmsg, "»")
                        s1 = Mid(vmsg, i, j - i + 1)
                        s2 = Replace(s1, "»", "")
                        ' Val turns the marker text into a column number, giving 0 for non-numeric
                        ' text, and lfGetColData returns that cell for the current row.
                        s4 = lfGetColData(Val(s2), row)
                        vmsg = Replace(vmsg, "»" & s2 & "»", s4)
                        i = InStr(1, vmsg, "»")
                        If j = 0 Then
                            Me.Cursor = Cursors.Default
                            Exit Sub
                        End If
                    Loop
                    sStoredMsg = vmsg
                    ' Single and double quotes are stored as ^ and |, and lfSendDynamicThread
                    ' swaps them back. A ^ or | that was already in the message therefore arrives
                    ' as ' or ".
                    sStoredMsg = Replace(sStoredMsg, "'", "^")
                    sStoredMsg = Replace(sStoredMsg, Chr(34), "|")


                    vmob = .Items(row).SubItems(icol).Text
                    ' OleDb binds ? by position and ignores parameter names. The AddWithValue calls
                    ' must stay in DT, TM, MOBILENO, MESSAGE order.
                    Cmd = New OleDb.OleDbCommand("INSERT INTO DYNAMICMESSAGES(DT,TM,MOBILENO,MESSAGE) VALUES (?,?,?,?)", Cnn)
                    ' "d" and "T" are the .NET short-date and long-time patterns. Their output is passed as
                    ' parameters, which the database reads in the current culture.
                    Cmd.Parameters.AddWithValue("@DT", vdat.ToString("d"))
                    Cmd.Parameters.AddWithValue("@TM", vdat.ToString("T"))
                    Cmd.Parameters.AddWithValue("@MOBILENO", vmob)
                    Cmd.Parameters.AddWithValue("@MESSAGE", sStoredMsg)
                    Cmd.ExecuteNonQuery()

                End If



            End With
        Next row
        Cmd.Dispose()

        tDynamic = New System.Threading.Thread(AddressOf lfSendDynamicThread)
        tDynamic.IsBackground = True
        ' bAbort is the abort flag. It must be False before the thread starts, or the worker stops
        ' before the first row.
        bAbort = False

        ' The argument is the total row count of lvXls, checked or not. It becomes the N in the
        ' worker's "Sending n of N" status.
        tDynamic.Start(lvXls.Items.Count)
    End Sub

    ''' <summary>
    ''' Returns True when every »n» marker in sMessage has a closing » and names a column that
    ''' exists in the first row of lvXls. Markers are filled from row 0 one at a time, as in the
    ''' send loops. An index past the row's subitems, or an empty grid, throws, and the Catch turns
    ''' that into False. For example, "Hi »9»" fails against a row with five subitems, while "»x»"
    ''' maps to column 0 and passes.
    ''' </summary>
    Private Function lfDMSGvalidate(ByVal sMessage As String) As Boolean
        Dim i, j As Integer
        Dim s1, s2, s3, sColVal As String
        Dim col As Integer
        Try


            s1 = sMessage
            i = InStr(1, s1, "»")

            Do While i > 0
                i = InStr(1, s1, "»")
                j = InStr(i + 1, s1, "»")
                If j = 0 Then
                    lfDMSGvalidate = False
                    Exit Function
                End If
                s3 = Mid(s1, i, j - i + 1)
                s2 = Replace(s3, "»", "")
                Integer.TryParse(s2, col)
                sColVal = lvXls.Items(0).SubItems(col).Text
                s1 = Replace(s1, "»" & s2 & "»", sColVal)
                i = InStr(1, s1, "»")
                If j = 0 Then Exit Function
            Loop
            lfDMSGvalidate = True
        Catch ex As Exception
            lfDMSGvalidate = False
        End Try
    End Function

    ''' <summary>
    ''' Value is set after Minimum and Maximum so it is checked against the new range; a pValue
    ''' outside pMin..pMax throws. This must run on the UI thread, and callers on other threads go
    ''' through CallInitializePBInThread.
    ''' </summary>
    Private Sub InitializePB(ByVal pMin As Integer, ByVal pMax As Integer, ByVal pStep As Integer, ByVal pValue As Integer, ByVal pText As String, ByVal pStyle As Integer)

        statusPbar.Minimum = pMin
        statusPbar.Maximum = pMax
        statusPbar.Value = pValue
        statusPbar.Step = pStep
        statusPbar.Style = pStyle
        statUslabel.Text = pText

    End Sub

    '*****************************************************************************
    '' The following two procedure provides a mechanism to access GUI components 
    '' from another thread
    '' Calls the form's InitializePB() using a delegate if invoked from
    '' a different thread
    '*****************************************************************************
    Delegate Sub DelInitializePB(ByVal pMin As Integer, ByVal pMax As Integer, _
    ByVal pStep As Integer, ByVal pValue As Integer, ByVal pText As String, ByVal pStyle As Integer)

    Private Sub CallInitializePBInThread(ByVal pMin As Integer, ByVal pMax As Integer, _
            ByVal pStep As Integer, ByVal pValue As Integer, ByVal pText As String, ByVal pStyle As Integer)

        If Me.InvokeRequired Then
            'Create an instance of DelInitializePB and instantate it with the address   
            'of the InitializePB() function
            Dim ipb As New DelInitializePB(AddressOf InitializePB)
            ' Invoke blocks the worker until the UI thread has applied the new settings.
            Me.Invoke(ipb, pMin, pMax, pStep, pValue, pText, pStyle)
        Else
            Call InitializePB(pMin, pMax, pStep, pValue, pText, pStyle)
        End If
    End Sub

    '' Increment the progress bar
    Private Sub IncrementPB(ByVal iValue As Integer, ByVal sText As String)
        ' Value is set first, then PerformStep adds Step on top, capped at Maximum. With the step
        ' of 10 that lfSendDynamic uses and 25 rows, the third row shows 13.
        If Me.InvokeRequired Then
            Me.Invoke(New Action(Of Integer, String)(AddressOf IncrementPB), iValue, sText)
        Else
            statusPbar.Value = iValue
            statusPbar.PerformStep()
            statusPbar.PerformClick()
            statUslabel.Text = sText
        End If
    End Sub


    ''' <summary>
    ''' Runs on tDynamic and sends every row of DYNAMICMESSAGES. ifieldCnt is used only for the
    ''' status text.
    ''' </summary>
    Private Function lfSendDynamicThread(ByVal ifieldCnt As Integer)
        Dim strSQL, sql2 As String
        Dim Cmd As OleDb.OleDbCommand

        Dim msgPDU() As GsmComm.PduConverter.OutgoingSmsPdu
        Dim sMobile As String = ""

        Dim rs As OleDb.OleDbDataReader

        Try
            ' The toolbar is locked before reading, so Send cannot start a second worker while
            ' this one runs.
            lpSendDYED(False)
            lpState(0, ProgressBarStyle.Marquee, 20)
            lpCtrlED(True, "S")
            Dim sMessage As String = ""
            lvwInd = 1

            ' There is no ORDER BY, so rows arrive in whatever order the provider returns them,
            ' and lvwInd numbers them in that order starting at 1.
            strSQL = "SELECT MOBILENO,MESSAGE FROM DYNAMICMESSAGES"
            Cmd = New OleDb.OleDbCommand(strSQL, Cnn)
            rs = Cmd.ExecuteReader
            If rs.HasRows Then
                Do While rs.Read
                    ' Abort is checked only at the top of each row, so a message that is already
                    ' being sent finishes before the loop exits.
                    If bAbort = True Then Exit Do
                    sMobile = rs!mobileno
                    sMessage = rs!message
                    sMessage = Replace(sMessage, "^", "'")
                    sMessage = Replace(sMessage, "|", Chr(34))
                    ' strailString is appended after the quotes are restored, so it is sent and
                    ' logged but never stored in the table.
                    sMessage = sMessage + strailString
                    SetStatusText("Sending " & lvwInd & " of " & ifieldCnt)
                    msgPDU = CreateConcatMessage(sMessage, sMobile, False, False)
                    If msgPDU Is Nothing = False Then
                        ' A positive result from SendMultiple is logged as status 1, anything else
                        ' as 0. When CreateConcatMessage returns Nothing, nothing is logged, but
                        ' the list position still advances.
                        If SendMultiple(msgPDU) > 0 Then
                            lpINSdynaSMS("Dynamic SMS", sMobile, 1, sMessage)
                        Else
                            lpINSdynaSMS("Dynamic SMS", sMobile, 0, sMessage)
                        End If
                    End If
                    setlvTopitemXls(lvwInd)
                    lvwInd = lvwInd + 1
                Loop
                ' The abort path does the same cleanup as completion and also clears bAbort, so
                ' the flag is False again even before lpDynamicStart resets it.
                If bAbort = True Then
                    rs.Close()
                    Cmd.Dispose()
                    Call lpState(0, ProgressBarStyle.Blocks, 0)
                    SetStatusText("")
                    lpSendDYED(True)
                    SetlvClear()
                    SetcmbReset()
                    lpCtrlED(True, "")
                    bAbort = False
                    MsgBox("Sending aborted.", MsgBoxStyle.Information, strAppTitle)
                    Return Nothing
                End If
            End If
            rs.Close()
            Cmd.Dispose()
            Call lpState(0, ProgressBarStyle.Blocks, 0)
            SetStatusText("")
            lpSendDYED(True)
            SetlvClear()
            SetcmbReset()
            lpCtrlED(True, "")
            MsgBox("Completed.", MsgBoxStyle.Information, strAppTitle)
            Return Nothing
        Catch ex As Exception
            ' On error it restores Send and Browse, disables Abort and re-enables message editing.
            ' The blocking MsgBox is dismissed first, and tDynamic.Abort then ends this same
            ' thread.
            Call lpState(0, ProgressBarStyle.Blocks, 0)
            SetStatusText("")
            lpSendDYED(True)
            lpAbortDYED(False)
            lpBrowseDYED(True)
            lpDynamicMsgED(True)
            lpCtrlED(True, "")
            MsgBox(ex.Message, MsgBoxStyle.Critical, strAppTitle)
            tDynamic.Abort()
            Return Nothing
        End Try
    End Function

    Private Sub tsbtnAbortDynamic_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnAbortDynamic.Click
        Try
            If System.Windows.Forms.MessageBox.Show("Do you want to abort sending message(s).?", "Abort", MessageBoxButtons.YesNo, _
           MessageBoxIcon.Stop, MessageBoxDefaultButton.Button2) = DialogResult.Yes Then
                ' This only raises the flag. The worker notices it before its next row and does
                ' its own cleanup, which enables Send again.
                bAbort = True
                ' lpSendDYED(False) keeps Send disabled and Abort enabled until the worker calls
                ' lpSendDYED(True) as it finishes.
                lpSendDYED(False)
                Call lpState(0, ProgressBarStyle.Continuous, 0)
                SetStatusText("")
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, strAppTitle)
        End Try
    End Sub

    ''' <summary>
    ''' Follows the same prompt-and-delete pattern as tsbtnDelmsg_Click, but for the reports list
    ''' lv1. After lpDELrpt, Delete stays disabled until a new choice is made.
    ''' </summary>
    Private Sub tsbtnRptDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnRptDelete.Click
        Dim strv As String
        Try
            If lv1.Items.Count > 0 Then
                If lv1.FocusedItem.Selected = True Then
                    lv1.HideSelection = False
                    strv = MsgBox("Are you sure want to delete selected record(s)?", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, strAppTitle)
                    If strv = MsgBoxResult.Yes Then
                        Call lpDELrpt()
                        tsbtnRptDelete.Enabled = False
                    Else
                        If lv1.SelectedItems.Count = 1 Then
                            tsbtnRptDelete.Enabled = True
                        End If
                        tsbtnRptDelete.Enabled = True
                    End If
                End If
            End If
            lv1.HideSelection = True
        Catch ex As Exception
            MsgBox("No record(s) were selected.", MsgBoxStyle.Information, strAppTitle)
        End Try
    End Sub

    Private Sub tsddbDyMsgTemp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsddbDyMsgTemp.Click
        ' Stores "dynamic" in the shared strTempid when the template drop-down is clicked, before
        ' an item is chosen.
        strTempid = "dynamic"
    End Sub
    Private Sub tsddbDyMsgTemp_DropDownClosed(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsddbDyMsgTemp.DropDownClosed
        ' bRes1 is set to False by DropDownItemClicked when the chosen category is empty. This
        ' handler reports that once and sets the flag back to True.
        If bRes1 = False Then
            bRes1 = True
            MsgBox("No message(s) under this group. Select another group.", MsgBoxStyle.Information, strAppTitle)
        End If

    End Sub
    ''' <summary>
    ''' Lists the message names of the clicked category in importmsg.lvwMsg, numbered from 1 in RNO
    ''' order, and opens importmsg with sIdentify set to "Dynamic". The category text is lower-cased
    ''' before the lookup.
    ''' </summary>
    Private Sub tsddbDyMsgTemp_DropDownItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles tsddbDyMsgTemp.DropDownItemClicked
        Dim Cmd As OleDb.OleDbCommand
        Dim li As ListViewItem
        Dim reader As OleDb.OleDbDataReader
        Dim categ As String
        Dim k As Long

        Try
            categ = LCase(e.ClickedItem.Text)
            Call DBCon()

            Cmd = New OleDb.OleDbCommand("sELECT mESSAGENAME FROM mESSAGEMASTER wHERE mESSAGECATEGORY=? oRDER bY rNO", Cnn)
            Cmd.Parameters.AddWithValue("@CATEGORY", categ)
            reader = Cmd.ExecuteReader()
            k = 1
            importmsg.lvwMsg.Items.Clear()
            If reader.HasRows Then
                sIdentify = "Dynamic"
                Do While reader.Read
                    li = importmsg.lvwMsg.Items.Add(k)
                    li.SubItems.Add(reader.Item("mESSAGENAME"))
                    k = k + 1
                Loop
                ' ShowDialog blocks here, so the reader stays open on Cnn until the dialog closes.
                importmsg.ShowDialog()
                reader.Close()
                Cmd.Dispose()
            Else

                bRes1 = False
                reader.Close()
                Cmd.Dispose()
            End If


        Catch ex As Exception
            ' Any exception from the connection, query or dialog is shown as its raw message.
            MsgBox(ex.Message)
        End Try

    End Sub
#End Region

    Private Sub ToolStrip8_ItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles ToolStrip8.ItemClicked

    End Sub

    Private Sub optGroups_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optGroups.CheckedChanged

        ' Choosing groups clears the typed recipients and the previous status rows, disables the
        ' recipient box and enables the group combo. Unchecking the option undoes none of this.
        If optGroups.Checked = True Then
            txtSMSRecipients.Clear()
            txtSMSRecipients.Enabled = False
            cmbCntGroup.Enabled = True
            lvwStatus.Items.Clear()
        End If
    End Sub

    Private Sub cmbPort_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbPort.SelectedIndexChanged


    End Sub

    Private Sub ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem1.Click
        ' ToolStripMenuItem5 is disabled while msgOperation is "S", meaning while a send is marked
        ' as running.
        If msgOperation = "S" Then
            ToolStripMenuItem5.Enabled = False
        Else
            ToolStripMenuItem5.Enabled = True
        End If
    End Sub

    Private Sub ToolStrip6_ItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles ToolStrip6.ItemClicked

    End Sub

    Private Sub cmbFilterby_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbFilterby.SelectedIndexChanged
        ' Changing the filter reruns the report submit handler, with e passed as the sender as
        ' well.
        btnRptsubmit_Click(e, e)
    End Sub

    Private Sub txtSMSRecipients_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSMSRecipients.TextChanged
        ' Any edit to the recipients discards the status rows from the previous send.
        If lvwStatus.Items.Count > 0 Then lvwStatus.Items.Clear()
    End Sub

#Region "outbox"

    Private Sub LstOutbox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles LstOutbox.LostFocus
        tsBtnDelete.Enabled = False
    End Sub

    Private Sub LstOutbox_MouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles LstOutbox.MouseClick
        ' Delete is enabled only while at least one outbox item is selected; LostFocus turns it
        ' off again.
        If LstOutbox.SelectedItems.Count > 0 Then tsBtnDelete.Enabled = True
        If LstOutbox.SelectedItems.Count = 0 Then tsBtnDelete.Enabled = False

    End Sub

    Private Sub LstOutbox_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles LstOutbox.MouseDown
        ' The shared s* fields, iItmIND and the preview labels are reset before the hit test. A
        ' press below the last row leaves h.Item Nothing, and the exception this raises is
        ' swallowed, so the preview stays empty.
        If LstOutbox.Items.Count = 0 Then Exit Sub
        sItmname = ""
        sSubitem = ""
        sSubitem2 = ""
        sSubitem3 = ""
        sSubitem4 = ""
        sSubitem5 = ""
        sSubitem6 = ""
        iItmIND = 0
        tsCharacters.Text = "Characters :"
        tsOptions.Text = "Options :"
        tsTo.Text = "To :"
        txtOutbox.Clear()
        Try
            Dim h As Windows.Forms.ListViewHitTestInfo = LstOutbox.HitTest(e.Location)
            Dim hitC As Integer = h.Item.SubItems.IndexOf(h.SubItem)
            iItmIND = h.Item.Index
            Dim i As Integer = h.Item.Index
            ' SubItems(0) holds the recipient and SubItems(1) the message text, whose length is
            ' shown as the character count.
            sSubitem = LstOutbox.Items(i).SubItems(0).Text
            sSubitem2 = LstOutbox.Items(i).SubItems(1).Text
            tsTo.Text = "To : " & sSubitem
            txtOutbox.Text = sSubitem2
            tsCharacters.Text = "Characters : " & Len(sSubitem2)

        Catch ex As Exception
        End Try

    End Sub
    Private Sub LstOutbox_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LstOutbox.SelectedIndexChanged

    End Sub

#End Region


End Class
