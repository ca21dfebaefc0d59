Public Class Signature
    Private Sub Signature_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The same file, section and key as tsBtnSign_Click reads the signature from.
        txtSign.Text = readINI("Signature", "Sign", sEnvPath & "\drariTo2013\Options.ini")
        txtSign.Select()
    End Sub
    ''' <summary>
    ''' Saves the signature as one line of Options.ini (section Signature, key Sign).
    ''' </summary>
    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        writeINI("Signature", "Sign", sEnvPath & "\drariTo2013\Options.ini", txtSign.Text)
        Me.Close()
    End Sub
End Class
