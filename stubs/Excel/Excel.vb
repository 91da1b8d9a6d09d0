' Stand-in for Excel, a host program that can't be had here. It keeps the members the program's
' reports call: it holds the cells' values, and when the application is made visible it writes
' each sheet of each workbook as a CSV file under the temp folder and prints each file's path on
' standard output. CreateObject("Excel.Application") finds it by its ProgId.
Imports System.Runtime.InteropServices
Imports System.Text

Namespace Microsoft.Office.Interop.Excel

    Public Enum XlVAlign
        xlVAlignCenter = -4108
    End Enum

    <ProgId("Excel.Application")> _
    Public Class Application
        Public ReadOnly Workbooks As New Workbooks
        Private mVisible As Boolean

        Public Property Visible() As Boolean
            Get
                Return mVisible
            End Get
            Set(ByVal value As Boolean)
                mVisible = value
                If value Then Workbooks.Save()
            End Set
        End Property
    End Class

    Public Class Workbooks
        Private ReadOnly mBooks As New List(Of Workbook)

        Public Function Add() As Workbook
            mBooks.Add(New Workbook)
            Return mBooks(mBooks.Count - 1)
        End Function

        Friend Sub Save()
            For b As Integer = 0 To mBooks.Count - 1
                For s As Integer = 0 To mBooks(b).Worksheets.Sheets.Count - 1
                    Dim file As String = Path.Combine(Path.GetTempPath(), "excel-" & Process.GetCurrentProcess().Id & "-book" & mBooks(b).Number & "-sheet" & (s + 1) & ".csv")
                    System.IO.File.WriteAllText(file, mBooks(b).Worksheets.Sheets(s).ToCsv())
                    Console.WriteLine(file)
                Next
            Next
        End Sub
    End Class

    Public Class Workbook
        Private Shared sCount As Integer
        ''' <summary>Numbers workbooks across all applications, so no saved sheet overwrites another.</summary>
        Friend ReadOnly Number As Integer = Threading.Interlocked.Increment(sCount)
        Public ReadOnly Worksheets As New Sheets
    End Class

    Public Class Sheets
        Friend ReadOnly Sheets As New List(Of Worksheet)

        Public Function Add() As Worksheet
            Sheets.Add(New Worksheet)
            Return Sheets(Sheets.Count - 1)
        End Function
    End Class

    Public Class Worksheet
        Friend ReadOnly CellsAt As New Dictionary(Of Tuple(Of Integer, Integer), Range)
        Public ReadOnly Cells As Range

        Public Sub New()
            Cells = New Range(Me)
        End Sub

        Friend Function ToCsv() As String
            Dim rows, cols As Integer
            For Each p As Tuple(Of Integer, Integer) In CellsAt.Keys
                rows = Math.Max(rows, p.Item1)
                cols = Math.Max(cols, p.Item2)
            Next
            Dim sb As New StringBuilder
            For r As Integer = 1 To rows
                Dim line As New List(Of String)
                For c As Integer = 1 To cols
                    Dim v As String = ""
                    If CellsAt.ContainsKey(Tuple.Create(r, c)) Then v = Convert.ToString(CellsAt(Tuple.Create(r, c)).Value)
                    If v.IndexOfAny(New Char() {","c, """"c, ControlChars.Lf}) >= 0 Then v = """" & v.Replace("""", """""") & """"
                    line.Add(v)
                Next
                sb.AppendLine(String.Join(",", line))
            Next
            Return sb.ToString
        End Function
    End Class

    Public Class Font
        Public Name As Object
        Public Bold As Object
        Public Italic As Object
        Public Size As Object
    End Class

    Public Class Range
        Private ReadOnly mSheet As Worksheet
        Public Value As Object
        Public ReadOnly Font As New Font
        Public ColumnWidth As Object
        Public HorizontalAlignment As Object
        Public MergeCells As Object
        Public LastCell As Range

        Friend Sub New(ByVal sheet As Worksheet)
            mSheet = sheet
        End Sub

        ''' <summary>The cell at (row, col) of the sheet; assigning to it sets the cell's value.</summary>
        Default Public Property Item(ByVal row As Object, ByVal col As Object) As Object
            Get
                Dim p As Tuple(Of Integer, Integer) = Tuple.Create(CInt(row), CInt(col))
                If Not mSheet.CellsAt.ContainsKey(p) Then mSheet.CellsAt(p) = New Range(mSheet)
                Return mSheet.CellsAt(p)
            End Get
            Set(ByVal value As Object)
                DirectCast(Item(row, col), Range).Value = value
            End Set
        End Property

        ''' <summary>The block from cell1 to cell2.</summary>
        Public Function Range(ByVal cell1 As Object, ByVal cell2 As Object) As Range
            Dim block As Range = DirectCast(cell1, Range)
            block.LastCell = DirectCast(cell2, Range)
            Return block
        End Function

        Public Sub Merge(ByVal cell As Object)
            Range(Me, cell).MergeCells = True
        End Sub
    End Class

End Namespace
