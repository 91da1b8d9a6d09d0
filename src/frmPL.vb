' Windows form that reports profit and loss for one brokerage house over a date range. It reads
' trades from an Access database through OLE DB and the latest closing prices from a MetaStock
' chart folder. Choosing a house stores its id in bHouseId, which every later query filters on, so
' a house must be chosen before data is shown. Showing data lists each trade in the range, then
' adds realised profit from flag-'0' rows in the range to paper profit on quantities still held at
' the end date, both measured against the average cost of flag-'1' rows. The report button copies
' the list, titles and net total into a new workbook of the Excel instance created when the form
' loads.
Option Explicit On

Imports System.Data.OleDb
Imports Microsoft.VisualBasic

Public Class frmPL
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Id of the selected brokerage house, set by getBrokerId and embedded in every trade query; it
    ''' keeps its previous value if the lookup finds no row.
    ''' </summary>
    Dim bHouseId As Integer
    ''' <summary>
    ''' Excel instance created once at form load and reused by showReport, which adds a new workbook
    ''' to it for each report; oBook and oSheet hold the latest ones.
    ''' </summary>
    Public oExcel As Excel.Application
    Public oBook As Excel.Workbook
    Public oSheet As Excel.Worksheet
    Public oRange As Excel.Range
    ''' <summary>
    ''' Chart folder handed to the MetaStock reader on every price lookup.
    ''' </summary>
    Public oDir As String

    ''' <summary>
    ''' Footer passed by Button1_Click to showReport, which merges it across the report's last row.
    ''' </summary>
    Public footer As String = "Note:- The P / L is Not Accounting The Brokerage Commission."

    Public Sub New()
        MyBase.New()

        InitializeComponent()

    End Sub

    Private Sub cmdshowdata_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdshowdata.Click

        ' Invalid input stops here, before the subtitle changes or any query runs.
        If isValid() = False Then Exit Sub

        ' Label6 later becomes the report subtitle passed by Button1_Click.
        Label6.Text = "Profit And Loss From " & dtp.Value.ToShortDateString & " To " & dtp2.Value.ToShortDateString
        showdata()


    End Sub

    Private Sub cmdclear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdclear.Click

        clearForm()

    End Sub

    Private Sub frmPL_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim tp As New ToolTip

        tp.SetToolTip(cmbBH, " Select Brokerage House")
        tp.SetToolTip(dtp, " Select Starting Date")
        tp.SetToolTip(dtp2, " Select End Date")
        tp.SetToolTip(cmdshowdata, " Click Here For Run MetaStock File")
        tp.SetToolTip(cmdclear, " Click Here For Clear List View ")
        tp.SetToolTip(Button1, " Click Here For Get MetaStock Report")
        tp.SetToolTip(txtProfit, " Get Profit & Loss Of MetaStock Data ")

        fillBroker()

        ' Late-bound COM start of Excel; it happens on every load, whether or not a report is ever
        ' produced.
        oExcel = CType(CreateObject("Excel.Application"), Excel.Application)
        oDir = getMetaDirectory()

    End Sub

    Private Sub lv_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles lv.ColumnClick

        algoSort.sort(lv, e.Column)

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        ' Label1, set when a house is chosen, becomes the merged title and Label6 the subtitle, so
        ' the report matches the list only if Show was clicked after the latest house change.
        showReport(lv, Label1.Text, Label6.Text, footer)

    End Sub

    Private Sub cmbBH_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbBH.SelectedIndexChanged

        Label1.Text = "Profit And Loss Report For " & cmbBH.SelectedItem
        ' Storing the new id and clearing the results keep the list and total from showing figures
        ' of the previously selected house.
        getBrokerId()
        lv.Items.Clear()
        txtProfit.Text = ""
        Label9.Text = "Net Profit / Loss"
        txtProfit.BackColor = Color.White
        txtProfit.ForeColor = Color.Black

    End Sub

    ''' <summary>
    ''' Checks run in order and stop at the first failure, focusing the offending control: house
    ''' chosen, neither date in the future, start not after end. Equal dates pass, giving a one-day
    ''' range.
    ''' </summary>
    Function isValid() As Boolean

        If cmbBH.Text = "" Then
            MsgBox("Please select a Brokerage House.", MsgBoxStyle.Information)
            cmbBH.Focus()
            Return False
        End If

        If dtp.Value > Now Then
            MsgBox("Future date cannot be selected.", MsgBoxStyle.Information)
            dtp.Focus()
            Return False
        End If

        If dtp2.Value > Now Then
            MsgBox("Future date cannot be selected.", MsgBoxStyle.Information)
            dtp2.Focus()
            Return False
        End If

        If dtp.Value > dtp2.Value Then
            MsgBox("From Date cannot be Greater Than To Date.", MsgBoxStyle.Information)
            dtp.Focus()
            Return False
        End If

        Return True

    End Function


    ''' <summary>
    ''' Fills the house combo with names in alphabetical order, skipping null names; on an error the
    ''' message is shown and the combo keeps whatever was added before it.
    ''' </summary>
    Sub fillBroker()

        Dim conBH As New OleDbConnection(conStrAccess)
        Dim comBH As New OleDbCommand
        Dim rdBH As OleDbDataReader
        Dim sql As String = "select BHName from BHTable order by BHName"

        comBH.CommandText = sql
        comBH.Connection = conBH

        cmbBH.Items.Clear()

        Try
            conBH.Open()

            rdBH = comBH.ExecuteReader
            Do While rdBH.Read

                If Not IsDBNull(rdBH.Item(0)) Then
                    cmbBH.Items.Add(rdBH.Item(0))
                End If

            Loop

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        Finally
            conBH.Close()
            comBH.Dispose()
            conBH.Dispose()
            If Not rdBH Is Nothing Then rdBH.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Looks up the id for the selected house name through a positional OLE DB parameter bound to
    ''' the '?' placeholder. If several rows share the name, the last one read wins.
    ''' </summary>
    Sub getBrokerId()

        Dim conBH As New OleDbConnection(conStrAccess)
        Dim comBH As New OleDbCommand
        Dim rdBH As OleDbDataReader
        Dim sql As String = "select BHId from BHTable where BHName = ? "

        comBH.CommandText = sql
        comBH.Connection = conBH
        comBH.Parameters.Add("@BHName", OleDbType.VarWChar).Value = CStr(cmbBH.SelectedItem) & ""

        Try
            conBH.Open()

            rdBH = comBH.ExecuteReader
            Do While rdBH.Read

                If Not IsDBNull(rdBH.Item(0)) Then
                    bHouseId = CInt(rdBH.Item(0))
                End If

            Loop

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        Finally
            conBH.Close()
            comBH.Dispose()
            conBH.Dispose()
            If Not rdBH Is Nothing Then rdBH.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Resets the results area to the same blank state a house change produces, but leaves the
    ''' selected house and bHouseId as they are.
    ''' </summary>
    Sub clearForm()

        txtProfit.Text = ""
        lv.Items.Clear()
        Label6.Text = "Profit And Loss"
        Label9.Text = "Net Profit / Loss"
        txtProfit.BackColor = Color.White
        txtProfit.ForeColor = Color.Black

    End Sub

    ''' <summary>
    ''' Net figure is realised profit plus paper profit. For example, realised 100 and paper -300
    ''' give -200.00, labelled as a loss; exactly 0 is labelled as a profit.
    ''' </summary>
    Sub showdata()

        Dim profit As Double = 0
        Dim paperProfit As Double
        Dim totalProfit As Double = 0

        ' The list is filled first, but the totals do not depend on it, because both profit
        ' functions query the database again.
        fillData()

        profit = getProfit()

        paperProfit = getProfitByShare()

        totalProfit = paperProfit + profit

        txtProfit.Text = Format(totalProfit, "0.00")

        If totalProfit < 0 Then
            Label9.Text = "Loss of Rs."
        Else
            Label9.Text = "Profit of Rs."
        End If

    End Sub

    ''' <summary>
    ''' Lists every trade of the house between the two dates, one row per transaction ordered by
    ''' date and then transaction id. Dates are embedded as Access # literals in the current
    ''' culture's short date format. Each row gets seven columns: date, share, flag-'1' quantity,
    ''' other quantity, price, quantity × price and latest MetaStock close.
    ''' </summary>
    Sub fillData()

        Dim conPL As New OleDbConnection(conStrAccess)
        Dim comPL As New OleDbCommand
        Dim rdPL As OleDbDataReader
        Dim sql As String = "select t.transacDate, s.shareName, t.transacShare, t.transacQty, t.price " & _
                            " from transactions t inner join shareTable s on t.shareId = s.shareId " & _
                            "where t.bHId = " & bHouseId & " and t.transacDate >= #" & dtp.Value.ToShortDateString & _
                            "# and  t.transacDate <= #" & dtp2.Value.ToShortDateString & _
                            "# order by t.transacDate, t.transacId "
        Dim counter As Integer

        comPL.CommandText = sql
        comPL.Connection = conPL

        lv.Items.Clear()

        Try

            conPL.Open()

            rdPL = comPL.ExecuteReader

            Do While rdPL.Read

                ' counter is the index the item about to be added will occupy, used to append its
                ' subitems.
                counter = lv.Items.Count

                If Not IsDBNull(rdPL.Item(0)) Then
                    lv.Items.Add(CDate(rdPL.Item(0)).ToShortDateString)
                Else
                    lv.Items.Add("")
                End If

                ' Every branch appends exactly one subitem per column so later columns stay
                ' aligned with the headers.
                If Not IsDBNull(rdPL.Item(1)) Then
                    lv.Items(counter).SubItems.Add(rdPL.Item(1))
                Else
                    lv.Items(counter).SubItems.Add("")
                End If


                If Not IsDBNull(rdPL.Item(2)) Then

                    ' Flag 1 puts the quantity in the first quantity column and colours the row
                    ' green; any other value puts it in the second column and colours it red.
                    If rdPL.Item(2) = 1 Then
                        lv.Items(counter).SubItems.Add(rdPL.Item(3))
                        lv.Items(counter).SubItems.Add("")
                        lv.Items(counter).BackColor = Color.Green
                        lv.Items(counter).ForeColor = Color.White
                    Else
                        lv.Items(counter).SubItems.Add("")
                        lv.Items(counter).SubItems.Add(rdPL.Item(3))
                        lv.Items(counter).BackColor = Color.Red
                        lv.Items(counter).ForeColor = Color.White
                    End If

                Else
                    lv.Items(counter).SubItems.Add("")
                    lv.Items(counter).SubItems.Add("")
                End If

                If Not IsDBNull(rdPL.Item(4)) Then
                    lv.Items(counter).SubItems.Add(Format(rdPL.Item(4), "0.00"))
                Else
                    lv.Items(counter).SubItems.Add("")
                End If

                If Not IsDBNull(rdPL.Item(3)) And Not IsDBNull(rdPL.Item(4)) Then
                    ' Amount column, for example 50 × 12.50 = 625.00.
                    lv.Items(counter).SubItems.Add(Format(rdPL.Item(3) * rdPL.Item(4), "0.00"))
                Else
                    lv.Items(counter).SubItems.Add("")
                End If

                ' One MetaStock lookup per listed row, by share name.
                lv.Items(counter).SubItems.Add(Format(getPrice(CStr(rdPL.Item(1))), "0.00"))
            Loop


        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        Finally
            conPL.Close()
            comPL.Dispose()
            conPL.Dispose()
            If Not rdPL Is Nothing Then rdPL.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Returns the close of the last stored day for a security found by name in oDir: seek to the
    ''' end, step back one record, read it and take dSeClose. Any failure shows a message and
    ''' returns 0; the security and directory are closed in every case.
    ''' </summary>
    Function getPrice(ByVal sym As String) As Double

        Dim r As New METALIBLib.MLReader
        Dim t As Double = 0

        Try
            r.OpenDirectory(oDir)
            r.OpenSecurityByName(sym)

            r.SeekToEnd()
            r.Seek(-1)

            r.ReadDay()
            t = r.dSeClose

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        Finally
            r.CloseSecurity()
            r.CloseDirectory()
        End Try

        Return t


    End Function

    ''' <summary>
    ''' Realised profit in the date range: for each share, the total amount of flag-'0' rows minus
    ''' their quantity at the average cost from avgPrice. Example: flag-'1' rows of 100 @ 10 and 100
    ''' @ 12 give an average of 11; flag-'0' rows of 50 units totalling 650 give 650 - 11 × 50 =
    ''' 100.
    ''' </summary>
    Function getProfit() As Double

        Dim conPL As New OleDbConnection(conStrAccess)
        Dim comPL As New OleDbCommand
        Dim rdPL As OleDbDataReader
        Dim sId As Integer
        Dim realisedProfit As Double = 0
        Dim sql As String = "select shareId, sum(transacQty*price), sum(transacQty) " & _
                             " from transactions where bHId = " & bHouseId & " and transacDate >= #" & dtp.Value.ToShortDateString & _
                             "# and  transacDate <= #" & dtp2.Value.ToShortDateString & _
                             "# and transacShare = '0'  group by shareId "
        Dim sAmount, avp As Double
        Dim NS As Integer


        comPL.CommandText = sql
        comPL.Connection = conPL

        Try
            conPL.Open()

            rdPL = comPL.ExecuteReader

            Do While rdPL.Read

                If Not IsDBNull(rdPL.Item(0)) Then
                    sId = CInt(rdPL.Item(0))

                    If Not IsDBNull(rdPL.Item(1)) Then
                        sAmount = CDbl(rdPL.Item(1))
                    Else
                        sAmount = 0
                    End If

                    If Not IsDBNull(rdPL.Item(2)) Then
                        NS = CInt(rdPL.Item(2))
                    Else
                        NS = 0
                    End If

                    ' Only the flag-'0' amounts are limited to the date range; avgPrice takes cost
                    ' from all flag-'1' rows up to the end date, including those before the start.
                    avp = avgPrice(sId)
                    realisedProfit += sAmount - (avp * NS)

                End If
            Loop

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        Finally
            conPL.Close()
            comPL.Dispose()
            conPL.Dispose()
            If Not rdPL Is Nothing Then rdPL.Close()
        End Try

        Return realisedProfit


    End Function

    ''' <summary>
    ''' Unrealised profit on quantities still held at the end date: flag-'1' quantity up to dtp2
    ''' minus getShareSold, valued at the latest MetaStock close against the average cost. Example:
    ''' 200 in, 50 out, close 13, average 11 give 150 × 13 - 150 × 11 = 300. The start date plays no
    ''' part.
    ''' </summary>
    Function getProfitByShare() As Double

        Dim conPL As New OleDbConnection(conStrAccess)
        Dim comPL As New OleDbCommand
        Dim rdPL As OleDbDataReader
        Dim sId As Integer
        Dim paperProfit As Double = 0
        Dim avp, cp As Double
        Dim sql As String = "select t.shareId, s.shareName, sum(t.transacQty) " & _
                             " from transactions t inner join shareTable s on t.shareId = s.shareId where t.bHId = " & bHouseId & _
                             " and t.transacDate <= #" & dtp2.Value.ToShortDateString & _
                             "# and t.transacShare = '1'  group by t.shareId, s.shareName "
        Dim sName As String
        Dim NBS As Integer
        Dim sSold As Integer
        Dim finalNS As Integer

        comPL.CommandText = sql
        comPL.Connection = conPL

        Try
            conPL.Open()

            rdPL = comPL.ExecuteReader

            Do While rdPL.Read

                If Not IsDBNull(rdPL.Item(0)) Then
                    sId = CInt(rdPL.Item(0))

                    If Not IsDBNull(rdPL.Item(1)) Then
                        sName = CStr(rdPL.Item(1))
                    Else
                        sName = ""
                    End If

                    If Not IsDBNull(rdPL.Item(2)) Then
                        NBS = CInt(rdPL.Item(2))
                    Else
                        NBS = 0
                    End If

                    sSold = getShareSold(sId)
                    ' finalNS of zero contributes nothing; it turns negative when the flag-'0'
                    ' quantity exceeds the flag-'1' quantity.
                    finalNS = NBS - sSold

                    avp = avgPrice(sId)
                    ' The share is looked up by its name in the chart folder. A failed lookup returns 0,
                    ' which values the holding at nothing.
                    cp = getPrice(sName)

                    paperProfit += (finalNS * cp) - (finalNS * avp)

                End If
            Loop

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        Finally
            conPL.Close()
            comPL.Dispose()
            conPL.Dispose()
            If Not rdPL Is Nothing Then rdPL.Close()
        End Try

        Return paperProfit


    End Function

    ''' <summary>
    ''' Total flag-'0' quantity for one share of the house up to the end date; 0 when no row
    ''' matches, since the grouped query then returns nothing.
    ''' </summary>
    Function getShareSold(ByVal sId As Integer) As Integer

        Dim conSS As New OleDbConnection(conStrAccess)
        Dim comSS As New OleDbCommand
        Dim rdSS As OleDbDataReader
        Dim sold As Integer = 0

        Dim sql As String = "select sum(transacQty) from transactions" & _
                              " where bHId = " & bHouseId & _
                              " and transacDate <= #" & dtp2.Value.ToShortDateString & _
                              "# and transacShare = '0'  and shareId = " & sId & " group by shareId "

        comSS.CommandText = sql
        comSS.Connection = conSS

        Try

            conSS.Open()

            rdSS = comSS.ExecuteReader
            Do While rdSS.Read

                If Not IsDBNull(rdSS.Item(0)) Then
                    sold = CInt(rdSS.Item(0))
                Else
                    sold = 0
                End If

            Loop


        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        Finally
            conSS.Close()
            comSS.Dispose()
            conSS.Dispose()
            If Not rdSS Is Nothing Then rdSS.Close()
        End Try

        Return sold

    End Function

    ''' <summary>
    ''' Weighted average cost of a share: sum of quantity × price over sum of quantity for the
    ''' house's flag-'1' rows up to the end date. Grouping by shareId yields at most one row.
    ''' Example: 100 @ 10 and 100 @ 12 give 2200 / 200 = 11.
    ''' </summary>
    Function avgPrice(ByVal sId As Integer) As Double

        Dim conAP As New OleDbConnection(conStrAccess)
        Dim comAP As New OleDbCommand
        Dim rdAP As OleDbDataReader
        Dim avp As Double
        Dim sql As String = "select sum(transacQty*price), sum(transacQty) " & _
                                 " from transactions where shareId = " & sId & _
                                 " and bHId = " & bHouseId & _
                                 " and transacDate <= #" & dtp2.Value.ToShortDateString & _
                                 "# and transacShare = '1'  group by shareId "
        Dim sAmount As Double
        Dim NS As Integer

        comAP.CommandText = sql
        comAP.Connection = conAP

        Try
            conAP.Open()

            rdAP = comAP.ExecuteReader

            Do While rdAP.Read


                If Not IsDBNull(rdAP.Item(0)) Then
                    sAmount = CDbl(rdAP.Item(0))
                Else
                    sAmount = 0
                End If

                If Not IsDBNull(rdAP.Item(1)) Then
                    NS = CInt(rdAP.Item(1))
                Else
                    NS = 0
                End If


            Loop

            avp = sAmount / NS

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        Finally
            conAP.Close()
            comAP.Dispose()
            conAP.Dispose()
            If Not rdAP Is Nothing Then rdAP.Close()
        End Try

        Return avp

    End Function

    ''' <summary>
    ''' Writes a list view into a new worksheet: optional merged title, optional subtitle, bold
    ''' header row, one row per item, the net label and amount, an optional merged footer, then
    ''' shows Excel. Title and subtitle each advance two rows, leaving a blank row after them.
    ''' </summary>
    Sub showReport(ByVal lv As ListView, Optional ByVal head As String = "", Optional ByVal sHead As String = "", Optional ByVal foot As String = "")

        Dim colCount As Integer = 0
        Dim fTitle As Integer = 0
        Dim fTitleRow As Integer = 0
        Dim r As Integer
        Dim c As Integer
        Dim curItem As ListViewItem
        Dim fRow As Integer = 0
        Dim foot1 As Integer = 0

        oBook = oExcel.Workbooks.Add
        oSheet = CType(oBook.Worksheets.Add, Excel.Worksheet)
        colCount = lv.Columns.Count
        r = 1

        If head <> "" Then
            fTitleRow = r
            oSheet.Cells(r, 1) = head
            oSheet.Cells(r, 1).Font.Name = "Arial"
            oSheet.Cells(r, 1).Font.Bold = True
            oSheet.Cells(r, 1).Font.Size = 20
            ' Merges the title across as many columns as the list view has.
            oSheet.Cells(r, 1).Range(oSheet.Cells(r, 1), oSheet.Cells(r, colCount)).MergeCells = True
            oSheet.Cells(r, 1).HorizontalAlignment = Excel.XlVAlign.xlVAlignCenter

            r += 2
        End If

        If sHead <> "" Then
            fTitle = r
            oSheet.Cells(r, 1) = sHead
            oSheet.Cells(r, 1).Font.Name = "Arial"
            oSheet.Cells(r, 1).Font.Bold = True
            oSheet.Cells(r, 1).Font.Size = 15

            r += 2
        End If

        For c = 1 To lv.Columns.Count
            oSheet.Cells(r, c) = lv.Columns(c - 1).Text.ToString
            ' Converts the list column's pixel width roughly into Excel character units, for
            ' example 140 px gives 20; Mod 256 keeps the result below 256.
            oSheet.Cells(r, c).ColumnWidth = lv.Columns(c - 1).Width / 7 Mod 256
            oSheet.Cells(r, c).Font.Name = "Arial"
            oSheet.Cells(r, c).Font.Bold = True
            oSheet.Cells(r, c).Font.Size = 12

        Next c
        r = r + 1

        For Each curItem In lv.Items
            ' Cells come from subitem index c - 1, subitem 0 being the item's own text.
            For c = 1 To curItem.SubItems.Count

                oSheet.Cells(r, c) = curItem.SubItems(c - 1).Text
                oSheet.Cells(r, c).Font.Name = "Arial"
                oSheet.Cells(r, c).Font.Size = 12
            Next
            r = r + 1
        Next

        ' The net label goes in the second-to-last column and the amount in the last, on the row
        ' just after the data; this needs at least two columns.
        oSheet.Cells(r, colCount - 1) = Label9.Text
        oSheet.Cells(r, colCount - 1).Font.Name = "Arial"
        oSheet.Cells(r, colCount - 1).Font.Bold = True
        oSheet.Cells(r, colCount - 1).Font.Size = 12
        oSheet.Cells(r, colCount) = "Rs. " & txtProfit.Text & "/-"
        oSheet.Cells(r, colCount).Font.Name = "Arial"
        oSheet.Cells(r, colCount).Font.Bold = True
        oSheet.Cells(r, colCount).Font.Size = 12

        If foot <> "" Then
            r = r + 2
            foot1 = r
            oSheet.Cells(r, 1) = foot
            oSheet.Cells(r, 1).Font.Name = "Arial"
            oSheet.Cells(r, 1).Font.Bold = True
            oSheet.Cells(r, 1).Font.Italic = True
            oSheet.Cells(r, 1).Font.Size = 12
            oSheet.Cells(r, 1).Range(oSheet.Cells(r, 1), oSheet.Cells(r, colCount)).MergeCells = True
        End If

        r = r + 1
        ' Making Excel visible hands the workbook to the user; nothing is saved or closed here.
        oExcel.Visible = True

    End Sub

End Class
