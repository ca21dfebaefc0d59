''' <summary>Send to Outbox, the Outbox, Retry Failed and Reports lists on the shipped schema.</summary>
Public Class OutboxTests
    <Fact>
    Public Sub SendToOutboxFromNumbersGroupAndSheetThenListCountAndDelete()
        UI.Run(Sub()
                   Dim form As galnoRo.Form1 = UI.Main()
                   ContactTests.Seed()
                   ContactTests.Open(form, "trvShortSMS")
                   ' The apostrophe and double quotes must come back unchanged from storage.
                   form.txtSMSText.Text = "It's ""on"""
                   ' Each comma-separated number queues its own row.
                   form.txtSMSRecipients.Text = "500,501"
                   UI.Invoke(form, "tsbtnsendOutbox_Click", Nothing, EventArgs.Empty)
                   form.optGroups.Checked = True
                   form.cmbCntGroup.SelectedItem = "Friends"
                   form.txtSMSText.Text = "To friends"
                   ' Group mode queues one row per member of Friends.
                   UI.Invoke(form, "tsbtnsendOutbox_Click", Nothing, EventArgs.Empty)
                   ContactTests.Open(form, "trvDynamicSMS")
                   form.lvXls.Items.Clear()
                   UI.Invoke(form, "ImportExcel", ExcelTests.Sheet({"Ann", "600"}, {"Bob", "601"}))
                   ' Index 1 takes the sheet's second column as the numbers, while »1» fills in
                   ' the first, the name.
                   form.cmbColumns.SelectedIndex = 1
                   form.txtDynamicMsg.Text = "Hi »1»"
                   UI.Invoke(form, "tsbtndySendOutbox_Click", Nothing, EventArgs.Empty)
                   Assert.Equal({"Sent to Outbox.", "Sent to Outbox.", "Sent to Outbox."}, UI.Messages)
                   ' The eighth tree node counts queued rows: two typed, two for the group and two
                   ' from the sheet, six in all.
                   Assert.Equal("Outbox (6)", form.TreeView1.Nodes(7).Text)
                   ContactTests.Open(form, "trvOutbox")
                   ' Rows come back in queue order as number, text and group, and typed numbers
                   ' get a single space as their group.
                   Assert.Equal({"500|It's ""on""| ", "501|It's ""on""| ", "333|To friends|Friends", "111|To friends|Friends", "600|Hi Ann|Dynamic SMS", "601|Hi Bob|Dynamic SMS"},
                                form.LstOutbox.Items.Cast(Of ListViewItem)().Select(Function(i) i.Text & "|" & i.SubItems(1).Text & "|" & i.SubItems(3).Text))
                   ' The date column starts with today in day/month/year order.
                   Assert.StartsWith(Now.ToString("dd/MM/yyyy "), form.LstOutbox.Items(0).SubItems(2).Text)
                   form.LstOutbox.Items(0).Selected = True
                   form.LstOutbox.FocusedItem = form.LstOutbox.Items(0)
                   ' Delete removes the selected, focused row and lowers the node's count.
                   UI.Invoke(form, "tsBtnDelete_Click", Nothing, EventArgs.Empty)
                   Assert.Equal(5, form.LstOutbox.Items.Count)
                   Assert.Equal("Outbox (5)", form.TreeView1.Nodes(7).Text)
                   ' A placeholder left open cannot be filled, and the user is told.
                   ContactTests.Open(form, "trvDynamicSMS")
                   UI.Invoke(form, "ImportExcel", ExcelTests.Sheet({"Ann", "600"}))
                   form.cmbColumns.SelectedIndex = 1
                   form.txtDynamicMsg.Text = "Hi »1"
                   Dim told As Integer = UI.Messages.Count
                   UI.Invoke(form, "tsbtndySendOutbox_Click", Nothing, EventArgs.Empty)
                   ' Exactly one message is added, and the unchanged count below shows nothing was
                   ' queued.
                   Assert.Equal(told + 1, UI.Messages.Count)
                   Assert.Equal("Outbox (5)", form.TreeView1.Nodes(7).Text)
               End Sub)
    End Sub

    ''' <summary>Rows as the senders record them: lpINSgrpSMS stamps them now, in the culture's formats.</summary>
    Private Shared Sub Record(ByVal form As galnoRo.Form1)
        UI.Fresh()
        ' lpINSgrpSMS takes its message text from the form's smsTxt field.
        UI.SetField(form, "smsTxt", "Don't")
        ' The last argument becomes STATUS: 1 for 111, which is sent, and 0 for 222, which failed.
        UI.Invoke(form, "lpINSgrpSMS", "Friends", "111", 1)
        UI.Invoke(form, "lpINSgrpSMS", "Friends", "222", 0)
        ' A sent row three days old, which stays out of today's range.
        UI.Rows("INSERT INTO GROUPMSG (DT,TM,CUSTOMERCATE,MOBILENO,MESSAGE,STATUS) VALUES (?,'10:00:00','Old','333','Before',1)", Now.AddDays(-3).ToString("yyyy-MM-dd 00:00:00"))
        ' A queued Outbox row with STATUS 0, kept out of both Reports and Retry Failed.
        UI.Rows("INSERT INTO GROUPMSG (DT,TM,CUSTOMERCATE,MOBILENO,MESSAGE,STATUS,OPTION1) VALUES (?,'10:00:00',' ','444','Queued',0,'Outbox')", Now.ToString("yyyy-MM-dd 00:00:00"))
    End Sub

    <Fact>
    Public Sub ReportsFilterByStatusAndDateRangeShowTextAndDelete()
        UI.Run(Sub()
                   Dim form As galnoRo.Form1 = UI.Main()
                   Record(form)
                   ' The panel opens on today whatever the culture's date order.
                   Dim culture As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentCulture
                   Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("en-GB")
                   Try
                       ContactTests.Open(form, "trvReports")
                   Finally
                       ' The culture is restored even if opening the panel throws.
                       Threading.Thread.CurrentThread.CurrentCulture = culture
                   End Try
                   Assert.Equal(Today, form.dtpFrom.Value.Date)
                   ' Today's default range lists 111 and 222: 333 is too old and the queued 444 is
                   ' left out.
                   Assert.Equal({"111", "222"}, ContactTests.Texts(form.lv1, 2))
                   ' Filter index 0 keeps sent rows, 1 keeps failed rows and 2 keeps all rows.
                   form.cmbFilterby.SelectedIndex = 0
                   UI.Invoke(form, "btnRptsubmit_Click", Nothing, EventArgs.Empty)
                   Assert.Equal({"111"}, ContactTests.Texts(form.lv1, 2))
                   form.cmbFilterby.SelectedIndex = 1
                   UI.Invoke(form, "btnRptsubmit_Click", Nothing, EventArgs.Empty)
                   Assert.Equal({"222"}, ContactTests.Texts(form.lv1, 2))
                   form.cmbFilterby.SelectedIndex = 2
                   ' Moving From back three days brings in 333.
                   form.dtpFrom.Value = Now.AddDays(-3)
                   UI.Invoke(form, "btnRptsubmit_Click", Nothing, EventArgs.Empty)
                   Assert.Equal({"111|Sent", "222|Fail", "333|Sent"}, form.lv1.Items.Cast(Of ListViewItem)().Select(Function(i) i.SubItems(2).Text & "|" & i.SubItems(4).Text))
                   ' Ending the range yesterday leaves only 333.
                   form.dtpTo.Value = Now.AddDays(-1)
                   UI.Invoke(form, "btnRptsubmit_Click", Nothing, EventArgs.Empty)
                   Assert.Equal({"333"}, ContactTests.Texts(form.lv1, 2))
                   form.dtpTo.Value = Now
                   UI.Invoke(form, "btnRptsubmit_Click", Nothing, EventArgs.Empty)
                   ContactTests.Press(form, form.lv1, 0)
                   ' Pressing a row shows its number and its full message text.
                   Assert.Equal("111", form.lblTo.Text)
                   Assert.Equal("Don't", form.txtMessage.Text)
                   form.lv1.FocusedItem = form.lv1.Items(0)
                   ' Delete removes the focused row, 111.
                   UI.Invoke(form, "tsbtnRptDelete_Click", Nothing, EventArgs.Empty)
                   Assert.Equal({"222", "333"}, ContactTests.Texts(form.lv1, 2))
               End Sub)
    End Sub

    <Fact>
    Public Sub RetryFailedListsTheFailedAndDeletes()
        UI.Run(Sub()
                   Dim form As galnoRo.Form1 = UI.Main()
                   Record(form)
                   ContactTests.Open(form, "trvFailed")
                   ' Only the failed 222 appears; the queued 444 is left out.
                   Assert.Equal({"222|Don't"}, form.lvR.Items.Cast(Of ListViewItem)().Select(Function(i) i.SubItems(2).Text & "|" & i.SubItems(3).Text))
                   form.lvR.Items(0).Selected = True
                   form.lvR.FocusedItem = form.lvR.Items(0)
                   UI.Invoke(form, "tsbtnDelmsg_Click", Nothing, EventArgs.Empty)
                   Assert.Equal(0, form.lvR.Items.Count)
                   ' The four recorded rows minus the deleted one leave three.
                   Assert.Equal(3, UI.Rows("SELECT * FROM GROUPMSG").Count)
               End Sub)
    End Sub
End Class
