' Stand-in for the Jet OLE DB engine behind System.Data.OleDb, which can't be had off Windows
' (Mono's OleDb classes throw in every constructor). These classes keep the members the program
' calls and hand the work to SQLite through Mono.Data.Sqlite, doing for the program's SQL what Jet
' does: "?" placeholders bound in the order added, #M/d/yyyy# date literals, dates given as Date
' values or as short date text stored in one sortable form (yyyy-MM-dd HH:mm:ss) and read back as
' Date, and CLng. The database named by "Data Source" is created from the schema file of the same
' name (.sql) beside it when it doesn't exist yet. Compiled into the program only off Windows.
Imports System.Globalization
Imports System.IO
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Public Class OleDbConnection
        Implements IDisposable

        Friend Sqlite As SqliteConnection
        Public Property ConnectionString As String

        Public Sub New()
        End Sub

        Public Sub New(ByVal connectionString As String)
            Me.ConnectionString = connectionString
        End Sub

        Public ReadOnly Property State As ConnectionState
            Get
                If Sqlite Is Nothing Then Return ConnectionState.Closed
                Return Sqlite.State
            End Get
        End Property

        Public Sub Open()
            Dim m As Match = Regex.Match(ConnectionString, "Data Source\s*=\s*([^;]*)", RegexOptions.IgnoreCase)
            Dim file As String = m.Groups(1).Value.Trim().Replace("\", "/")
            Dim isNew As Boolean = Not IO.File.Exists(file)
            Sqlite = New SqliteConnection("Data Source=" & file)
            Sqlite.Open()
            If isNew Then
                Using cm As New SqliteCommand(IO.File.ReadAllText(Path.ChangeExtension(file, ".sql")), Sqlite)
                    cm.ExecuteNonQuery()
                End Using
            End If
        End Sub

        Public Sub Close()
            If Sqlite IsNot Nothing Then Sqlite.Dispose()
            Sqlite = Nothing
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Close()
        End Sub
    End Class

    Public Class OleDbParameter
        Public ParameterName As String
        Public Value As Object

        ''' <summary>The value as SQLite stores it: dates, and text in the short date form, sortable.</summary>
        Friend Function Stored() As Object
            If TypeOf Value Is Date Then Return OleDbCommand.Sortable(CDate(Value))
            If TypeOf Value Is String Then Return OleDbCommand.SortableIfDate(CStr(Value))
            Return Value
        End Function
    End Class

    Public Class OleDbParameterCollection
        Friend ReadOnly List As New List(Of OleDbParameter)

        Public Function Add(ByVal name As String, ByVal type As OleDbType) As OleDbParameter
            Dim p As New OleDbParameter With {.ParameterName = name}
            List.Add(p)
            Return p
        End Function

        Public Function AddWithValue(ByVal name As String, ByVal value As Object) As OleDbParameter
            Dim p As OleDbParameter = Add(name, OleDbType.Variant)
            p.Value = value
            Return p
        End Function

        Public Sub Clear()
            List.Clear()
        End Sub
    End Class

    Public Class OleDbCommand
        Implements IDisposable

        Public Property CommandText As String
        Public Property Connection As OleDbConnection
        Public ReadOnly Parameters As New OleDbParameterCollection

        Friend Shared Function Sortable(ByVal d As Date) As String
            Return d.ToString("yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture)
        End Function

        Friend Shared Function SortableIfDate(ByVal s As String) As String
            Dim d As Date
            If Date.TryParseExact(s.Trim(), CultureInfo.CurrentCulture.DateTimeFormat.ShortDatePattern, CultureInfo.CurrentCulture, DateTimeStyles.None, d) Then Return Sortable(d)
            Return s
        End Function

        ''' <summary>Jet's SQL as SQLite takes it.</summary>
        Private Function Translate() As String
            Dim sql As String = Regex.Replace(CommandText, "#([^#]+)#", Function(m) "'" & Sortable(Date.Parse(m.Groups(1).Value, CultureInfo.InvariantCulture)) & "'")
            sql = Regex.Replace(sql, "'([^']*)'", Function(m) "'" & SortableIfDate(m.Groups(1).Value) & "'")
            Return Regex.Replace(sql, "\bCLng\(([^()]*)\)", "CAST($1 AS INTEGER)", RegexOptions.IgnoreCase)
        End Function

        Private Function Prepare() As SqliteCommand
            Dim cm As New SqliteCommand(Translate(), Connection.Sqlite)
            For Each p As OleDbParameter In Parameters.List
                cm.Parameters.Add(New SqliteParameter With {.Value = If(p.Stored(), DBNull.Value)})
            Next
            Return cm
        End Function

        Public Function ExecuteNonQuery() As Integer
            Using cm As SqliteCommand = Prepare()
                Return cm.ExecuteNonQuery()
            End Using
        End Function

        Public Function ExecuteReader() As OleDbDataReader
            Return New OleDbDataReader(Prepare().ExecuteReader())
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    Public Class OleDbDataReader
        Implements IDisposable

        Private ReadOnly mReader As SqliteDataReader

        Friend Sub New(ByVal reader As SqliteDataReader)
            mReader = reader
        End Sub

        Public Function Read() As Boolean
            Return mReader.Read()
        End Function

        Public ReadOnly Property HasRows As Boolean
            Get
                Return mReader.HasRows
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal i As Integer) As Object
            Get
                Return mReader.GetValue(i)
            End Get
        End Property

        ''' <summary>The column of that name, whatever its case.</summary>
        Default Public ReadOnly Property Item(ByVal name As String) As Object
            Get
                For i As Integer = 0 To mReader.FieldCount - 1
                    If String.Compare(mReader.GetName(i), name, StringComparison.OrdinalIgnoreCase) = 0 Then Return Item(i)
                Next
                Throw New IndexOutOfRangeException(name)
            End Get
        End Property

        Public Sub Close()
            mReader.Close()
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Close()
        End Sub
    End Class

End Namespace
