''' <summary>
''' Checks, on the shared UI thread after the main form loads, that INI values are read back per
''' section and that the about box repeats one installation code yet refuses it as a key, leaving
''' the program in evaluation mode.
''' </summary>
Public Class WindowsApiTests
    <Fact>
    Public Sub SignatureIsSavedToOptionsIniAndReadBack()
        UI.Run(Sub() UI.Main())
        Dim file As String = galnoRo.Module1.sEnvPath & "\drariTo2013\Options.ini"
        ' A key that was never written reads back as an empty string, not as an error.
        Assert.Equal("", galnoRo.Module1.readINI("Signature", "Absent", file))
        galnoRo.Module1.writeINI("Signature", "Sign", file, "Regards, the office")
        ' A key with the same name in another section must not replace the Signature value read
        ' next.
        galnoRo.Module1.writeINI("Other", "Sign", file, "not this one")
        Assert.Equal("Regards, the office", galnoRo.Module1.readINI("Signature", "Sign", file))
    End Sub

    <Fact>
    Public Sub AboutGeneratesOneInstallationCodeAndRefusesAnInvalidKey()
        UI.Run(Sub()
                   UI.Main()
                   UI.Fresh()
                   Dim about As galnoRo.AboutBox = galnoRo.My.MyProject.Forms.AboutBox
                   UI.Invoke(about, "cmdGenerate_Click", Nothing, EventArgs.Empty)
                   Assert.Equal("", about.txtReqCodeGen.Text)
                   about.txtRegisterto.Text = "A customer"
                   UI.Invoke(about, "cmdGenerate_Click", Nothing, EventArgs.Empty)
                   Dim code As String = about.txtReqCodeGen.Text
                   UI.Invoke(about, "cmdGenerate_Click", Nothing, EventArgs.Empty)
                   Assert.NotEqual("", code)
                   Assert.Equal(code, about.txtReqCodeGen.Text)
                   about.txtLibKeyIn.Text = code
                   UI.Invoke(about, "cmdRegister_Click", Nothing, EventArgs.Empty)
                   ' The first message comes from the generate click made while Register-to was
                   ' empty, and the second from registering with the request code itself.
                   Assert.Equal({"Please enter ""Register to:""  details.!", "Not a valid key.!"}, UI.Messages)
                   Assert.EndsWith(":: [Evaluation]", UI.Main().Text)
               End Sub)
    End Sub
End Class
