' Stand-in for the System.Data.OleDb members the program calls. Mono has no OleDb and this
' machine has no Jet engine, so the work goes to SQLite through Mono.Data.Sqlite, after the
' few parts of Jet's dialect that the program writes are turned into SQLite's.
Imports System.Globalization
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Public Class OleDbConnection
        Implements IDisposable

        Friend ReadOnly Inner As SqliteConnection

        Public Sub New()
            Me.New("")
        End Sub

        Public Sub New(ByVal connectionString As String)
            Dim source As Match = Regex.Match(connectionString & "", "Data Source=([^;]*)", RegexOptions.IgnoreCase)
            Dim file As String = source.Groups(1).Value.Replace("\"c, IO.Path.DirectorySeparatorChar)
            ' WAL lets a write on one connection go through while a reader is open on another.
            Inner = New SqliteConnection("Data Source=" & file & ";FailIfMissing=True;Journal Mode=WAL")
        End Sub

        Public ReadOnly Property State As ConnectionState
            Get
                Return Inner.State
            End Get
        End Property

        Public Sub Open()
            Inner.Open()
        End Sub

        Public Sub Close()
            Inner.Close()
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Inner.Dispose()
        End Sub
    End Class

    Public Class OleDbParameterCollection
        Friend ReadOnly Values As New List(Of Object)

        Public Function AddWithValue(ByVal parameterName As String, ByVal value As Object) As Object
            Values.Add(value)
            Return value
        End Function

        Public Sub Clear()
            Values.Clear()
        End Sub
    End Class

    Public Class OleDbCommand
        Implements IDisposable

        Public Property CommandText As String
        Public Property Connection As OleDbConnection
        Public ReadOnly Property Parameters As New OleDbParameterCollection

        Public Sub New()
        End Sub

        Public Sub New(ByVal cmdText As String, ByVal connection As OleDbConnection)
            CommandText = cmdText
            Me.Connection = connection
        End Sub

        Public Function ExecuteReader() As OleDbDataReader
            Dim cmd As SqliteCommand = ToSqlite()
            Return New OleDbDataReader(cmd.ExecuteReader(), cmd)
        End Function

        Public Function ExecuteNonQuery() As Integer
            Using cmd As SqliteCommand = ToSqlite()
                Return cmd.ExecuteNonQuery()
            End Using
        End Function

        ' As the provider does, a disposed command forgets its connection, parameters and text.
        Public Sub Dispose() Implements IDisposable.Dispose
            Connection = Nothing
            Parameters.Clear()
            CommandText = Nothing
        End Sub

        ''' <summary>
        ''' The command in SQLite's terms: Jet's #date# literals, ISNULL(x) and the dates written
        ''' into the column DT rewritten, and the values bound to the ? marks by position.
        ''' </summary>
        Private Function ToSqlite() As SqliteCommand
            Dim sql As String = Regex.Replace(CommandText, "#([^#]*)#", Function(m) "'" & JetDate(m.Groups(1).Value, True) & "'")
            sql = Regex.Replace(sql, "\bISNULL\s*\(([^)]*)\)", "($1 IS NULL)", RegexOptions.IgnoreCase)
            Dim dateMarks As New List(Of Integer)
            sql = DateColumnValues(sql, dateMarks)
            Dim cmd As New SqliteCommand(sql, Connection.Inner)
            For i As Integer = 0 To Parameters.Values.Count - 1
                Dim value As Object = Parameters.Values(i)
                If dateMarks.Contains(i) AndAlso TypeOf value Is String Then value = JetDate(value, False)
                cmd.Parameters.Add(New SqliteParameter With {.Value = If(value, DBNull.Value)})
            Next
            Return cmd
        End Function

        ''' <summary>
        ''' Finds what an INSERT or UPDATE writes into DT: a quoted text is rewritten as a date, and
        ''' the position of a ? mark is added to dateMarks so that its value is.
        ''' </summary>
        Private Shared Function DateColumnValues(ByVal sql As String, ByVal dateMarks As List(Of Integer)) As String
            Dim pairs As New List(Of KeyValuePair(Of String, Group))
            Dim ins As Match = Regex.Match(sql, "^\s*INSERT\s+INTO\s+\w+\s*\(([^)]*)\)\s*VALUES\s*\((.*)\)\s*$", RegexOptions.IgnoreCase Or RegexOptions.Singleline)
            If ins.Success Then
                Dim columns() As String = ins.Groups(1).Value.Split(","c)
                Dim values As MatchCollection = Regex.Matches(ins.Groups(2).Value, "'(?:[^']|'')*'|[^,]+")
                For i As Integer = 0 To Math.Min(columns.Length, values.Count) - 1
                    pairs.Add(New KeyValuePair(Of String, Group)(columns(i).Trim(), values(i).Groups(0)))
                Next
            ElseIf Regex.IsMatch(sql, "^\s*UPDATE\b", RegexOptions.IgnoreCase) Then
                For Each m As Match In Regex.Matches(sql, "(\w+)\s*=\s*('(?:[^']|'')*'|\?)")
                    pairs.Add(New KeyValuePair(Of String, Group)(m.Groups(1).Value, m.Groups(2)))
                Next
            End If
            Dim offset As Integer = 0
            For Each pair As KeyValuePair(Of String, Group) In pairs
                If Not String.Equals(pair.Key, "DT", StringComparison.OrdinalIgnoreCase) Then Continue For
                Dim start As Integer = pair.Value.Index + If(ins.Success, ins.Groups(2).Index, 0)
                Dim text As String = pair.Value.Value.Trim()
                If text = "?" Then
                    dateMarks.Add(sql.Substring(0, start).Count(Function(c) c = "?"c))
                ElseIf text.StartsWith("'") Then
                    Dim replaced As String = "'" & JetDate(text.Trim("'"c), False) & "'"
                    sql = sql.Substring(0, start + offset) & replaced & sql.Substring(start + offset + pair.Value.Length)
                    offset += replaced.Length - pair.Value.Length
                End If
            Next
            Return sql
        End Function

        ''' <summary>
        ''' A date or time as SQLite keeps it. Jet reads a #literal# month first; a text written
        ''' into DT is read in the current culture. Text that is no date stays as it is.
        ''' </summary>
        Friend Shared Function JetDate(ByVal text As String, ByVal literal As Boolean) As String
            Dim value As DateTime
            Dim styles As DateTimeStyles = DateTimeStyles.AllowWhiteSpaces Or DateTimeStyles.NoCurrentDateDefault
            If Not (literal AndAlso DateTime.TryParse(text, CultureInfo.GetCultureInfo("en-US"), styles, value)) AndAlso
               Not DateTime.TryParse(text, CultureInfo.CurrentCulture, styles, value) Then Return text
            If value.Date = DateTime.MinValue.Date Then Return value.ToString("HH:mm:ss", CultureInfo.InvariantCulture)
            Return value.ToString("yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture)
        End Function
    End Class

    Public Class OleDbDataReader
        Implements IDisposable

        Private ReadOnly Inner As SqliteDataReader
        Private ReadOnly Command As SqliteCommand

        Friend Sub New(ByVal reader As SqliteDataReader, ByVal command As SqliteCommand)
            Inner = reader
            Me.Command = command
        End Sub

        Public ReadOnly Property HasRows As Boolean
            Get
                Return Inner.HasRows
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal name As String) As Object
            Get
                Return Inner(name)
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As Object
            Get
                Return Inner(index)
            End Get
        End Property

        Public Function Read() As Boolean
            Return Inner.Read()
        End Function

        ' Closing also releases the command's statement, so that closing the connection after it
        ' lets go of the database file.
        Public Sub Close()
            Inner.Close()
            Command.Dispose()
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Close()
        End Sub
    End Class

    Public Class OleDbDataAdapter
        Implements IDisposable

        Private ReadOnly Inner As SqliteDataAdapter

        Public Sub New(ByVal selectCommandText As String, ByVal selectConnection As OleDbConnection)
            Inner = New SqliteDataAdapter(selectCommandText, selectConnection.Inner)
        End Sub

        Public Function Fill(ByVal dataSet As DataSet, ByVal srcTable As String) As Integer
            Return Inner.Fill(dataSet, srcTable)
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
            Inner.Dispose()
        End Sub
    End Class
End Namespace
