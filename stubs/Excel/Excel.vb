' Stand-in for the Excel application (Microsoft.Office.Interop.Excel); first a compile skeleton.
Namespace Global.Microsoft.Office.Interop.Excel
    Public Enum XlReferenceStyle
        xlA1 = 1
        xlR1C1 = -4150
    End Enum
    Public Class Range
        Public Property Value As Object
        Public Property ColumnWidth As Object
        Public Function Address(Optional ByVal RowAbsolute As Object = Nothing, Optional ByVal ColumnAbsolute As Object = Nothing, Optional ByVal ReferenceStyle As XlReferenceStyle = XlReferenceStyle.xlA1) As String
            Throw New NotImplementedException()
        End Function
        Public ReadOnly Property Rows As Range
            Get
                Throw New NotImplementedException()
            End Get
        End Property
        Public ReadOnly Property Columns As Range
            Get
                Throw New NotImplementedException()
            End Get
        End Property
        Public ReadOnly Property Count As Integer
            Get
                Throw New NotImplementedException()
            End Get
        End Property
    End Class
    Public Class Worksheet
        Default Public Property Cells(ByVal row As Integer, ByVal column As Integer) As Object
            Get
                Throw New NotImplementedException()
            End Get
            Set(ByVal value As Object)
                Throw New NotImplementedException()
            End Set
        End Property
        Public ReadOnly Property Columns(ByVal address As String) As Range
            Get
                Throw New NotImplementedException()
            End Get
        End Property
        Public ReadOnly Property UsedRange As Range
            Get
                Throw New NotImplementedException()
            End Get
        End Property
    End Class
    Public Class Workbook
        Public ReadOnly Property Worksheets(ByVal index As Integer) As Worksheet
            Get
                Throw New NotImplementedException()
            End Get
        End Property
        Public ReadOnly Property ActiveSheet As Worksheet
            Get
                Throw New NotImplementedException()
            End Get
        End Property
    End Class
    Public Class Workbooks
        Public Function Open(ByVal filename As String) As Workbook
            Throw New NotImplementedException()
        End Function
        Public Function Add() As Workbook
            Throw New NotImplementedException()
        End Function
    End Class
    Public Class Application
        Public Property Visible As Boolean
        Public ReadOnly Property Workbooks As New Workbooks
        Public Sub Quit()
        End Sub
    End Class
    Public Class ApplicationClass
        Inherits Application
    End Class
End Namespace
