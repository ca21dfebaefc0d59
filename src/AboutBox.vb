''' <summary>
''' Shows the product's registration state and lets the user register it. On load it reads the first
''' line of the license file under sEnvPath and checks it with lfvalidate, which decrypts it with
''' AES_Decrypt and compares its fields to lpgetHdd. The result sets the labels, Form1's title and
''' the shared strailString suffix. cmdGenerate builds the installation code that the user copies
''' out. cmdRegister checks a pasted key, writes it to the license file and reruns the load handler.
''' Dec turns dot-separated hex values, each a character code times 11, back into text, and Enc
''' builds such strings.
''' </summary>
Public Class AboutBox
    ''' <summary>
    ''' Shown on the registered branch; lfvalidate replaces it with the key's fifth field before
    ''' that branch uses it.
    ''' </summary>
    Dim sRegister As String = "Free Version"

    Private Sub cmdCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCopy.Click
        Dim d As New DataObject
        d.SetData(DataFormats.Text, txtReqCodeGen.Text)
        Clipboard.SetDataObject(d)
    End Sub

    Private Sub cmdPaste_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPaste.Click
        Dim i As IDataObject
        Dim tmps As Object
        i = Clipboard.GetDataObject()
        If i.GetDataPresent(DataFormats.Text) Then
            tmps = i.GetData(DataFormats.Text)
            ' Stops the installation code the user just copied from being pasted into the key box.
            If tmps = txtReqCodeGen.Text Then
                MsgBox("You cannot paste the Installation Code into the Liberation Key field.", MsgBoxStyle.Exclamation, sAp)
            Else
                txtLibKeyIn.Text = i.GetData(DataFormats.Text)
            End If
        End If
    End Sub
    Sub AboutBox_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Dim sPath As String = sEnvPath & "\drariTo2013\res.lic"
            Dim b As System.IO.StreamReader
            ' Any failure here, including a missing file, falls into the Catch and shows
            ' evaluation mode.
            b = My.Computer.FileSystem.OpenTextFileReader(sPath)
            Dim sLine As String
            sLine = b.ReadLine
            b.Close()
            ' lfvalidate runs inside this condition, before the labels below are set, so on
            ' success sVe and sRegister already hold values from the key.
            If lfvalidate(sLine, Dec("259.273.44C.51D.42B.4E6.42B.370.507.2EC.483.160.2C0.4D0.2CB.35A.160.181.4F1.478.365.365.370.160.247.231.231.231.23C.21B")) <> "306.42B.4A4.4F1.457" Then
                lblProduct.Text = sAp
                lblVersion.Text = sVe
                lblRegisterto.Text = sRegister
                GroupBox2.ForeColor = Color.Green
                GroupBox2.Text = sAp & " [Registered Version]"
                Form1.Text = sAp & " :: [Registered Version]"
                ' strailString is shared state: the registered branch clears it and the evaluation
                ' branches set a suffix.
                strailString = ""
            Else
                lblProduct.Text = sAp
                lblVersion.Text = sVe
                lblRegisterto.Text = "Evaluation"
                GroupBox2.ForeColor = Color.Red
                GroupBox2.Text = sAp & " [Evaluation]"
                Form1.Text = sAp & " :: [Evaluation]"
                strailString = vbCr & " - www.brinetec.in"
            End If
        Catch ex As Exception
            lblProduct.Text = sAp
            lblVersion.Text = sVe
            lblRegisterto.Text = "Evaluation"
            GroupBox2.ForeColor = Color.Red
            GroupBox2.Text = sAp & " [Evaluation]"
            Form1.Text = sAp & " :: [Evaluation]"
            strailString = vbCr & " - www.brinetec.in"
        End Try

    End Sub

    Private Sub cmdPaste_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdPaste.MouseHover
        ' Delays are in milliseconds: the tip shows after 10 and hides after 5000.
        ToolTip1.InitialDelay = 10
        ToolTip1.AutoPopDelay = 5000
        ToolTip1.Show("Paste", cmdPaste)

    End Sub

    Private Sub cmdCopy_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCopy.MouseHover
        ToolTip1.InitialDelay = 10
        ToolTip1.AutoPopDelay = 5000
        ToolTip1.Show("Copy code", cmdCopy)

    End Sub

    Private Sub cmdGenerate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGenerate.Click
        ' The Trim test alone already catches an empty field.
        If Len(txtRegisterto.Text) = 0 Or Trim(txtRegisterto.Text) = "" Then
            MsgBox("Please enter ""Register to:""  details.!", MsgBoxStyle.Exclamation, sAp)
            txtRegisterto.Focus()
            Exit Sub
        End If
        Dim hdd As String = lpgetHdd()
        Dim sBu As String = Dec("259.273.44C.51D.42B.4E6.42B.370.507.2EC.483.160.2C0.4D0.2CB.35A.160.181.4F1.478.365.365.370.160.247.231.231.231.23C.21B")
        txtReqCodeGen.Text = lfCall(hdd, sBu, txtRegisterto.Text)
    End Sub
    Private Sub cmdRegister_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRegister.Click
        ' The decoded result of lfvalidate is used directly as the condition, so this relies on
        ' that text converting to Boolean.
        If Dec(lfvalidate(Trim(txtLibKeyIn.Text), Dec("259.273.44C.51D.42B.4E6.42B.370.507.2EC.483.160.2C0.4D0.2CB.35A.160.181.4F1.478.365.365.370.160.247.231.231.231.23C.21B"))) Then
            Dim sPath As String = sEnvPath & "\drariTo2013\res.lic"
            Dim b As System.IO.StreamWriter
            ' Passing False overwrites any earlier key, so the key stays on the first line, where
            ' the load handler reads it.
            b = My.Computer.FileSystem.OpenTextFileWriter(sPath, False)
            b.WriteLine(Trim(txtLibKeyIn.Text))
            b.Close()
            MsgBox("License key update successful.", MsgBoxStyle.Information, sAp)
            ' Reruns the load handler to refresh the labels and title from the file just written;
            ' it does not use its arguments.
            AboutBox_Load(e, e)
        Else
            MsgBox("Not a valid key.!", MsgBoxStyle.Exclamation, sAp)
        End If
    End Sub
    Private Function Dec(ByRef strdata As String) As String
        Dim x As String()
        x = Nothing
        x = Split(strdata, ".")
        Dim MyString As String = Nothing
        For i As Integer = LBound(x) To UBound(x)
            ' Each group is parsed as hex and divided by 11 to give a character code, e.g.
            ' "2CB.2D6" gives 715/11=65 and 726/11=66, so "AB".
            MyString &= Chr(CInt("&h" & x(i)) / 11)
        Next i
        Return MyString
    End Function
    Private Function lfvalidate(ByVal sCode As String, ByVal ss As String) As String
        Dim sc As String = AES_Decrypt(Trim(sCode), ss)
        Dim sc2() As String = Split(sc, "^")
        ' A decrypted key must split on "^" into exactly five fields; anything else, including the
        ' failure result of AES_Decrypt, is rejected.
        If sc2.Length <> 5 Then Return "306.42B.4A4.4F1.457"
        Dim lpdat As String = lpgetHdd()
        Dim lpdat2() As String = Split(lpdat, "^")
        ' The first three fields must match the matching fields of lpgetHdd one by one, and the
        ' fourth must equal a fixed literal.
        If sc2(0) <> lpdat2(0) Then Return "306.42B.4A4.4F1.457"
        If sc2(1) <> lpdat2(1) Then Return "306.42B.4A4.4F1.457"
        If sc2(2) <> lpdat2(2) Then Return "306.42B.4A4.4F1.457"
        If sc2(3) <> "52.142" Then Return "306.42B.4A4.4F1.457"
        ' The shared version and registered name are taken from the key only after every check has
        ' passed.
        sVe = sc2(1)
        sRegister = sc2(4)
        Return "39F.4E6.507.457"
    End Function
    Private Function AES_Decrypt(ByVal input As String, ByVal pass As String) As String
        Dim AES As New System.Security.Cryptography.RijndaelManaged
        Dim Hash_AES As New System.Security.Cryptography.MD5CryptoServiceProvider
        Dim decrypted As String = ""
        Try
            ' Builds a 32-byte key by copying the 16-byte MD5 digest to offset 0 and again to
            ' offset 15. Byte 15 therefore comes from the second copy, and byte 31 stays zero.
            Dim hash(31) As Byte
            Dim temp As Byte() = Hash_AES.ComputeHash(System.Text.ASCIIEncoding.ASCII.GetBytes(pass))
            Array.Copy(temp, 0, hash, 0, 16)
            Array.Copy(temp, 0, hash, 15, 16)
            AES.Key = hash
            AES.Mode = Security.Cryptography.CipherMode.ECB
            Dim DESDecrypter As System.Security.Cryptography.ICryptoTransform = AES.CreateDecryptor
            ' The input must be Base64; bad input or a wrong passphrase throws and ends in the
            ' Catch.
            Dim Buffer As Byte() = System.Convert.FromBase64String(input)
            decrypted = System.Text.ASCIIEncoding.ASCII.GetString(DESDecrypter.TransformFinalBlock(Buffer, 0, Buffer.Length))
            Return decrypted
        Catch ex As Exception
            Return 0
        End Try
    End Function
    Public Function Enc(ByRef strdata As String) As String
        Dim i As Integer
        Dim j As Integer
        Dim x As Integer
        Dim y As Integer
        Dim MyString As String = Nothing
        y = Len(strdata)
        For i = 1 To y
            x = y - 1
            ' Example: "AB" has length 2, so x is 1. 'A' gives 65*11=715, plus 1 is 716, hex
            ' "2CC"; 'B' gives 726, hex "2D6"; the result is "2CC.2D6". Only the first group
            ' carries the length-minus-one offset.
            j = Asc(Mid(strdata, i, 1)) * 11
            If MyString = "" Then
                MyString = Hex((j + x))
            Else
                MyString = MyString & "." & Hex(j)
            End If
        Next
        Return MyString
    End Function

    Private Sub LinkLabel1_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        ' Opens the product web page through the xdg-open launcher.
        System.Diagnostics.Process.Start("xdg-open", "http://www.brinetec.in")
    End Sub
End Class
