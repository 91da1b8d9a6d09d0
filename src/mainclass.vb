' Opens a database connection from conStrAccess when constructed; if the open fails it shows the
' message and construction still completes.
Imports System.Data.OleDb

Public Class mainclass

    Public command As New OleDbCommand
    Public conn As New OleDbConnection
    Public Sub New()
        conn.ConnectionString = conStrAccess
        Try
            conn.Open()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub

End Class
