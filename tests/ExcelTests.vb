Imports System.IO
Imports ClosedXML.Excel

Public Class ExcelTests
    ''' <summary>Writes the rows into the first sheet of a new .xlsx in the documents folder.</summary>
    Friend Shared Function Sheet(ParamArray rows()() As Object) As String
        ' Every call writes the same path in the documents folder, so each sheet replaces the one
        ' before.
        Dim file As String = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) & "/sheet.xlsx"
        Using book As New XLWorkbook()
            Dim ws As IXLWorksheet = book.Worksheets.Add("Sheet1")
            For r As Integer = 0 To rows.Length - 1
                For c As Integer = 0 To rows(r).Length - 1
                    ' Cells are 1-based, so value c of row r goes to cell (r+1, c+1). A shorter
                    ' row, such as Bob's without a town, leaves its last cells empty.
                    ws.Cell(r + 1, c + 1).Value = rows(r)(c)
                Next
            Next
            book.SaveAs(file)
        End Using
        Return file
    End Function

    <Fact>
    Public Sub BrowseListsEverySheetRowAndPreviewFillsTheStartRow()
        UI.Run(Sub()
                   Dim form As galnoRo.Form1 = UI.Main()
                   UI.Invoke(form, "TreeView1_NodeMouseClick", form.TreeView1, New TreeNodeMouseClickEventArgs(form.TreeView1.Nodes("trvDynamicSMS"), MouseButtons.Left, 1, 0, 0))
                   ' The list is emptied first, so the assertions see only this import.
                   form.lvXls.Items.Clear()
                   UI.Invoke(form, "ImportExcel", Sheet({"Ann", 919800000001.0, "Pune"}, {"Bob", 919800000002.0}))
                   ' Columns are named by position after a leading Sr.no, and rows are numbered
                   ' from 1. The whole-number double 919800000001.0 shows without a decimal part.
                   Assert.Equal({"Sr.no", "Column1", "Column2", "Column3"}, form.lvXls.Columns.Cast(Of ColumnHeader)().Select(Function(c) c.Text))
                   Assert.Equal({"1|Ann|919800000001|Pune", "2|Bob|919800000002|"},
                                form.lvXls.Items.Cast(Of ListViewItem)().Select(Function(i) String.Join("|", i.SubItems.Cast(Of ListViewItem.ListViewSubItem)().Select(Function(s) s.Text))))
                   Assert.True(form.lvXls.Items.Cast(Of ListViewItem)().All(Function(i) i.Checked))
                   Assert.Equal({1, 2, 3}, form.cmbColumns.Items.Cast(Of Object)().Select(Function(n) CInt(n)))
                   Assert.True(form.tsbtnSendDynamic.Enabled And form.tsbtndySendOutbox.Enabled)
                   form.txtSRow.Text = "2"
                   form.txtDynamicMsg.Text = "Hi "
                   ' The caret sits after "Hi ", where clicking column 1 inserts »1». The preview
                   ' fills that marker from start row 2, which is Bob.
                   form.txtDynamicMsg.SelectionStart = 3
                   UI.Invoke(form, "lvXls_ColumnClick", form.lvXls, New ColumnClickEventArgs(1))
                   Assert.Equal("Hi »1»", form.txtDynamicMsg.Text)
                   Assert.Equal("Hi Bob", form.txtDynamicMsgPrev.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub ASheetWithNothingPastA1HasNoData()
        UI.Run(Sub()
                   UI.Fresh()
                   ' Only A1 holds a value, and that counts as no data.
                   UI.Invoke(UI.Main(), "ImportExcel", Sheet({"Ann"}))
                   Assert.Equal({"Excel sheet has no data.!"}, UI.Messages)
               End Sub)
    End Sub

    <Fact>
    Public Sub ExportWritesTheListedRecordsIntoBook1()
        UI.Run(Sub()
                   UI.Fresh()
                   Dim form As galnoRo.Form1 = UI.Main()
                   Dim docs As String = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
                   ' Earlier Book*.xlsx files are removed, so the export below lands in
                   ' Book1.xlsx.
                   Array.ForEach(Directory.GetFiles(docs, "Book*.xlsx"), AddressOf File.Delete)
                   ' The first export runs before any record is inserted, and it is refused with a
                   ' message.
                   form.lpgrpmsgRpt(form.lv1, 2)
                   UI.Invoke(form, "tsbtnRptExport_Click", Nothing, EventArgs.Empty)
                   Assert.Equal({"No data to export.!"}, UI.Messages)
                   ' The third argument is 1 for the row later read as Sent and 0 for the row read
                   ' as Fail.
                   UI.Invoke(form, "lpINSdynaSMS", "Friends", "919800000001", 1, "Hello Ann")
                   UI.Invoke(form, "lpINSdynaSMS", "Friends", "919800000002", 0, "Hello Bob")
                   form.lpgrpmsgRpt(form.lv1, 2)
                   UI.Invoke(form, "tsbtnRptExport_Click", Nothing, EventArgs.Empty)
                   Using book As New XLWorkbook(docs & "/Book1.xlsx")
                       Dim ws As IXLWorksheet = book.Worksheet(1)
                       Assert.Equal({"Sr.No", "DateTime", "Recepient.no", "Message", "Status", "Group", "Ref.ID"}, ws.Row(1).Cells(1, 7).Select(Function(c) c.GetString()))
                       Assert.Equal({"919800000001", "Hello Ann", "Sent", "Friends"}, ws.Row(2).Cells(3, 6).Select(Function(c) c.GetString()))
                       Assert.Equal({"919800000002", "Hello Bob", "Fail", "Friends"}, ws.Row(3).Cells(3, 6).Select(Function(c) c.GetString()))
                       ' The last used row is 3: one header row and the two records, nothing more.
                       Assert.Equal(3, ws.LastRowUsed().RowNumber())
                       ' The first four column widths are fixed at 5, 22, 15 and 100.
                       Assert.Equal({5.0, 22, 15, 100}, {1, 2, 3, 4}.Select(Function(n) ws.Column(n).Width))
                   End Using
               End Sub)
    End Sub
End Class
