''' <summary>
''' A message picker whose list rows carry the message text in their second column. A mouse press on
''' a row stores that text in the shared sSubitem. Double-clicking or pressing OK copies sSubitem
''' into a textbox on galnoRo.Form1: the compose or dynamic box, chosen by a shared mode flag.
''' Double-click reads sIdentify and OK reads strTempid. Each path clears its flag and closes the
''' form, so the caller must set the flag before showing it.
''' </summary>
Public Class importmsg

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub lvwMsg_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lvwMsg.MouseDoubleClick
        ' Runs the press handler first so sSubitem holds the double-clicked row's text, not an
        ' earlier one.
        lvwMsg_MouseDown(e, e)

        ' If the flag matches neither value, nothing is copied and the form stays open.
        If sIdentify = "Compose" Then
            galnoRo.Form1.txtSMSText.Font = New Font("Tahoma", 9, FontStyle.Regular)
            galnoRo.Form1.txtSMSText.Text = sSubitem
            galnoRo.Form1.txtSMSText.ForeColor = Color.Black
            sIdentify = ""
            Me.Close()
        ElseIf sIdentify = "Dynamic" Then
            galnoRo.Form1.txtDynamicMsg.Font = New Font("Tahoma", 9, FontStyle.Regular)
            galnoRo.Form1.txtDynamicMsg.Text = sSubitem
            galnoRo.Form1.txtDynamicMsg.ForeColor = Color.Black
            sIdentify = ""
            Me.Close()
        End If

    End Sub

    Private Sub lvwMsg_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lvwMsg.MouseDown

        ' Clearing first means a press on empty space leaves sSubitem empty.
        sItmname = ""
        sSubitem = ""
        iItmIND = 0

        ' A miss gives a hit result with no Item, and the Item access then throws. A row without a
        ' second column also throws. The empty Catch keeps the cleared values in both cases.
        Try

            Dim lvHit As ListViewHitTestInfo = lvwMsg.HitTest(e.Location)
            lvHit.Item.SubItems.IndexOf(lvHit.SubItem)
            iItmIND = lvHit.Item.Index

            sSubitem = lvwMsg.Items(iItmIND).SubItems(1).Text
        Catch ex As Exception

        End Try

    End Sub

    Private Sub lvwMsg_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lvwMsg.SelectedIndexChanged

    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' OK uses whatever the last press stored, so with no row pressed the textbox is set to
        ' empty text.
        If strTempid = "compose" Then
            galnoRo.Form1.txtSMSText.Font = New Font("Tahoma", 9, FontStyle.Regular)
            galnoRo.Form1.txtSMSText.Text = sSubitem
            galnoRo.Form1.txtSMSText.ForeColor = Color.Black
            strTempid = ""
            Me.Close()
        End If
        If strTempid = "dynamic" Then
            galnoRo.Form1.txtDynamicMsg.Font = New Font("Tahoma", 9, FontStyle.Regular)
            galnoRo.Form1.txtDynamicMsg.Text = sSubitem
            galnoRo.Form1.txtDynamicMsg.ForeColor = Color.Black
            strTempid = ""
            Me.Close()
        End If

    End Sub

    Private Sub importmsg_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
End Class
