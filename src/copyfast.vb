' Copies a file in 20000-byte chunks with the legacy numbered-file functions. It deletes any
' existing destination first and moves a toolbar progress bar forward by bytes written.
Option Strict Off
Option Explicit On
Module copyfast
    Public Sub copyfastNow(ByVal Source As String, ByVal Destination As String, ByVal ProgressBar As ToolStripProgressBar)
        Dim Buffer As String
        Dim BytesLeft As Short
        Dim BytePointer As Integer
        Dim ChunkCount, Chunk As Integer
        'Check wether the Destination file exists or not
        If Dir(Destination) <> "" Then
            Kill(Destination)
        End If

        ' File numbers 1 and 2 are fixed here, and the argument-free FileClose at the end closes
        ' every file opened this way.
        FileOpen(1, Source, OpenMode.Binary)
        FileOpen(2, Destination, OpenMode.Binary)
        ' A 45000-byte source gives ChunkCount 2 and BytesLeft 5000. A source under 20000 bytes
        ' skips the loop.
        ChunkCount = (LOF(1) \ (20000)) 'No of times to loop the 20k chunk
        BytesLeft = (LOF(1) Mod 20000) 'Leftover bytes 
        Buffer = New String(ControlChars.NullChar, 20000)
        BytePointer = 1
        ProgressBar.Maximum = LOF(1)
        For Chunk = 1 To ChunkCount
            FileGet(1, Buffer, BytePointer)
            FilePut(2, Buffer, BytePointer)
            ' Positions are 1-based, so after two chunks BytePointer is 40001, where the remainder
            ' is read and written.
            BytePointer = BytePointer + 20000
            If BytePointer < ProgressBar.Maximum Then
                ProgressBar.Value = BytePointer
            Else
                ProgressBar.Value = ProgressBar.Maximum
            End If
        Next
        Buffer = New String(ControlChars.NullChar, BytesLeft)
        FileGet(1, Buffer, BytePointer)
        FilePut(2, Buffer, BytePointer)
        ProgressBar.Value = ProgressBar.Maximum
        FileClose()
        Buffer = ""
    End Sub
End Module
