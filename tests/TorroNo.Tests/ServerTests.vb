Imports Microsoft.Win32

''' <summary>
''' Tests the features that use the server database: registration, login, messages, the message
''' thread and the downloads into chart folders. The constructor puts each test on a fresh local
''' database and the server, and deletes the program's registry key so that no earlier registration
''' is found. It also clears the shared logged and subType values, which registration and login set.
''' </summary>
Public Class ServerTests
    Private Const RegistryPath As String = "Software\\{acd043-07a7fd-87f0f0-o11bf9}"
    Private ReadOnly folder As String = NewFolder()
    ''' <summary>
    ''' A random eight-character suffix gives each test an id that is new to the server, and its 12
    ''' characters pass the five-character minimum.
    ''' </summary>
    Private ReadOnly userId As String = "user" & Guid.NewGuid().ToString("N").Substring(0, 8)

    Public Sub New()
        Dialogs.Reset()
        UseNewLocalDb()
        UseServer()
        ' Passing False keeps the delete quiet when the key is absent.
        Registry.LocalMachine.DeleteSubKeyTree(RegistryPath, False)
        logged = False
        subType = 0
    End Sub

    ''' <summary>
    ''' Runs one query on a new connection from conStrSql and returns the first column of the first
    ''' row, or Nothing when no row comes back.
    ''' </summary>
    Private Function ServerValue(ByVal sql As String) As Object
        Using cn As New SqlClient.SqlConnection(conStrSql)
            cn.Open()
            Return New SqlClient.SqlCommand(sql, cn).ExecuteScalar()
        End Using
    End Function

    ''' <summary>
    ''' Returns a registration form that passes every check; the tests blank or change a single
    ''' field to reach each refusal.
    ''' </summary>
    Private Function NewRegistration(ByVal id As String) As frmuserinformation
        Dim frm As New frmuserinformation
        frm.Show()
        frm.txtname.Text = "A User"
        frm.txtuserid.Text = id
        frm.txtpassword.Text = "secret1"
        frm.txtretypepassword.Text = "secret1"
        frm.txtforgatequestion.Text = "What is your nick name?"
        frm.txtforgatephrase.Text = "ace"
        frm.txtaddress.Text = "1 Road"
        frm.txtphoneno.Text = "12345"
        frm.txtemailid.Text = "a@b.example"
        Return frm
    End Function

    ''' <summary>Registers userId as the program's start would, then reads the keys as Main does.</summary>
    Private Sub Register()
        ' getKey and getRegisterKey read back what cmdcreate stored; logged and subType are then
        ' cleared again, because registration logs the user in.
        NewRegistration(userId).cmdcreate.PerformClick()
        getKey()
        getRegisterKey()
        logged = False
        subType = 0
    End Sub

    <Fact>
    Public Sub RegistrationChecksItsFields()
        ' Each refusal uses a fresh form with one bad field: an empty name, an id under five
        ' characters, a password equal to the id, a retyped password that differs, and an email
        ' that is a single word.
        Dim frm = NewRegistration(userId)
        frm.txtname.Text = ""
        frm.cmdcreate.PerformClick()
        Assert.Equal("Enter User Name", LastTold)
        frm = NewRegistration("abc")
        frm.cmdcreate.PerformClick()
        Assert.Equal("User Id should be atleast 5 charactors long.", LastTold)
        frm = NewRegistration(userId)
        frm.txtpassword.Text = userId
        frm.txtretypepassword.Text = userId
        frm.cmdcreate.PerformClick()
        Assert.StartsWith("User Id. / Password should not be same.", LastTold)
        frm = NewRegistration(userId)
        frm.txtretypepassword.Text = "other"
        frm.cmdcreate.PerformClick()
        Assert.StartsWith("Plase Check Password", LastTold)
        frm = NewRegistration(userId)
        frm.txtemailid.Text = "nowhere"
        frm.cmdcreate.PerformClick()
        Assert.Equal("Incorrect Email Id", LastTold)
        ' None of the failed attempts leaves a row for the id; count(*) comes back as a Long.
        Assert.Equal(0L, ServerValue("select count(*) from userinfo where userid = '" & userId & "'"))
    End Sub

    <Fact>
    Public Sub RegistrationCreatesASevenDayTrialOnce()
        ' cmdcheckit only reports whether the id is free; cmdcreate then stores the user with a
        ' trial that ends seven days later.
        Dim frm = NewRegistration(userId)
        frm.cmdcheckit.PerformClick()
        Assert.Equal("The ID is available, you can use it.", LastTold)
        Dim before As Date = Now
        frm.cmdcreate.PerformClick()
        Assert.Equal("Your registration is done.", LastTold)
        ' The bounds are taken on either side of the click, so they allow for the time the call
        ' takes.
        Assert.InRange(expDate, before.AddDays(7), Now.AddDays(7))
        Assert.True(logged)
        Assert.Equal(3, subType)
        Assert.Equal(3, ServerValue("select status from userinfo where userid = '" & userId & "'"))
        ' The stored end date is seven days after the start date, compared to three decimal
        ' places.
        Dim days As Double = (CDate(ServerValue("select enddate from userinfo where userid = '" & userId & "'")) - CDate(ServerValue("select startdate from userinfo where userid = '" & userId & "'"))).TotalDays
        Assert.Equal(7.0, days, 3)
        ' Registration also writes to the registry key: a fixed Duplicate value, and an unTake
        ' value equal to the server row's regkey.
        Dim key As RegistryKey = Registry.LocalMachine.OpenSubKey(RegistryPath)
        Assert.Equal("1100100010", key.GetValue("Duplicate"))
        Assert.Equal(ServerValue("select regkey from userinfo where userid = '" & userId & "'"), key.GetValue("unTake"))
        ' Reusing the id is refused by both buttons, and once the first registration is stored, a
        ' different id is refused too.
        Dim again = NewRegistration(userId)
        again.cmdcheckit.PerformClick()
        Assert.Equal("The ID already exists. Try another ID.", LastTold)
        again.cmdcreate.PerformClick()
        Assert.StartsWith("User ID is Allreddy Exist", LastTold)
        NewRegistration(userId & "x").cmdcreate.PerformClick()
        Assert.Equal("You have Already created a user, cannot create another User", LastTold)
    End Sub

    Private Function Login(ByVal password As String) As frmlogin
        Dim frm As New frmlogin
        frm.Show()
        frm.TextBox1.Text = userId
        frm.TextBox2.Text = password
        frm.Button3.PerformClick()
        Return frm
    End Function

    <Fact>
    Public Sub LoginSetsTheSubscriptionAndLogsIt()
        Register()
        Login("wrong1")
        Assert.Equal("Enter Correct UserName / Password.", LastTold)
        Assert.False(logged)
        Login("secret1")
        Assert.True(logged)
        ' The first login reports no earlier login and a seven-day span from subsDate to expDate;
        ' it writes one Login row to the log table and stores userId as the last user.
        Assert.Equal(3, subType)
        Assert.Equal("[First Time Login]", lastLogin)
        Assert.Equal(7.0, (expDate - subsDate).TotalDays, 3)
        Assert.Equal(1L, ServerValue("select count(*) from log where userid = '" & userId & "' and uaction = 'Login'"))
        Assert.Equal(userId, getLastUserKey())
        Login("secret1")
        Assert.StartsWith("[Last Successful Login - ", lastLogin)
        ' Moving the end date back eight days puts the end of the seven-day trial one day in the
        ' past, so the login is refused as expired and logged stays False.
        ServerSql("update userinfo set enddate = enddate - interval '8 days' where userid = '" & userId & "'")
        logged = False
        Login("secret1")
        Assert.StartsWith("Your account has been Expired on : ", LastTold)
        Assert.False(logged)
    End Sub

    <Fact>
    Public Sub SkippingTheLoginLeavesTheUserLoggedOut()
        Register()
        Dim frm As New frmlogin
        frm.Show()
        ' Yes is queued for the first dialog that Button5 opens; after the warning about live
        ' data, the user stays logged out and the form is hidden.
        Dialogs.Answer(DialogResult.Yes)
        frm.Button5.PerformClick()
        Assert.StartsWith("You would not able to get live date from internet", LastTold)
        Assert.False(logged)
        Assert.False(frm.Visible)
    End Sub

    <Fact>
    Public Sub TheForgetQuestionAndPhraseShowThePassword()
        Register()
        Dim frm As New frmlogin
        frm.Show()
        frm.TextBox1.Text = userId
        ' Clicking LinkLabel2 switches the form to its forget-password mode and relabels the link
        ' as Back.
        Raise(frm.LinkLabel2, "OnLinkClicked", New LinkLabelLinkClickedEventArgs(frm.LinkLabel2.Links(0)))
        Assert.Equal("Back", frm.LinkLabel2.Text)
        frm.cmbFQues.Text = "What is your nick name?"
        frm.TextBox4.Text = "deuce"
        ' Button3 now checks the id, the question and the phrase: a wrong phrase is refused, while
        ' the right one shows the password among the dialogs and logs the user in.
        frm.Button3.PerformClick()
        Assert.Equal("Enter Correct UserName / Forget Question / Forget Phrase.", LastTold)
        frm.TextBox4.Text = "ace"
        frm.Button3.PerformClick()
        Assert.Contains("Your Password is : secret1", Told)
        Assert.True(logged)
        ' The mail request for an ID that is no longer valid is refused (a valid one ends the program).
        ServerSql("update userinfo set enddate = enddate - interval '8 days' where userid = '" & userId & "'")
        Dim expired As New frmlogin
        expired.Show()
        Assert.Equal(userId, expired.TextBox1.Text)
        Raise(expired.LinkLabel3, "OnLinkClicked", New LinkLabelLinkClickedEventArgs(expired.LinkLabel3.Links(0)))
        Assert.Equal("Your User Id Is Expired", LastTold)
    End Sub

    <Fact>
    Public Sub MessagesSearchBetweenDatesWithTheirColours()
        ' The table is emptied so that only three messages can match: one that is a day old, one
        ' two days old and one twenty days old.
        ServerSql("delete from messages")
        ServerSql("insert into messages values (now() - interval '1 day', 'BUYME', 'Buy', 10, 12, 9, 'go'), " &
                  "(now() - interval '2 days', 'SELLME', 'Sell', 20, 18, 21, 'out'), (now() - interval '20 days', 'OLD', 'Buy', 1, 2, 0.5, '')")
        Dim frm As New frmmessagrsending
        frm.Show()
        ' A From date forty days back is over the one-month limit; a To date before From and a To
        ' date after today are each refused in turn.
        frm.dtpFrom.Value = Now.AddDays(-40)
        frm.btnSrch.PerformClick()
        Assert.Equal("Only one month back messages can be shown.", LastTold)
        frm.dtpFrom.Value = Now.AddDays(-3)
        frm.dtpTo.Value = Now.AddDays(-4)
        frm.btnSrch.PerformClick()
        Assert.Equal("From date cannot be greater than To date.", LastTold)
        frm.dtpTo.Value = Now.AddDays(1)
        frm.btnSrch.PerformClick()
        Assert.Equal("To date cannot be greater than Today's date.", LastTold)
        ' From three days ago to now keeps the two recent messages and drops the twenty-day-old
        ' one; the Buy row is coloured green and the Sell row red.
        frm.dtpTo.Value = Now
        frm.btnSrch.PerformClick()
        Assert.Equal({"Buy|10|12|9|go", "Sell|20|18|21|out"}, Rows(frm.lvSrch))
        Assert.Equal("BUYME", frm.lvSrch.Items(0).SubItems(1).Text)
        Assert.Equal(Color.Green, frm.lvSrch.Items(0).BackColor)
        Assert.Equal(Color.Red, frm.lvSrch.Items(1).BackColor)
        Assert.StartsWith("Meassages From ", frm.Label10.Text)
        frm.btnClear.PerformClick()
        Assert.Equal(0, frm.lvSrch.Items.Count)
    End Sub

    <Fact>
    Public Sub TheMessageThreadShowsAMessageThatArrivesWhileItRuns()
        ServerSql("delete from messages")
        ServerSql("insert into messages values (now() - interval '1 hour', 'BEFORE', 'Buy', 10, 12, 9, '')")
        Dim thread As New refMess
        thread.startThread()
        ServerSql("insert into messages values (now(), 'ARRIVED', 'Sell', 20, 18, 21, 'now')")
        thread.showMessages()
        thread.stopThread()
        Assert.Equal(1, Told.Count)
        Assert.Contains("Symbol : ARRIVED", LastTold)
        Assert.Contains("Buy / Sell : Sell", LastTold)
        Assert.Contains("Remarks : now", LastTold)
    End Sub

    ''' <summary>
    ''' Reads every day of one security from a chart folder with MLReader and returns date=close
    ''' pairs in the order read, with closes to two decimals.
    ''' </summary>
    Private Function Closes(ByVal dir As String, ByVal sym As String) As String
        Dim r As New METALIBLib.MLReader
        r.OpenDirectory(dir)
        r.OpenSecurityBySymbol(sym)
        Dim list As New List(Of String)
        While r.iSeRecordsLeft > 0
            r.ReadDay()
            list.Add(r.iSeDate & "=" & Format(r.dSeClose, "0.00"))
        End While
        r.CloseDirectory()
        Return String.Join(" ", list)
    End Function

    <Fact>
    Public Sub DownloadsWriteOnlyNewRowsIntoTheChartFolder()
        ' The tables are emptied so that only the inserted rows are downloaded: REL gets two days
        ' and TCS one. updateDaily writes them into the new folder and records both the folder and
        ' the latest date.
        ServerSql("delete from bhavcashprice; delete from bhavfo; delete from nseindex")
        ServerSql("insert into bhavcashprice values ('REL', 'Reliance', 1, 2, 0.5, 1.5, 100, '2024-01-02'), ('REL', 'Reliance', 1, 2, 0.5, 1.7, 100, '2024-01-03'), ('TCS', 'Tata', 5, 6, 4, 5.5, 10, '2024-01-03')")
        Dim cash As New HandleBahvCashPrice(New Label)
        cash.createNewDirectory(folder)
        Assert.True(cash.updateDaily(folder))
        Assert.Equal("20240102=1.50 20240103=1.70", Closes(folder, "REL"))
        Assert.Equal(folder, getMetaDirectory())
        Assert.Equal(#1/3/2024#.ToShortDateString, getLastUpdateCash())
        ServerSql("insert into bhavcashprice values ('REL', 'Reliance', 1, 2, 0.5, 1.9, 100, '2024-01-04')")
        ' After a third REL day is added, two updates in a row write it only once, and TCS keeps
        ' its single day.
        DayFirst(Sub() Assert.True(cash.updateDaily(folder) AndAlso cash.updateDaily(folder)))
        Assert.Equal("20240102=1.50 20240103=1.70 20240104=1.90", Closes(folder, "REL"))
        Assert.Equal("20240103=5.50", Closes(folder, "TCS"))

        ' The futures and index downloaders follow the same path into their own new folders and
        ' record those folders.
        ServerSql("insert into bhavfo values ('NIFTYFUT', 'Nifty future', 1, 2, 0.5, 1.5, 100, '2024-01-02'), ('NIFTYFUT', 'Nifty future', 1, 2, 0.5, 1.6, 100, '2024-01-03')")
        ServerSql("insert into nseindex values ('^NSEI', 1, 2, 0.5, 1.25, '2024-01-02')")
        Dim fo As String = NewFolder(), index As String = NewFolder()
        Dim foUpdate As New HandleBahvFO(New Label)
        foUpdate.createNewDirectory(fo)
        Assert.True(foUpdate.updateDaily(fo))
        Dim indexUpdate As New HandleIndices(New Label)
        indexUpdate.createNewDirectory(index)
        Assert.True(indexUpdate.updateDaily(index))
        Assert.Equal("20240102=1.50 20240103=1.60", Closes(fo, "NIFTYFUT"))
        Assert.Equal("20240102=1.25", Closes(index, "^NSEI"))
        Assert.Equal({fo, index}, {getMetaFODirectory(), getMetaIndexDirectory()})
    End Sub

    <Fact>
    Public Sub LiveStockWritesNewQuotesAndFillsTheIndexPanel()
        ' Today is taken as UTC plus five and a half hours, and both day and yesterday follow that
        ' clock.
        Dim today As Date = Date.UtcNow.AddHours(5.5).Date
        Dim day As String = today.ToString("yyyy-MM-dd"), yesterday As String = today.AddDays(-1).ToString("yyyy-MM-dd")
        ServerSql("delete from livestock")
        For Each sym As String In {"^NSEBANK", "^NSEI", "^BSESN", "^CRSMID", "^CNXIT"}
            ' Each index gets two rows dated yesterday and two dated today; today's closes are 105
            ' at 10:00:00 and then 97 at 10:01:30.
            ServerSql("insert into livestock values ('" & sym & "', 100, 90, 95, 92, 0, '" & yesterday & "', '15:20'), ('" & sym & "', 101, 90, 100, 92, 0, '" & yesterday & "', '15:30'), " &
                      "('" & sym & "', 106, 99, 105, 100, 5, '" & day & "', '10:00:00'), ('" & sym & "', 107, 98, 97, 100, 5, '" & day & "', '10:01:30')")
        Next
        Dim main As New Form1
        main.Show()
        Dim lStock As String = NewFolder(), acde As String = NewFolder()
        Dim live As New HandleLiveStock(main)
        live.createNewDirectory(lStock)
        live.createNewDirectory(acde)
        ' Setting lastDate and lastTime to yesterday evening leaves only today's rows as new, so
        ' only the closes 105 and 97 are written.
        subsDate = today.AddDays(-1)
        live.getMaximum()
        Assert.Equal(100.0, live.maxNsei)
        live.lastDate = today.AddDays(-1)
        live.lastTime = #1/1/1900 8:00:00 PM#
        Assert.True(live.updateDaily(lStock, acde), String.Join(" / ", Told))
        Assert.Equal(today.ToString("yyyyMMdd") & "=105.00 " & today.ToString("yyyyMMdd") & "=97.00", Closes(lStock, "^NSEI"))
        Assert.Equal(Closes(lStock, "^CNXIT"), Closes(acde, "^CNXIT"))
        ' The panel shows the latest quote; with 97 against 100, the change box reads 3 and is
        ' coloured red.
        Assert.Equal({"100.000", "107.000", "98.000", "97.000", "100.000", "3"}, {main.TextBox2.Text, main.TextBox7.Text, main.TextBox12.Text, main.TextBox17.Text, main.TextBox22.Text, main.TextBox27.Text})
        Assert.Equal({"97.000", "97.000", "97.000", "97.000", "97.000"}, {main.TextBox16.Text, main.TextBox17.Text, main.TextBox18.Text, main.TextBox19.Text, main.TextBox20.Text})
        Assert.Equal(Color.Red, main.TextBox27.BackColor)
        Assert.Equal(10, main.Label18.ImageIndex)
        Assert.Equal(today.ToString("d-MM-yyyy") & " 10:01", main.Label16.Text)
        Assert.Equal(today, live.lastDate)
        Assert.Equal(New TimeSpan(10, 1, 30), live.lastTime.TimeOfDay)
        ' getDate combines a yyyymmdd number and an hhmmss number into one Date.
        DayFirst(Sub() Assert.Equal(#12/15/2026 10:01:30 AM#, live.getDate(20261215, 100130)))
        ' The 10:02:00 row is the only new one: it is appended after the two earlier closes, and
        ' the change box turns green at 10.00, from 110 against 100.
        ServerSql("insert into livestock values ('^NSEI', 111, 99, 110, 100, 5, '" & day & "', '10:02:00')")
        Assert.True(live.updateDaily(lStock, acde), String.Join(" / ", Told))
        Assert.Equal(today.ToString("yyyyMMdd") & "=105.00 " & today.ToString("yyyyMMdd") & "=97.00 " & today.ToString("yyyyMMdd") & "=110.00", Closes(acde, "^NSEI"))
        Assert.Equal("10.00", main.TextBox27.Text)
        Assert.Equal(Color.Green, main.TextBox27.BackColor)
    End Sub
End Class
