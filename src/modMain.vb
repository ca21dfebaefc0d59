''' <summary>
''' Holds two shared strings and a reversible text encoding. Enc writes each character code times 11
''' as hex, joined by dots. Dec splits on dots, parses the hex and divides by 11.
''' </summary>
Module modMain
    Public sAp As String = "drariTo 2013 lite"
    Public sVe As String = "1.0"

    Public Function Enc(ByRef strdata As String) As String
        Dim i As Integer
        Dim txt As Integer
        Dim l As Integer
        Enc = Nothing
        l = Len(strdata)
        For i = 1 To l
            ' For example, "A" has code 65, and 65 × 11 = 715, which Hex writes as 2CB.
            txt = Asc(Mid(strdata, i, 1)) * 11
            ' Enc starts as Nothing, which VB treats as equal to "", so the first part gets no
            ' leading dot.
            If Enc = "" Then
                Enc = Hex(txt)
            Else
                Enc = Enc & "." & Hex(txt)
            End If
        Next
    End Function

    Public Function Dec(ByRef strdata As String) As String
        Dim p() As String = Nothing
        p = Split(strdata, ".")
        Dim i As Integer
        Dec = Nothing
        For i = LBound(p) To UBound(p)
            Dec = Dec & Chr(CInt("&h" & p(i)) / 11)
        Next
    End Function

End Module
