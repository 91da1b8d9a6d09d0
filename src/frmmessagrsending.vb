' A child window of the given main form lets the user pick a date range, validates it and lists
' matching messages from a SQL Server table in a list view, colouring each row by its buy/sell
' column. The search button runs isValidSrch first and calls fillSrch only if it passes, then sets
' the heading label from fillSrch's result. Clear resets the list, both pickers and the heading.
' The public connection and command fields are replaced on every search and disposed when it ends.
Option Strict Off
Option Explicit On
Imports System.Data.SqlClient
Imports System.Drawing
Partial Public Class frmmessagrsending
    Public cn As SqlConnection
    Public cm As SqlCommand
    ''' <summary>
    ''' Runs the designer constructor first so the controls exist, then attaches the form to the
    ''' given parent as an MDI child.
    ''' </summary>
    Public Sub New(ByVal pForm As Form1)
        Me.New()
        Me.MdiParent = pForm
    End Sub


	Private Sub Timer1_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Timer1.Tick
        ' Rebuilt on every tick so the caption follows the clock.
        Me.Text = "Messages - (" & Now().ToShortDateString & " " & Now.ToShortTimeString & ")"
    End Sub

    Private Sub btnClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnClose.Click
        ' Hiding keeps this instance and its listed rows for the next time it is shown.
        Me.Hide()
    End Sub

	Private Sub btnClear_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnClear.Click
		lvSrch.Items.Clear()
        dtpFrom.Value = Now()
        dtpTo.Value = Now()
        Label10.Text = "Search Meassages"
	End Sub

    Private Sub btnSrch_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnSrch.Click
        If Not isValidSrch() Then Exit Sub
        If fillSrch() Then
            Label10.Text = "Meassages From " & dtpFrom.Value.ToShortDateString & " To " & dtpTo.Value.ToShortDateString
        Else
            Label10.Text = "Search Meassages"
        End If
    End Sub

    Public Function fillSrch() As Boolean
        Dim i As Integer
        Dim sqlstr As String
        Dim rd As SqlDataReader
        sqlstr = "select messDateTime, secSymbol, buySell, price, Target, stopLoss, remarks from messages " & _
                 " where messDateTime between @fromDate and @toDate order by messDateTime desc "
        cn = New SqlConnection(conStrSql)
        cm = New SqlCommand
        cm.CommandText = sqlstr
        ' The From bound keeps only the date part, so the range starts at midnight of the chosen
        ' day.
        cm.Parameters.AddWithValue("@fromDate", dtpFrom.Value.Date)
        ' The To bound is midnight after the chosen day, so BETWEEN includes the whole day; a To
        ' of 5 March 14:00 becomes 6 March 00:00.
        cm.Parameters.AddWithValue("@toDate", dtpTo.Value.AddDays(1).Date)
        lvSrch.Items.Clear()
        Try
            cn.Open()
            cm.Connection = cn
            rd = cm.ExecuteReader
            ' Holds the index of the row just added, so sub-items and colours go to it; it
            ' advances once per record read.
            i = 0
            If rd.HasRows Then
                While rd.Read
                    If Not IsDBNull(rd.Item(0)) Then
                        lvSrch.Items.Add(CStr(CDate(rd.Item(0))))
                    Else
                        lvSrch.Items.Add("")
                    End If
                    ' Columns 1 to 6 become sub-items in query order, and nulls become empty text
                    ' so the columns stay aligned.
                    For n As Integer = 1 To 6
                        If Not IsDBNull(rd.Item(n)) Then
                            lvSrch.Items(i).SubItems.Add(rd.Item(n))
                        Else
                            lvSrch.Items(i).SubItems.Add("")
                        End If
                    Next
                    ' A null buy/sell value keeps the default colours, and any value other than
                    ' "Buy" turns the row red.
                    If Not IsDBNull(rd.Item(2)) Then
                        If rd.Item(2) = "Buy" Then
                            lvSrch.Items(i).BackColor = Color.Green
                            lvSrch.Items(i).ForeColor = Color.White
                        Else
                            lvSrch.Items(i).BackColor = Color.Red
                            lvSrch.Items(i).ForeColor = Color.White
                        End If
                    End If
                    i = i + 1
                End While
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
            ' Finally still closes and disposes the connection and command, and any rows read
            ' before the error stay in the list.
            Return False
        Finally
            cn.Close()
            cn.Dispose()
            cm.Dispose()
        End Try
        Return True
    End Function

    Public Function isValidSrch() As Boolean
        Dim dtTo As DateTime
        Dim dtFrom As DateTime = dtpFrom.Value
        dtTo = dtpTo.Value
        ' Checks run in order, and the first failure shows a message, focuses the relevant picker
        ' and returns False; the comparisons use full date-times, including the time of day.
        If dtFrom > Now() Then
            MsgBox("From date cannot be greater than Today's date.", MsgBoxStyle.Information)
            dtpFrom.Focus()
            Return False
        End If
        If dtTo > Now() Then
            MsgBox("To date cannot be greater than Today's date.", MsgBoxStyle.Information)
            dtpTo.Focus()
            Return False
        End If
        If dtFrom > dtTo Then
            MsgBox("From date cannot be greater than To date.", MsgBoxStyle.Information)
            dtpFrom.Focus()
            Return False
        End If
        ' The cutoff is exactly one month before the current moment, so at 10 April 09:00 a From
        ' value of 10 March 08:00 is rejected.
        If dtFrom < Now().AddMonths(-1) Then
            MsgBox("Only one month back messages can be shown.", MsgBoxStyle.Information)
            dtpFrom.Focus()
            Return False
        End If
        Return True
    End Function

    Private Sub frmmessagrsending_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim toolTip1 As New ToolTip()
        toolTip1.SetToolTip(Me.dtpFrom, "Select From Date")
        toolTip1.SetToolTip(Me.dtpTo, " Select To Data ")
        toolTip1.SetToolTip(Me.btnSrch, " Click Here For Search Message")
        toolTip1.SetToolTip(Me.btnClear, " Click Here For Clear List View ")
        toolTip1.SetToolTip(Me.btnClose, " Click Here For Close Current Form ")

    End Sub
End Class
