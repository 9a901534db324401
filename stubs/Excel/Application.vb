' Stand-in for the host program Excel (a host program is not rebuilt): Excel.Application with the
' members frmPageList's export calls. It keeps the cells set on the sheet and, when made visible,
' writes them to excel_export.csv in the working folder, so a run can read what was exported.
Namespace Excel
    Public Class Application
        Public ReadOnly Workbooks As New Workbooks
        Public ReadOnly Cells As New Range
        Public ReadOnly Selection As New Range

        Public Function Range(ByVal address As String) As Range
            Return Selection
        End Function

        Public WriteOnly Property Visible As Boolean
            Set(ByVal value As Boolean)
                If value Then Workbooks.Sheet.save("excel_export.csv")
            End Set
        End Property
    End Class

    Public Class Workbooks
        Friend ReadOnly Sheet As New Worksheet

        Public Function Add() As Workbook
            Return New Workbook With {.ActiveSheet = Sheet}
        End Function
    End Class

    Public Class Workbook
        Public ActiveSheet As Worksheet
    End Class

    Public Class Worksheet
        Private ReadOnly mobjCells As New SortedDictionary(Of Integer, SortedDictionary(Of Integer, String))

        Public Property Cells(ByVal row As Integer, ByVal column As Integer) As Object
            Get
                Return mobjCells(row)(column)
            End Get
            Set(ByVal value As Object)
                If Not mobjCells.ContainsKey(row) Then mobjCells(row) = New SortedDictionary(Of Integer, String)
                mobjCells(row)(column) = CStr(value)
            End Set
        End Property

        ' One line a row, the cells quoted and comma-separated in column order.
        Friend Sub save(ByVal file As String)
            System.IO.File.WriteAllLines(file, mobjCells.Values.Select(Function(r) String.Join(",", r.Values.Select(Function(c) """" & c.Replace("""", """""") & """"))))
        End Sub
    End Class

    ' Selecting, fitting and bolding change nothing in the saved cells.
    Public Class Range
        Public ReadOnly EntireColumn As Range = Me
        Public ReadOnly EntireRow As Range = Me
        Public ReadOnly Font As New Font

        Public Sub [Select]()
        End Sub

        Public Sub AutoFit()
        End Sub
    End Class

    Public Class Font
        Public Bold As Boolean
    End Class
End Namespace
