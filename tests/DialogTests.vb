''' <summary>The dialogs NewContact, EditCntGroup, EditMsgGroup and Signature, opened as Form1 opens them.</summary>
Public Class DialogTests
    ''' <summary>
    ''' ssOperation is set before Show: 'A' opens a new contact, and 'E' edits the contact pressed
    ''' in the list, which then appears filled in. The dialog is the My.Forms default instance,
    ''' which is made anew once a previous one has been closed and disposed.
    ''' </summary>
    Private Shared Function OpenNewContact(ByVal operation As String) As galnoRo.NewContact
        galnoRo.Module1.ssOperation = operation
        Dim dlg As galnoRo.NewContact = galnoRo.My.MyProject.Forms.NewContact
        dlg.Show()
        Return dlg
    End Function

    ''' <summary>
    ''' Only these four fields are written, and any other field keeps whatever the dialog already
    ''' shows.
    ''' </summary>
    Private Shared Sub AddContact(ByVal dlg As galnoRo.NewContact, ByVal name As String, ByVal mobile As String, ByVal group As String, Optional ByVal street1 As String = "")
        dlg.txtName.Text = name
        dlg.txtMobile.Text = mobile
        dlg.CmbGroup.Text = group
        dlg.txtStreet1.Text = street1
        UI.Invoke(dlg, "cmdOK_Click", Nothing, EventArgs.Empty)
    End Sub

    ''' <summary>
    ''' Rows are sorted as text, so the assertions do not depend on the list's own order.
    ''' </summary>
    Private Shared Function Groups(ByVal list As ListView) As String()
        Return list.Items.Cast(Of ListViewItem)().Select(Function(i) i.Text & "|" & i.SubItems(1).Text).OrderBy(Function(s) s).ToArray()
    End Function

    ''' <summary>
    ''' First throws if no row has exactly this text.
    ''' </summary>
    Private Shared Sub PressText(ByVal form As galnoRo.Form1, ByVal list As ListView, ByVal text As String)
        ContactTests.Press(form, list, list.Items.Cast(Of ListViewItem)().First(Function(i) i.Text = text).Index)
    End Sub

    <Fact>
    Public Sub NewContactAddsToAnExistingAndANewGroupAndEditMovesAContact()
        UI.Run(Sub()
                   Dim form As galnoRo.Form1 = UI.Main()
                   ContactTests.Seed()
                   ContactTests.Open(form, "trvContacts")
                   Dim dlg As galnoRo.NewContact = OpenNewContact("A")
                   AddContact(dlg, "Dee", "444", "Work", "1 Main St")
                   ' Family does not exist yet, so this add raises the create question and makes
                   ' the group with Eve as its one contact.
                   AddContact(dlg, "Eve", "555", "Family")
                   ' In 'A' mode the dialog stays open after each accepted contact. The contact
                   ' list then shows only Eve, the last one added, while the counts include Dee in
                   ' Work.
                   Assert.True(dlg.Visible)
                   Assert.Equal({"Group name doesn't exist. Do you want to create.?"}, UI.Messages)
                   Assert.Equal({"Eve"}, ContactTests.Texts(form.lstCnt))
                   Assert.Equal({"Family|1", "Friends|2", "Work|2"}, Groups(form.lstCntGrp))
                   dlg.Close()
                   ContactTests.Open(form, "trvContacts")
                   PressText(form, form.lstCnt, "Dee")
                   dlg = OpenNewContact("E")
                   Assert.Equal({"Dee", "444", "Work", "1 Main St"}, {dlg.txtName.Text, dlg.txtMobile.Text, dlg.CmbGroup.Text, dlg.txtStreet1.Text})
                   dlg.txtName.Text = "Dee Dee"
                   dlg.CmbGroup.Text = "Family"
                   UI.Invoke(dlg, "cmdOK_Click", Nothing, EventArgs.Empty)
                   ' In 'E' mode an accepted edit closes the dialog. The row keeps its mobile and
                   ' street but changes its name and group, so Work drops back to 1 and Family
                   ' rises to 2.
                   Assert.False(dlg.Visible)
                   Assert.Equal({"Dee Dee|444|Family|1 Main St|||", "Eve|555|Family||||"},
                                UI.Rows("SELECT NAME,MOBILENO,CUSTOMERCATE,STREET1,STREET2,CITY,PIN FROM CUSTOMERMASTERGENERAL WHERE MOBILENO IN ('444','555') ORDER BY NAME").Select(Function(r) String.Join("|", r)))
                   Assert.Equal({"Dee Dee", "Eve"}, ContactTests.Texts(form.lstCnt).OrderBy(Function(s) s))
                   Assert.Equal({"Family|2", "Friends|2", "Work|1"}, Groups(form.lstCntGrp))
               End Sub)
    End Sub

    <Fact>
    Public Sub NewContactRefusesAnEmptyNameAndANumberTakenInTheGroupButNotTheContactsOwn()
        UI.Run(Sub()
                   Dim form As galnoRo.Form1 = UI.Main()
                   ContactTests.Seed()
                   ContactTests.Open(form, "trvContacts")
                   Dim dlg As galnoRo.NewContact = OpenNewContact("A")
                   AddContact(dlg, "", "444", "Work")
                   ' Bea already has 222 in Work, so Bo is refused there.
                   AddContact(dlg, "Bo", "222", "Work")
                   Assert.Equal({"Enter a valid Name..!", "Mobile number already exists in Work group."}, UI.Messages)
                   dlg.Close()
                   PressText(form, form.lstCnt, "Bea")
                   dlg = OpenNewContact("E")
                   ' The same 222 in the same group is accepted when it is the edited contact's
                   ' own number. There is no new message, and Bea's row is renamed rather than a
                   ' row being added.
                   AddContact(dlg, "Bea B", "222", "Work")
                   Assert.Equal(2, UI.Messages.Count)
                   Assert.Equal({"Abel", "Bea B", "Cara"}, UI.Rows("SELECT NAME FROM CUSTOMERMASTERGENERAL ORDER BY NAME").Select(Function(r) r(0)))
               End Sub)
    End Sub

    <Fact>
    Public Sub ContactGroupIsRenamedWithItsContactsButNotToAnEmptyOrTakenName()
        UI.Run(Sub()
                   Dim form As galnoRo.Form1 = UI.Main()
                   ContactTests.Seed()
                   ContactTests.Open(form, "trvContacts")
                   PressText(form, form.lstCntGrp, "Work")
                   Dim dlg As galnoRo.EditCntGroup = galnoRo.My.MyProject.Forms.EditCntGroup
                   dlg.Show()
                   Assert.Equal("Work", dlg.txtGroup.Text)
                   ' The empty name is refused, and 'friends' is refused against Friends, so the
                   ' taken-name check ignores case. Only Office is applied.
                   For Each name As String In {"", "friends", "Office"}
                       dlg.txtGroup.Text = name
                       UI.Invoke(dlg, "cmdOK_Click", Nothing, EventArgs.Empty)
                   Next
                   Assert.Equal({"Enter a valid Groupname..!", "Group name already exists.!"}, UI.Messages)
                   Assert.Equal({"Friends", "Office"}, UI.Rows("SELECT CATEGORY FROM CUSTOMERCATEGORYMASTER ORDER BY 1").Select(Function(r) r(0)))
                   ' SubItems(2) is the group column, and Bea's row already shows Office there.
                   Assert.Equal({"Bea|Office"}, form.lstCnt.Items.Cast(Of ListViewItem)().Select(Function(i) i.Text & "|" & i.SubItems(2).Text))
                   Assert.Equal({"Friends|2", "Office|1"}, Groups(form.lstCntGrp))
               End Sub)
    End Sub

    <Fact>
    Public Sub TemplateGroupIsRenamedWithItsTemplatesButNotToATakenName()
        UI.Run(Sub()
                   Dim form As galnoRo.Form1 = UI.Main()
                   UI.Fresh()
                   UI.Rows("INSERT INTO MESSAGECATEGORYMASTER VALUES ('Greetings'),('Offers')")
                   UI.Rows("INSERT INTO MESSAGEMASTER (MESSAGENAME,MESSAGECATEGORY,MESSAGENAMEFLD,CATEFLD) VALUES ('Hello','Greetings','',''),('Sale','Offers','','')")
                   ContactTests.Open(form, "trvMessages")
                   PressText(form, form.lstMsgGrp, "Offers")
                   Dim dlg As galnoRo.EditMsgGroup = galnoRo.My.MyProject.Forms.EditMsgGroup
                   dlg.Show()
                   ' Greetings belongs to the other group and is refused, while Deals is applied
                   ' and carries Sale with it.
                   For Each name As String In {"Greetings", "Deals"}
                       dlg.txtGroup.Text = name
                       UI.Invoke(dlg, "cmdOK_Click", Nothing, EventArgs.Empty)
                   Next
                   Assert.Equal({"Group name already exists.!"}, UI.Messages)
                   Assert.Equal({"Deals|Sale", "Greetings|Hello"}, UI.Rows("SELECT MESSAGECATEGORY || '|' || MESSAGENAME FROM MESSAGEMASTER ORDER BY 1").Select(Function(r) r(0)))
                   Assert.Equal({"Sale"}, ContactTests.Texts(form.lstMsg))
                   Assert.Equal({"Deals|1", "Greetings|1"}, Groups(form.lstMsgGrp))
               End Sub)
    End Sub

    <Fact>
    Public Sub SignatureIsSavedAndReadBackByTheSignatureButton()
        UI.Run(Sub()
                   Dim form As galnoRo.Form1 = UI.Main()
                   Dim dlg As galnoRo.Signature = galnoRo.My.MyProject.Forms.Signature
                   dlg.Show()
                   dlg.txtSign.Text = "Regards, Ann"
                   UI.Invoke(dlg, "cmdOK_Click", Nothing, EventArgs.Empty)
                   ' The trailing space is the only gap: the signature is appended directly,
                   ' giving "Hi. Regards, Ann".
                   form.txtSMSText.Text = "Hi. "
                   UI.SetField(form, "bSignOff", True)
                   UI.Invoke(form, "tsBtnSign_Click", Nothing, EventArgs.Empty)
                   Assert.Equal("Hi. Regards, Ann", form.txtSMSText.Text)
                   ' If OK closed the first dialog, this is a fresh default instance, and its text
                   ' then comes from the saved signature.
                   dlg = galnoRo.My.MyProject.Forms.Signature
                   dlg.Show()
                   Assert.Equal("Regards, Ann", dlg.txtSign.Text)
                   dlg.Close()
               End Sub)
    End Sub
End Class
