''' <summary>
''' Drives the local-data screens through their own controls, then checks what they store and the
''' dialogs they show, which are read back through LastTold. Each test runs on a new instance, so
''' the constructor's reset gives it no queued answers, a fresh local database and its own chart
''' folder. The helpers run in order: HouseAndShare seeds the tables, Buy fills frmSharesBuy,
''' Portfolio opens the holdings, and Sell builds its form from the first row of that view.
''' </summary>
Public Class LocalDataTests
    Private ReadOnly folder As String = NewFolder()

    Public Sub New()
        Dialogs.Reset()
        UseNewLocalDb()
    End Sub

    ''' <summary>
    ''' Turns an item collection into strings so that whole lists can be compared with Assert.Equal.
    ''' </summary>
    Private Function Items(ByVal list As IEnumerable) As String()
        Return list.Cast(Of Object).Select(Function(o) CStr(o)).ToArray
    End Function

    <Fact>
    Public Sub BrokerageHousesAddRefuseADuplicateStopAtTenAndRename()
        Dim frm As New frmBroker
        frm.Show()
        For i As Integer = 1 To 10
            frm.txtName.Text = "House " & i
            frm.btnAdd.PerformClick()
        Next
        Assert.Equal(10, frm.lstBH.Items.Count)
        ' With the list already full, a repeated name still gets the duplicate message.
        frm.txtName.Text = "House 1"
        frm.btnAdd.PerformClick()
        Assert.Equal("Brokerage House Already Existing. Select another Name.", LastTold)
        frm.txtName.Text = "House 11"
        frm.btnAdd.PerformClick()
        Assert.Equal("Only 10 Brokerage Houses can be added.", LastTold)
        ' A fresh form rereads the stored list, which shows that the rename replaced House 3 in
        ' place and kept ten entries.
        frm.lstBH.SelectedItem = "House 3"
        frm.txtName.Text = "Renamed"
        frm.btnUpdate.PerformClick()
        Dim again As New frmBroker
        again.Show()
        Assert.Contains("Renamed", Items(again.lstBH.Items))
        Assert.DoesNotContain("House 3", Items(again.lstBH.Items))
        Assert.Equal(10, again.lstBH.Items.Count)
    End Sub

    <Fact>
    Public Sub SharesComeFromTheChartFolderOnceEach()
        ' frmShare's lb lists the securities of the folder that was given to setMetaStockFile.
        AddSecurity(folder, "ALPHA", #1/1/2024#, "10 9 9.5 100")
        AddSecurity(folder, "BETA", #1/1/2024#, "10 9 9.5 100")
        Call New HandleBahvCashPrice(New Label).setMetaStockFile(folder)
        Dim frm As New frmShare
        frm.Show()
        Assert.Equal({"ALPHA", "BETA"}, Items(frm.lb.Items))
        ' A name that is not in that folder is refused, and so is a name added a second time.
        frm.txtName.Text = "GAMMA"
        frm.btnAdd.PerformClick()
        Assert.Equal("Enter Share Name Existing in The List.", LastTold)
        frm.txtName.Text = "ALPHA"
        frm.btnAdd.PerformClick()
        frm.txtName.Text = "ALPHA"
        frm.btnAdd.PerformClick()
        Assert.Equal("Share Already Existing. Select another Name.", LastTold)
        frm.lstBH.SelectedItem = "ALPHA"
        frm.txtName.Text = "BETA"
        frm.btnUpdate.PerformClick()
        Dim again As New frmShare
        again.Show()
        Assert.Equal({"BETA"}, Items(again.lstBH.Items))
    End Sub

    ''' <summary>House 1 "Broker" and share 1 "ALPHA", as the two screens above would store them.</summary>
    Private Sub HouseAndShare()
        ' The rows are seeded straight into the tables rather than through the two screens.
        LocalSql("insert into BHTable (BHName) values ('Broker')")
        LocalSql("insert into ShareTable (ShareName) values ('ALPHA')")
    End Sub

    ''' <summary>A new holding of 100 ALPHA at 10 on 10 January, then 50 more at 16 on 20 January.</summary>
    Private Sub BuyTwice()
        HouseAndShare()
        ' Yes is queued for the first dialog of the opening buy; any dialogs of the second buy are
        ' closed with OK.
        Buy("100", "10", #1/10/2024#, DialogResult.Yes)
        Buy("50", "16", #1/20/2024#)
    End Sub

    Private Sub Buy(ByVal qty As String, ByVal price As String, ByVal day As Date, ParamArray answers As Object())
        Dim frm As New frmSharesBuy(1)
        frm.Show()
        frm.txtbuyshare.Text = qty
        ' Calling OnLostFocus runs the quantity box's leave handling before the other fields are
        ' set.
        Raise(frm.txtbuyshare, "OnLostFocus", EventArgs.Empty)
        frm.cmbsharename.SelectedItem = "ALPHA"
        frm.txtprice.Text = price
        frm.txtdivident.Text = "0"
        frm.dtp.Value = day
        Dialogs.Answer(answers)
        frm.cmdbuy.PerformClick()
        frm.Close()
    End Sub

    ''' <summary>
    ''' frmsharesold is built from cells 2, 6, 5 and 3 of the first holding row plus the portfolio's
    ''' bHouseId, so the portfolio must already show the holding; every sale is at 20.
    ''' </summary>
    Private Sub Sell(ByVal qty As String, ByVal day As Date, ByVal portfolio As frmPortfolio)
        Dim row As ListViewItem = portfolio.lv.Items(0)
        Dim frm As New frmsharesold(row.SubItems(2).Text, row.SubItems(6).Text, row.SubItems(5).Text, row.SubItems(3).Text, portfolio.bHouseId)
        frm.Show()
        frm.dtp.Value = day
        frm.txtnoofshairsold.Text = qty
        Raise(frm.txtnoofshairsold, "OnLostFocus", EventArgs.Empty)
        frm.txtshareprice.Text = "20"
        frm.cmdsold.PerformClick()
        frm.Close()
    End Sub

    Private Function Portfolio(ByVal house As String) As frmPortfolio
        Dim frm As New frmPortfolio
        frm.Show()
        frm.cmbbroker.SelectedItem = house
        Return frm
    End Function

    Private Function Holding(ByVal frm As frmPortfolio) As String
        Return Rows(frm.lv)(0)
    End Function

    <Fact>
    Public Sub BuyingANewHoldingThenMoreAveragesThePrice()
        BuyTwice()
        Assert.Equal("Data Successfully Updated", LastTold)
        Dim frm = Portfolio("Broker")
        Assert.Equal({"All", "Broker"}, Items(frm.cmbbroker.Items))
        ' The 150 shares average (100 × 10 + 50 × 16) / 150 = 1800 / 150 = 12.
        Assert.Equal("ALPHA|150|0|12|1", Holding(frm))
        frm.lv.Items(0).Selected = True
        Assert.Equal("2024-01-10", frm.lvtr.Items(0).SubItems(1).Text)
        ' The last field of each transaction row is cut off before comparing.
        Assert.Equal({"Bought|10|100", "Bought|16|50"}, Rows(frm.lvtr).Select(Function(r) r.Substring(0, r.LastIndexOf("|"))))
        Dim all = Portfolio("All")
        Assert.Equal("Broker", all.lv.Items(0).SubItems(1).Text)
    End Sub

    <Fact>
    Public Sub ASaleIsCheckedAgainstTheHoldingOnItsDate()
        BuyTwice()
        Dim frm = Portfolio("Broker")
        Sell("200", #1/25/2024#, frm)
        Assert.Equal("You Have No Share For Sold", LastTold)
        ' Between the two buys only 100 shares were held, so 120 is refused: a sale is checked
        ' against the holding on its own date, not the current one.
        Sell("120", #1/15/2024#, frm)
        Assert.Equal("You cannot sell that much of shares.", LastTold)
        DayFirst(Sub() Sell("120", #1/12/2024#, frm))
        Assert.Equal("You cannot sell that much of shares.", LastTold)
        ' 30 of the 150 are sold, leaving 120, and the average price stays 12.
        Sell("30", #1/25/2024#, frm)
        Assert.Equal("You Are Successfully Sold Share", LastTold)
        frm.cmdrefresh.PerformClick()
        Assert.Equal("ALPHA|120|0|12|1", Holding(frm))
    End Sub

    <Fact>
    Public Sub EditingATransactionRecomputesTheHolding()
        BuyTwice()
        Dim frm = Portfolio("Broker")
        Sell("30", #1/25/2024#, frm)
        frm.cmdrefresh.PerformClick()
        frm.lv.Items(0).Selected = True
        ' lvtr lists bought 100, bought 50 and sold 30 in that order, so item 2 is the sale.
        frm.lvtr.Items(2).Selected = True
        Assert.True(frm.rdosold.Checked)
        ' 200 is more than the 150 bought and is refused; 40 is then saved, which leaves 110.
        frm.txtnoofshare.Text = "200"
        frm.cmdsave.PerformClick()
        Assert.Equal("You can't Sell Shares more then Existing shares", LastTold)
        frm.txtnoofshare.Text = "40"
        frm.cmdsave.PerformClick()
        frm.lv.Items(0).Selected = True
        frm.lvtr.Items(1).Selected = True
        ' Re-pricing the second buy at 22 gives an average of (100 × 10 + 50 × 22) / 150 = 2100 /
        ' 150 = 14.
        frm.txtprice.Text = "22"
        frm.cmdsave.PerformClick()
        Assert.Equal("ALPHA|110|0|14|1", Holding(frm))
        frm.lv.Items(0).Selected = True
        Raise(frm, "OnKeyDown", New KeyEventArgs(Keys.F4))
        Assert.Equal("Modify Share", LastTold)
    End Sub

    <Fact>
    Public Sub ProfitAndLossAddsRealisedAndPaperProfit()
        BuyTwice()
        Sell("30", #1/25/2024#, Portfolio("Broker"))
        ' A later close of 15 gives the 120 unsold shares a current price for the paper profit.
        AddSecurity(folder, "ALPHA", #1/30/2024#, "16 14 15 100")
        Call New HandleBahvCashPrice(New Label).setMetaStockFile(folder)
        Dim frm As New frmPL
        frm.Show()
        frm.cmbBH.SelectedItem = "Broker"
        frm.dtp.Value = #1/1/2024#
        frm.dtp2.Value = #1/31/2024#
        frm.cmdshowdata.PerformClick()
        ' The sale row's 600.00 is 30 × 20; it equals the total profit only because the numbers
        ' happen to match.
        Assert.Equal(3, frm.lv.Items.Count)
        Assert.Equal("ALPHA", frm.lv.Items(2).SubItems(1).Text)
        Assert.Equal("|30|20.00|600.00|15.00", Rows(frm.lv)(2))
        ' Realised 30 * (20 - 12) = 240, paper 120 * (15 - 12) = 360.
        Assert.Equal("600.00", frm.txtProfit.Text)
        Assert.Equal("Profit of Rs.", frm.Label9.Text)
        Dim csv As String = File.ReadAllText(ReportFile(Sub() frm.Button1.PerformClick()))
        Assert.Contains("Rs. 600.00/-", csv)
        Assert.Contains("ALPHA,,30,20.00,600.00,15.00", csv)
    End Sub

    <Fact>
    Public Sub TheDownloadsStoreTheirFoldersAndALastDateThatNeverMovesBack()
        Call New HandleBahvCashPrice(New Label).setMetaStockFile("/cash")
        Call New HandleBahvFO(New Label).setMetaStockFile("/fo")
        Call New HandleIndices(New Label).setMetaStockFile("/index")
        Assert.Equal({"/cash", "/fo", "/index"}, {getMetaDirectory(), getMetaFODirectory(), getMetaIndexDirectory()})
        Dim cash As New HandleBahvCashPrice(New Label)
        ' The earlier date does not replace the later one, and getLastUpdate reads the kept date
        ' back into lastDate.
        cash.setLastUpdate(#3/1/2024#)
        cash.setLastUpdate(#2/1/2024#)
        Assert.Equal(#3/1/2024#.ToShortDateString, getLastUpdateCash())
        cash.getLastUpdate()
        Assert.Equal(#3/1/2024#, cash.lastDate)
    End Sub
End Class
