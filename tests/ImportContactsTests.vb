''' <summary>
''' Runs the contact import dialog twice on a three-row sheet and checks the results. The first run
''' has no group chosen. The second uses Friends, which already holds Bob's number. The test then
''' checks the prompt and count messages, each stored field and the refreshed contact list.
''' </summary>
Public Class ImportContactsTests
    <Fact>
    Public Sub ImportAddsTheSheetsNewNumbersToTheGroup()
        UI.Run(Sub()
                   UI.Fresh()
                   Dim form As galnoRo.Form1 = UI.Main()
                   UI.Rows("INSERT INTO CUSTOMERCATEGORYMASTER VALUES ('Friends')")
                   UI.Rows("INSERT INTO CUSTOMERMASTERGENERAL (NAME,MOBILENO,CUSTOMERCATE,STREET1,STREET2,CITY,PIN) VALUES ('Bob','919800000002','Friends','','','','')")
                   Dim dlg As galnoRo.ImportContacts = galnoRo.My.MyProject.Forms.ImportContacts
                   dlg.Show()
                   dlg.txtFile.Text = ExcelTests.Sheet({"Ann", 919800000001.0, "1 Main St", Nothing, "Pune", 411001.0}, {"Bob", 919800000002.0}, {"Cy", 919800000003.0})
                   ' With the group box still empty, OK refuses, and the group prompt becomes the
                   ' first expected message.
                   UI.Invoke(dlg, "cmdOK_Click", Nothing, EventArgs.Empty)
                   dlg.CmbGroup.Text = "Friends"
                   UI.Invoke(dlg, "cmdOK_Click", Nothing, EventArgs.Empty)
                   Assert.Equal({"Enter a valid Groupname..!", "2 contact(s) added to Friends group."}, UI.Messages)
                   ' Only Ann and Cy count as added, and Bob keeps one row. Numeric cells lose
                   ' their decimal part (411001.0 is stored as 411001), and missing cells are
                   ' stored as empty strings.
                   Assert.Equal({"Ann|919800000001|1 Main St||Pune|411001", "Bob|919800000002||||", "Cy|919800000003||||"},
                                UI.Rows("SELECT NAME,MOBILENO,STREET1,STREET2,CITY,PIN FROM CUSTOMERMASTERGENERAL WHERE CUSTOMERCATE='Friends' ORDER BY NAME").Select(Function(r) String.Join("|", r)))
                   Assert.Equal(3, form.lstCnt.Items.Count)
               End Sub)
    End Sub
End Class
