Imports System.Collections.Concurrent
Imports System.IO
Imports System.Reflection
Imports System.Threading
Imports Mono.Data.Sqlite

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs test bodies on one STA thread that owns every form, as the program's own UI thread
''' does, answers the message boxes the program shows and keeps their texts.
''' </summary>
Public Module UI
    Private ReadOnly Work As New BlockingCollection(Of Action)
    Private UiThread As Thread
    Private WithEvents Answerer As System.Windows.Forms.Timer

    ''' <summary>The texts of the message boxes shown since the last Fresh.</summary>
    Public ReadOnly Messages As New List(Of String)
    ''' <summary>How the next message boxes are answered.</summary>
    Public Answer As DialogResult = DialogResult.Yes
    ''' <summary>Answers for the next message boxes, in turn, before Answer.</summary>
    Public ReadOnly Answers As New Queue(Of DialogResult)

    Public ReadOnly DataDir As String = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) & "/drariTo2013"

    Sub New()
        ' Each run starts as a first start of the program: no data folder yet.
        If Directory.Exists(DataDir) Then Directory.Delete(DataDir, True)
    End Sub

    Public Sub Run(ByVal body As Action)
        If UiThread Is Nothing Then
            UiThread = New Thread(Sub()
                                      Answerer = New System.Windows.Forms.Timer With {.Interval = 50, .Enabled = True}
                                      For Each a As Action In Work.GetConsumingEnumerable()
                                          a()
                                      Next
                                  End Sub)
            UiThread.SetApartmentState(ApartmentState.STA)
            UiThread.IsBackground = True
            UiThread.Start()
        End If
        Dim failure As Exception = Nothing
        Dim done As New ManualResetEventSlim()
        Work.Add(Sub()
                     Try
                         body()
                     Catch ex As Exception
                         failure = ex
                     Finally
                         done.Set()
                     End Try
                 End Sub)
        done.Wait()
        If failure IsNot Nothing Then Throw New Exception(failure.Message, failure)
    End Sub

    ''' <summary>Handles window messages until the condition holds; False when time runs out.</summary>
    Public Function Pump(ByVal condition As Func(Of Boolean), Optional ByVal seconds As Integer = 30) As Boolean
        Dim until As Date = Now.AddSeconds(seconds)
        Do
            Application.DoEvents()
            If condition() Then Return True
            Thread.Sleep(20)
        Loop While Now < until
        Return False
    End Function

    Private Sub Answerer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Answerer.Tick
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If f.GetType().Name <> "MessageBoxForm" Then Continue For
            SyncLock Messages
                Messages.Add(CStr(f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f)))
            End SyncLock
            f.DialogResult = If(Answers.Count > 0, Answers.Dequeue(), Answer)
            f.Close()
        Next
    End Sub

    ''' <summary>The program's main form, created and loaded once, as the program starts it.</summary>
    Public Function Main() As galnoRo.Form1
        Dim form As galnoRo.Form1 = galnoRo.My.MyProject.Forms.Form1
        If Not form.Visible Then form.Show()
        Return form
    End Function

    ''' <summary>Empties the program's tables and the kept message texts.</summary>
    Public Sub Fresh()
        Messages.Clear()
        Answer = DialogResult.Yes
        Answers.Clear()
        If Not File.Exists(DataDir & "/DATA.mdb") Then Return
        Using c As New SqliteConnection("Data Source=" & DataDir & "/DATA.mdb;Journal Mode=WAL")
            c.Open()
            For Each table As String In {"CUSTOMERMASTERGENERAL", "CUSTOMERCATEGORYMASTER", "MESSAGEMASTER", "MESSAGECATEGORYMASTER", "GROUPMSG", "DYNAMICMESSAGES"}
                Using cmd As New SqliteCommand("DELETE FROM " & table, c)
                    cmd.ExecuteNonQuery()
                End Using
            Next
        End Using
    End Sub

    ''' <summary>Runs SQL on the program's database: the rows, each as its values.</summary>
    Public Function Rows(ByVal sql As String, ParamArray values() As Object) As List(Of Object())
        Dim result As New List(Of Object())
        Using c As New SqliteConnection("Data Source=" & DataDir & "/DATA.mdb;Journal Mode=WAL")
            c.Open()
            Using cmd As New SqliteCommand(sql, c)
                For Each v As Object In values
                    cmd.Parameters.Add(New SqliteParameter With {.Value = v})
                Next
                Using r As SqliteDataReader = cmd.ExecuteReader()
                    While r.Read()
                        Dim row(r.FieldCount - 1) As Object
                        r.GetValues(row)
                        result.Add(row)
                    End While
                End Using
            End Using
        End Using
        Return result
    End Function

    ''' <summary>How many files the process holds open; each open database connection holds some.</summary>
    Public Function OpenFiles() As Integer
        Return Directory.GetFileSystemEntries("/proc/self/fd").Length
    End Function

    ''' <summary>Calls one of the form's own (private) methods or handlers.</summary>
    Public Function Invoke(ByVal target As Object, ByVal name As String, ParamArray args() As Object) As Object
        Dim m As MethodInfo = target.GetType().GetMethods(BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance).
            First(Function(x) x.Name = name AndAlso x.GetParameters().Length = args.Length)
        Try
            Return m.Invoke(target, args)
        Catch ex As TargetInvocationException
            Throw ex.InnerException
        End Try
    End Function

    ''' <summary>Reads one of the form's own (private) fields.</summary>
    Public Function Field(ByVal target As Object, ByVal name As String) As Object
        Return target.GetType().GetField(name, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance).GetValue(target)
    End Function

    ''' <summary>Sets one of the form's own (private) fields.</summary>
    Public Sub SetField(ByVal target As Object, ByVal name As String, ByVal value As Object)
        target.GetType().GetField(name, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance).SetValue(target, value)
    End Sub
End Module
