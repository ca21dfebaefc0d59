' Composes and sends SMS through the GSM modem object held in sms, and drives the panels, device
' connection and status views around it. tsBtnOutbox_Click checks the input, copies the message
' into smsTxt and starts a background thread: lpSendGrp for a contact group, or lpSendFlash or
' lpSendSimple for typed numbers. lpSendGrp reads the group's numbers from the database, splits
' the text into PDUs with CreateConcatMessage and sends them with SendMultiple. Worker-side UI
' changes go through helpers that re-invoke themselves on the UI thread. Shared state:
' msgOperation ("S" while a send runs), bAbort (stop request), lvwInd (current status row) and
' smsTxt.
Imports GsmComm.PduConverter
Imports GsmComm.GsmCommunication
Imports System.Threading
Imports System.ComponentModel
Imports galnoRo.Module1
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Stores currentOperation in msgOperation before any marshalling, so the value is set on the
    ''' calling thread. Called from a worker, each of the four InvokeRequired checks sends the whole
    ''' method to the UI thread. The UI-thread pass can therefore run up to four times; every pass
    ''' assigns the same values, so the end state is the same.
    ''' </summary>
    Private Sub lpCtrlED(ByVal ctrlState As Boolean, ByVal currentOperation As String)
        msgOperation = currentOperation
        If optNumbers.InvokeRequired Then

            optNumbers.Invoke(New Action(Of Boolean, String)(AddressOf Me.lpCtrlED), ctrlState, currentOperation)

        Else
            optNumbers.Enabled = ctrlState
        End If

        If txtSMSRecipients.InvokeRequired Then

            txtSMSRecipients.Invoke(New Action(Of Boolean, String)(AddressOf Me.lpCtrlED), ctrlState, currentOperation)

        Else
            txtSMSRecipients.Enabled = ctrlState
        End If

        If cmbCntGroup.InvokeRequired Then

            cmbCntGroup.Invoke(New Action(Of Boolean, String)(AddressOf Me.lpCtrlED), ctrlState, currentOperation)

        Else
            cmbCntGroup.Enabled = ctrlState
        End If

        If txtSMSText.InvokeRequired Then

            txtSMSText.Invoke(New Action(Of Boolean, String)(AddressOf Me.lpCtrlED), ctrlState, currentOperation)

        Else
            txtSMSText.Enabled = ctrlState
        End If
    End Sub
    Private Sub tsBtnOutbox_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsBtnOutbox.Click
        ' lpSendGrp sets msgOperation to "S" through lpCtrlED(False, "S") and clears it with
        ' lpCtrlED(True, ""). This check stops a second worker from starting while one is running.
        If msgOperation = "S" Then
            MsgBox("Please wait, message sending in progress.", MsgBoxStyle.Information)
            Return
        End If
        ' And evaluates both sides, and the click stops only when both the typed recipients and
        ' the group text are empty.
        If txtSMSRecipients.Text = "" And cmbCntGroup.Text = "" Then
            MsgBox("Enter recipient's phone number" & vbCr & Space(24) & "(Or) " & vbCr & "Select the group you wish to send.", MsgBoxStyle.Information, strAppTitle)
            txtSMSRecipients.Focus()
            Return
        End If
        ' The gray placeholder set in ComposeSMSToolStripMenuItem_Click counts as an empty
        ' message, as does text that is only spaces.
        If Len(Trim(txtSMSText.Text)) = 0 Or txtSMSText.Text = "Type your message here!" Then
            MsgBox("Message is empty. Type your message.!", MsgBoxStyle.Information, strAppTitle)
            txtSMSText.Focus()
            Return
        End If

        If sms.IsConnected = False Then
            MsgBox("Device is not connected.!", MsgBoxStyle.Information, strAppTitle)
            Return
        End If
        ' The worker reads smsTxt rather than the textbox, so it sends the text as it was when the
        ' button was pressed.
        smsTxt = txtSMSText.Text
        txtSMSText.Focus()

        If optGroups.Checked = True Then

            ' Thread.Start passes SelectedItem as an Object, which lpSendGrp receives as its
            ' String category. If it is Nothing, lpSendGrp queries with "".
            tGroup = New Thread(AddressOf lpSendGrp)
            ' As a background thread, the worker does not keep the process alive after the form
            ' closes.
            tGroup.IsBackground = True
            ' bAbort is cleared before Start so the new worker does not see an earlier abort.
            bAbort = False
            tGroup.Start(cmbCntGroup.SelectedItem)

        Else
            ' In both cases lploadSimple runs on the UI thread before the worker starts. The
            ' worker gets the raw recipients text as typed.
            If tsbtnFlash.Checked Then
                lploadSimple()
                tNumbers = New Thread(AddressOf lpSendFlash)
                tNumbers.IsBackground = True
                bAbort = False
                tNumbers.Start(txtSMSRecipients.Text)
            Else
                lploadSimple()
                tNumbers = New Thread(AddressOf lpSendSimple)
                tNumbers.IsBackground = True
                bAbort = False
                tNumbers.Start(txtSMSRecipients.Text)
            End If
        End If
    End Sub
    Private Sub GetSMSProperties()
        Try

        Catch ex As System.SystemException
            MsgBox(ex.Message, MsgBoxStyle.Critical, strAppTitle)
        End Try
    End Sub
    ''' <summary>
    ''' ShowDialog blocks until the group dialog closes, so the cursor change covers exactly the
    ''' time the dialog is open.
    ''' </summary>
    Private Sub btnGroups_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGroups.Click
        Me.Cursor = Cursors.AppStarting
        addGroups.ShowDialog()
        Me.Cursor = Cursors.Arrow
    End Sub
    Private Sub findDevices()
    End Sub
    ''' <summary>
    ''' Clearing first means each visit to the Devices panel shows the ports present now, without
    ''' duplicates from earlier scans.
    ''' </summary>
    Sub SearchAllPorts()
        Dim strFound As String
        Dim sPorts() As String = System.IO.Ports.SerialPort.GetPortNames()
        cmbPort.Items.Clear()
        For Each strFound In sPorts

            cmbPort.Items.Add(strFound)
        Next
    End Sub
    Private Sub btnConnect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConnect.Click
        ' With On Error Resume Next, a failing statement is skipped and the next one runs. A
        ' failed Open leaves IsConnected false, so the Else branch reports the error. A bad baud
        ' text leaves iBaudRate at 0 after TryParse.
        On Error Resume Next
        Dim iBaudRate As Integer
        Dim bufSave As New System.Text.StringBuilder
        Int32.TryParse(cmbBaudrate.Text, iBaudRate)
        Me.Cursor = Cursors.WaitCursor
        ' A new modem object is built on every click, so the handler added below is attached to
        ' this object only.
        sms = New GsmComm.GsmCommunication.GsmCommMain(cmbPort.Text, iBaudRate, 500)
        sms.Open()
        If sms.IsConnected() Then
            ' These five reads fill the form fields that txtManufacture_DoubleClick displays, so
            ' they must come before that call.
            info = sms.IdentifyDevice
            sinfo = sms.GetSignalQuality()
            binfo = sms.GetBatteryCharge()
            oinfo = sms.GetCurrentOperator()
            adata = sms.GetSmscAddress()
            txtManufacture_DoubleClick(sender, e)
            TreeView1.Nodes(4).Text = "Devices (Connected)"
            btnConnect.Enabled = False
            btnDisconnect.Enabled = True
            tsConnectStatus.Image = My.Resources.Connect
            tsConnectStatus.Text = "Connected"
            AddHandler sms.MessageReceived, AddressOf sms_MessageReceived
            timerSignal.Enabled = True

            NotifyIcon.ShowBalloonTip(1000, strAppTitle, info.Model & " Connected on " & cmbPort.Text, ToolTipIcon.Info)

            ' Port and baud rate are written on two lines, replacing any earlier contents of
            ' dev.ini (append is False).
            bufSave.AppendLine(cmbPort.Text)
            bufSave.AppendLine(cmbBaudrate.Text)

            Using writer As New System.IO.StreamWriter(sEnvPath & "\drariTo2013\dev.ini", False)
                writer.Write(bufSave.ToString)

            End Using

        Else
            btnDisconnect.Enabled = False
            btnConnect.Enabled = True
            TreeView1.Nodes(4).Text = "Devices"
            tsConnectStatus.Image = My.Resources.Disconnect
            tsConnectStatus.Text = "Disconnect"
            MsgBox("Error in connection.", MsgBoxStyle.Critical, strAppTitle)
            timerSignal.Enabled = False
        End If
        Me.Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' Shows the values cached at connect time without querying the modem again; only the time is
    ''' current. "Reading Info..." is shown first and the manufacturer last, marking progress.
    ''' Update repaints each box at once because the handler runs synchronously on the UI thread.
    ''' </summary>
    Private Sub txtManufacture_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtManufacture.DoubleClick
        Dim lintCounter As Integer = 0
        Dim lCurDateTime As Date = Now
        Dim lSubSribID As String = ""
        On Error Resume Next
        txtManufacture.Text = " Reading Info..."
        txtManufacture.Update()
        txtModel.Text = info.Model
        txtModel.Update()
        txtIMEI.Text = info.SerialNumber
        txtIMEI.Update()
        txtIMSI.Text = ""
        txtIMSI.Update()
        txtTime.Text = lCurDateTime.ToShortDateString & " " & lCurDateTime.ToShortTimeString
        txtTime.Update()
        txtBattery.Text = binfo.BatteryChargeLevel
        txtBattery.Update()
        txtSignal.Text = sinfo.SignalStrength
        txtSignal.Update()
        txtFirmware.Text = info.Revision
        txtFirmware.Update()
        txtOwnNumber.Text = ""
        txtOwnNumber.Update()
        txtSMSCNumber.Text = adata.Address

        txtSMSCNumber.Update()
        txtNetwork.Text = oinfo.TheOperator
        txtNetwork.Update()
        txtManufacture.Text = info.Manufacturer
        txtManufacture.Update()

    End Sub
    Private Sub optNumbers_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optNumbers.CheckedChanged
        If optNumbers.Checked = True Then
            txtSMSRecipients.Enabled = True
            ' Setting SelectedIndex to -1 raises cmbCntGroup_SelectedIndexChanged, which reruns
            ' its query with an empty category before the list is cleared here.
            cmbCntGroup.SelectedIndex = -1
            cmbCntGroup.Enabled = False
            lvwStatus.Items.Clear()
        End If
    End Sub
    ''' <summary>
    ''' Refills the group combo from customercategorymaster. Exceptions are swallowed, so on failure
    ''' the combo may be left empty or unchanged.
    ''' </summary>
    Private Sub lpCmbGroup()
        Dim lCmd As OleDb.OleDbCommand
        Dim lReader As OleDb.OleDbDataReader
        Dim lsSql As String
        Try
            DBCon()

            lsSql = "select category from customercategorymaster"

            lCmd = New OleDb.OleDbCommand(lsSql, Cnn)
            lReader = lCmd.ExecuteReader
            cmbCntGroup.Items.Clear()
            If lReader.HasRows Then
                While (lReader.Read = True)
                    cmbCntGroup.Items.Add(lReader("category"))
                End While
            End If
            lReader.Close()
            lCmd.Dispose()
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Lists the group's numbers in lvwStatus, one row per contact in rNO order. Column 0 holds a
    ''' running number 1, 2, 3..., and column 1 holds the mobile number. lpSendGrp uses the same
    ''' ORDER BY RNO, so row lvwInd matches the contact being sent and its status lands in column 2.
    ''' </summary>
    Private Sub cmbCntGroup_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbCntGroup.SelectedIndexChanged
        Try
            Dim lCmd As OleDb.OleDbCommand
            Dim lReader As OleDb.OleDbDataReader
            Dim lSNo As Integer
            Dim lItem As ListViewItem
            Dim lsSql As String
            lvwStatus.Items.Clear()

            DBCon()

            lsSql = "sELECT mOBILENO fROM cUSTOMERMASTERGENERAL wHERE cUSTOMERCATE=? oRDER bY rNO"

            lCmd = New OleDb.OleDbCommand(lsSql, Cnn)
            ' Convert.ToString turns a Nothing selection into "", so clearing the combo still runs
            ' a valid query.
            lCmd.Parameters.AddWithValue("?", Convert.ToString(cmbCntGroup.SelectedItem))
            lReader = lCmd.ExecuteReader
            If lReader.HasRows Then
                While (lReader.Read = True)
                    lSNo = lSNo + 1
                    lItem = lvwStatus.Items.Add(lSNo)
                    lItem.SubItems.Add(lReader("mOBILENO"))
                End While
            End If
            lReader.Close()
            lCmd.Dispose()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Each menu handler shows its own panel and hides the other seven, so only one panel is
    ''' visible at a time.
    ''' </summary>
    Private Sub ContactsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ContactsToolStripMenuItem.Click
        pnlContacts.Visible = True
        pnlMessages.Visible = False
        pnlShortSMS.Visible = False
        pnlDynamicSMS.Visible = False
        pnlDevices.Visible = False
        pnlReports.Visible = False
        pnlRetryFailed.Visible = False
        pnlOutbox.Visible = False
        lpLOADCONTACTS(lstCnt, "")
        lpLOADCNTGRP(lstCntGrp)

    End Sub

    Private Sub MessagesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MessagesToolStripMenuItem.Click
        pnlMessages.Visible = True
        pnlContacts.Visible = False
        pnlShortSMS.Visible = False
        pnlDynamicSMS.Visible = False
        pnlDevices.Visible = False
        pnlReports.Visible = False
        pnlRetryFailed.Visible = False
        pnlOutbox.Visible = False
        lpLOADMSG(lstMsg, "")
        lpLOADMSGGRP(lstMsgGrp)
    End Sub

    Private Sub ComposeSMSToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComposeSMSToolStripMenuItem.Click
        pnlContacts.Visible = False
        pnlMessages.Visible = False
        pnlDynamicSMS.Visible = False
        pnlDevices.Visible = False
        pnlReports.Visible = False
        pnlRetryFailed.Visible = False
        pnlOutbox.Visible = False
        pnlShortSMS.Dock = DockStyle.Fill
        pnlShortSMS.Visible = True
        ' While a send runs, the panel is shown but the combo, text and status list are left alone
        ' so progress stays visible.
        If msgOperation = "S" Then
            Return
        End If
        lpCmbGroup()
        lpAddmenu(tsddbtnMsgTemplate)
        statUslabel.Text = ""
        Me.Cursor = Cursors.Arrow
        tsShortSMSChar.Text = ""
        ' This placeholder is the exact text tsBtnOutbox_Click treats as an empty message.
        txtSMSText.Text = "Type your message here!"
        txtSMSText.Font = New Font("Arial", 18, FontStyle.Italic)
        txtSMSText.ForeColor = Color.LightGray
        lvwStatus.Items.Clear()
    End Sub

    Private Sub DevicesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DevicesToolStripMenuItem.Click
        pnlContacts.Visible = False
        pnlMessages.Visible = False
        pnlShortSMS.Visible = False
        pnlDynamicSMS.Visible = False
        pnlReports.Visible = False
        pnlRetryFailed.Visible = False
        pnlOutbox.Visible = False
        pnlDevices.Dock = DockStyle.Fill
        pnlDevices.Visible = True
        SearchAllPorts()
        ' Selects the fifth entry of the baud-rate list each time the Devices panel opens.
        cmbBaudrate.SelectedIndex = 4
    End Sub
    Private Sub SetStatusText(ByVal stext As String)

        ' Called from a worker, the method re-invokes itself synchronously on the UI thread, where
        ' InvokeRequired is false and the Else branch runs. The helpers below follow the same
        ' pattern.
        If statusStrip.InvokeRequired Then

            statusStrip.Invoke(New Action(Of String)(AddressOf Me.SetStatusText), New Object() {stext})

        Else

            statUslabel.Text = stext

        End If
    End Sub
    ''' <summary>
    ''' lpSendGrp uses Marquee at speed 20 while sending, and Blocks at speed 0 to stop the
    ''' animation.
    ''' </summary>
    Private Sub lpState(ByVal lvalue As Integer, ByVal lStyle As ProgressBarStyle, ByVal lSpeed As Byte)

        If statusStrip.InvokeRequired Then

            statusStrip.Invoke(New Action(Of Integer, ProgressBarStyle, Byte)(AddressOf Me.lpState), lvalue, lStyle, lSpeed)

        Else

            statusPbar.Value = lvalue
            statusPbar.Style = lStyle
            statusPbar.MarqueeAnimationSpeed = lSpeed

        End If
    End Sub
    Private Sub lpSendED(ByVal bln As Boolean)

        If ToolStrip8.InvokeRequired Then
            ToolStrip8.Invoke(New Action(Of Boolean)(AddressOf Me.lpSendED), New Object() {bln})

        Else
            ' True restores the idle toolbar. False disables sending, templates and outbox sending
            ' during a send and enables Abort.
            If bln = True Then
                tsBtnOutbox.Enabled = True
                tsbtnAbort.Enabled = False
                tsddbtnMsgTemplate.Enabled = True
                tsbtnsendOutbox.Enabled = True
            Else

                tsBtnOutbox.Enabled = False
                tsbtnAbort.Enabled = True
                tsddbtnMsgTemplate.Enabled = False
                tsbtnsendOutbox.Enabled = False
            End If
        End If
    End Sub
    Private Sub lpSendOutED(ByVal bln As Boolean)

        If tsOutbox.InvokeRequired Then
            tsOutbox.Invoke(New Action(Of Boolean)(AddressOf Me.lpSendOutED), New Object() {bln})

        Else
            If bln = True Then
                tsBtnForward.Enabled = True
                tsbtnOutAbort.Enabled = False
            Else

                ' Only the False branch touches tsBtnDelete; True does not re-enable it.
                tsBtnForward.Enabled = False
                tsBtnDelete.Enabled = False
                tsbtnOutAbort.Enabled = True
            End If
        End If
    End Sub
    Private Sub lpAbortED(ByVal bln As Boolean)

        If ToolStrip8.InvokeRequired Then

            ToolStrip8.Invoke(New Action(Of Boolean)(AddressOf Me.lpAbortED), New Object() {bln})

        Else
            tsbtnAbort.Enabled = bln
        End If
    End Sub
    Private Sub lpMsgED(ByVal bln As Boolean)

        If ToolStrip8.InvokeRequired Then

            ToolStrip8.Invoke(New Action(Of Boolean)(AddressOf Me.lpMsgED), New Object() {bln})

        Else
            tsddbtnMsgTemplate.Enabled = bln
        End If
    End Sub
    Private Sub SetMobNo(ByVal stext As String)

        If lvwStatus.InvokeRequired Then

            lvwStatus.Invoke(New Action(Of String)(AddressOf Me.SetMobNo), New Object() {stext})

        Else

            ' Adds a new row whose first column is stext. SetSrNo below does the same.
            lvwStatus.Items.Add(stext)

        End If
    End Sub
    Private Sub SetMobNoNew(ByVal stext As String)

        If lvwStatus.InvokeRequired Then

            lvwStatus.Invoke(New Action(Of String)(AddressOf Me.SetMobNoNew), New Object() {stext})

        Else

            ' Always appends to the first row, whatever the list holds.
            lvwStatus.Items(0).SubItems.Add(stext)

        End If
    End Sub


    Private Sub SetSrNo(ByVal stext As String)

        If lvwStatus.InvokeRequired Then

            lvwStatus.Invoke(New Action(Of String)(AddressOf Me.SetSrNo), New Object() {stext})

        Else

            lvwStatus.Items.Add(stext)

        End If
    End Sub
    Private Sub setlvTopitem(ByVal iIndex As Integer)

        If lvwStatus.InvokeRequired Then

            lvwStatus.Invoke(New Action(Of Integer)(AddressOf Me.setlvTopitem), New Object() {iIndex})

        Else
            ' From index 11 on, the top row becomes index - 9. For example, index 15 puts row 6 at
            ' the top, which keeps the current row in view as the list grows.
            If iIndex >= 11 Then lvwStatus.TopItem = lvwStatus.Items(iIndex - 9)
        End If
    End Sub
    Private Sub setlvTopitemOutbox(ByVal iIndex As Integer)

        If LstOutbox.InvokeRequired Then

            LstOutbox.Invoke(New Action(Of Integer)(AddressOf Me.setlvTopitemOutbox), New Object() {iIndex})

        Else
            ' Uses a threshold of 10 and an offset of 10. For example, index 12 puts row 2 at the
            ' top.
            If iIndex >= 10 Then LstOutbox.TopItem = LstOutbox.Items(iIndex - 10)
        End If
    End Sub
    Private Sub setlvTopitemXls(ByVal iIndex As Integer)

        If lvXls.InvokeRequired Then

            lvXls.Invoke(New Action(Of Integer)(AddressOf Me.setlvTopitemXls), New Object() {iIndex})

        Else
            If iIndex >= 11 Then lvXls.TopItem = lvXls.Items(iIndex - 9)
        End If
    End Sub
    Private Sub setlvTopitemlvr(ByVal iIndex As Integer)

        If lvR.InvokeRequired Then

            lvR.Invoke(New Action(Of Integer)(AddressOf Me.setlvTopitemlvr), New Object() {iIndex})

        Else
            If iIndex >= 11 Then lvR.TopItem = lvR.Items(iIndex - 9)
        End If
    End Sub
    Private Sub SetLvSuccess(ByVal stext As String)

        If lvwStatus.InvokeRequired Then

            lvwStatus.Invoke(New Action(Of String)(AddressOf Me.SetLvSuccess), New Object() {stext})

        Else
            ' Reads the shared lvwInd when it runs on the UI thread, not when the worker called
            ' it.
            lvwStatus.Items(lvwInd).SubItems.Add(stext)

        End If
    End Sub
    Private Sub SetTrvNode(ByVal Cnt As Integer)

        If TreeView1.InvokeRequired Then
            TreeView1.Invoke(New Action(Of Integer)(AddressOf Me.SetTrvNode), New Object() {Cnt})

        Else


            ' Node 7 shows the outbox count. Zero drops the number and leaves "Outbox ".
            If Cnt = 0 Then
                TreeView1.Nodes(7).Text = "Outbox "
            Else
                TreeView1.Nodes(7).Text = "Outbox (" & Cnt & ")"

            End If
        End If
    End Sub
    Private Sub SetLvSuccess2(ByVal stext As String, ByVal iRow As Integer)

        If lvwStatus.InvokeRequired Then

            lvwStatus.Invoke(New Action(Of String, Integer)(AddressOf Me.SetLvSuccess2), New Object() {stext, iRow})

        Else
            ' Appends a new column to row iRow. For a group row from
            ' cmbCntGroup_SelectedIndexChanged, this becomes SubItems(2), which SetLvSuccess3
            ' later overwrites.
            lvwStatus.Items(iRow).SubItems.Add(stext)

        End If
    End Sub
    Private Sub SetLvSuccess3(ByVal stext As String, ByVal iRow As Integer)

        If lvwStatus.InvokeRequired Then

            lvwStatus.Invoke(New Action(Of String, Integer)(AddressOf Me.SetLvSuccess3), New Object() {stext, iRow})

        Else

            lvwStatus.Items(iRow).SubItems(2).Text = stext

        End If
    End Sub
    Private Sub SetLvOutbox(ByVal stext As String, ByVal iRow As Integer)

        If LstOutbox.InvokeRequired Then

            LstOutbox.Invoke(New Action(Of String, Integer)(AddressOf Me.SetLvOutbox), New Object() {stext, iRow})

        Else

            LstOutbox.Items(iRow).SubItems(4).Text = stext

        End If
    End Sub
    Private Sub SetLvDynamicStatus(ByVal stext As String, ByVal iRow As Integer)

        If lvXls.InvokeRequired Then

            lvXls.Invoke(New Action(Of String, Integer)(AddressOf Me.SetLvDynamicStatus), New Object() {stext, iRow})

        Else

            ' Appends the status to the row's first column after a space, keeping earlier text.
            lvXls.Items(iRow).SubItems(0).Text = lvXls.Items(iRow).SubItems(0).Text & " " & stext

        End If
    End Sub
    Private Sub SetlvClear()

        If lvwStatus.InvokeRequired Then

            ' The delegate is bound to the list's item collection, so Invoke runs Clear on the UI
            ' thread.
            lvwStatus.Invoke(New Action(AddressOf Me.lvwStatus.Items.Clear))

        Else
            lvwStatus.Items.Clear()
        End If
    End Sub

    Private Sub SetcmbReset()

        If cmbCntGroup.InvokeRequired Then

            ' lpCmb is the UI-thread body. Setting -1 raises cmbCntGroup_SelectedIndexChanged,
            ' which clears lvwStatus and queries with an empty category.
            cmbCntGroup.Invoke(New Action(AddressOf Me.lpCmb))

        Else
            cmbCntGroup.SelectedIndex = -1

        End If
    End Sub
    Private Sub lpCmb()

        cmbCntGroup.SelectedIndex = -1

    End Sub

    ''' <summary>
    ''' Runs on tGroup. It locks the compose controls and marks the send in progress, then reads the
    ''' group's numbers in RNO order. For each contact it waits one second, builds PDUs from smsTxt
    ''' &amp; strailString, sends them, and sets row lvwInd to "Sent" or "Failed". Each result is
    ''' logged through lpINSgrpSMS with 1 or 0. Status updates assume lvwStatus already holds one
    ''' row per contact; a missing row raises an exception that goes to the Catch.
    ''' </summary>
    Public Sub lpSendGrp(ByVal lsCate As String)

        Dim lCmd As OleDb.OleDbCommand
        Dim lglvwItem As New ListViewItem
        Dim pdus() As GsmComm.PduConverter.OutgoingSmsPdu
        Dim lReader As OleDb.OleDbDataReader
        Dim lsPhone As String = ""

        ' lvwInd counts lvwStatus rows from the top, so it starts at 0 for each send.
        lvwInd = 0
        Try
            lpCtrlED(False, "S")
            lpSendED(False)
            lpState(0, ProgressBarStyle.Marquee, 20)
            SetStatusText("Preparing to send..")
            GetSMSProperties()

            DBCon()

            lCmd = New OleDb.OleDbCommand("select mobileno from customermastergeneral where customercate=? ORDER BY RNO", Cnn)
            lCmd.Parameters.AddWithValue("?", If(lsCate, ""))
            lReader = lCmd.ExecuteReader
            If lReader.HasRows Then
                lpState(0, ProgressBarStyle.Marquee, 20)
                While lReader.Read

                    ' bAbort is the abort flag and is checked once per contact, so an abort takes
                    ' effect only between contacts, never in the middle of a multi-part message.
                    If bAbort Then

                        GoTo lpByPass
                    End If


                    lsPhone = lReader("mobileno")
                    SetStatusText("Sending  " & lsPhone)
                    SetLvSuccess2("Sending..", lvwInd)
                    ' Together with SendMultiple's one-second wait after each part, a two-part
                    ' message to three contacts takes at least 3 × (1 + 2) = 9 seconds.
                    System.Threading.Thread.Sleep(1000)
                    ' unicode is False, so the text goes through the non-Unicode concatenation
                    ' overload.
                    pdus = CreateConcatMessage(smsTxt & strailString, lReader("mobileno"), False, False)
                    If Not pdus Is Nothing Then

                        ' SendMultiple returns 1 only if every part went out without an exception,
                        ' and -1 otherwise. If a later part fails, earlier parts may already be
                        ' sent while the row shows "Failed".
                        If SendMultiple(pdus) > 0 Then
                            SetLvSuccess3("Sent", lvwInd)
                            lvwInd = lvwInd + 1
                            lpINSgrpSMS(lsCate, lReader("mobileno"), 1)

                        Else
                            SetLvSuccess3("Failed", lvwInd)
                            lvwInd = lvwInd + 1
                            lpINSgrpSMS(lsCate, lReader("mobileno"), 0)
                        End If

                    Else
                        ' No parts could be built for this number; the next contact has the next row.
                        lvwInd = lvwInd + 1
                    End If
                    ' Scrolls to the row just handled, since lvwInd already points at the next
                    ' one.
                    setlvTopitem(lvwInd - 1)


                End While
lpByPass:
                lvwInd = lvwInd + 1

            End If
            lReader.Close()
            lCmd.Dispose()
            ' On abort the list and group selection are left in place so the per-row statuses stay
            ' visible. bAbort is cleared so the next send does not stop at once.
            If bAbort Then

                lpState(0, ProgressBarStyle.Blocks, 0)
                SetStatusText("")
                lpSendED(True)
                lpCtrlED(True, "")
                MsgBox("Sending aborted.", MsgBoxStyle.Information, strAppTitle)
                bAbort = False
                Return
            End If

            ' A normal finish clears the status list and group selection, unlike the abort path
            ' above.
            lpState(0, ProgressBarStyle.Blocks, 0)
            SetStatusText("Finish sending.")
            lpSendED(True)
            SetlvClear()
            SetcmbReset()
            lpCtrlED(True, "")
            MsgBox("Completed.", MsgBoxStyle.Information, strAppTitle)
            SetStatusText("")

            lReader.Close()
            lCmd.Dispose()


        Catch ex As Exception
            ' Restores the toolbar, controls and progress bar before reporting, so the form is
            ' usable again after an error. tGroup is the running thread, so the final Abort ends
            ' this worker.
            lpState(0, ProgressBarStyle.Blocks, 0)
            SetStatusText("")
            lpSendED(True)
            lpCtrlED(True, "")
            MsgBox(ex.Message, MsgBoxStyle.Critical, strAppTitle)
            tGroup.Abort()
        End Try

    End Sub
    ''' <summary>
    ''' Declared without As, so it returns Object, which the caller assigns to its PDU array. It
    ''' returns Nothing when the library throws or produces no parts, and lpSendGrp then skips that
    ''' contact. showParts is not read.
    ''' </summary>
    Private Function CreateConcatMessage(ByVal message As String, ByVal numberr As String, ByVal unicode As Boolean, ByVal showParts As Boolean)
        ' Create concat message
        Dim pdusT() As GsmComm.PduConverter.OutgoingSmsPdu = Nothing
        Try

            If Not unicode Then
                pdusT = GsmComm.PduConverter.SmartMessaging.SmartMessageFactory.CreateConcatTextMessage(message, numberr)
            Else
                ' With unicode True, the overload taking a Boolean flag is used.
                pdusT = GsmComm.PduConverter.SmartMessaging.SmartMessageFactory.CreateConcatTextMessage(message, True, numberr)
            End If

        Catch se As System.Exception
            Return Nothing

        End Try

        If pdusT.Length = 0 Then
            ' Should not happen...
            Return Nothing
        End If

        Return pdusT
    End Function
    ''' <summary>
    ''' Sends the parts in order with a one-second pause after each. It returns 1 once all are sent.
    ''' The first exception stops the loop, so later parts are not sent, and the function returns
    ''' -1.
    ''' </summary>
    Private Function SendMultiple(ByVal pdusO() As GsmComm.PduConverter.OutgoingSmsPdu) As Integer
        Dim lidxTotal As Integer = pdusO.Length ' count

        Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        Try
            ' Send status message(s)
            Dim lidx As Integer = 0
            For Each pdu As GsmComm.PduConverter.OutgoingSmsPdu In pdusO
                lidx += 1


                ' Send message
                sms.SendMessage(pdu)

                ' Wait a second before sending the next message part
                System.Threading.Thread.Sleep(1000)
            Next
            Return 1

        Catch ex As Exception
            Return -1
        End Try

    End Function


End Class
