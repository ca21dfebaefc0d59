' Stand-in for the four Windows API functions the program declares (kernel32, user32), which
' have no library under Mono: the INI file pair, the system volume's serial number and the
' list scrolling of WM_VSCROLL.
Imports System.IO
Imports System.Text

Module Win32

    ''' <summary>The value of a key in a section of an INI file, or the default when absent.</summary>
    Public Function GetPrivateProfileString(ByVal lpApplicationName As String, ByVal lpKeyName As String, ByVal lpDefault As String, ByVal lpReturnedString As StringBuilder, ByVal nSize As Int32, ByVal lpFileName As String) As Integer
        Dim value As String = lpDefault
        Dim lines As List(Of String) = IniLines(lpFileName)
        Dim i As Integer = KeyLine(lines, lpApplicationName, lpKeyName)
        If i >= 0 Then value = lines(i).Substring(lines(i).IndexOf("="c) + 1).Trim()
        If value.Length > nSize - 1 Then value = value.Substring(0, nSize - 1)
        lpReturnedString.Length = 0
        lpReturnedString.Append(value)
        Return value.Length
    End Function

    ''' <summary>Writes a key of a section, making the file, the section or the key as needed.</summary>
    Public Function WritePrivateProfileString(ByVal lpApplicationName As String, ByVal lpKeyName As String, ByVal lpString As String, ByVal lpFileName As String) As Integer
        Dim lines As List(Of String) = IniLines(lpFileName)
        Dim i As Integer = KeyLine(lines, lpApplicationName, lpKeyName)
        If i >= 0 Then
            lines(i) = lpKeyName & "=" & lpString
        Else
            Dim section As Integer = lines.FindIndex(Function(l) l.Trim().Equals("[" & lpApplicationName & "]", StringComparison.OrdinalIgnoreCase))
            If section < 0 Then
                lines.Add("[" & lpApplicationName & "]")
                section = lines.Count - 1
            End If
            lines.Insert(section + 1, lpKeyName & "=" & lpString)
        End If
        File.WriteAllLines(lpFileName, lines)
        Return 1
    End Function

    Private Function IniLines(ByVal file As String) As List(Of String)
        If Not IO.File.Exists(file) Then Return New List(Of String)
        Return IO.File.ReadAllLines(file).ToList()
    End Function

    ''' <summary>The index of the key's line within its section, or -1.</summary>
    Private Function KeyLine(ByVal lines As List(Of String), ByVal section As String, ByVal key As String) As Integer
        Dim inSection As Boolean = False
        For i As Integer = 0 To lines.Count - 1
            Dim l As String = lines(i).Trim()
            If l.StartsWith("[") Then
                inSection = l.Equals("[" & section & "]", StringComparison.OrdinalIgnoreCase)
            ElseIf inSection AndAlso l.Contains("=") AndAlso l.Substring(0, l.IndexOf("="c)).Trim().Equals(key, StringComparison.OrdinalIgnoreCase) Then
                Return i
            End If
        Next
        Return -1
    End Function

    ''' <summary>
    ''' This system has no Windows volumes: the serial number is taken from the machine's id, so
    ''' it is the same on every call on one machine.
    ''' </summary>
    Public Function GetVolumeInformation(ByVal lpRootPathName As String, ByVal lpVolumeNameBuffer As StringBuilder, ByVal nVolumeNameSize As Integer, ByRef lpVolumeSerialNumber As Integer, ByRef lpMaximumComponentLength As Integer, ByRef lpFileSystemFlags As Integer, ByVal lpFileSystemNameBuffer As StringBuilder, ByVal nFileSystemNameSize As Integer) As Boolean
        If Not File.Exists("/etc/machine-id") Then Return False
        lpVolumeSerialNumber = CInt(Convert.ToInt64(File.ReadAllText("/etc/machine-id").Substring(0, 8), 16) - &H80000000L)
        Return True
    End Function

    ''' <summary>WM_VSCROLL on a list: SB_LINEUP (0) or SB_LINEDOWN (1) moves it one line.</summary>
    Public Function SendMessage(ByVal hwnd As Int32, ByVal wMsg As Int32, ByVal wParam As Int32, ByRef lParam As Object) As Int32
        Dim list As ListView = TryCast(Control.FromHandle(New IntPtr(hwnd)), ListView)
        If wMsg <> &H115 OrElse list Is Nothing OrElse list.TopItem Is Nothing Then Return 0
        Dim top As Integer = list.TopItem.Index + If(wParam = 1, 1, -1)
        If top >= 0 AndAlso top < list.Items.Count Then list.TopItem = list.Items(top)
        Return 0
    End Function
End Module
