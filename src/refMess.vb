Imports System.Data.SqlClient
Imports System.Threading

''' <summary>
''' Reads the server's messages table about once a minute on a worker thread and shows each
''' message newer than the last one shown since the thread started.
''' </summary>
Public Class refMess
    Public th As Thread
    Public mre As New ManualResetEvent(False)
    Public lastDate As Date

    Public Sub startThread()
        mre.Reset()
        ' Messages already on the server when the thread starts are not shown.
        lastDate = getLastDate()
        th = New Thread(AddressOf Me.start)
        th.IsBackground = True
        th.Start()
    End Sub

    Public Sub stopThread()
        Try
            mre.Set()
            th.Join()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub

    Public Sub start()
        ' stopThread sets mre, so the wait ends at once on cancel.
        While Not mre.WaitOne(60000, True)
            showMessages()
        End While
    End Sub

    Public Function getLastDate() As Date
        Dim cn As New SqlConnection(conStrSql)
        Dim cm As New SqlCommand("select max(messDateTime) from messages", cn)
        Dim lDate As Date = Date.MinValue
        Try
            cn.Open()
            Dim o As Object = cm.ExecuteScalar()
            If Not IsDBNull(o) Then lDate = CDate(o)
        Catch ex As Exception
        Finally
            cn.Close()
            cm.Dispose()
            cn.Dispose()
        End Try
        Return lDate
    End Function

    Public Sub showMessages()
        Dim rd As SqlDataReader
        Dim cn As New SqlConnection(conStrSql)
        Dim cm As New SqlCommand("select messDateTime, secSymbol, buySell, price, Target, stopLoss, remarks from messages " & _
                                 " where messDateTime > @lastDate order by messDateTime ", cn)
        Dim messages As New List(Of String)
        Try
            cm.Parameters.Add("@lastDate", SqlDbType.DateTime).Value = lastDate
            cn.Open()
            rd = cm.ExecuteReader
            While rd.Read
                If Not IsDBNull(rd.Item(0)) Then lastDate = CDate(rd.Item(0))
                messages.Add("Date : " & rd.Item(0) & vbCrLf & "Symbol : " & rd.Item(1) & vbCrLf & _
                             "Buy / Sell : " & rd.Item(2) & vbCrLf & "Price : " & rd.Item(3) & vbCrLf & _
                             "Target : " & rd.Item(4) & vbCrLf & "Stop Loss : " & rd.Item(5) & vbCrLf & _
                             "Remarks : " & rd.Item(6))
            End While
        Catch ex As Exception
        Finally
            cn.Close()
            cm.Dispose()
            cn.Dispose()
        End Try
        ' Shown after the connection is closed, since each waits for the user.
        For Each mess As String In messages
            MsgBox(mess, MsgBoxStyle.Information, "Message")
        Next
    End Sub
End Class
