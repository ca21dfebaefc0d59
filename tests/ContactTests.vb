Imports System.Drawing

''' <summary>The Contacts and Messages panels on the shipped schema.</summary>
Public Class ContactTests
    ''' <summary>
    ''' Cara is inserted before Abel, so the alphabetical order asserted later cannot come from
    ''' insertion order. Friends gets Abel (111) and Cara (333), Work gets Bea (222), and the
    ''' address columns hold empty strings rather than NULL.
    ''' </summary>
    Friend Shared Sub Seed()
        UI.Fresh()
        UI.Rows("INSERT INTO CUSTOMERCATEGORYMASTER VALUES ('Friends'),('Work')")
        UI.Rows("INSERT INTO CUSTOMERMASTERGENERAL (NAME,MOBILENO,CUSTOMERCATE,STREET1,STREET2,TOWNAREA,CITY,PIN) VALUES " &
                "('Cara','333','Friends','','','','',''),('Abel','111','Friends','','','','',''),('Bea','222','Work','','','','','')")
    End Sub

    ''' <summary>
    ''' The node is looked up by key among the root nodes only, so node must be the Name of a
    ''' top-level node. Application.DoEvents then runs queued window messages before the caller
    ''' reads the lists.
    ''' </summary>
    Friend Shared Sub Open(ByVal form As galnoRo.Form1, ByVal node As String)
        UI.Invoke(form, "TreeView1_NodeMouseClick", form.TreeView1, New TreeNodeMouseClickEventArgs(form.TreeView1.Nodes(node), MouseButtons.Left, 1, 0, 0))
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' The row is selected first and the point lies 2 pixels inside its top-left corner, so a
    ''' MouseDown handler that reads either the selection or the point finds the same row. The
    ''' handler name is built from list.Name, which must match the form's handler.
    ''' </summary>
    Friend Shared Sub Press(ByVal form As galnoRo.Form1, ByVal list As ListView, ByVal index As Integer)
        Dim at As Rectangle = list.Items(index).Bounds
        list.Items(index).Selected = True
        UI.Invoke(form, list.Name & "_MouseDown", list, New MouseEventArgs(MouseButtons.Left, 1, at.X + 2, at.Y + 2, 0))
    End Sub

    ''' <summary>
    ''' SubItems(0) is the item itself, so column 0 gives the item text. Rows come back in display
    ''' order, and a row with too few subitems throws.
    ''' </summary>
    Friend Shared Function Texts(ByVal list As ListView, Optional ByVal column As Integer = 0) As String()
        Return list.Items.Cast(Of ListViewItem)().Select(Function(i) i.SubItems(column).Text).ToArray()
    End Function

    <Fact>
    Public Sub ContactsListGroupClickSortAndDelete()
        UI.Run(Sub()
                   Dim form As galnoRo.Form1 = UI.Main()
                   Seed()
                   ' Abel gets '1,500' and everyone else '200'. As text, '1,500' sorts first, and
                   ' the order expected after the column 6 click is the reverse of that.
                   UI.Rows("UPDATE CUSTOMERMASTERGENERAL SET PIN=CASE NAME WHEN 'Abel' THEN '1,500' ELSE '200' END")
                   Open(form, "trvContacts")
                   Assert.Equal({"Abel", "Bea", "Cara"}, Texts(form.lstCnt))
                   Assert.Equal({"Friends|2", "Work|1"}, form.lstCntGrp.Items.Cast(Of ListViewItem)().Select(Function(i) i.Text & "|" & i.SubItems(1).Text).ToArray())
                   Press(form, form.lstCntGrp, 0)
                   Assert.Equal({"111", "333"}, Texts(form.lstCnt, 1))
                   UI.Invoke(form, "lstCnt_ColumnClick", form.lstCnt, New ColumnClickEventArgs(6))
                   Assert.Equal({"200", "1,500"}, Texts(form.lstCnt, 6))
                   UI.Invoke(form, "lstCnt_ColumnClick", form.lstCnt, New ColumnClickEventArgs(1))
                   ' Two clicks on the mobile column end in descending order, with 333 before 111.
                   UI.Invoke(form, "lstCnt_ColumnClick", form.lstCnt, New ColumnClickEventArgs(1))
                   Assert.Equal({"333", "111"}, Texts(form.lstCnt, 1))
                   ' Both selection and focus are set on the first row, Cara at 333, before the
                   ' delete handler runs.
                   form.lstCnt.Items(0).Selected = True
                   form.lstCnt.FocusedItem = form.lstCnt.Items(0)
                   UI.Invoke(form, "tsCntDelete_Click", Nothing, EventArgs.Empty)
                   ' After the delete the list holds every remaining contact, including Bea of
                   ' Work, not only the Friends group pressed earlier. The Friends count falls
                   ' from 2 to 1.
                   Assert.Equal({"Abel", "Bea"}, Texts(form.lstCnt))
                   Assert.Equal({"Friends|1", "Work|1"}, form.lstCntGrp.Items.Cast(Of ListViewItem)().Select(Function(i) i.Text & "|" & i.SubItems(1).Text).ToArray())
               End Sub)
    End Sub

    ''' <summary>Drops the dragged items (from the list named sDragSource) on item target of the group list.</summary>
    Friend Shared Sub Drop(ByVal form As galnoRo.Form1, ByVal from As String, ByVal groups As ListView, ByVal target As Integer, ByVal items() As ListViewItem)
        ' These two private fields are set in place of a real drag. sDragSource names the list the
        ' drag began in, and mobjHoverItem names the group row under the pointer. The data is
        ' stored under the format name of a ListViewItem array, and items is Nothing when a whole
        ' group is dragged.
        UI.SetField(form, "sDragSource", from)
        UI.SetField(form, "mobjHoverItem", groups.Items(target))
        Dim data As New DataObject("System.Windows.Forms.ListViewItem()", items)
        UI.Invoke(form, groups.Name & "_DragDrop", groups, New DragEventArgs(data, 0, 0, 0, DragDropEffects.Move, DragDropEffects.Move))
    End Sub

    <Fact>
    Public Sub DraggedContactsMoveToTheGroupButOneWhoseNumberIsThere()
        UI.Run(Sub()
                   Dim form As galnoRo.Form1 = UI.Main()
                   Seed()
                   ' Bo shares Bea's 222 but sits in Friends, so moving Friends into Work meets
                   ' one number that is already there.
                   UI.Rows("INSERT INTO CUSTOMERMASTERGENERAL (NAME,MOBILENO,CUSTOMERCATE,STREET1,STREET2,TOWNAREA,CITY,PIN) VALUES ('Bo','222','Friends','','','','','')")
                   Open(form, "trvContacts")
                   Press(form, form.lstCntGrp, 0)
                   ' The pressed Friends list holds Abel, Bo and Cara, and all three are dropped
                   ' on row 1, which is Work.
                   Drop(form, "lstCnt", form.lstCntGrp, 1, form.lstCnt.Items.Cast(Of ListViewItem)().ToArray())
                   Assert.Equal({"Contact Bo already exists in Work group."}, UI.Messages)
                   Assert.Equal({"Friends|Bo", "Work|Abel", "Work|Bea", "Work|Cara"},
                                UI.Rows("SELECT CUSTOMERCATE || '|' || NAME FROM CUSTOMERMASTERGENERAL ORDER BY 1").Select(Function(r) r(0)).ToArray())
                   ' Only Bo stays behind in Friends, so the counts become 1 and 3.
                   Assert.Equal({"Friends|1", "Work|3"}, form.lstCntGrp.Items.Cast(Of ListViewItem)().Select(Function(i) i.Text & "|" & i.SubItems(1).Text).ToArray())
               End Sub)
    End Sub

    <Fact>
    Public Sub GroupsMergeWithoutOverlapAndWithOverlapAnsweredYes()
        UI.Run(Sub()
                   Dim form As galnoRo.Form1 = UI.Main()
                   Seed()
                   Open(form, "trvContacts")
                   ' Work is pressed and dropped on Friends with no items, so the whole group
                   ' merges. With no shared number this gives one message, and every contact ends
                   ' in Friends.
                   Press(form, form.lstCntGrp, 1)
                   Drop(form, "lstCntGrp", form.lstCntGrp, 0, Nothing)
                   Assert.Equal({"Friends|Abel", "Friends|Bea", "Friends|Cara"},
                                UI.Rows("SELECT CUSTOMERCATE || '|' || NAME FROM CUSTOMERMASTERGENERAL ORDER BY 1").Select(Function(r) r(0)).ToArray())
                   Assert.Equal(1, UI.Messages.Count)
                   ' Old Abel repeats Abel's 111 in Work and carries STREET1 'x', so the STREET1
                   ' column later shows which of the two rows survived. Dee shares no number.
                   UI.Rows("INSERT INTO CUSTOMERMASTERGENERAL (NAME,MOBILENO,CUSTOMERCATE,STREET1,STREET2,TOWNAREA,CITY,PIN) VALUES ('Old Abel','111','Work','x','','','',''),('Dee','444','Work','y','','','','')")
                   Open(form, "trvContacts")
                   Press(form, form.lstCntGrp, 0)
                   Drop(form, "lstCntGrp", form.lstCntGrp, 1, Nothing)
                   ' Abel keeps an empty STREET1 and Old Abel is gone, while Dee keeps 'y', so the
                   ' moved contact wins the overlap.
                   Assert.Equal({"Work|Abel|", "Work|Bea|", "Work|Cara|", "Work|Dee|y"},
                                UI.Rows("SELECT CUSTOMERCATE || '|' || NAME || '|' || STREET1 FROM CUSTOMERMASTERGENERAL ORDER BY 1").Select(Function(r) r(0)).ToArray())
                   ' Messages(2) is the third entry, and the earlier merge left exactly one.
                   Assert.Contains("Some contact(s) already exists in Work group.", UI.Messages(2))
               End Sub)
    End Sub

    <Fact>
    Public Sub GroupsMergeWithOverlapAnsweredNoAddsTheDuplicates()
        UI.Run(Sub()
                   Dim form As galnoRo.Form1 = UI.Main()
                   Seed()
                   UI.Rows("INSERT INTO CUSTOMERMASTERGENERAL (NAME,MOBILENO,CUSTOMERCATE,STREET1,STREET2,TOWNAREA,CITY,PIN) VALUES ('Old Abel','111','Work','','','','','')")
                   Open(form, "trvContacts")
                   Press(form, form.lstCntGrp, 0)
                   ' Two answers are queued in order, Yes then No. With them the overlap leaves
                   ' both Abel and Old Abel in Work on 111.
                   UI.Answers.Enqueue(DialogResult.Yes)
                   UI.Answers.Enqueue(DialogResult.No)
                   Drop(form, "lstCntGrp", form.lstCntGrp, 1, Nothing)
                   Assert.Equal({"Work|Abel", "Work|Bea", "Work|Cara", "Work|Old Abel"},
                                UI.Rows("SELECT CUSTOMERCATE || '|' || NAME FROM CUSTOMERMASTERGENERAL ORDER BY 1").Select(Function(r) r(0)).ToArray())
               End Sub)
    End Sub

    <Fact>
    Public Sub GroupClicksMergesTheGroupsDialogAndTheOutboxCountCloseTheirConnections()
        UI.Run(Sub()
                   Dim form As galnoRo.Form1 = UI.Main()
                   Seed()
                   UI.Rows("INSERT INTO MESSAGECATEGORYMASTER VALUES ('Greetings')")
                   ' Bo in Friends and Bea in Work share 222, so the merge job below meets an
                   ' overlapping number in both directions.
                   UI.Rows("INSERT INTO CUSTOMERMASTERGENERAL (NAME,MOBILENO,CUSTOMERCATE,STREET1,STREET2,TOWNAREA,CITY,PIN) VALUES ('Bo','222','Friends','','','','','')")
                   ' Each job holds a label for the failure text, the tree node to open first, and
                   ' the action to repeat.
                   Dim jobs As New List(Of (String, String, Action)) From {
                       ("contact group click", "trvContacts", Sub() Press(form, form.lstCntGrp, 0)),
                       ("template group click", "trvMessages", Sub() Press(form, form.lstMsgGrp, 0)),
                       ("merge of overlapping contacts", "trvContacts", Sub()
                                                                           UI.Invoke(form, "lpUPDrec", "Friends", "Work")
                                                                           UI.Invoke(form, "lpUPDrec", "Work", "Friends")
                                                                       End Sub),
                       ("groups dialog", "trvContacts", Sub()
                                                            galnoRo.My.MyProject.Forms.addGroups.Show()
                                                            galnoRo.My.MyProject.Forms.addGroups.Close()
                                                        End Sub),
                       ("outbox count", "trvContacts", Sub() UI.Invoke(form, "lfOutBoxCnt"))}
                   For Each job In jobs
                       Open(form, job.Item2)
                       ' The first run falls outside the measured window, so anything a job opens
                       ' once and keeps is not counted.
                       job.Item3()
                       Dim before As Integer = UI.OpenFiles()
                       For i As Integer = 1 To 5
                           job.Item3()
                       Next
                       ' Over five measured runs, a job that raises the count by one on each run
                       ' reaches 5 and fails, while smaller drift passes.
                       Assert.True(UI.OpenFiles() - before < 5, job.Item1 & " left files open: " & (UI.OpenFiles() - before))
                   Next
                   ' None of the six runs of any job may leave a message.
                   Assert.Empty(UI.Messages)
               End Sub)
    End Sub

    <Fact>
    Public Sub DeletingAGroupDeletesItsContacts()
        UI.Run(Sub()
                   Dim form As galnoRo.Form1 = UI.Main()
                   Seed()
                   Open(form, "trvContacts")
                   form.lstCntGrp.Items(0).Selected = True
                   UI.Invoke(form, "tsCntGrpDelete_Click", Nothing, EventArgs.Empty)
                   ' Deleting the Friends row also removes Abel and Cara, leaving Bea and the Work
                   ' group.
                   Assert.Equal({"Bea"}, Texts(form.lstCnt))
                   Assert.Equal({"Work"}, Texts(form.lstCntGrp))
               End Sub)
    End Sub
End Class
