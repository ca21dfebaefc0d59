Imports System.IO
Imports System.Text
Imports System.Threading

''' <summary>The jobs that talk to the modem, run as the program runs them against the modem
''' stand-in (stubs/modem/start.sh) on pseudo-terminals linked under /tmp/gsm-modem-tests.</summary>
Public Class ModemTests
    Implements IDisposable

    Private Const Dir As String = "/tmp/gsm-modem-tests"
    Private ReadOnly Modems As New List(Of Process)
    Private Form As galnoRo.Form1
    ''' <summary>
    ''' Text the program appends to every sent message; the expected texts below add it.
    ''' </summary>
    Private ReadOnly Trailer As String

    Public Sub New()
        If Directory.Exists(Dir) Then Directory.Delete(Dir, True)
        Directory.CreateDirectory(Dir)
        UI.Run(Sub()
                   Form = UI.Main()
                   UI.Fresh()
               End Sub)
        ' Read only after UI.Main has built the form.
        Trailer = galnoRo.Module1.strailString
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        UI.Run(Sub() UI.Field(Form, "_sms").Close())
        For Each p As Process In Modems.Where(Function(m) Not m.HasExited)
            p.Kill()
        Next
    End Sub

    ''' <summary>Starts a modem stand-in on the port Dir/name (its log Dir/name.log unless told)
    ''' and connects the Devices panel to it; returns the log.</summary>
    Private Function Connect(ByVal name As String, Optional ByVal log As String = "") As String
        Dim port As String = Dir & "/" & name
        ' An empty log means name.log beside the port. The failing-send test passes the folder
        ' itself instead.
        log = If(log = "", port & ".log", log)
        ' The script is found three folders above the test binaries.
        Dim script As String = Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../../stubs/modem/start.sh"))
        ' Arguments are joined with spaces, so the port and log paths must not contain spaces.
        Modems.Add(Process.Start(New ProcessStartInfo("sh", script & " " & port & " " & log) With {.UseShellExecute = False}))
        Dim until As Date = Now.AddSeconds(30)
        While Not File.Exists(port) AndAlso Now < until
            Thread.Sleep(50)
        End While
        Form.cmbPort.Text = port
        UI.Invoke(Form, "btnConnect_Click", Nothing, EventArgs.Empty)
        ' The fifth tree node gains "(Connected)" only when the connect succeeds.
        Assert.Equal("Devices (Connected)", Form.TreeView1.Nodes(4).Text)
        Return log
    End Function

    ''' <summary>Sends what the Create SMS panel holds, as its Send button does, until done.</summary>
    Private Sub SendTyped(ByVal recipients As String, ByVal text As String, ByVal done As String)
        ' Numbers mode makes the recipients box the source. The done text must match exactly,
        ' since typed sends end with "Completed ." while group, outbox and dynamic sends end with
        ' "Completed.".
        Form.optNumbers.Checked = True
        Form.txtSMSRecipients.Text = recipients
        Form.txtSMSText.Text = text
        UI.Invoke(Form, "tsBtnOutbox_Click", Nothing, EventArgs.Empty)
        ' Sending proceeds while Pump processes messages, and the test fails if done never
        ' appears.
        Assert.True(UI.Pump(Function() UI.Messages.Contains(done)))
    End Sub

    ''' <summary>The messages in a modem log as number, coding scheme, text (parts joined) and
    ''' part count. The texts sent hold only characters whose GSM 7-bit code is their ASCII code.</summary>
    Private Shared Function Sent(ByVal log As String) As List(Of (String, Integer, String, Integer))
        Dim result As New List(Of (String, Integer, String, Integer))
        For Each line As String In If(File.Exists(log), File.ReadAllLines(log), {})
            ' Each log line is one PDU in hex, and each pair of digits becomes a byte.
            Dim b As Byte() = Enumerable.Range(0, line.Length \ 2).Select(Function(i) Convert.ToByte(line.Substring(2 * i, 2), 16)).ToArray()
            ' The first byte gives the length of the SMSC part, so the message proper starts just
            ' after it.
            Dim p As Integer = 1 + b(0)
            ' In this first octet, bits 0x18 give the validity-period format and bit 0x40 marks a
            ' user-data header.
            Dim first As Byte = b(p)
            ' It skips the message reference; this byte is the destination length in digits, not
            ' bytes.
            Dim digits As Integer = b(p + 2)
            ' Type 0x91 means international and adds "+". Digits are packed low nibble first, so
            ' bytes 51 55 00 10 read as 15550001, and an odd count never reads the filler nibble.
            Dim number As String = If(b(p + 3) = &H91, "+", "") & String.Concat(Enumerable.Range(0, digits).Select(Function(i) (b(p + 4 + i \ 2) >> 4 * (i Mod 2)) And 15))
            ' It steps over the first octet, reference, length, type, the address bytes and the
            ' protocol byte to reach the coding scheme. For 8 digits that is 5 + 4.
            p += 5 + (digits + 1) \ 2
            Dim dcs As Integer = b(p)
            ' A relative validity period (0x10) adds one byte before the length. Either way, p
            ' lands on the user data and the length sits just before it.
            p += If((first And &H18) = &H10, 3, 2)
            Dim udl As Integer = b(p - 1)
            ' A zero byte is appended so that unpacking the last septet can read one byte past the
            ' data.
            Dim ud As Byte() = b.Skip(p).Concat({CByte(0)}).ToArray()
            ' With a header present, its first byte is its length, so the header spans that plus
            ' one byte.
            Dim header As Integer = If((first And &H40) <> 0, ud(0) + 1, 0)
            Dim text As String
            ' Coding bits 2–3 equal to 10 mean UCS-2, where the length counts bytes.
            If (dcs And 12) = 8 Then
                text = Encoding.BigEndianUnicode.GetString(ud, header, udl - header)
            Else
                ' In 7-bit coding the length counts septets, so the header is skipped in whole
                ' septets, including any fill bits. A 6-byte concatenation header is 48 bits, so 7
                ' septets are skipped.
                Dim skip As Integer = (header * 8 + 6) \ 7
                ' Septet s starts at bit 7·s. Two bytes are joined little-endian, shifted by the
                ' bit offset and masked to 7 bits.
                text = String.Concat(Enumerable.Range(skip, udl - skip).Select(Function(s) ChrW(((ud(s * 7 \ 8) Or CInt(ud(s * 7 \ 8 + 1)) << 8) >> s * 7 Mod 8) And 127)))
            End If
            ' In the 8-bit concatenation header, byte 4 is the part total and byte 5 is the part
            ' number. Later parts join the previous entry, so parts must be logged consecutively
            ' and in order.
            If header > 0 AndAlso ud(5) > 1 Then
                result(result.Count - 1) = (number, dcs, result(result.Count - 1).Item3 & text, ud(4))
            Else
                ' Messages without a header count as one part.
                result.Add((number, dcs, text, If(header > 0, ud(4), 1)))
            End If
        Next
        Return result
    End Function

    <Fact>
    Public Sub DevicesConnectsShowsTheModemDisconnectsAndReconnectsFromDevIni()
        UI.Run(Sub()
                   UI.Invoke(Form, "DevicesToolStripMenuItem_Click", Nothing, EventArgs.Empty)
                   ' The current image is kept so a change can later be detected by reference.
                   Dim signal As Object = Form.tslblSignal.Image
                   Connect("dev")
                   ' Each panel field is read through its _txt plus label name.
                   Assert.Equal({"Modem stand-in", "SMS stand-in", "000000000000000", "1.0", "64", "85", "Stand-in Net", "+10000000000"},
                                {"Manufacture", "Model", "IMEI", "Firmware", "Signal", "Battery", "Network", "SMSCNumber"}.Select(Function(n) CStr(UI.Field(Form, "_txt" & n).Text)))
                   Assert.Equal("Connected", Form.tsConnectStatus.Text)
                   ' dev.ini keeps the port on its first line and the speed on its second.
                   Assert.Equal({Dir & "/dev", "115200"}, File.ReadAllLines(UI.DataDir & "/dev.ini"))
                   ' The signal icon is expected to change within the given limit after
                   ' connecting.
                   Assert.True(UI.Pump(Function() Form.tslblSignal.Image IsNot signal, 5))

                   UI.Invoke(Form, "btnDisconnect_Click", Nothing, EventArgs.Empty)
                   ' Disconnecting drops the tree's "(Connected)" suffix and clears the modem
                   ' details.
                   Assert.Equal({"Devices", ""}, {Form.TreeView1.Nodes(4).Text, UI.Field(Form, "_txtManufacture").Text})
                   ' The next start connects to the port kept in dev.ini (Form1_Load calls lpConnect).
                   UI.Invoke(Form, "lpConnect")
                   Assert.Equal({"Devices (Connected)", "Modem stand-in"}, {Form.TreeView1.Nodes(4).Text, UI.Field(Form, "_txtManufacture").Text})

                   Form.cmbPort.Text = Dir & "/none"
                   UI.Invoke(Form, "btnConnect_Click", Nothing, EventArgs.Empty)
                   Assert.Equal("Devices", Form.TreeView1.Nodes(4).Text)
                   Assert.Contains("Error in connection.", UI.Messages)
               End Sub)
    End Sub

    <Fact>
    Public Sub CreateSmsSendsToTypedNumbersAndLogsThemForReports()
        UI.Run(Sub()
                   Dim log As String = Connect("typed")
                   ' A leading "+" travels as address type 0x91 and decodes back to "+".
                   SendTyped("+15550001,5550002", "Don't forget", "Completed .")
                   Assert.Equal({("+15550001", 0, "Don't forget" & Trailer, 1), ("5550002", 0, "Don't forget" & Trailer, 1)}, Sent(log))
                   ' The status list keeps one row per number, with the outcome in the third
                   ' column.
                   Assert.Equal({"Sent", "Sent"}, Form.lvwStatus.Items.Cast(Of ListViewItem).Select(Function(i) i.SubItems(2).Text))
                   UI.Invoke(Form, "ReportsToolStripMenuItem_Click", Nothing, EventArgs.Empty)
                   ' The Reports list shows the number in its third column and the outcome in its
                   ' fifth.
                   Assert.Equal({"+15550001 Sent", "5550002 Sent"}, Form.lv1.Items.Cast(Of ListViewItem).Select(Function(i) i.SubItems(2).Text & " " & i.SubItems(4).Text))
               End Sub)
    End Sub

    <Fact>
    Public Sub CreateSmsSendsFlashMessagesAsClassZero()
        UI.Run(Sub()
                   Dim log As String = Connect("flash")
                   Form.tsbtnFlash.Checked = True
                   ' Finally turns the flash toggle off again even when the send fails.
                   Try
                       SendTyped("5550001,5550002", "Now", "Completed .")
                   Finally
                       Form.tsbtnFlash.Checked = False
                   End Try
                   ' Coding scheme 16 sets the message-class bit with class 0, the flash class.
                   Assert.Equal({("5550001", 16, "Now" & Trailer, 1), ("5550002", 16, "Now" & Trailer, 1)}, Sent(log))
                   ' STATUS=1 rows are the sent ones.
                   Assert.Equal(2, UI.Rows("SELECT * FROM GROUPMSG WHERE STATUS=1").Count)
               End Sub)
    End Sub

    <Fact>
    Public Sub CreateSmsSendsToAGroup()
        UI.Run(Sub()
                   ' C is filed under Other, so only A and B in Team should receive the message.
                   UI.Rows("INSERT INTO CUSTOMERMASTERGENERAL (NAME,MOBILENO,CUSTOMERCATE) VALUES (?,?,?),(?,?,?),(?,?,?)", "A", "5551001", "Team", "B", "5551002", "Team", "C", "5551003", "Other")
                   UI.Rows("INSERT INTO CUSTOMERCATEGORYMASTER VALUES (?),(?)", "Team", "Other")
                   Dim log As String = Connect("group")
                   UI.Invoke(Form, "ComposeSMSToolStripMenuItem_Click", Nothing, EventArgs.Empty)
                   Form.optGroups.Checked = True
                   Form.cmbCntGroup.SelectedItem = "Team"
                   Form.txtSMSText.Text = "Meeting"
                   UI.Invoke(Form, "tsBtnOutbox_Click", Nothing, EventArgs.Empty)
                   Assert.True(UI.Pump(Function() UI.Messages.Contains("Completed.")))
                   Assert.Equal({("5551001", 0, "Meeting" & Trailer, 1), ("5551002", 0, "Meeting" & Trailer, 1)}, Sent(log))
                   Assert.Equal(2, UI.Rows("SELECT * FROM GROUPMSG WHERE STATUS=1 AND CUSTOMERCATE='Team'").Count)
                   ' The panel is returned to numbers mode.
                   Form.optNumbers.Checked = True
               End Sub)
    End Sub

    <Fact>
    Public Sub CreateSmsAbortStopsBeforeTheNextNumber()
        UI.Run(Sub()
                   Dim log As String = Connect("abort")
                   Form.txtSMSRecipients.Text = "5550001,5550002,5550003"
                   Form.txtSMSText.Text = "Hello"
                   UI.Invoke(Form, "tsBtnOutbox_Click", Nothing, EventArgs.Empty)
                   ' Abort comes right after the start, so at most one number may go out before it
                   ' is seen.
                   UI.Invoke(Form, "tsbtnAbort_Click", Nothing, EventArgs.Empty)
                   Assert.True(UI.Pump(Function() UI.Messages.Contains("Sending aborted .")))
                   Assert.InRange(Sent(log).Count, 0, 1)
               End Sub)
    End Sub

    <Fact>
    Public Sub CreateSmsRefusesNoRecipientAnEmptyMessageOrNoDevice()
        UI.Run(Sub()
                   Form.txtSMSRecipients.Text = ""
                   Form.txtSMSText.Text = "Hello"
                   UI.Invoke(Form, "tsBtnOutbox_Click", Nothing, EventArgs.Empty)
                   Form.txtSMSRecipients.Text = "5550001"
                   ' The box's own prompt text counts as an empty message.
                   Form.txtSMSText.Text = "Type your message here!"
                   UI.Invoke(Form, "tsBtnOutbox_Click", Nothing, EventArgs.Empty)
                   Form.txtSMSText.Text = "Hello"
                   UI.Invoke(Form, "tsBtnOutbox_Click", Nothing, EventArgs.Empty)
                   ' Waits for all three refusals, with the limit set to 5; the next assertion
                   ' checks them in order.
                   UI.Pump(Function() UI.Messages.Count = 3, 5)
                   Assert.Equal({"Enter recipient's phone number" & vbCr & Space(24) & "(Or) " & vbCr & "Select the group you wish to send.",
                                 "Message is empty. Type your message.!", "Device is not connected.!"}, UI.Messages)
               End Sub)
    End Sub

    <Fact>
    Public Sub OutboxSendsTheQueuedMessages()
        UI.Run(Sub()
                   Dim log As String = Connect("outbox")
                   Form.txtSMSRecipients.Text = "5550001"
                   Form.txtSMSText.Text = "Later"
                   ' This button queues the message instead of sending it, and Forward in the
                   ' Outbox panel then sends the queue.
                   UI.Invoke(Form, "tsbtnsendOutbox_Click", Nothing, EventArgs.Empty)
                   UI.Invoke(Form, "OutboxToolStripMenuItem_Click", Nothing, EventArgs.Empty)
                   UI.Invoke(Form, "tsBtnForward_Click", Nothing, EventArgs.Empty)
                   Assert.True(UI.Pump(Function() UI.Messages.Contains("Completed.")))
                   Assert.Equal({("5550001", 0, "Later" & Trailer, 1)}, Sent(log))
                   Assert.Equal("Sent", Form.LstOutbox.Items(0).SubItems(4).Text)
                   ' After sending, the row has STATUS 1 and OPTION1 null.
                   Assert.Equal(1, UI.Rows("SELECT * FROM GROUPMSG WHERE STATUS=1 AND OPTION1 IS NULL").Count)
               End Sub)
    End Sub

    <Fact>
    Public Sub RetryFailedResendsTheFailedMessages()
        UI.Run(Sub()
                   ' A queued Outbox row stays out of the retry; the stored ^ goes out as a quote.
                   Dim insert As String = "INSERT INTO GROUPMSG (DT,TM,CUSTOMERCATE,MOBILENO,MESSAGE,STATUS,OPTION1) VALUES (?,?,?,?,?,?,?)"
                   UI.Rows(insert, Now.ToString("yyyy-MM-dd HH:mm:ss"), "10:00:00", "", "5550009", "Queued", False, "Outbox")
                   ' Unlike the queued row, a null OPTION1 makes this an ordinary failed send.
                   UI.Rows(insert, Now.ToString("yyyy-MM-dd HH:mm:ss"), "10:00:00", "", "5550001", "Don^t", False, DBNull.Value)
                   Dim log As String = Connect("retry")
                   UI.Invoke(Form, "RetryFailedToolStripMenuItem_Click", Nothing, EventArgs.Empty)
                   UI.Invoke(Form, "tsbtnRsendNew_Click", Nothing, EventArgs.Empty)
                   Assert.True(UI.Pump(Function() UI.Messages.Contains("Completed.")))
                   Assert.Equal({("5550001", 0, "Don't" & Trailer, 1)}, Sent(log))
                   ' Only the retried number became sent; the queued row stayed unsent.
                   Assert.Equal({"5550001"}, UI.Rows("SELECT MOBILENO FROM GROUPMSG WHERE STATUS=1").Select(Function(r) CStr(r(0))))
               End Sub)
    End Sub

    <Fact>
    Public Sub DynamicSmsSendsTheFilledInRows()
        UI.Run(Sub()
                   Dim log As String = Connect("dynamic")
                   ' Sets up two data columns in the sheet list. Each row's first subitem is its
                   ' row number, followed by the data.
                   UI.Invoke(Form, "lpAddlvwClm", 2L)
                   For Each row As String() In {({"5550001", "Ann"}), ({"5550002", "Bob"})}
                       Dim item As ListViewItem = Form.lvXls.Items.Add(CStr(Form.lvXls.Items.Count + 1))
                       item.SubItems.AddRange(row)
                       item.Checked = True
                   Next
                   ' Index 0 picks the first data column as the phone numbers.
                   Form.cmbColumns.SelectedIndex = 0
                   ' »2» is replaced per row by the second data column, giving Ann and Bob.
                   Form.txtDynamicMsg.Text = "Hi »2»"
                   UI.Invoke(Form, "tsbtnSendDynamic_Click", Nothing, EventArgs.Empty)
                   Assert.True(UI.Pump(Function() UI.Messages.Contains("Completed.")))
                   Assert.Equal({("5550001", 0, "Hi Ann" & Trailer, 1), ("5550002", 0, "Hi Bob" & Trailer, 1)}, Sent(log))
                   Assert.Equal(2, UI.Rows("SELECT * FROM GROUPMSG WHERE STATUS=1 AND CUSTOMERCATE='Dynamic SMS'").Count)
               End Sub)
    End Sub

    <Fact>
    Public Sub DynamicSmsAbortKeepsSendOffUntilTheSendingStops()
        UI.Run(Sub()
                   Connect("dynamic-abort")
                   UI.Invoke(Form, "lpAddlvwClm", 1L)
                   For Each number As String In {"5550001", "5550002", "5550003"}
                       Dim item As ListViewItem = Form.lvXls.Items.Add(CStr(Form.lvXls.Items.Count + 1))
                       item.SubItems.Add(number)
                       item.Checked = True
                   Next
                   Form.cmbColumns.SelectedIndex = 0
                   Form.txtDynamicMsg.Text = "Hi"
                   UI.Invoke(Form, "tsbtnSendDynamic_Click", Nothing, EventArgs.Empty)
                   UI.Invoke(Form, "tsbtnAbortDynamic_Click", Nothing, EventArgs.Empty)
                   ' Send stays disabled while the aborted send winds down and comes back once the
                   ' abort message appears.
                   Assert.False(Form.tsbtnSendDynamic.Enabled)
                   Assert.True(UI.Pump(Function() UI.Messages.Contains("Sending aborted.")))
                   Assert.True(Form.tsbtnSendDynamic.Enabled)
                   ' The sheet list is left empty afterwards.
                   Form.lvXls.Items.Clear()
               End Sub)
    End Sub

    <Fact>
    Public Sub ATextJustOverOnePartGoesInTwoParts()
        UI.Run(Sub()
                   Dim log As String = Connect("long")
                   Dim text As String = New String("x"c, 161)
                   ' 160 x's fit in one 7-bit part.
                   Assert.Equal(1, CType(UI.Invoke(Form, "CreateConcatMessage", text.Substring(1), "5550001", False, False), Array).Length)
                   ' One more character forces a second part. No trailer appears because
                   ' CreateConcatMessage is called directly.
                   Assert.Equal(1, UI.Invoke(Form, "SendMultiple", UI.Invoke(Form, "CreateConcatMessage", text, "5550001", False, False)))
                   ' The two logged parts decode and join back into the full 161-character text.
                   Assert.Equal({("5550001", 0, text, 2)}, Sent(log))
               End Sub)
    End Sub

    <Fact>
    Public Sub AFailedSendLeavesTheRowFailedAndInTheRetryList()
        UI.Run(Sub()
                   ' The stand-in answers ERROR to AT+CMGS when it cannot write its log (here a folder).
                   Connect("failing", Dir)
                   SendTyped("5550001", "Hello", "Completed .")
                   ' Even though the send failed, "Completed ." is still shown, and the row is
                   ' marked Failed.
                   Assert.Equal("Failed", Form.lvwStatus.Items(0).SubItems(2).Text)
                   UI.Invoke(Form, "RetryFailedToolStripMenuItem_Click", Nothing, EventArgs.Empty)
                   ' The failed number then appears in Retry Failed with Fail as its status.
                   Assert.Equal({"5550001|Fail"}, Form.lvR.Items.Cast(Of ListViewItem).Select(Function(i) i.SubItems(2).Text & "|" & i.SubItems(4).Text))
               End Sub)
    End Sub
End Class
