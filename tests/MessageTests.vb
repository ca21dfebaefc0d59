''' <summary>The Messages panel: templates and their groups.</summary>
Public Class MessageTests
    ''' <summary>
    ''' Resets the data and stores two template groups of two templates each. The name Hello sits in
    ''' both groups, so moves and merges between them meet a duplicate.
    ''' </summary>
    Private Shared Sub Seed()
        UI.Fresh()
        UI.Rows("INSERT INTO MESSAGECATEGORYMASTER VALUES ('Greetings'),('Offers')")
        UI.Rows("INSERT INTO MESSAGEMASTER (MESSAGENAME,MESSAGECATEGORY,MESSAGENAMEFLD,CATEFLD) VALUES " &
                "('Hello','Greetings','',''),('Bye','Greetings','',''),('Hello','Offers','',''),('Sale','Offers','','')")
    End Sub

    <Fact>
    Public Sub TemplatesListGroupClickSortDragAndDelete()
        UI.Run(Sub()
                   Dim form As galnoRo.Form1 = UI.Main()
                   Seed()
                   ContactTests.Open(form, "trvMessages")
                   ' Before any group is pressed, the panel lists all four templates, and each
                   ' group row carries its template count in its second column.
                   Assert.Equal(4, form.lstMsg.Items.Count)
                   Assert.Equal({"Greetings|2", "Offers|2"}, form.lstMsgGrp.Items.Cast(Of ListViewItem)().Select(Function(i) i.Text & "|" & i.SubItems(1).Text).ToArray())
                   ' Pressing a group narrows the template list to that group, sorted by name.
                   ContactTests.Press(form, form.lstMsgGrp, 0)
                   Assert.Equal({"Bye", "Hello"}, ContactTests.Texts(form.lstMsg))
                   UI.Invoke(form, "lstMsg_ColumnClick", form.lstMsg, New ColumnClickEventArgs(0))
                   ' After two clicks on the name column, the list ends up descending.
                   UI.Invoke(form, "lstMsg_ColumnClick", form.lstMsg, New ColumnClickEventArgs(0))
                   Assert.Equal({"Hello", "Bye"}, ContactTests.Texts(form.lstMsg))
                   ' Both Greetings templates are dropped onto Offers. Bye moves, but Hello stays
                   ' in Greetings because Offers already has a Hello, and the refusal is the only
                   ' message shown.
                   ContactTests.Drop(form, "lstMsg", form.lstMsgGrp, 1, form.lstMsg.Items.Cast(Of ListViewItem)().ToArray())
                   Assert.Equal({"This template already exists in Offers group."}, UI.Messages)
                   Assert.Equal({"Greetings|Hello", "Offers|Bye", "Offers|Hello", "Offers|Sale"},
                                UI.Rows("SELECT MESSAGECATEGORY || '|' || MESSAGENAME FROM MESSAGEMASTER ORDER BY 1").Select(Function(r) r(0)).ToArray())
                   form.lstMsg.Items(0).Selected = True
                   form.lstMsg.FocusedItem = form.lstMsg.Items(0)
                   ' Delete acts on the selected, focused template, removing it from both the
                   ' table and the list, so four rows become three.
                   UI.Invoke(form, "tsMsgDelete_Click", Nothing, EventArgs.Empty)
                   Assert.Equal(3, UI.Rows("SELECT * FROM MESSAGEMASTER").Count)
                   Assert.Equal(3, form.lstMsg.Items.Count)
               End Sub)
    End Sub

    <Fact>
    Public Sub TemplateGroupsMergeAndDeleteWithTheirTemplates()
        UI.Run(Sub()
                   Dim form As galnoRo.Form1 = UI.Main()
                   Seed()
                   ContactTests.Open(form, "trvMessages")
                   ContactTests.Press(form, form.lstMsgGrp, 0)
                   ' Dropping the whole Greetings group onto Offers moves every template,
                   ' duplicate names included. This differs from a single-template drop, and
                   ' Greetings stays as an empty group.
                   ContactTests.Drop(form, "lstMsgGrp", form.lstMsgGrp, 1, Nothing)
                   Assert.Equal({"Offers|Bye", "Offers|Hello", "Offers|Hello", "Offers|Sale"},
                                UI.Rows("SELECT MESSAGECATEGORY || '|' || MESSAGENAME FROM MESSAGEMASTER ORDER BY 1").Select(Function(r) r(0)).ToArray())
                   form.lstMsgGrp.Items(1).Selected = True
                   ' Deleting the Offers group also deletes every template filed under it, which
                   ' after the merge is all of them.
                   UI.Invoke(form, "tsMsgGrpDelete_Click", Nothing, EventArgs.Empty)
                   Assert.Empty(UI.Rows("SELECT * FROM MESSAGEMASTER"))
                   Assert.Equal({"Greetings"}, ContactTests.Texts(form.lstMsgGrp))
                   ' Only the number of messages shown so far is checked here, not their texts.
                   Assert.Equal(3, UI.Messages.Count)
                   ' Nothing is selected after the first delete, so a second delete only reports
                   ' that no group was selected.
                   UI.Invoke(form, "tsMsgGrpDelete_Click", Nothing, EventArgs.Empty)
                   Assert.Equal("No group was selected.", UI.Messages.Last())
               End Sub)
    End Sub

    <Fact>
    Public Sub TemplatesAreAddedEditedAndPickedIntoAMessage()
        UI.Run(Sub()
                   Dim form As galnoRo.Form1 = UI.Main()
                   Seed()
                   ContactTests.Open(form, "trvMessages")
                   ' The shared ssOperation flag sets the dialog's mode: A adds a new template,
                   ' and E, set below, edits the template last pressed in the list.
                   galnoRo.Module1.ssOperation = "A"
                   Dim dlg As galnoRo.NewMsgTemplate = galnoRo.My.MyProject.Forms.NewMsgTemplate
                   dlg.Show()
                   dlg.CmbGroup.Text = "Greetings"
                   dlg.txtMessage.Text = "Welcome"
                   UI.Invoke(dlg, "cmdOK_Click", Nothing, EventArgs.Empty)
                   ' Closing the dialog makes the next My.Forms access hand back a fresh instance
                   ' for the edit.
                   dlg.Close()
                   ContactTests.Press(form, form.lstMsg, Array.IndexOf(ContactTests.Texts(form.lstMsg), "Welcome"))
                   galnoRo.Module1.ssOperation = "E"
                   dlg = galnoRo.My.MyProject.Forms.NewMsgTemplate
                   dlg.Show()
                   dlg.txtMessage.Text = "Welcome all"
                   UI.Invoke(dlg, "cmdOK_Click", Nothing, EventArgs.Empty)
                   ' The edit replaced Welcome in place rather than adding a second row.
                   Assert.Equal({"Bye", "Hello", "Welcome all"}, UI.Rows("SELECT MESSAGENAME FROM MESSAGEMASTER WHERE MESSAGECATEGORY='Greetings' ORDER BY 1").Select(Function(r) r(0)))
                   ' Create SMS: the group's templates in the order they were saved; OK puts the pressed one in the message.
                   ContactTests.Open(form, "trvShortSMS")
                   ' The template picker is driven from a timer on the UI thread because the
                   ' drop-down click below waits on it. The timer polls every 50 ms and stops
                   ' itself once the picker is visible.
                   Dim pick As New System.Windows.Forms.Timer With {.Interval = 50, .Enabled = True}
                   AddHandler pick.Tick, Sub()
                                             Dim list As galnoRo.importmsg = galnoRo.My.MyProject.Forms.importmsg
                                             If Not list.Visible Then Return
                                             pick.Stop()
                                             ' Index 2 is Welcome all, since in save order the
                                             ' group lists Hello, Bye, then Welcome all. The click
                                             ' lands 2 pixels inside its bounds so the hit test
                                             ' finds it.
                                             Dim at As Drawing.Rectangle = list.lvwMsg.Items(2).Bounds
                                             UI.Invoke(list, "lvwMsg_MouseDown", list.lvwMsg, New MouseEventArgs(MouseButtons.Left, 1, at.X + 2, at.Y + 2, 0))
                                             UI.Invoke(list, "btnOK_Click", Nothing, EventArgs.Empty)
                                         End Sub
                   UI.Invoke(form, "tsddbtnMsgTemplate_Click", Nothing, EventArgs.Empty)
                   UI.Invoke(form, "tsddbtnMsgTemplate_DropDownItemClicked", form.tsddbtnMsgTemplate, New ToolStripItemClickedEventArgs(New ToolStripMenuItem("Greetings")))
                   ' The timer is disposed whether or not it ever fired.
                   pick.Dispose()
                   Assert.Equal("Welcome all", form.txtSMSText.Text)
                   Assert.Empty(UI.Messages)
               End Sub)
    End Sub
End Class
