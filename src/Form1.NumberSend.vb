' Sends SMS text to comma-separated phone numbers through the GSM modem object sms, either as
' normal messages or, with an extra coding bit set, one PDU each. It also fills a status list from
' the same numbers, loads message templates from the OleDb database, backs up the DATA.mdb file,
' and handles abort, exit and disconnect. The send loops share form state with these handlers:
' bAbort is set by the abort and exit handlers and checked before each recipient, lvwInd2 indexes
' the status row being updated, and msgOperation "S" blocks exit and disconnect. Each sent number
' is logged through lpINSgrpSMS with 1 for success or 0 for failure.
Imports System.IO
Imports GsmComm.GsmCommunication
Imports GsmComm.PduConverter
Imports System.Threading
Imports System.ComponentModel
Imports System.Data.OleDb
Imports Microsoft.Office.Interop
Imports System.Text.RegularExpressions
Imports System.Runtime.InteropServices.Marshal
Imports System.Runtime.InteropServices
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ' Sending singel msg
    Private Function SendSingelFlash(ByVal sCellno As String) As Integer

        ' Builds one submit PDU from the message body plus the trailing string; unlike
        ' lpSendSimple it does not split long text into concatenated parts.
        Dim pdu As New SmsSubmitPdu(smsTxt & strailString, sCellno)
        ' Sets bit 4 (value 16) of the library's default data coding scheme and leaves the other
        ' bits unchanged.
        pdu.DataCodingScheme = pdu.DataCodingScheme Or 16

        ' The wait cursor is not restored here, so the caller's later UI updates decide what the
        ' user sees.
        Cursor.Current = Cursors.WaitCursor
        Try
            ' Send message
            sms.SendMessage(pdu)

            ' Returns 1 on success and -1 on any exception, and callers only test for a value
            ' above zero.
            Return 1
        Catch ex As System.Exception
            ' The exception is dropped; the caller marks the row "Failed" and logs status 0.
            Return -1
        End Try

    End Function


    ''' <summary>
    ''' Sends the message to each comma-separated number in sRecepients, updating status row lvwInd2
    ''' and logging each result, then restores the controls that lpCtrlED and lpSendED disabled.
    ''' </summary>
    Private Sub lpSendSimple(ByVal sRecepients As String)

        Dim itmRef As ListViewItem

        Dim iloop As Integer
        Dim cnt As Integer = 0
        Dim lpStsucess As Integer
        Dim iLen As Integer
        Dim iCount As Integer
        Dim ival As Long
        Dim i As Long

        itmRef = New ListViewItem
        ' Status rows are numbered from zero here, matching the order of the numbers in the
        ' recipient string.
        lvwInd2 = 0

        lpCtrlED(False, "S")
        lpSendED(False)
        lpState(0, ProgressBarStyle.Marquee, 20)
        SetStatusText("Preparing to send..")
        Try
            ' Counts the commas in the recipients text box; the loop below runs at most that count
            ' plus one times. For "a,b,c" the count is 2, giving three passes.
            Do
                iloop = InStr(iloop + 1, txtSMSRecipients.Text, ",")
                If iloop = 0 Then Exit Do Else ival = ival + 1
            Loop

            iLen = 1
            Dim strTxt As String = sRecepients

            For iCount = 1 To ival + 1
                ' bAbort is checked only before each recipient, so a send already in progress
                ' finishes before the loop stops.
                If bAbort Then Exit For
                ' A trailing comma leaves an empty remainder, which ends the loop without sending
                ' an empty number.
                If strTxt = "" Then
                    Exit For
                End If

                ' i is the position of the next comma in the remaining text; zero means this is
                ' the last number.
                i = InStr(strTxt, ",")
                cnt = cnt + 1
                If i = 0 Then
                    ' Ensure last record is sent
                    lpState(0, ProgressBarStyle.Marquee, 20)
                    SetStatusText("Sending  " & strTxt)
                    SetLvSuccess2("Sending..", lvwInd2)
                    ' The last number is sent here as well, because the loop exits right after it.
                    pdus = CreateConcatMessage(smsTxt & strailString, strTxt, False, False)
                    If Not pdus Is Nothing Then
                        If SendMultiple(pdus) > 0 Then
                            SetLvSuccess3("Sent", lvwInd2)
                            lpINSgrpSMS("", strTxt, 1)
                        Else
                            SetLvSuccess3("Failed", lvwInd2)
                            lpINSgrpSMS("", strTxt, 0)
                        End If
                    End If
                    Exit For
                Else
                    Dim strSub As String = Mid$(strTxt, iLen, i - 1)
                    lpState(0, ProgressBarStyle.Marquee, 20)
                    SetStatusText("Sending  " & strSub)
                    SetLvSuccess2("Sending..", lvwInd2)
                    pdus = CreateConcatMessage(smsTxt & strailString, strSub, False, False)
                    If Not pdus Is Nothing Then
                        If SendMultiple(pdus) > 0 Then
                            SetLvSuccess3("Sent", lvwInd2)
                            lpINSgrpSMS("", strSub, 1)
                            lpStsucess = lpStsucess + 1
                        Else
                            SetLvSuccess3("Failed", lvwInd2)
                            lpINSgrpSMS("", strSub, 0)
                        End If
                    End If
                    ' Waits one second between recipients, which spaces out the commands sent to
                    ' the modem.
                    System.Threading.Thread.Sleep(1000)
                    strSub = Mid$(strTxt, i + 1)

                    strTxt = strSub
                    iloop = i + 1
                    lvwInd2 = lvwInd2 + 1
                    ' Scrolls the status list so the row for the next recipient stays visible.
                    setlvTopitem(lvwInd2)
                End If
            Next

            ' On abort the UI is restored and bAbort is cleared so the next send starts normally,
            ' and the "Completed" message is skipped.
            If bAbort Then
                lpState(0, ProgressBarStyle.Blocks, 0)
                SetStatusText("")
                lpSendED(True)
                lpCtrlED(True, "")
                bAbort = False
                MsgBox("Sending aborted .", MsgBoxStyle.Information, strAppTitle)
                Exit Sub
            End If
            lpState(0, ProgressBarStyle.Blocks, 0)
            SetStatusText("Finish sending.")
            lpSendED(True)
            lpCtrlED(True, "")


            MsgBox("Completed .", MsgBoxStyle.Information, strAppTitle)
            SetStatusText("")

        Catch ex As Exception
            lpState(0, ProgressBarStyle.Blocks, 0)
            SetStatusText("Error.")
            lpSendED(True)
            lpCtrlED(True, "")
            tNumbers.Abort()

        End Try

    End Sub

    ''' <summary>
    ''' Thin wrapper over String.Format with positional placeholders such as {0}.
    ''' </summary>
    Private Function Output(ByVal text As String, ByVal ParamArray args As Object()) As Object

        Return String.Format(text, args)

    End Function

    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click

        ' msgOperation "S" marks a send in progress; choosing No keeps the application running.
        If msgOperation = "S" Then
            If MsgBox("Message sending in progress.!, Are you sure want to exit the software?", MsgBoxStyle.Information + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2) = MsgBoxResult.No Then
                Exit Sub
            End If
        End If

        Try
            ' Setting bAbort first lets a running send loop see the flag, and the modem port is
            ' closed only if it is open.
            bAbort = True
            If sms.IsOpen = True Then sms.Close()

            'Disposing NotifyIcon
            Me.NotifyIcon.Dispose()
            End

        Catch ex As Exception
            ' The error path still disposes the tray icon so it does not remain after End
            ' terminates the process.
            Me.NotifyIcon.Dispose()
            bAbort = True
            End
        End Try
    End Sub

    ''' <summary>
    ''' Both option branches do the same thing, setting bAbort and re-enabling the input controls;
    ''' if neither option is checked, confirming does nothing.
    ''' </summary>
    Private Sub tsbtnAbort_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnAbort.Click

        Try
            If MessageBox.Show("Do you want to abort sending message(s).?", "Abort", MessageBoxButtons.YesNo, MessageBoxIcon.Stop, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then

                If optNumbers.Checked = True Then
                    bAbort = True
                    optNumbers.Enabled = True
                    txtSMSRecipients.Enabled = True
                    cmbCntGroup.Enabled = True
                    cmbCntGroup.Enabled = True
                    txtSMSText.Enabled = True
                ElseIf optGroups.Checked = True Then
                    bAbort = True
                    optNumbers.Enabled = True
                    txtSMSRecipients.Enabled = True
                    cmbCntGroup.Enabled = True
                    cmbCntGroup.Enabled = True
                    txtSMSText.Enabled = True
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, strAppTitle)
        End Try
    End Sub

    Private Sub SignatureToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SignatureToolStripMenuItem.Click
        Me.Cursor = Cursors.WaitCursor
        ' StartPosition is set after the modal dialog closes, so it applies from the next time the
        ' form is shown.
        Signature.ShowDialog()
        Signature.StartPosition = FormStartPosition.CenterScreen
        Me.Cursor = Cursors.Default
    End Sub
    'Load MsgTemplate
    Public Sub lpAddmenu(ByVal stoolstripbtn As ToolStripDropDownButton)

        Try
            stoolstripbtn.DropDownItems.Clear()
            stoolstripbtn.DropDown.Font = New Font(stoolstripbtn.DropDown.Font, FontStyle.Regular)
            DBCon()
            Dim Cmd As New OleDbCommand("Select category from MessageCategoryMaster", Cnn)
            Dim dr As OleDbDataReader = Cmd.ExecuteReader
            ' The reader, command and connection are closed in both branches. Any exception is
            ' swallowed, leaving the menu cleared or partly filled.
            If dr.HasRows Then
                While dr.Read
                    stoolstripbtn.DropDownItems.Add(dr.Item("Category"))
                End While
                dr.Close()
                Cmd.Dispose()
                Cnn.Close()
            Else
                dr.Close()
                Cmd.Dispose()
                Cnn.Close()
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' bRes is False only after a clicked category returned no messages. The notice is shown once
    ''' and the flag is reset to True.
    ''' </summary>
    Private Sub tsddbtnMsgTemplate_DropDownClosed(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsddbtnMsgTemplate.DropDownClosed

        If bRes = False Then
            bRes = True
            MsgBox("No message(s) under this group. Select another group.", MsgBoxStyle.Information, strAppTitle)
        End If
    End Sub

    Private Sub tsddbtnMsgTemplate_DropDownItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles tsddbtnMsgTemplate.DropDownItemClicked
        Try
            ' The category is lowercased before the query, so matching depends on how the database
            ' compares case.
            Dim msgcatagory As String = LCase(e.ClickedItem.Text)
            DBCon()
            ' OleDb uses positional ? placeholders, so the single parameter added next binds to
            ' MESSAGECATEGORY regardless of the name given.
            Dim Cmd As New OleDbCommand("sELECT mESSAGENAME FROM mESSAGEMASTER wHERE mESSAGECATEGORY=? oRDER bY rNO", Cnn)
            Cmd.Parameters.AddWithValue("?", msgcatagory)
            Dim dr As OleDbDataReader = Cmd.ExecuteReader
            ' Rows in the import list are numbered from 1 in RNO order.
            Dim ind As Int64 = 1
            importmsg.lvwMsg.Items.Clear()
            If dr.HasRows Then
                ' sIdentify "Compose" is set before the import dialog opens, so that dialog can
                ' tell which screen opened it.
                sIdentify = "Compose"
                While dr.Read
                    Dim itmref As ListViewItem = importmsg.lvwMsg.Items.Add(ind)
                    itmref.SubItems.Add(dr.Item("mESSAGENAME"))
                    ind = ind + 1
                End While
                ' The dialog is modal, and the reader stays open until it closes.
                importmsg.ShowDialog()
                dr.Close()
                Cmd.Dispose()

            Else
                ' An empty category sets bRes to False, which the DropDownClosed handler reports.
                bRes = False
                dr.Close()
                Cmd.Dispose()
            End If
            Cnn.Close()

        Catch ex As Exception
            MsgBox(ex.Message)
            Cnn.Close()
        End Try
    End Sub

    Private Sub ToolStripMenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem5.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            ' Closes the shared connection before copying so the database file is not held open
            ' during the backup.
            Cnn.Close()
            Dim folderDialog As New FolderBrowserDialog
            folderDialog.Description = "Select back folder"
            If folderDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
                Me.statUslabel.Text = "Taking backup.."
                ' Copies DATA.mdb from the program folder to Data.MDB in the chosen folder, using
                ' statusPbar for progress.
                copyfast.copyfastNow(Application.StartupPath & "\DATA.mdb", folderDialog.SelectedPath & "\Data.MDB", statusPbar)
                Me.statUslabel.Text = "Completed.."
                MsgBox("Backup complete.!", MsgBoxStyle.Information)
                Me.statUslabel.Text = ""
                Me.statusPbar.Value = 0
            End If
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MsgBox(ex.Message, MsgBoxStyle.Critical, strAppTitle)
        End Try
    End Sub

    Private Sub lpBackup()

        SetStatusText("Backup process ...")
        lpState(20, ProgressBarStyle.Marquee, 25)
        ' Copies the database to the D: root with today's date in yyyyMMdd form, so there is one
        ' file per day and a second run on the same day overwrites it.
        File.Copy(Application.StartupPath & "\DATA.mdb", String.Format("D:\DATA{0:yyyyMMdd}.mdb", DateTime.Today), True)

    End Sub

    Private Sub AboutDrariTo2012ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutDrariTo2012ToolStripMenuItem.Click
        Me.Cursor = Cursors.AppStarting
        AboutBox.ShowDialog()
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Fills lvwStatus with one row per comma-separated number from the recipients box, numbered
    ''' from 1, using the same splitting as the send loops but without sending anything.
    ''' </summary>
    Private Sub lploadSimple()

        Dim itmRef As ListViewItem
        Dim iloop As Integer
        Dim cnt As Integer = 0
        Dim iLen As Integer
        Dim iCount As Integer
        Dim ival As Long
        Dim i As Long

        itmRef = New ListViewItem
        ' Clearing first means the rows line up with the zero-based lvwInd2 indexes that the send
        ' loops update.
        lvwStatus.Items.Clear()

        Try
            Do
                iloop = InStr(iloop + 1, txtSMSRecipients.Text, ",")
                If iloop = 0 Then Exit Do Else ival = ival + 1
            Loop

            iLen = 1
            Dim strTxt As String = txtSMSRecipients.Text
            For iCount = 1 To ival + 1

                If strTxt = "" Then
                    Exit For
                End If

                i = InStr(strTxt, ",")
                cnt = cnt + 1
                ' With no comma left, the remaining text is the last number. For "a,b,c" this is
                ' "c" on the third pass, as row 3.
                If i = 0 Then
                    ' Ensure last record is added

                    itmRef = lvwStatus.Items.Add(cnt)
                    itmRef.SubItems.Add(strTxt)
                    Exit For
                Else
                    Dim strSub As String = Mid$(strTxt, iLen, i - 1)
                    itmRef = lvwStatus.Items.Add(cnt)
                    itmRef.SubItems.Add(strSub)

                    strSub = Mid$(strTxt, i + 1)
                    strTxt = strSub
                    iloop = i + 1

                End If

            Next
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Does the same as lpSendSimple, but sends each number as a single PDU through SendSingelFlash
    ''' and does not scroll the status list.
    ''' </summary>
    Private Sub lpSendFlash(ByVal sRecepients As String)

        Dim itmRef As ListViewItem

        Dim iloop As Integer
        Dim cnt As Integer = 0
        Dim lpStsucess As Integer
        Dim iLen As Integer
        Dim iCount As Integer
        Dim ival As Long
        Dim i As Long

        itmRef = New ListViewItem

        lpSendED(False)
        lpState(0, ProgressBarStyle.Marquee, 20)
        ' lvwInd2 is reset so results start again at the first status row.
        lvwInd2 = 0

        Try
            lpCtrlED(False, "S")
            SetStatusText("Preparing to send..")
            Do
                iloop = InStr(iloop + 1, txtSMSRecipients.Text, ",")
                If iloop = 0 Then Exit Do Else ival = ival + 1
            Loop

            iLen = 1
            Dim strTxt As String = sRecepients

            For iCount = 1 To ival + 1
                If bAbort Then Exit For
                If strTxt = "" Then
                    Exit For
                End If

                i = InStr(strTxt, ",")
                cnt = cnt + 1
                If i = 0 Then
                    ' Ensure last record is sent
                    lpState(0, ProgressBarStyle.Marquee, 20)
                    SetStatusText("Sending  " & strTxt)
                    SetLvSuccess2("Sending..", lvwInd2)
                    If SendSingelFlash(strTxt) > 0 Then
                        SetLvSuccess3("Sent", lvwInd2)
                        lpINSgrpSMS("", strTxt, 1)
                    Else
                        SetLvSuccess3("Failed", lvwInd2)
                        lpINSgrpSMS("", strTxt, 0)
                    End If
                    Exit For
                Else
                    Dim strSub As String = Mid$(strTxt, iLen, i - 1)
                    lpState(0, ProgressBarStyle.Marquee, 20)
                    SetStatusText("Sending  " & strSub)
                    SetLvSuccess2("Sending..", lvwInd2)
                    If SendSingelFlash(strSub) > 0 Then
                        SetLvSuccess3("Sent", lvwInd2)
                        lpINSgrpSMS("", strSub, 1)
                        lpStsucess = lpStsucess + 1
                    Else
                        SetLvSuccess3("Failed", lvwInd2)
                        lpINSgrpSMS("", strSub, 0)
                    End If
                    ' The same one-second gap between recipients as in lpSendSimple.
                    System.Threading.Thread.Sleep(1000)

                    strSub = Mid$(strTxt, i + 1)

                    strTxt = strSub
                    iloop = i + 1
                    lvwInd2 = lvwInd2 + 1
                End If
            Next

            If bAbort Then
                lpState(0, ProgressBarStyle.Blocks, 0)
                SetStatusText("")
                lpSendED(True)
                lpCtrlED(True, "")
                ' Clears the flag so a later send is not stopped at once.
                bAbort = False
                MsgBox("Sending aborted.", MsgBoxStyle.Information)
                Exit Sub
            End If
            lpState(0, ProgressBarStyle.Blocks, 0)
            SetStatusText("Finished.")
            lpSendED(True)
            lpCtrlED(True, "")
            MsgBox("Completed .", MsgBoxStyle.Information, strAppTitle)

        Catch ex As Exception

            ' Unlike lpSendSimple, the error text is shown before the UI is restored and tNumbers
            ' is aborted.
            MsgBox(ex.Message, MsgBoxStyle.Critical, strAppTitle)
            lpState(0, ProgressBarStyle.Blocks, 0)
            SetStatusText("Error.")
            lpSendED(True)
            lpCtrlED(True, "")
            tNumbers.Abort()
        End Try

    End Sub


    ''' <summary>
    ''' Shows the key fields of a received, submitted or status-report PDU in a message box; any
    ''' other PDU type shows only its type name.
    ''' </summary>
    Private Sub ShowMessage(ByVal pdu As SmsPdu)

        If TypeOf pdu Is SmsSubmitPdu Then
            Dim tPdu As SmsSubmitPdu = CType(pdu, SmsSubmitPdu)
            MsgBox(tPdu.DestinationAddress & vbLf & _
                           tPdu.UserDataText)
        ElseIf TypeOf pdu Is SmsDeliverPdu Then
            Dim tPdu As SmsDeliverPdu = CType(pdu, SmsDeliverPdu)
            MsgBox(tPdu.OriginatingAddress & vbLf & _
                           tPdu.SCTimestamp.ToString() & vbLf & _
                           tPdu.UserDataText)
        ElseIf TypeOf pdu Is SmsStatusReportPdu Then
            Dim tPdu As SmsStatusReportPdu = CType(pdu, SmsStatusReportPdu)
            MsgBox(tPdu.RecipientAddress & vbLf & _
                           tPdu.Status.ToString() & vbLf & _
                           tPdu.DischargeTime.ToString() & vbLf & _
                           tPdu.MessageReference.ToString())
        Else
            MsgBox(pdu.GetType().ToString())
        End If

    End Sub


    Private Sub sms_MessageReceived(ByVal sender As Object, ByVal e As GsmComm.GsmCommunication.MessageReceivedEventArgs) Handles sms.MessageReceived

    End Sub

    Private Sub sms_MessageSendComplete(ByVal sender As Object, ByVal e As GsmComm.GsmCommunication.MessageEventArgs) Handles sms.MessageSendComplete

    End Sub


    Private Sub sms_ReceiveComplete(ByVal sender As Object, ByVal e As GsmComm.GsmCommunication.ProgressEventArgs) Handles sms.ReceiveComplete

    End Sub

    Private Sub sms_ReceiveProgress(ByVal sender As Object, ByVal e As GsmComm.GsmCommunication.ProgressEventArgs) Handles sms.ReceiveProgress

    End Sub

    Private Sub btnDisconnect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDisconnect.Click

        Try


            ' Refuses to close the port while a send is marked in progress; the user must abort
            ' first.
            If msgOperation = "S" Then
                MsgBox("Message sending in progress. You can't disconnect the device." & vbCr & "If you want to do, Abort message sending and try again.!", MsgBoxStyle.Information)
                Exit Sub
            End If

            ' After closing the port, every device detail field is cleared and the signal timer is
            ' stopped, so no stale modem data stays on screen.
            sms.Close()

            tslblSignal.Image = My.Resources.No_signal
            timerSignal.Enabled = False
            txtManufacture.Text = ""
            txtModel.Text = ""
            txtIMEI.Text = ""
            txtIMSI.Text = ""
            txtNetwork.Text = ""
            txtBattery.Text = ""
            txtSignal.Text = ""
            txtFirmware.Text = ""
            txtTime.Text = ""
            txtOwnNumber.Text = ""
            txtSIMSent.Text = ""
            txtSIMResetTime.Text = ""
            txtSMSCNumber.Text = ""
            ' Re-enables baud rate selection and Connect so a new connection can be set up.
            cmbBaudrate.Enabled = True
            btnConnect.Text = "Connect"
            btnConnect.Enabled = True
            btnDisconnect.Enabled = False
            ' Relies on the tree having at least five root nodes; the fifth is reset to its
            ' disconnected caption.
            TreeView1.Nodes(4).Text = "Devices"
            tsConnectStatus.Image = My.Resources.Disconnect
            tsConnectStatus.Text = "Disconnect"
            MsgBox("Device has been disconnected.", MsgBoxStyle.Information, strAppTitle)
        Catch ex As SystemException
            MsgBox(ex.Message, MsgBoxStyle.Critical, strAppTitle)
        End Try
    End Sub

    Private Sub ProductHomepageToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ProductHomepageToolStripMenuItem.Click
        ' Opens the product homepage by passing its address to the xdg-open command as a separate
        ' process, and does not wait for it.
        System.Diagnostics.Process.Start("xdg-open", "http://www.product-homepage.example")
    End Sub

End Class
