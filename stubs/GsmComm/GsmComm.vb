' Stand-in for the outside library GsmComm: only the members the program calls. GsmCommMain talks
' AT commands to the modem through the port's device file (Mono's SerialPort cannot open a
' pseudo-terminal); the PDU classes build SMS-SUBMIT PDUs (3GPP TS 23.040, alphabets of TS 23.038).
Imports System.IO
Imports System.Text

Namespace Global.GsmComm.PduConverter
    Public Class SmsPdu
        Public Property DataCodingScheme As Byte
        Public Property UserDataText As String
    End Class
    Public MustInherit Class OutgoingSmsPdu
        Inherits SmsPdu
        ''' <summary>The TPDU octets, without the SMSC part.</summary>
        Friend MustOverride Function Tpdu() As Byte()
    End Class
    Public Class SmsSubmitPdu
        Inherits OutgoingSmsPdu
        Public Property DestinationAddress As String
        ' The user data header (with its length octet) and the user data: septets or UCS2 octets.
        Friend Header As Byte() = {}
        Friend Data As Byte()

        Public Sub New(ByVal text As String, ByVal number As String)
            Me.New(text, number, False)
            If Data.Length > 160 Then Throw New ArgumentException("The text is longer than one message.")
        End Sub

        Friend Sub New(ByVal text As String, ByVal number As String, ByVal unicode As Boolean)
            UserDataText = text
            DestinationAddress = number
            If unicode Then
                DataCodingScheme = 8
                Data = Encoding.BigEndianUnicode.GetBytes(text)
            Else
                Data = Gsm7.Septets(text)
            End If
        End Sub

        Friend Overrides Function Tpdu() As Byte()
            Dim number As String = DestinationAddress.Trim()
            Dim international As Boolean = number.StartsWith("+")
            number = number.TrimStart("+"c)
            If number = "" OrElse Not number.All(Function(c) Char.IsDigit(c)) Then Throw New ArgumentException("Invalid number: " & DestinationAddress)
            ' First octet: SMS-SUBMIT, no validity period; bit 6 when a user data header is present.
            Dim pdu As New List(Of Byte) From {If(Header.Length > 0, &H41, &H1), 0, CByte(number.Length), If(international, &H91, &H81)}
            Dim digits As String = number & If(number.Length Mod 2 = 1, "F", "")
            For i As Integer = 0 To digits.Length - 1 Step 2
                pdu.Add(Convert.ToByte(digits(i + 1) & digits(i), 16))
            Next
            pdu.Add(0)
            pdu.Add(DataCodingScheme)
            If (DataCodingScheme And &HC) = 8 Then
                pdu.Add(CByte(Header.Length + Data.Length))
                pdu.AddRange(Header)
                pdu.AddRange(Data)
            Else
                ' Septets start at the first septet boundary after the header (fill bits between).
                Dim skip As Integer = (Header.Length * 8 + 6) \ 7
                Dim ud((skip + Data.Length) * 7 \ 8 + If((skip + Data.Length) * 7 Mod 8 > 0, 1, 0) - 1) As Byte
                Header.CopyTo(ud, 0)
                For i As Integer = 0 To Data.Length - 1
                    Dim bit As Integer = (skip + i) * 7
                    Dim v As Integer = CInt(Data(i)) << (bit Mod 8)
                    ud(bit \ 8) = ud(bit \ 8) Or CByte(v And &HFF)
                    If v > &HFF Then ud(bit \ 8 + 1) = ud(bit \ 8 + 1) Or CByte(v >> 8)
                Next
                pdu.Add(CByte(skip + Data.Length))
                pdu.AddRange(ud)
            End If
            Return pdu.ToArray()
        End Function
    End Class
    Public Class SmsDeliverPdu
        Inherits SmsPdu
        Public Property OriginatingAddress As String
        Public Property SCTimestamp As Date
    End Class
    Public Class SmsStatusReportPdu
        Inherits SmsPdu
        Public Property RecipientAddress As String
        Public Property Status As Byte
        Public Property DischargeTime As Date
        Public Property MessageReference As Byte
    End Class

    ''' <summary>The GSM 7-bit default alphabet and its extension table (TS 23.038).</summary>
    Friend Module Gsm7
        Private Const Basic As String = "@£$¥èéùìòÇ" & vbLf & "Øø" & vbCr & "ÅåΔ_ΦΓΛΩΠΨΣΘΞ" & ChrW(27) & "ÆæßÉ !""#¤%&'()*+,-./0123456789:;<=>?¡ABCDEFGHIJKLMNOPQRSTUVWXYZÄÖÑÜ§¿abcdefghijklmnopqrstuvwxyzäöñüà"
        Private Const Extension As String = "^{}\[~]|€"
        Private ReadOnly ExtensionCodes As Byte() = {&H14, &H28, &H29, &H2F, &H3C, &H3D, &H3E, &H40, &H65}

        ''' <summary>One septet per character, an escape pair for the extension table, ? for others.</summary>
        Function Septets(ByVal text As String) As Byte()
            Dim result As New List(Of Byte)
            For Each c As Char In text
                If Basic.IndexOf(c) >= 0 AndAlso c <> ChrW(27) Then
                    result.Add(CByte(Basic.IndexOf(c)))
                ElseIf Extension.IndexOf(c) >= 0 Then
                    result.Add(27)
                    result.Add(ExtensionCodes(Extension.IndexOf(c)))
                Else
                    result.Add(&H3F)
                End If
            Next
            Return result.ToArray()
        End Function
    End Module
End Namespace
Namespace Global.GsmComm.PduConverter.SmartMessaging
    Public Class SmartMessageFactory
        Private Shared reference As Byte

        Public Shared Function CreateConcatTextMessage(ByVal text As String, ByVal number As String) As GsmComm.PduConverter.OutgoingSmsPdu()
            Return Concat(New SmsSubmitPdu(text, number, False), 160, 153, 1)
        End Function

        Public Shared Function CreateConcatTextMessage(ByVal text As String, ByVal unicode As Boolean, ByVal number As String) As GsmComm.PduConverter.OutgoingSmsPdu()
            If Not unicode Then Return CreateConcatTextMessage(text, number)
            Return Concat(New SmsSubmitPdu(text, number, True), 140, 134, 2)
        End Function

        ''' <summary>One PDU when the data fits in single units, else parts of partSize units, each
        ''' with a concatenation header (8-bit reference, count, sequence number).</summary>
        Private Shared Function Concat(ByVal whole As SmsSubmitPdu, ByVal limit As Integer, ByVal partSize As Integer, ByVal unit As Integer) As OutgoingSmsPdu()
            If whole.Data.Length <= limit Then Return {whole}
            Dim parts As New List(Of Byte())
            Dim start As Integer = 0
            While start < whole.Data.Length
                Dim size As Integer = Math.Min(partSize, whole.Data.Length - start)
                ' An escape septet is not split from the character it introduces.
                If unit = 1 AndAlso start + size < whole.Data.Length AndAlso whole.Data(start + size - 1) = 27 Then size -= 1
                parts.Add(whole.Data.Skip(start).Take(size).ToArray())
                start += size
            End While
            reference = CByte((reference + 1) Mod 256)
            Dim result As New List(Of OutgoingSmsPdu)
            For i As Integer = 0 To parts.Count - 1
                Dim part As New SmsSubmitPdu("", whole.DestinationAddress, unit = 2)
                part.Data = parts(i)
                part.Header = {5, 0, 3, reference, CByte(parts.Count), CByte(i + 1)}
                result.Add(part)
            Next
            Return result.ToArray()
        End Function
    End Class
End Namespace
Namespace Global.GsmComm.Interfaces
End Namespace
Namespace Global.GsmComm.GsmCommunication
    Public Enum MessageIndicationMode
        DoNotForward
    End Enum
    Public Class IdentificationInfo
        Public Property Manufacturer As String
        Public Property Model As String
        Public Property Revision As String
        Public Property SerialNumber As String
    End Class
    Public Class SignalQualityInfo
        Public Property SignalStrength As Integer
    End Class
    Public Class BatteryChargeInfo
        Public Property BatteryChargeLevel As Integer
    End Class
    Public Class OperatorInfo
        Public Property TheOperator As String
    End Class
    Public Class AddressData
        Public Property Address As String
    End Class
    Public Class MessageReceivedEventArgs
        Inherits EventArgs
    End Class
    Public Class MessageEventArgs
        Inherits EventArgs
    End Class
    Public Class ProgressEventArgs
        Inherits EventArgs
    End Class
    Public Class GsmCommMain
        ''' <summary>
        ''' These events are never raised in this stub, whereas GsmComm's GsmCommMain raises them as
        ''' messages arrive, are sent and are read.
        ''' </summary>
        Public Event MessageReceived As EventHandler(Of MessageReceivedEventArgs)
        Public Event MessageSendComplete As EventHandler(Of MessageEventArgs)
        Public Event ReceiveComplete As EventHandler(Of ProgressEventArgs)
        Public Event ReceiveProgress As EventHandler(Of ProgressEventArgs)

        Private ReadOnly portName As String
        Private ReadOnly timeout As Integer
        ' Two streams on the port's device file: a read may wait while a command is written.
        Private port, reader As FileStream
        ' A read still waiting for the modem when the last command timed out.
        Private pending As Task(Of Integer)
        Private ReadOnly chunk(255) As Byte
        ' One command at a time: the signal timer's thread and a sending thread share the port.
        Private ReadOnly busy As New Object

        ''' <summary>
        ''' The baudRate argument is ignored here, because the device file is opened as a plain
        ''' FileStream with no port settings, while GsmComm's GsmCommMain opens the serial port at
        ''' that rate.
        ''' </summary>
        Public Sub New(ByVal port As String, ByVal baudRate As Integer, ByVal timeout As Integer)
            portName = port
            Me.timeout = timeout
        End Sub

        ''' <summary>Opens the port and turns the modem's echo off; throws, with the port closed,
        ''' when no modem answers.</summary>
        Public Sub Open()
            SyncLock busy
                Try
                    reader = New FileStream(portName, FileMode.Open, FileAccess.Read, FileShare.ReadWrite, 1)
                    port = New FileStream(portName, FileMode.Open, FileAccess.Write, FileShare.ReadWrite, 1)
                    Command("ATE0")
                Catch
                    Close()
                    Throw
                End Try
            End SyncLock
        End Sub

        Public Sub Close()
            SyncLock busy
                If port IsNot Nothing Then port.Dispose()
                If reader IsNot Nothing Then reader.Dispose()
                port = Nothing
                reader = Nothing
                pending = Nothing
            End SyncLock
        End Sub

        Public Function IsOpen() As Boolean
            Return port IsNot Nothing
        End Function

        Public Function IsConnected() As Boolean
            Try
                Command("AT")
                Return True
            Catch
                Return False
            End Try
        End Function

        Public Function IdentifyDevice() As IdentificationInfo
            Return New IdentificationInfo With {.Manufacturer = Command("AT+CGMI"), .Model = Command("AT+CGMM"),
                                                .Revision = Command("AT+CGMR"), .SerialNumber = Command("AT+CGSN")}
        End Function

        ''' <summary>AT+CSQ gives 0-31 (99 unknown); the program reads 0-100.</summary>
        Public Function GetSignalQuality() As SignalQualityInfo
            Dim rssi As Integer = CInt(Field(Command("AT+CSQ"), 0))
            Return New SignalQualityInfo With {.SignalStrength = If(rssi > 31, 0, rssi * 100 \ 31)}
        End Function

        Public Function GetBatteryCharge() As BatteryChargeInfo
            Return New BatteryChargeInfo With {.BatteryChargeLevel = CInt(Field(Command("AT+CBC"), 1))}
        End Function

        Public Function GetCurrentOperator() As OperatorInfo
            Return New OperatorInfo With {.TheOperator = Field(Command("AT+COPS?"), 2)}
        End Function

        Public Function GetSmscAddress() As AddressData
            Return New AddressData With {.Address = Field(Command("AT+CSCA?"), 0)}
        End Function

        ''' <summary>Sends one PDU in PDU mode; throws unless the modem answers +CMGS and OK.</summary>
        Public Sub SendMessage(ByVal pdu As GsmComm.PduConverter.OutgoingSmsPdu)
            Dim tpdu As Byte() = pdu.Tpdu()
            SyncLock busy
                Command("AT+CMGF=0")
                Exchange("AT+CMGS=" & tpdu.Length & vbCr, Function(answer) answer.Contains(">"))
                If Not Exchange("00" & BitConverter.ToString(tpdu).Replace("-", "") & ChrW(26), AddressOf Finished).Contains("+CMGS") Then
                    Throw New IOException("The modem did not confirm the message.")
                End If
            End SyncLock
        End Sub

        ''' <summary>Runs one AT command; returns its information text (without any "+XXX: "
        ''' prefix), throws on ERROR or when no answer comes within the timeout.</summary>
        Private Function Command(ByVal text As String) As String
            SyncLock busy
                Dim lines = Exchange(text & vbCr, AddressOf Finished).Split({vbCr, vbLf}, StringSplitOptions.RemoveEmptyEntries)
                Dim info As String = String.Join(vbLf, lines.Where(Function(l) l <> "OK" AndAlso l <> text))
                Return If(info.StartsWith("+") AndAlso info.Contains(": "), info.Substring(info.IndexOf(": ") + 2), info)
            End SyncLock
        End Function

        Private Shared Function Finished(ByVal answer As String) As Boolean
            Return answer.Split({vbCr, vbLf}, StringSplitOptions.RemoveEmptyEntries).Any(Function(l) l = "OK")
        End Function

        Private Function Exchange(ByVal text As String, ByVal done As Func(Of String, Boolean)) As String
            If port Is Nothing Then Throw New IOException("The port is not open.")
            Dim bytes As Byte() = Encoding.ASCII.GetBytes(text)
            port.Write(bytes, 0, bytes.Length)
            port.Flush()
            Dim answer As String = ""
            Dim until As Date = Now.AddMilliseconds(timeout)
            Do Until done(answer)
                If answer.Split({vbCr, vbLf}, StringSplitOptions.RemoveEmptyEntries).Any(Function(l) l = "ERROR" OrElse l.StartsWith("+CMS ERROR") OrElse l.StartsWith("+CME ERROR")) Then
                    Throw New IOException("The modem answered " & answer.Trim())
                End If
                If pending Is Nothing OrElse pending.IsFaulted Then pending = reader.ReadAsync(chunk, 0, chunk.Length)
                If Not pending.Wait(CInt(Math.Max(0, (until - Now).TotalMilliseconds))) Then Throw New TimeoutException("No answer from the modem to " & text.Trim())
                Dim count As Integer = pending.Result
                pending = Nothing
                If count = 0 Then Throw New IOException("The port was closed.")
                answer &= Encoding.ASCII.GetString(chunk, 0, count)
            Loop
            Return answer
        End Function

        ''' <summary>Field n of a comma-separated answer, without quotes.</summary>
        Private Shared Function Field(ByVal info As String, ByVal n As Integer) As String
            Return info.Split(","c)(n).Trim().Trim(""""c)
        End Function
    End Class
End Namespace
