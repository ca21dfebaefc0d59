' Shows one work panel at a time when a navigation tree node is clicked: the chosen panel is
' docked to fill the window, the others are hidden, and that panel's lists are reloaded through
' loader routines of the form. A timer scrolls ListView1 by posting vertical scroll messages in a
' stored direction. The shared msgOperation flag is "S" while messages are being sent. In that
' state the Short SMS, Dynamic SMS, Outbox and Failed branches skip their resets and reloads, and
' the Exit node asks for confirmation. Exiting sets bAbort, disposes the tray icon, closes the
' modem connection if it is open and ends the process.
Imports GsmComm.PduConverter
Imports GsmComm.GsmCommunication
Imports GsmComm.Interfaces
Imports Microsoft.Office.Interop
Imports System.Runtime.InteropServices
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms
Imports Microsoft.Win32

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

#End Region

    ' Not connected until btnConnect_Click opens a port, so the send checks can ask it at once.
    Private WithEvents sms As New GsmCommMain("", 0, 0)

#Region "Component Event"

    ''' <summary>
    ''' Each tick scrolls ListView1 one step in whatever direction mintScrollDirection holds at that
    ''' moment; this handler never changes the direction.
    ''' </summary>
    Private Sub tmrLVScroll_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrLVScroll.Tick

        ScrollControl(Me.ListView1, mintScrollDirection)

    End Sub

    Private Sub ScrollControl(ByRef objControl As Control, ByRef intDirection As Integer)

        ' WindowS message constant
        Const WM_VSCROLL As Integer = &H115
        ' WM_VSCROLL carries the scroll request code (such as line up or line down) in wParam. An
        ' lParam of 0 targets the control's own standard scroll bar rather than a separate scroll
        ' bar control.
        SendMessage(objControl.Handle.ToInt32(), WM_VSCROLL, intDirection, 0)

    End Sub

    ''' <summary>
    ''' Resets every item to black text on white, undoing any highlight colours; an empty list runs
    ''' the loop zero times.
    ''' </summary>
    Private Sub ClearLVHighlight(ByVal objLV As ListView)
        Dim i As Integer

        ' loop through each entry in the list
        For i = 0 To objLV.Items.Count - 1

            With objLV.Items(i)
                ' remove the appearance
                .ForeColor = Color.Black
                .BackColor = Color.White
            End With

        Next i

    End Sub

    Private Sub TreeView1_LocationChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TreeView1.LocationChanged

    End Sub

    ''' <summary>
    ''' Branches on the clicked node's Name; a name not listed falls through and does nothing. Any
    ''' exception in a branch disposes the tray icon and ends the application.
    ''' </summary>
    Private Sub TreeView1_NodeMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles TreeView1.NodeMouseClick
        Try
            If (e.Node.Name = "trvContacts") Then
                Me.Cursor = Cursors.WaitCursor
                Me.pnlMessages.Visible = False
                Me.pnlShortSMS.Visible = False
                Me.pnlImpContacts.Visible = False
                Me.pnlDevices.Visible = False
                Me.pnlOutbox.Visible = False
                Me.pnlReports.Visible = False
                Me.pnlRetryFailed.Visible = False
                Me.pnlDynamicSMS.Visible = False

                ' Docking to Fill makes the contacts panel take the whole client area that the
                ' hidden panels used to share.
                Me.pnlContacts.Dock = DockStyle.Fill
                Me.pnlContacts.Visible = True
                ' Edit and delete buttons for contacts and groups start disabled every time the
                ' panel opens, before both lists are reloaded.
                Me.tsCntEdit.Enabled = False
                Me.tsCntDelete.Enabled = False
                Me.tsCntGrpEdit.Enabled = False
                Me.tsCntGrpDelete.Enabled = False
                lpLOADCONTACTS(Me.lstCnt, "")
                lpLOADCNTGRP(Me.lstCntGrp)
                Me.Cursor = Cursors.Arrow
            ElseIf e.Node.Name = "trvMessages" Then
                Me.Cursor = Cursors.WaitCursor
                Me.pnlMessages.Dock = DockStyle.Fill
                Me.pnlMessages.Visible = True
                Me.pnlContacts.Visible = False
                Me.pnlShortSMS.Visible = False
                Me.pnlImpContacts.Visible = False
                Me.pnlDevices.Visible = False
                Me.pnlOutbox.Visible = False
                Me.pnlReports.Visible = False
                Me.pnlRetryFailed.Visible = False
                Me.pnlDynamicSMS.Visible = False
                ' Moves the now hidden contacts panel back to (0, 3); it has no effect on what the
                ' messages panel shows.
                Me.pnlContacts.Location = New Point(0, 3)
                Me.tsMsgEdit.Enabled = False
                Me.tsMsgDelete.Enabled = False
                Me.tsMsgGrpEdit.Enabled = False
                Me.tsMsgGrpDelete.Enabled = False
                lpLOADMSG(Me.lstMsg, "")
                lpLOADMSGGRP(Me.lstMsgGrp)
                Me.Cursor = Cursors.Arrow


            ElseIf e.Node.Name = "trvShortSMS" Then
                Me.Cursor = Cursors.WaitCursor
                Me.pnlShortSMS.Dock = DockStyle.Fill
                Me.pnlShortSMS.Visible = True
                Me.pnlContacts.Visible = False
                Me.pnlMessages.Visible = False
                Me.pnlImpContacts.Visible = False
                Me.pnlDevices.Visible = False
                Me.pnlOutbox.Visible = False
                Me.pnlReports.Visible = False
                Me.pnlRetryFailed.Visible = False
                Me.pnlDynamicSMS.Visible = False
                ' While a send is running ("S"), the panel is only shown. The group combo,
                ' template menu, status text, character count, message box and status list are
                ' left untouched so the running send's display stays intact.
                If msgOperation <> "S" Then

                    Call lpCmbGroup()
                    Call lpAddmenu(tsddbtnMsgTemplate)
                    Me.statUslabel.Text = ""
                    Me.Cursor = Cursors.Arrow
                    Me.tsShortSMSChar.Text = ""
                    ' Placeholder text is drawn large, italic and light gray. The dynamic branch
                    ' compares against this same literal to tell a placeholder from a real
                    ' message, so the two strings must stay identical.
                    Me.txtSMSText.Text = "Type your message here!"
                    Me.txtSMSText.Font = New Font("Arial", 18, FontStyle.Italic)
                    Me.txtSMSText.ForeColor = Color.LightGray
                    Me.lvwStatus.Items.Clear()
                End If
                Me.Cursor = Cursors.Default

            ElseIf e.Node.Name = "trvDynamicSMS" Then
                Me.Cursor = Cursors.WaitCursor
                Me.pnlDynamicSMS.Dock = DockStyle.Fill
                Me.pnlDynamicSMS.Visible = True

                Me.pnlContacts.Visible = False
                Me.pnlMessages.Visible = False
                Me.pnlShortSMS.Visible = False
                Me.pnlImpContacts.Visible = False
                Me.pnlDevices.Visible = False
                Me.pnlOutbox.Visible = False
                Me.pnlReports.Visible = False
                Me.pnlRetryFailed.Visible = False
                If msgOperation <> "S" Then
                    ' Resets the box only when it is blank or still holds the placeholder, so a
                    ' message the user typed survives switching away and back.
                    If Len(Trim(Me.txtDynamicMsg.Text)) = 0 Or Me.txtDynamicMsg.Text = "Type your message here!" Then
                        Me.txtDynamicMsg.Text = "Type your message here!"
                        Me.txtDynamicMsg.Font = New Font("Arial", 18, FontStyle.Italic)
                        Me.txtDynamicMsg.ForeColor = Color.LightGray
                    End If

                    lpAddmenu(Me.tsddbDyMsgTemp)
                    Me.tsbtnAbortDynamic.Enabled = False
                    ' Both send buttons need more than one row in lvXls. One row leaves them
                    ' disabled, and two rows enable them.
                    If Me.lvXls.Items.Count > 1 Then
                        Me.tsbtnSendDynamic.Enabled = True
                        Me.tsbtndySendOutbox.Enabled = True
                    Else
                        Me.tsbtnSendDynamic.Enabled = False
                        Me.tsbtndySendOutbox.Enabled = False
                    End If

                    Me.tsbtnAbortDynamic.Enabled = False

                End If
                Me.Cursor = Cursors.Default
            ElseIf e.Node.Name = "trvDevices" Then
                Me.Cursor = Cursors.WaitCursor
                Me.pnlDevices.Visible = True
                Me.pnlDevices.Dock = DockStyle.Fill
                Me.pnlContacts.Visible = False
                Me.pnlMessages.Visible = False
                Me.pnlShortSMS.Visible = False
                Me.pnlImpContacts.Visible = False
                Me.pnlOutbox.Visible = False
                Me.pnlReports.Visible = False
                Me.pnlRetryFailed.Visible = False
                Me.pnlDynamicSMS.Visible = False
                ' Ports are searched again on every visit, and then the fifth baud rate entry
                ' (index 4) is selected as the default.
                SearchAllPorts()
                Me.cmbBaudrate.SelectedIndex = 4
                Me.Cursor = Cursors.Arrow

            ElseIf e.Node.Name = "trvOutbox" Then
                Me.Cursor = Cursors.WaitCursor
                Me.pnlOutbox.Visible = True
                Me.pnlContacts.Visible = False
                Me.pnlMessages.Visible = False
                Me.pnlShortSMS.Visible = False
                Me.pnlImpContacts.Visible = False
                Me.pnlDevices.Visible = False
                Me.pnlReports.Visible = False
                Me.pnlRetryFailed.Visible = False
                Me.pnlDynamicSMS.Visible = False
                ' During a send, the outbox panel becomes visible but is not docked, its buttons
                ' are not reset and its list is not reloaded.
                If msgOperation <> "S" Then

                    Me.pnlOutbox.Dock = DockStyle.Fill
                    Me.tsBtnDelete.Enabled = False
                    Me.tsbtnOutAbort.Enabled = False
                    lpOutboxmsg(LstOutbox)
                End If
                Me.Cursor = Cursors.Arrow
            ElseIf e.Node.Name = "trvReports" Then
                Me.Cursor = Cursors.WaitCursor
                Me.pnlReports.Visible = True
                Me.pnlReports.Dock = DockStyle.Fill
                Me.pnlContacts.Visible = False
                Me.pnlMessages.Visible = False
                Me.pnlShortSMS.Visible = False
                Me.pnlImpContacts.Visible = False
                Me.pnlDevices.Visible = False
                Me.pnlOutbox.Visible = False
                Me.pnlRetryFailed.Visible = False
                Me.pnlDynamicSMS.Visible = False
                ' Reloads the report list with mode 2 and sets the filter combo to its third entry
                ' (index 2). The delete button stays disabled until something else enables it.
                Call lpgrpmsgRpt(Me.lv1, 2)
                Me.tsbtnRptDelete.Enabled = False
                Me.cmbFilterby.SelectedIndex = 2
                Me.Cursor = Cursors.Arrow
            ElseIf e.Node.Name = "trvFailed" Then
                Me.Cursor = Cursors.WaitCursor
                Me.pnlRetryFailed.Visible = True
                Me.pnlContacts.Visible = False
                Me.pnlMessages.Visible = False
                Me.pnlShortSMS.Visible = False
                Me.pnlImpContacts.Visible = False
                Me.pnlDevices.Visible = False
                Me.pnlOutbox.Visible = False
                Me.pnlReports.Visible = False
                Me.pnlDynamicSMS.Visible = False
                ' As with the outbox, docking and the retry list reload (mode 1) are skipped while
                ' a send is running.
                If msgOperation <> "S" Then
                    Me.pnlRetryFailed.Dock = DockStyle.Fill
                    Call lpgrpmsgRetry(Me.lvR, 1)
                    Me.tsbtnDelmsg.Enabled = False
                End If
                Me.Cursor = Cursors.Arrow
            ElseIf e.Node.Name = "trvExit" Then
                If msgOperation = "S" Then
                    ' DefaultButton2 makes No the default answer, so pressing Enter cancels the
                    ' exit and leaves the send running.
                    If MsgBox("Message sending in progress. Are you sure want to exit?", MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2 + MsgBoxStyle.Information) = MsgBoxResult.No Then
                        Exit Sub
                    Else
                        ' bAbort is raised before the port is closed, which signals any send loop
                        ' checking it to stop.
                        bAbort = True
                        NotifyIcon.Dispose()

                        ' Close is only called on an open connection; sms starts with no port and
                        ' stays unconnected until a connect happens.
                        If sms.IsConnected = True Then
                            sms.Close()
                        End If
                        End
                    End If
                Else
                    ' When nothing is being sent, the app exits without asking. End stops the
                    ' process at once without running form closing events, which is why the tray
                    ' icon is disposed explicitly first.
                    bAbort = True
                    NotifyIcon.Dispose()

                    If sms.IsConnected = True Then
                        sms.Close()
                    End If
                    End
                End If

            Else

            End If


        Catch ex As Exception
            ' Disposing the icon here keeps a stale tray icon from lingering after End terminates
            ' the process.
            NotifyIcon.Dispose()
            End
        End Try
    End Sub
    Private Sub Form1_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed

    End Sub
#End Region


End Class
