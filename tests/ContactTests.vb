Imports System.Drawing

''' <summary>The Contacts and Messages panels on the shipped schema.</summary>
Public Class ContactTests
    Friend Shared Sub Seed()
        UI.Fresh()
        UI.Rows("INSERT INTO CUSTOMERCATEGORYMASTER VALUES ('Friends'),('Work')")
        UI.Rows("INSERT INTO CUSTOMERMASTERGENERAL (NAME,MOBILENO,CUSTOMERCATE,STREET1,STREET2,TOWNAREA,CITY,PIN) VALUES " &
                "('Cara','333','Friends','','','','',''),('Abel','111','Friends','','','','',''),('Bea','222','Work','','','','','')")
    End Sub

    Friend Shared Sub Open(ByVal form As galnoRo.Form1, ByVal node As String)
        UI.Invoke(form, "TreeView1_NodeMouseClick", form.TreeView1, New TreeNodeMouseClickEventArgs(form.TreeView1.Nodes(node), MouseButtons.Left, 1, 0, 0))
        Application.DoEvents()
    End Sub

    Friend Shared Sub Press(ByVal form As galnoRo.Form1, ByVal list As ListView, ByVal index As Integer)
        Dim at As Rectangle = list.Items(index).Bounds
        list.Items(index).Selected = True
        UI.Invoke(form, list.Name & "_MouseDown", list, New MouseEventArgs(MouseButtons.Left, 1, at.X + 2, at.Y + 2, 0))
    End Sub

    Friend Shared Function Texts(ByVal list As ListView, Optional ByVal column As Integer = 0) As String()
        Return list.Items.Cast(Of ListViewItem)().Select(Function(i) i.SubItems(column).Text).ToArray()
    End Function

    <Fact>
    Public Sub ContactsListGroupClickSortAndDelete()
        UI.Run(Sub()
                   Dim form As galnoRo.Form1 = UI.Main()
                   Seed()
                   Open(form, "trvContacts")
                   Assert.Equal({"Abel", "Bea", "Cara"}, Texts(form.lstCnt))
                   Assert.Equal({"Friends|2", "Work|1"}, form.lstCntGrp.Items.Cast(Of ListViewItem)().Select(Function(i) i.Text & "|" & i.SubItems(1).Text).ToArray())
                   Press(form, form.lstCntGrp, 0)
                   Assert.Equal({"111", "333"}, Texts(form.lstCnt, 1))
                   UI.Invoke(form, "lstCnt_ColumnClick", form.lstCnt, New ColumnClickEventArgs(1))
                   UI.Invoke(form, "lstCnt_ColumnClick", form.lstCnt, New ColumnClickEventArgs(1))
                   Assert.Equal({"333", "111"}, Texts(form.lstCnt, 1))
                   form.lstCnt.Items(0).Selected = True
                   form.lstCnt.FocusedItem = form.lstCnt.Items(0)
                   UI.Invoke(form, "tsCntDelete_Click", Nothing, EventArgs.Empty)
                   Assert.Equal({"Abel", "Bea"}, Texts(form.lstCnt))
                   Assert.Equal({"Friends|1", "Work|1"}, form.lstCntGrp.Items.Cast(Of ListViewItem)().Select(Function(i) i.Text & "|" & i.SubItems(1).Text).ToArray())
               End Sub)
    End Sub
End Class
