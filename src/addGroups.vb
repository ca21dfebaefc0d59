' Lets the user move category names between an available list and a selected list. On load the
' available list is filled from the category table. The single buttons move the highlighted entry
' across. The all buttons copy every entry across and then clear the source list. Nothing in this
' form writes the choice back to the database.
Imports System.Data.OleDb
Public Class addGroups

    ''' <summary>
    ''' Filling happens on every load, so each opening of the form starts again from the table.
    ''' </summary>
    Private Sub addGroups_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lpGrploadShortSMS()
    End Sub

    ''' <summary>
    ''' Loads every category name into the available list in the order the query sorts them. Any
    ''' error is reported and leaves the list empty or partly filled.
    ''' </summary>
    Private Sub lpGrploadShortSMS()

        Dim itm As New ListViewItem
        Dim Getlast As New ListViewItem
        Dim cdLoadShortSMS As OleDbCommand = New OleDbCommand
        Dim cdLoadShortSMS2 As OleDbCommand = New OleDbCommand
        Dim colhead As New ColumnHeader

        ' Clearing first keeps a repeat call from adding the same names twice.
        lstGroups.Items.Clear()

        Try
            ' The ORDER BY here sets the starting order of the available list.
            cdLoadShortSMS.CommandText = "SELECT cATEGORY FROM cUSTOMERCATEGORYMASTER oRDER BY cATEGORY"

            ' sConnString comes from outside this form. A new connection is opened for each call
            ' and closed below.
            cdLoadShortSMS.Connection = New OleDbConnection(sConnString)
            cdLoadShortSMS.Connection.Open()

            Dim odrLoadShortSMS As OleDbDataReader = cdLoadShortSMS.ExecuteReader
            ' An empty table skips the loop and leaves the list empty.
            If odrLoadShortSMS.HasRows Then
                Do While odrLoadShortSMS.Read
                    ' Each row's value is added as it stands, so a name stored twice in the table
                    ' appears twice.
                    lstGroups.Items.Add(odrLoadShortSMS.Item("cATEGORY"))
                Loop
            End If
            odrLoadShortSMS.Close()
            cdLoadShortSMS.Connection.Close()
            cdLoadShortSMS.Dispose()

        Catch ex As Exception
            ' The error text is shown and the connection closed, and any names read before the
            ' failure stay in the list.
            MsgBox(ex.Message, MsgBoxStyle.Critical)
            cdLoadShortSMS.Connection.Close()
        End Try
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub btnSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelect.Click
        ' With nothing highlighted the click does nothing.
        If lstGroups.SelectedItems.Count = 0 Then
            Exit Sub
        End If
        lstSgroups.Items.Add(lstGroups.SelectedItems.Item(CInt(lstGroups.SelectedValue)))
        lstGroups.Items.Remove(lstGroups.SelectedItem)
    End Sub

    Private Sub lstGroups_GiveFeedback(ByVal sender As System.Object, ByVal e As System.Windows.Forms.GiveFeedbackEventArgs) Handles lstGroups.GiveFeedback

    End Sub

    Private Sub lstGroups_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstGroups.SelectedIndexChanged
        If lstGroups.SelectedItems.Count = 0 Then
            Exit Sub

        End If
    End Sub

    Private Sub lstGroups_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstGroups.SelectedValueChanged

    End Sub

    Private Sub btnSelectAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectAll.Click
        Dim i As Long
        Dim itemcount As Long

        ' itemcount is the last index, so an empty list gives -1 and the loop body never runs.
        itemcount = lstGroups.Items.Count - 1
        For i = 0 To itemcount
            lstSgroups.Items.Add(lstGroups.Items(i))
        Next i
        ' The source is cleared in one step after copying, because removing entries inside the
        ' loop would shift the indexes being read.
        lstGroups.Items.Clear()
    End Sub

    Private Sub btndeSelectAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btndeSelectAll.Click
        Dim i As Long
        Dim itemcount As Long

        ' This mirrors Select All in reverse: for example, 3 selected names give indexes 0 to 2,
        ' then the selected list is emptied.
        itemcount = lstSgroups.Items.Count - 1
        For i = 0 To itemcount
            lstGroups.Items.Add(lstSgroups.Items(i))
        Next i
        lstSgroups.Items.Clear()
    End Sub

    Private Sub btndeSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btndeSelect.Click
        ' With nothing highlighted in the selected list the click does nothing.
        If lstSgroups.SelectedItems.Count = 0 Then
            Exit Sub
        End If
        lstGroups.Items.Add(lstSgroups.SelectedItems.Item(CInt(lstSgroups.SelectedValue)))
        lstSgroups.Items.Remove(lstSgroups.SelectedItem)
    End Sub

    Private Sub lstSgroups_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstSgroups.SelectedIndexChanged
        If lstSgroups.SelectedItems.Count = 0 Then
            Exit Sub

        End If
    End Sub
End Class
