Imports System.IO

Public Class StartTests
    <Fact>
    Public Sub MainFormStartsAsEvaluationWithItsTreeAndDataFolder()
        UI.Run(Sub()
                   Dim form As galnoRo.Form1 = UI.Main()
                   ' UI deletes the data folder before its first use, so this is the title the
                   ' form shows on a first start.
                   Assert.EndsWith(":: [Evaluation]", form.Text)
                   ' Each node's text is cut at any "(", so a node shown as "Outbox (3)" compares
                   ' as "Outbox".
                   Assert.Equal({"Contacts", "Messages", "Create SMS", "Dynamic SMS", "Devices", "Reports", "Retry Failed", "Outbox", "Exit"},
                                form.TreeView1.Nodes.Cast(Of TreeNode)().Select(Function(n) n.Text.Split("("c)(0).Trim()).ToArray())
                   ' Loading the form creates the database file in the folder that UI deleted.
                   Assert.True(File.Exists(UI.DataDir & "/DATA.mdb"))
                   Assert.Equal(vbCr & " - www.brinetec.in", galnoRo.Module1.strailString)
               End Sub)
    End Sub
End Class
