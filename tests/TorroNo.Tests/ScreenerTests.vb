''' <summary>
''' Checks each screener by writing small chart folders of bars, running the screen on a date and
''' comparing its list view. RunScreen takes the form, the folder, the date and, where it differs,
''' the name of the show button, and returns the list view. Each bar is read as high, low, close and
''' volume, one bar per day starting from first, so first.AddDays(n) is the date of bar n; the
''' expected figures below bear this out.
''' </summary>
Public Class ScreenerTests
    Private ReadOnly folder As String = NewFolder()
    Private ReadOnly first As Date = #1/1/2024#

    Public Sub New()
        Dialogs.Reset()
        UseNewLocalDb()
    End Sub

    ''' <summary>
    ''' Builds n identical bars, the quiet history that comes before the bar under test.
    ''' </summary>
    Private Function Repeat(ByVal bar As String, ByVal n As Integer) As List(Of String)
        Dim list As New List(Of String)
        For i As Integer = 1 To n
            list.Add(bar)
        Next
        Return list
    End Function

    <Fact>
    Public Sub EveryScreenerRefusesAnEmptyFolderAndAFutureDateAndSkipsADamagedSecurity()
        Dim screens As Form() = {New frmAverageVolumeofTenDays, New frmGapUPDown, New frmTopGainers, New frmTopHundred, New frmVolBreakout,
                                 New frmmaksNewfiftytwoweeks, New frmpivotLevels, New frmrallyingandcorrecting, New frmStockRallied, New frmstocksmovingupDown}
        ' A security whose data file is damaged is skipped, and the scan goes on without an error.
        Dim broken As String = NewFolder()
        AddSecurity(broken, "BROKEN", first, "10 9 9.5 100")
        ' Overwriting the data file leaves a security that is listed but whose bars cannot be
        ' read.
        File.WriteAllText(Path.Combine(broken, "F1.txt"), "damaged")
        For Each frm As Form In screens
            Dim button As String = If(TypeOf frm Is frmpivotLevels, "cmdShow", "cmdshowdata")
            RunScreen(frm, "", first, button)
            Assert.Equal("Please specify MetaStock data directory.", LastTold)
            RunScreen(frm, folder, Now.AddDays(1), button)
            Assert.Equal("Future date cannot be selected.", LastTold)
            ' Told is emptied so that the single message counted after the damaged scan is that
            ' scan's own.
            Told.Clear()
            RunScreen(frm, broken, first, button)
            Assert.Single(Told)
            frm.Close()
        Next
    End Sub

    <Fact>
    Public Sub TenDayAverageVolumeListsThreeDaysAboveTheAverageOfTheTenBefore()
        Dim hot = Repeat("10 9 9.5 100", 8)
        hot.AddRange({"10 9 9.5 300", "10 9 9.5 300", "10 9 9.5 300"})
        AddSecurity(folder, "HOT", first, hot.ToArray)
        Dim cold = Repeat("10 9 9.5 100", 8)
        cold.AddRange({"10 9 9.5 300", "10 9 9.5 100", "10 9 9.5 300"})
        AddSecurity(folder, "COLD", first, cold.ToArray)
        Dim lv = RunScreen(New frmAverageVolumeofTenDays, folder, first.AddDays(10))
        ' HOT's average of 140 is (8 × 100 + 2 × 300) / 10 over the ten bars before the run date,
        ' and its last three days of 300 are above it. COLD's run of 300, 100, 300 dips below its
        ' own average of 120, so it is left out.
        Assert.Equal({"HOT|9.500|300.000|140.000"}, Rows(lv))
    End Sub

    <Fact>
    Public Sub GapUpNeedsALowAtLeastPointTwoPercentOverYesterdaysHigh()
        ' A gap up needs today's low at least 0.2% over yesterday's high: UPPER's 100.2 over 100
        ' qualifies, while SHORT's 100.1 does not. DOWNER's high of 94.8 under a low of 95 is a
        ' gap down of (95 − 94.8) / 95 = 0.21%.
        AddSecurity(folder, "UPPER", first, "100 95 98 10", "101 100.2 100.5 10")
        AddSecurity(folder, "SHORT", first, "100 95 98 10", "101 100.1 100.5 10")
        AddSecurity(folder, "DOWNER", first, "100 95 98 10", "94.8 90 92 10")
        Dim lv = RunScreen(New frmGapUPDown, folder, first.AddDays(1))
        Assert.Equal("Report Generated.", LastTold)
        Assert.Equal({"UPPER|100.500|0.2|10.000|Gap Up", "DOWNER|92.000|0.21|10.000|Gap Down"}, Rows(lv))
    End Sub

    <Fact>
    Public Sub TopGainersListsTheVolumeOverTheLimitWithItsChange()
        AddSecurity(folder, "BIG", first, "100 90 100 900", "112 100 110 1500")
        AddSecurity(folder, "SMALL", first, "100 90 100 900", "112 100 110 500")
        Dim frm As New frmTopGainers
        frm.Show()
        ' A volume containing a letter is refused.
        frm.txtvolume.Text = "1000x"
        RunScreen(frm, folder, first.AddDays(1))
        Assert.Equal("Please specify volume.", LastTold)
        frm.txtvolume.Text = "1000"
        Dim lv = RunScreen(frm, folder, first.AddDays(1))
        ' BIG's close moved from 100 to 110, a 10.00% change, on a volume of 1500, which is over
        ' the limit; SMALL's 500 is not.
        Assert.Equal({"BIG|110.000|10.00|1500.000"}, Rows(lv))
    End Sub

    <Fact>
    Public Sub TopHundredKeepsTiesAtTheCut()
        ' S001 to S099 get volumes from 9999 down to 9901, S100 and S101 tie at 500, and S102 has
        ' 100.
        For i As Integer = 1 To 102
            Dim vol As Integer = If(i < 100, 10000 - i, If(i < 102, 500, 100))
            AddSecurity(folder, "S" & i.ToString("000"), first, "10 9 9.5 " & vol)
        Next
        Dim lv = RunScreen(New frmTopHundred, folder, first)
        ' Both 500s are kept at the hundredth place, which makes 101 rows; S102 is dropped.
        Assert.Equal(101, lv.Items.Count)
        Assert.Equal("101", lv.Items(0).Text)
        Assert.Equal("S001|9.5|9999", Rows(lv)(0))
        Assert.Equal("500", lv.Items(100).SubItems(4).Text)
        Dim tied As String = NewFolder()
        For i As Integer = 1 To 101
            AddSecurity(tied, "S" & i.ToString("000"), first, "10 9 9.5 " & If(i < 100, 10000 - i, 500))
        Next
        Assert.Equal(101, RunScreen(New frmTopHundred, tied, first).Items.Count)
    End Sub

    <Fact>
    Public Sub VolumeBreakoutMarksStrongAndVeryStrong()
        Dim bars = Repeat("10 9 9.5 100", 10)
        AddSecurity(folder, "VERY", first, bars.Concat({"10 9 9.5 150"}).ToArray)
        AddSecurity(folder, "STRONG", first, bars.Concat({"10 9 9.5 120"}).ToArray)
        AddSecurity(folder, "WEAK", first, bars.Concat({"10 9 9.5 90"}).ToArray)
        Dim lv = RunScreen(New frmVolBreakout, folder, first.AddDays(10))
        ' Against a ten-day average of 100, a volume of 150 is flagged very strong and 120 strong,
        ' while 90 is not listed.
        Assert.Equal({"VERY|9.500|100.000|150.000||Yes", "STRONG|9.500|100.000|120.000|Yes|"}, Rows(lv))
    End Sub

    <Fact>
    Public Sub NewFiftyTwoWeekHighAndLowAgainstTheYearBefore()
        Dim year = Repeat("100 50 75 10", 365)
        AddSecurity(folder, "NEWHI", first, year.Concat({"101 60 90 10"}).ToArray)
        AddSecurity(folder, "NEWLO", first, year.Concat({"90 49 60 10"}).ToArray)
        AddSecurity(folder, "YOUNG", first.AddDays(360), "100 50 75 10", "100 50 75 10", "100 50 75 10", "100 50 75 10", "100 50 75 10", "99 51 75 10")
        Dim lv = RunScreen(New frmmaksNewfiftytwoweeks, folder, first.AddDays(365))
        ' After a year with a high of 100 and a low of 50, NEWHI's 101 is a new high and NEWLO's
        ' 49 a new low; YOUNG stays inside its own short range and is not listed.
        Assert.Equal({"NEWHI|90.000|100.000|101.000|10.000|High", "NEWLO|60.000|50.000|49.000|10.000|Low"}, Rows(lv))
    End Sub

    <Fact>
    Public Sub PivotLevelsOfTheChosenShares()
        AddSecurity(folder, "PIV", first, "110 90 100 10")
        AddSecurity(folder, "OTHER", first, "110 90 100 10")
        Dim frm As New frmpivotLevels
        frm.Show()
        frm.txtchoosedirectery.Text = folder
        frm.btnGetStocks.PerformClick()
        ' lb is filled without a set order, so it is sorted before comparing.
        Assert.Equal({"OTHER", "PIV"}, frm.lb.Items.Cast(Of String).OrderBy(Function(s) s))
        frm.lb.SelectedItem = "PIV"
        frm.cmdOneValueLeftToRight.PerformClick()
        Assert.Equal({"PIV"}, frm.lb1.Items.Cast(Of String))
        Assert.Equal({"OTHER"}, frm.lb.Items.Cast(Of String))
        ' Only the shares moved into lb1 are computed.
        Dim lv = RunScreen(frm, folder, first, "cmdShow")
        Assert.Equal("PIV", lv.Items(0).SubItems(1).Text)
        ' From high 110, low 90 and close 100: P = 300 / 3 = 100, S1 = 2P − H = 90, R1 = 2P − L =
        ' 110, S2 = P − (H − L) = 80 and R2 = P + (H − L) = 120.
        Assert.Equal({"100.000|80.00|90.00|100.00|110.00|120.00"}, Rows(lv))
        frm.lb1.SelectedItem = "PIV"
        frm.cmdonevalueRightToLeft.PerformClick()
        Assert.Equal(0, frm.lb1.Items.Count)
        Assert.Equal(2, frm.lb.Items.Count)
    End Sub

    <Fact>
    Public Sub RallyingAndCorrectingAtFivePercent()
        AddSecurity(folder, "RISE", first, "100 90 100 10", "106 100 105 20")
        AddSecurity(folder, "FALL", first, "100 90 100 10", "100 90 95 20")
        AddSecurity(folder, "FLAT", first, "100 90 100 10", "106 100 104 20")
        Dim lv = RunScreen(New frmrallyingandcorrecting, folder, first.AddDays(1))
        ' A move of exactly ±5% from 100 is listed; FLAT's 4% rise to 104 is not.
        Assert.Equal({"RISE|105.000|5.00|20.000", "FALL|95.000|-5.00|20.000"}, Rows(lv))
    End Sub

    <Fact>
    Public Sub RalliedOverTheLastWeekFromMondayToFriday()
        ' A Wednesday: the week is Monday 8 to Friday 12 January.
        Dim monday As Date = #1/8/2024#
        AddSecurity(folder, "RALLY", monday, "51 49 50 10", "52 50 51 10", "53 51 52 10", "54 52 53 10", "57 55 56 30", "57 55 56 10", "57 55 56 10", "57 55 56 10", "57 55 56 10", "57 55 56 10")
        AddSecurity(folder, "QUIET", monday, "51 49 50 10", "52 50 51 10", "53 51 52 10", "54 52 53 10", "55 53 54 30")
        Dim lv = RunScreen(New frmStockRallied, folder, #1/17/2024#)
        ' RALLY rose (56 − 50) / 50 = 12% from Monday's close to Friday's, shown with the volume
        ' of 30; QUIET's 8% rise from 50 to 54 is not listed.
        Assert.Equal({"RALLY|50.000|56.000|12|30.000|Monday / Friday|Up"}, Rows(lv))
    End Sub

    <Fact>
    Public Sub ThreeDaysOfHigherHighsOrLowerLows()
        AddSecurity(folder, "UPS", first, "10 5 8 10", "11 6 9 10", "12 7 10 10", "13 8 11 10")
        AddSecurity(folder, "DOWNS", first, "20 13 15 10", "20 12 14 10", "20 11 13 10", "20 10 12 10")
        AddSecurity(folder, "FLATS", first, "10 5 8 10", "11 6 9 10", "11 7 10 10", "13 8 11 10")
        Dim lv = RunScreen(New frmstocksmovingupDown, folder, first.AddDays(3))
        ' UPS has rising highs and DOWNS falling lows across all four bars; FLATS repeats a high
        ' of 11 and is left out.
        Assert.Equal({"UPS|11.000|HH|10.000", "DOWNS|12.000|LL|10.000"}, Rows(lv))
    End Sub

    <Fact>
    Public Sub AReportWritesTheListThroughExcel()
        AddSecurity(folder, "UPPER", first, "100 95 98 10", "101 100.2 100.5 10")
        Dim frm As New frmGapUPDown
        RunScreen(frm, folder, first.AddDays(1))
        Dim gapFile As String = ReportFile(Sub() frm.btnReport.PerformClick())
        Dim gainers As New frmTopGainers
        gainers.Show()
        gainers.txtvolume.Text = "0"
        RunScreen(gainers, folder, first.AddDays(1))
        Dim gainersFile As String = ReportFile(Sub() gainers.cmdclose.PerformClick())
        Assert.NotEqual(gapFile, gainersFile)
        ' UPPER's 2.55 is (100.5 − 98) / 98 expressed as a percentage.
        Assert.Contains("UPPER,100.500,2.55,10.000", File.ReadAllText(gainersFile))
        Dim csv As String = File.ReadAllText(gapFile)
        Assert.Contains(frm.Label1.Text, csv)
        Assert.Contains("UPPER,100.500,0.2,10.000,Gap Up", csv)
        Assert.Contains("Reports generated using TorroNo.", csv)
    End Sub
End Class
