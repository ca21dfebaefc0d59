' Stand-in for the GSM modem: reads AT commands on stdin and answers on stdout as a modem does,
' with plain identity values, and appends the PDU of each message handed to it by AT+CMGS as one
' line to the log file named by its first argument (default modem.log). start.sh attaches it to
' a pseudo-terminal with socat.
Module Modem
    Private ReadOnly Output As Stream = Console.OpenStandardOutput()
    Private Echo As Boolean = True
    Private PduMode As Boolean
    Private Reference As Integer

    Sub Main(ByVal args() As String)
        Dim log As String = If(args.Length > 0, args(0), "modem.log")
        Dim input As Stream = Console.OpenStandardInput()
        Dim line As New StringBuilder
        ' The TPDU length given by AT+CMGS while its PDU is being read, else -1.
        Dim pduLength As Integer = -1
        Do
            Dim b As Integer = input.ReadByte()
            If b < 0 Then Return
            If pduLength >= 0 And b = 26 Then
                ' Ctrl-Z ends the PDU: SMSC length octet, SMSC, then the TPDU of the stated length.
                Dim pdu As String = line.ToString().Trim()
                Try
                    If pdu.Length <> 2 * (pduLength + 1 + Convert.ToInt32(pdu.Substring(0, 2), 16)) Then Throw New InvalidDataException()
                    ' A log that cannot be written is a message the device could not take.
                    File.AppendAllText(log, pdu & vbLf)
                    Reference = (Reference + 1) Mod 256
                    Reply("+CMGS: " & Reference, "OK")
                Catch
                    Reply("+CMS ERROR: 304")
                End Try
                line.Clear()
                pduLength = -1
            ElseIf pduLength >= 0 And b = 27 Then
                ' Esc cancels the message.
                line.Clear()
                pduLength = -1
                Reply("OK")
            ElseIf pduLength < 0 And b = 13 Then
                Dim command As String = line.ToString().Trim().ToUpperInvariant()
                line.Clear()
                If Echo Then Write(command & vbCr)
                If command.StartsWith("AT+CMGS=") AndAlso PduMode AndAlso Integer.TryParse(command.Substring(8), pduLength) Then
                    Write(vbCrLf & "> ")
                ElseIf command <> "" Then
                    pduLength = -1
                    Reply(Answer(command))
                End If
            ElseIf b <> 10 Then
                line.Append(ChrW(b))
            End If
        Loop
    End Sub

    Private Function Answer(ByVal command As String) As String()
        Select Case command
            Case "AT" : Return {"OK"}
            Case "ATE0", "ATE1"
                Echo = command = "ATE1"
                Return {"OK"}
            Case "AT+CGMI" : Return {"Modem stand-in", "OK"}
            Case "AT+CGMM" : Return {"SMS stand-in", "OK"}
            Case "AT+CGMR" : Return {"1.0", "OK"}
            Case "AT+CGSN" : Return {"000000000000000", "OK"}
            Case "AT+CSQ" : Return {"+CSQ: 20,99", "OK"}
            Case "AT+CBC" : Return {"+CBC: 0,85", "OK"}
            Case "AT+COPS?" : Return {"+COPS: 0,0,""Stand-in Net""", "OK"}
            Case "AT+CSCA?" : Return {"+CSCA: ""+10000000000"",145", "OK"}
            Case "AT+CMGF=0"
                PduMode = True
                Return {"OK"}
        End Select
        Return {"ERROR"}
    End Function

    Private Sub Reply(ByVal ParamArray lines() As String)
        For Each l As String In lines
            Write(vbCrLf & l & vbCrLf)
        Next
    End Sub

    Private Sub Write(ByVal text As String)
        Dim bytes As Byte() = Encoding.ASCII.GetBytes(text)
        Output.Write(bytes, 0, bytes.Length)
        Output.Flush()
    End Sub
End Module
