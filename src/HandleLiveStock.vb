' Copies new price rows from the SQL Server liveStock table into two chart-data directories once a
' minute, then shows five market indices on the main form. startThread loads each index's
' previous-day closing price and starts a worker thread. The worker reads the saved update mark
' from the Access softSystem table and asks the user to confirm it. It then loops: fetchDaily
' groups rows newer than the mark, and createDaily writes them and moves the mark forward.
' createDaily runs on the form's thread through Invoke, and setLastUpdate saves the mark only when
' both steps succeed. stopThread sets mCancelled and signals mre so the loop ends.
Imports METALIBLib
Imports System.IO
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports System.Threading


Public Class HandleLiveStock

    ''' <summary>
    ''' Rebuilt by every fetchDaily call, with one MasterIntraday per symbol name, so createDaily
    ''' writes only the rows from the latest fetch.
    ''' </summary>
    Public mMasters As Hashtable
    Public mReader As StreamReader
    Public cnSql As SqlConnection
    Public cmSql As SqlCommand
    Public cnAccess As OleDbConnection
    Public cmAccess As OleDbCommand
    ''' <summary>
    ''' lastDate and lastTime together form the update mark: fetchDaily asks only for rows after it,
    ''' createDaily moves it to the newest row written, and setLastUpdate stores it.
    ''' </summary>
    Public lastDate As Date
    Public lastTime As Date
    Public mainForm As Form1
    Public th As Thread
    ''' <summary>
    ''' Read by the worker loop on every pass; stopThread sets it from the calling thread.
    ''' </summary>
    Public mCancelled As Boolean
    Public lStockDirectory As String
    Public acdeDirectory As String
    ''' <summary>
    ''' Lets the worker's one-minute wait end early: stopThread sets it, and startThread resets it.
    ''' </summary>
    Public mre As New ManualResetEvent(False)
    ''' <summary>
    ''' Despite the names, each field holds the last trade price from the most recent trading day
    ''' before today, read by getMaximum; createDaily divides by it for the percent change.
    ''' </summary>
    Public maxNsei As Double, maxNseBank As Double, maxCrsmid As Double, maxCnxit As Double, maxBsesn As Double


    ''' <summary>
    ''' The form is used both to marshal createDaily onto its thread and as the target of the index
    ''' display.
    ''' </summary>
    Public Sub New(ByVal mform As Form1)
        mainForm = mform
    End Sub

    ''' <summary>
    ''' Sets up the directories and state the worker reads before it starts, so every step here must
    ''' come before th.Start.
    ''' </summary>
    Public Sub startThread(ByVal lDir As String, ByVal aDir As String)
        lStockDirectory = lDir
        acdeDirectory = aDir

        th = New Thread(AddressOf Me.start)
        th.Priority = ThreadPriority.AboveNormal
        mCancelled = False
        ' Clears a Set left by an earlier stopThread, which would otherwise make the new loop's
        ' first wait return at once.
        mre.Reset()
        ' Runs on the calling thread before the worker exists, so the previous closes are loaded
        ' before the first display update.
        getMaximum()
        th.Start()
    End Sub

    Public Sub stopThread()
        Try
            ' The flag is set before the event so the woken loop sees it on its next check and
            ' exits.
            mCancelled = True
            mre.Set()
            ' Waits for the loop to exit, which happens after any update in progress finishes.
            ' Calling this before startThread leaves th Nothing, which throws and shows the
            ' message.
            ' Messages are handled while waiting, so an update handed to the main window ends.
            While Not th.Join(100)
                Application.DoEvents()
            End While
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub

    ''' <summary>
    ''' Loads the previous trading day's last price for the five indices shown on the form; the
    ''' connection and command are rebuilt on each call and released in Finally.
    ''' </summary>
    Public Sub getMaximum()
        Dim sql As String
        Dim rd As SqlDataReader

        cnSql = New SqlConnection(conStrSql)
        cmSql = New SqlCommand

        ' The repeated dateAdd chain takes UTC plus five hours thirty minutes and subtracts its
        ' hour, minute, second and millisecond parts, giving midnight of the current day at that
        ' offset. For each symbol the query then keeps the latest trade date before that midnight,
        ' and the latest trade time on that date.
        sql = "select symbol, lastTradePrice from livestock l where lastTradeDate =  " & _
                "(select max(lastTradeDate) from livestock where lastTradeDate <  " & _
                 "(dateAdd(hh, -datepart(hh,dateAdd(hh,5,dateAdd(mi,30,getUTCDate()))), (dateAdd(n, -datepart(n,dateAdd(hh,5,dateAdd(mi,30,getUTCDate()))),  (dateAdd(ss, -datePart(ss,dateAdd(hh,5,dateAdd(mi,30,getUTCDate()))), (dateAdd(ms, -datePart(ms,dateAdd(hh,5,dateAdd(mi,30,getUTCDate()))), dateAdd(hh,5,dateAdd(mi,30,getUTCDate()))))))))))  and l.symbol = livestock.symbol) and lastTradeTime =  (select max(lastTradeTime) from livestock ls where ls.Symbol = l.Symbol and  lastTradeDate = (select max(lastTradeDate) from livestock where lastTradeDate <  " & _
                 "(dateAdd(hh, -datepart(hh,dateAdd(hh,5,dateAdd(mi,30,getUTCDate()))), (dateAdd(n, -datepart(n,dateAdd(hh,5,dateAdd(mi,30,getUTCDate()))),  (dateAdd(ss, -datePart(ss,dateAdd(hh,5,dateAdd(mi,30,getUTCDate()))), (dateAdd(ms, -datePart(ms,dateAdd(hh,5,dateAdd(mi,30,getUTCDate()))), dateAdd(hh,5,dateAdd(mi,30,getUTCDate()))))))))))  and l.symbol = livestock.symbol)) order by Symbol "

        Try
            cmSql.CommandText = sql
            cmSql.Connection = cnSql

            cnSql.Open()
            rd = cmSql.ExecuteReader
            While rd.Read
                If Not IsDBNull(rd(0)) Then
                    ' Only these five symbols are kept. A null price stores 0, and a symbol with
                    ' no row leaves its field unchanged.
                    If CType(rd(0), String).Trim = "^NSEBANK" Then
                        If Not IsDBNull(rd(1)) Then
                            maxNseBank = CType(rd(1), Double)
                        Else
                            maxNseBank = 0
                        End If
                    End If
                    If CType(rd(0), String).Trim = "^NSEI" Then
                        If Not IsDBNull(rd(1)) Then
                            maxNsei = CType(rd(1), Double)
                        Else
                            maxNsei = 0
                        End If
                    End If
                    If CType(rd(0), String).Trim = "^BSESN" Then
                        If Not IsDBNull(rd(1)) Then
                            maxBsesn = CType(rd(1), Double)
                        Else
                            maxBsesn = 0
                        End If
                    End If
                    If CType(rd(0), String).Trim = "^CRSMID" Then
                        If Not IsDBNull(rd(1)) Then
                            maxCrsmid = CType(rd(1), Double)
                        Else
                            maxCrsmid = 0
                        End If
                    End If
                    If CType(rd(0), String).Trim = "^CNXIT" Then
                        If Not IsDBNull(rd(1)) Then
                            maxCnxit = CType(rd(1), Double)
                        Else
                            maxCnxit = 0
                        End If
                    End If
                End If
            End While
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        Finally
            cnSql.Close()
            cmSql.Dispose()
            cnSql.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Worker thread body: the mark is read and confirmed once, then each pass runs an update and
    ''' waits out the rest of a one-minute cycle.
    ''' </summary>
    Public Sub start()
        Dim sDate As Date, eDate As Date
        Dim diffMin As Integer
        ' getLastUpdate must come first, because getDateTime offers the stored lastDate as the
        ' default answer.
        getLastUpdate()
        getDateTime()
        While Not mCancelled
            sDate = Now
            updateDaily(lStockDirectory, acdeDirectory)
            eDate = Now
            ' Despite its name, diffMin holds seconds: an update taking 15 seconds gives 60 − 15 =
            ' 45 seconds of waiting, and one taking 75 seconds gives −15, which is clamped to 0.
            diffMin = 60 - DateDiff(DateInterval.Second, sDate, eDate)
            If diffMin < 0 Then diffMin = 0
            ' Returns early when stopThread sets mre, so a stop does not wait out the full minute.
            mre.WaitOne(diffMin * 1000, True)
        End While
    End Sub

    ''' <summary>
    ''' Prompts, on the worker thread, until the user confirms a date with Yes. The whole body sits
    ''' in a Catch that ignores every error.
    ''' </summary>
    Public Sub getDateTime()

        Dim xDate As Date
        Try
            Do
                Try
                    ' The InputBox text is converted to Date under the current culture; text that
                    ' does not convert, such as an empty answer, makes the Catch fall back to
                    ' lastDate.
                    xDate = InputBox("Enter the Last Date you have updated the LiveStock." & vbCrLf & _
                                 "Enter the date in format (MM/DD/YYYY)." & vbCrLf & vbCrLf & _
                                 "Note : Please make sure, you have downloaded past live data from the CD, into LStock and acde directory.", _
                                 "Enter Date Last Livestock update date", lastDate.ToShortDateString)
                Catch ex As Exception
                    xDate = lastDate
                End Try
            Loop While (MsgBox("Do you want to continue with the date : " & xDate.ToShortDateString, MsgBoxStyle.YesNo Or MsgBoxStyle.Question) = MsgBoxResult.No)

            ' A new date also resets lastTime to 8:00:00 PM, so fetchDaily takes only rows on that
            ' date later than 20:00, plus every row on later dates.
            If xDate <> lastDate Then
                lastDate = xDate
                lastTime = "1/1/1900 8:00:00 PM"
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Returns True only when the fetch, the directory writes and the display all succeed; a False
    ''' result only makes the caller wait for the next cycle.
    ''' </summary>
    Public Function updateDaily(ByVal lDir As String, ByVal aDir As String) As Boolean
        If fetchDaily() Then
            ' The folders are written and the index panel filled on the main window's thread.
            If mainForm.Invoke(New Func(Of String, String, Boolean)(AddressOf createDaily), lDir, aDir) Then
                ' lastDate and lastTime have been moved forward by createDaily, so this saves the
                ' newest row written.
                setLastUpdate(lastDate)
                Return True
            End If
        End If
        Return False
    End Function

    ''' <summary>
    ''' Loads the stored mark. A null column gives Now, and a failure shows a message and leaves
    ''' lastDate and lastTime as they were.
    ''' </summary>
    Public Sub getLastUpdate()

        Dim rd As OleDbDataReader
        Dim sql As String

        cnAccess = New OleDbConnection(conStrAccess)
        cmAccess = New OleDbCommand

        sql = "select lastLiveUpdate, lastLiveUpdateTime from softSystem"
        Try
            cmAccess.CommandText = sql
            cmAccess.Connection = cnAccess

            cnAccess.Open()
            rd = cmAccess.ExecuteReader
            ' If softSystem has several rows, the last row read wins; with no rows the fields keep
            ' their previous values.
            While rd.Read
                If Not IsDBNull(rd(0)) Then
                    lastDate = CType(rd(0), DateTime)
                Else
                    lastDate = Now
                End If
                If Not IsDBNull(rd(1)) Then
                    lastTime = CType(rd(1), DateTime)
                Else
                    lastTime = Now
                End If
            End While

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        Finally
            cnAccess.Close()
            cmAccess.Dispose()
            cnAccess.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Stores lDate, with its time part removed, together with lastTime.
    ''' </summary>
    Public Sub setLastUpdate(ByVal lDate As Date)

        cnAccess = New OleDbConnection(conStrAccess)
        cmAccess = New OleDbCommand

        Dim sql As String
        ' The WHERE condition updates the row only when the stored date is not later than lDate,
        ' so the saved mark never moves back to an earlier day.
        sql = " update SoftSystem set lastLiveUpdate = ?, lastLiveUpdateTime = ? " & _
              "where lastLiveUpdate <= ? "

        Try
            cmAccess.CommandText = sql
            ' OleDb binds "?" placeholders by position, not by name, so these three Adds must stay
            ' in the order of the placeholders.
            cmAccess.Parameters.Add("@lastLiveUpdate", OleDbType.Date).Value = lDate.Date
            cmAccess.Parameters.Add("@lastLiveUpdateTime", OleDbType.Date).Value = lastTime
            cmAccess.Parameters.Add("@limitDate", OleDbType.Date).Value = lDate.Date
            cmAccess.Connection = cnAccess

            cnAccess.Open()
            cmAccess.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        Finally
            cnAccess.Close()
            cmAccess.Dispose()
            cnAccess.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Reads all rows after the mark and groups them by symbol. It returns False after showing a
    ''' message on any database error. An empty result still returns True with an empty table.
    ''' </summary>
    Public Function fetchDaily() As Boolean
        Dim rdr As SqlClient.SqlDataReader
        Dim sql As String

        ' The first half takes rows on lastDate later than lastTime, and the second half takes
        ' every row on a later date; both halves are bounded below by subsDate. Rows arrive newest
        ' first.
        sql = "select Symbol, dayHigh, dayLow, lastTradePrice, [open], volume, lastTradeDate, lastTradeTime from liveStock " & _
              " where lastTradeDate = @lastDate and lastTradeTime > @lastTime and lastTradeDate >= @subsDate" & _
              " union all select Symbol, dayHigh, dayLow, lastTradePrice, [open], volume, lastTradeDate, lastTradeTime from liveStock " & _
              " where lastTradeDate > @lastDate and lastTradeDate >= @subsDate order by lastTradeDate desc, lastTradeTime desc, Symbol desc"
        Dim sName As String
        Dim sec As Sec

        ' Replaced on every call, so a failed fetch leaves only a partial table, which updateDaily
        ' does not pass on.
        mMasters = New Hashtable

        cnSql = New SqlConnection(conStrSql)
        cmSql = New SqlCommand

        Try
            cmSql.CommandText = sql
            ' Values are sent as strings in the current culture's formats. The time keeps its
            ' seconds, so rows at the mark are not fetched again.
            cmSql.Parameters.AddWithValue("@lastDate", lastDate.ToShortDateString)
            cmSql.Parameters.AddWithValue("@lastTime", lastTime.ToLongTimeString)
            cmSql.Parameters.AddWithValue("@subsDate", subsDate.ToShortDateString)
            cmSql.Connection = cnSql

            cnSql.Open()
            rdr = cmSql.ExecuteReader()

            Dim mas As MasterIntraday
            While rdr.Read
                If Not IsDBNull(rdr(0)) Then
                    sName = CType(rdr(0), String)
                    If Not mMasters.Contains(sName) Then
                        mMasters.Add(sName, New MasterIntraday)
                    End If
                    mas = mMasters.Item(sName)

                    ' Only these five symbols get session start and end values; other symbols get
                    ' no values set here.
                    If sName.ToUpper = "^BSESN" Then
                        mas.mSTime = 95500
                        mas.mETime = 155800
                    ElseIf sName.ToUpper = "^NSEI" Then
                        mas.mSTime = 95500
                        mas.mETime = 152900
                    ElseIf sName.ToUpper = "^CRSMID" Then
                        mas.mSTime = 95500
                        mas.mETime = 153000
                    ElseIf sName.ToUpper = "^CNXIT" Then
                        mas.mSTime = 95500
                        mas.mETime = 152900
                    ElseIf sName.ToUpper = "^NSEBANK" Then
                        mas.mSTime = 95500
                        mas.mETime = 153000
                    End If


                    mas.mSym = CType(rdr(0), String)
                    If Not IsDBNull(rdr(0)) Then
                        mas.mName = CType(rdr(0), String)
                    Else
                        mas.mName = ""
                    End If

                    ' Each null numeric column becomes 0, and a null date or time becomes Now.
                    sec = New Sec
                    If Not IsDBNull(rdr(1)) Then
                        sec.mHigh = CType(rdr(1), Double)
                    Else
                        sec.mHigh = 0
                    End If
                    If Not IsDBNull(rdr(2)) Then
                        sec.mLow = CType(rdr(2), Double)
                    Else
                        sec.mLow = 0
                    End If
                    If Not IsDBNull(rdr(3)) Then
                        sec.mClose = CType(rdr(3), Double)
                    Else
                        sec.mClose = 0
                    End If
                    If Not IsDBNull(rdr(4)) Then
                        sec.mOpen = CType(rdr(4), Double)
                    Else
                        sec.mOpen = 0
                    End If
                    If Not IsDBNull(rdr(5)) Then
                        sec.mVolume = CType(rdr(5), Double)
                    Else
                        sec.mVolume = 0
                    End If

                    If Not IsDBNull(rdr(6)) Then
                        sec.mDate = CType(rdr(6), Date)
                    Else
                        sec.mDate = Now
                    End If
                    If Not IsDBNull(rdr(7)) Then
                        sec.mTime = CType(rdr(7), Date)
                    Else
                        sec.mTime = Now
                    End If

                    ' Keys run 1, 2, 3 … in read order, so each symbol's rows are stored newest
                    ' first.
                    mas.mSecurities.Add(mas.mSecurities.Count + 1, sec)
                End If
            End While
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
            ' Finally still closes the connection before the False reaches updateDaily.
            Return False
        Finally
            cnSql.Close()
            cmSql.Dispose()
            cnSql.Dispose()
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Runs on the form's thread, through Invoke from updateDaily. It writes every fetched row to
    ''' both directories, moves the mark forward, and then reads back the five indices for the
    ''' display panel.
    ''' </summary>
    Public Function createDaily(ByVal lDir As String, ByVal aDir As String) As Boolean

        Dim lStockWriter As New MLWriter
        Dim acdeWriter As New MLWriter
        Dim reader As New MLReader

        Try
            lStockWriter.OpenDirectory(lDir)
            acdeWriter.OpenDirectory(aDir)
            For Each mas As MasterIntraday In mMasters.Values
                ' A symbol not yet in a directory is added there as a one-minute intraday security
                ' before its rows are written.
                If Not lStockWriter.bSymbolExists(mas.mSym) Then
                    lStockWriter.AppendIntradaySecurity(mas.mSym, mas.mName, INTERVAL.IL_1_MINUTE, mas.mSTime, mas.mETime)
                End If
                If Not acdeWriter.bSymbolExists(mas.mSym) Then
                    acdeWriter.AppendIntradaySecurity(mas.mSym, mas.mName, INTERVAL.IL_1_MINUTE, mas.mSTime, mas.mETime)
                End If
                lStockWriter.OpenSecurityBySymbol(mas.mSym)
                acdeWriter.OpenSecurityBySymbol(mas.mSym)

                For Each sec As Sec In mas.mSecurities.Values
                    ' Date and time are packed as integers: the date as yyyyMMdd digits, and a
                    ' time of 9:05:07 as "090507", which becomes 90507.
                    lStockWriter.AppendIntradayDataRec(CType(CType(sec.mDate, Date).ToString("yyyyMMdd"), Integer), CType(Format(sec.mTime.Hour, "00") & Format(sec.mTime.Minute, "00") & Format(sec.mTime.Second, "00"), Integer), sec.mOpen, sec.mHigh, sec.mLow, sec.mClose, sec.mVolume, 0)
                    acdeWriter.AppendDataRec(CType(CType(sec.mDate, Date).ToString("yyyyMMdd"), Integer), CType(Format(sec.mTime.Hour, "00") & Format(sec.mTime.Minute, "00") & Format(sec.mTime.Second, "00"), Integer), sec.mOpen, sec.mHigh, sec.mLow, sec.mClose, sec.mVolume, 0)

                    ' Tracks the newest row seen. Suppose the mark is day D at 10:00. A row on D
                    ' at 10:05 moves the time to 10:05. A row on D+1 at 09:56 sets the date to D+1
                    ' and the time to 09:56. After that, rows from D are older and leave the mark
                    ' alone.
                    If lastDate <= CType(sec.mDate, Date) Then
                        If lastDate = CType(sec.mDate, Date) Then
                            If lastTime < sec.mTime Then lastTime = sec.mTime
                        Else
                            lastTime = sec.mTime
                        End If
                        lastDate = CType(sec.mDate, Date)
                    End If
                Next
                ' The rows came newest first, so each security is put in date and time order.
                lStockWriter.SortEx()
                acdeWriter.SortEx()
                lStockWriter.CloseSecurity()
                acdeWriter.CloseSecurity()
            Next
            ' The writers are closed here and again in Finally, so they are released even when a
            ' write fails.
            lStockWriter.CloseDirectory()
            acdeWriter.CloseDirectory()

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
            Return False
        Finally
            lStockWriter.CloseSecurity()
            lStockWriter.CloseDirectory()
            acdeWriter.CloseSecurity()
            acdeWriter.CloseDirectory()
        End Try

        ' Reads the acde directory back and fills the form's index panel. Touching the controls
        ' directly is only allowed because this method runs on the form's thread.
        Try
            reader.OpenDirectory(aDir)
            reader.OpenSecurityBySymbol("^NSEBANK")
            reader.SeekToEnd()
            ' Each pass of the loop overwrites the same boxes, so they end up showing the last
            ' record read.
            reader.Seek(-1)
            While reader.iSeRecordsLeft > 0
                reader.ReadDay()

                mainForm.TextBox1.Text = FormatNumber(reader.dSeOpen, 3)
                mainForm.TextBox6.Text = FormatNumber(reader.dSeHigh, 3)
                mainForm.TextBox11.Text = FormatNumber(reader.dSeLow, 3)
                mainForm.TextBox16.Text = FormatNumber(reader.dSeClose, 3)

                mainForm.TextBox21.Text = FormatNumber(maxNseBank, 3)
                ' Percent change against the previous close: a previous close of 1000 and a close
                ' of 990 give 100 × (990 − 1000) / 1000 = −1.00.
                mainForm.TextBox26.Text = FormatNumber(100 * (reader.dSeClose - maxNseBank) / maxNseBank, 2)
                ' NSEBANK always sets the label, which replaces the text left from the previous
                ' cycle; the other indices only move it later.
                Me.mainForm.Label16.Text = Me.getDate(reader.iSeDate, reader.iSeTime)

                ' A negative change is shown without its sign, marked instead by red and image 10.
                ' Zero or positive is shown green with image 11.
                If CDbl(mainForm.TextBox26.Text) < 0 Then
                    mainForm.TextBox26.Text = -1 * CDbl(mainForm.TextBox26.Text)
                    mainForm.TextBox26.BackColor = Color.Red
                    mainForm.Label17.BackColor = Color.Red
                    mainForm.Label17.ImageIndex = 10
                Else
                    mainForm.TextBox26.BackColor = Color.Green
                    mainForm.Label17.BackColor = Color.Green
                    mainForm.Label17.ImageIndex = 11
                End If
            End While
            reader.CloseSecurity()

            reader.OpenSecurityBySymbol("^NSEI")
            reader.SeekToEnd()
            reader.Seek(-1)
            While reader.iSeRecordsLeft > 0
                reader.ReadDay()

                mainForm.TextBox2.Text = FormatNumber(reader.dSeOpen, 3)
                mainForm.TextBox7.Text = FormatNumber(reader.dSeHigh, 3)
                mainForm.TextBox12.Text = FormatNumber(reader.dSeLow, 3)
                mainForm.TextBox17.Text = FormatNumber(reader.dSeClose, 3)

                mainForm.TextBox22.Text = FormatNumber(maxNsei, 3)
                mainForm.TextBox27.Text = FormatNumber(100 * (reader.dSeClose - maxNsei) / maxNsei, 2)

                If Me.mainForm.Label16.Text = "" Then
                    Me.mainForm.Label16.Text = Me.getDate(reader.iSeDate, reader.iSeTime)
                Else
                    ' The label is replaced only when this index's last record is newer, so it
                    ' ends up with the latest time among the five.
                    If CType(Me.mainForm.Label16.Text, Date) < Me.getDate(reader.iSeDate, reader.iSeTime) Then
                        Me.mainForm.Label16.Text = Me.getDate(reader.iSeDate, reader.iSeTime)
                    End If
                End If

                If CDbl(mainForm.TextBox27.Text) < 0 Then
                    mainForm.TextBox27.Text = -1 * CDbl(mainForm.TextBox27.Text)
                    mainForm.TextBox27.BackColor = Color.Red
                    mainForm.Label18.BackColor = Color.Red
                    mainForm.Label18.ImageIndex = 10
                Else
                    mainForm.TextBox27.BackColor = Color.Green
                    mainForm.Label18.BackColor = Color.Green
                    mainForm.Label18.ImageIndex = 11
                End If
            End While
            reader.CloseSecurity()

            reader.OpenSecurityBySymbol("^BSESN")
            reader.SeekToEnd()
            reader.Seek(-1)
            While reader.iSeRecordsLeft > 0
                reader.ReadDay()

                mainForm.TextBox3.Text = FormatNumber(reader.dSeOpen, 3)
                mainForm.TextBox8.Text = FormatNumber(reader.dSeHigh, 3)
                mainForm.TextBox13.Text = FormatNumber(reader.dSeLow, 3)
                mainForm.TextBox18.Text = FormatNumber(reader.dSeClose, 3)

                mainForm.TextBox23.Text = FormatNumber(maxBsesn, 3)
                mainForm.TextBox28.Text = FormatNumber(100 * (reader.dSeClose - maxBsesn) / maxBsesn, 2)

                If Me.mainForm.Label16.Text = "" Then
                    Me.mainForm.Label16.Text = Me.getDate(reader.iSeDate, reader.iSeTime)
                Else
                    If CType(Me.mainForm.Label16.Text, Date) < Me.getDate(reader.iSeDate, reader.iSeTime) Then
                        Me.mainForm.Label16.Text = Me.getDate(reader.iSeDate, reader.iSeTime)
                    End If
                End If

                If CDbl(mainForm.TextBox28.Text) < 0 Then
                    mainForm.TextBox28.Text = -1 * CDbl(mainForm.TextBox28.Text)
                    mainForm.TextBox28.BackColor = Color.Red
                    mainForm.Label19.BackColor = Color.Red
                    mainForm.Label19.ImageIndex = 10
                Else
                    mainForm.TextBox28.BackColor = Color.Green
                    mainForm.Label19.BackColor = Color.Green
                    mainForm.Label19.ImageIndex = 11
                End If
            End While
            reader.CloseSecurity()

            reader.OpenSecurityBySymbol("^CRSMID")
            reader.SeekToEnd()
            reader.Seek(-1)
            While reader.iSeRecordsLeft > 0
                reader.ReadDay()

                mainForm.TextBox4.Text = FormatNumber(reader.dSeOpen, 3)
                mainForm.TextBox9.Text = FormatNumber(reader.dSeHigh, 3)
                mainForm.TextBox14.Text = FormatNumber(reader.dSeLow, 3)
                mainForm.TextBox19.Text = FormatNumber(reader.dSeClose, 3)

                mainForm.TextBox24.Text = FormatNumber(maxCrsmid, 3)
                mainForm.TextBox29.Text = FormatNumber(100 * (reader.dSeClose - maxCrsmid) / maxCrsmid, 2)

                If Me.mainForm.Label16.Text = "" Then
                    Me.mainForm.Label16.Text = Me.getDate(reader.iSeDate, reader.iSeTime)
                Else
                    If CType(Me.mainForm.Label16.Text, Date) < Me.getDate(reader.iSeDate, reader.iSeTime) Then
                        Me.mainForm.Label16.Text = Me.getDate(reader.iSeDate, reader.iSeTime)
                    End If
                End If

                If CDbl(mainForm.TextBox29.Text) < 0 Then
                    mainForm.TextBox29.Text = -1 * CDbl(mainForm.TextBox29.Text)
                    mainForm.TextBox29.BackColor = Color.Red
                    mainForm.Label20.BackColor = Color.Red
                    mainForm.Label20.ImageIndex = 10
                Else
                    mainForm.TextBox29.BackColor = Color.Green
                    mainForm.Label20.BackColor = Color.Green
                    mainForm.Label20.ImageIndex = 11
                End If
            End While
            reader.CloseSecurity()

            reader.OpenSecurityBySymbol("^CNXIT")
            reader.SeekToEnd()
            reader.Seek(-1)
            While reader.iSeRecordsLeft > 0
                reader.ReadDay()

                mainForm.TextBox5.Text = FormatNumber(reader.dSeOpen, 3)
                mainForm.TextBox10.Text = FormatNumber(reader.dSeHigh, 3)
                mainForm.TextBox15.Text = FormatNumber(reader.dSeLow, 3)
                mainForm.TextBox20.Text = FormatNumber(reader.dSeClose, 3)

                mainForm.TextBox25.Text = FormatNumber(maxCnxit, 3)
                mainForm.TextBox30.Text = FormatNumber(100 * (reader.dSeClose - maxCnxit) / maxCnxit, 2)

                If Me.mainForm.Label16.Text = "" Then
                    Me.mainForm.Label16.Text = Me.getDate(reader.iSeDate, reader.iSeTime)
                Else
                    If CType(Me.mainForm.Label16.Text, Date) < Me.getDate(reader.iSeDate, reader.iSeTime) Then
                        Me.mainForm.Label16.Text = Me.getDate(reader.iSeDate, reader.iSeTime)
                    End If
                End If

                If CDbl(mainForm.TextBox30.Text) < 0 Then
                    mainForm.TextBox30.Text = -1 * CDbl(mainForm.TextBox30.Text)
                    mainForm.TextBox30.BackColor = Color.Red
                    mainForm.Label21.BackColor = Color.Red
                    mainForm.Label21.ImageIndex = 10
                Else
                    mainForm.TextBox30.BackColor = Color.Green
                    mainForm.Label21.BackColor = Color.Green
                    mainForm.Label21.ImageIndex = 11
                End If
            End While
            reader.CloseSecurity()

            ' The text built from Date values during the loops is converted back and given a fixed
            ' display format.
            mainForm.Label16.Text = CType(mainForm.Label16.Text, Date).ToString("d-MM-yyyy h:mm")

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
            ' Returning False makes updateDaily skip setLastUpdate, although the rows are already
            ' written and lastDate and lastTime have already moved in memory.
            Return False
        Finally
            reader.CloseSecurity()
            reader.CloseDirectory()
        End Try
        Return True

    End Function

    ''' <summary>
    ''' Rebuilds a Date from the integer date and time forms createDaily writes.
    ''' </summary>
    Public Function getDate(ByVal iDate As Integer, ByVal iTime As Integer) As Date
        Dim dStr As String
        ' The yyyyMMdd digits are rearranged to month/day/year text, which is parsed as such
        ' whatever the current culture.
        dStr = CType(iDate, String).Substring(4, 2) & "/" & CType(iDate, String).Substring(6, 2) & "/" & CType(iDate, String).Substring(0, 4)
        ' A six-digit time splits 2+2+2, and a five-digit one splits 1+2+2, so 90507 becomes
        ' "9:05:07".
        If CType(iTime, String).Length > 5 Then
            dStr &= " " & CType(iTime, String).Substring(0, 2) & ":" & CType(iTime, String).Substring(2, 2) & ":" & CType(iTime, String).Substring(4, 2)
        Else
            dStr &= " " & CType(iTime, String).Substring(0, 1) & ":" & CType(iTime, String).Substring(1, 2) & ":" & CType(iTime, String).Substring(3, 2)
        End If
        Return Date.Parse(dStr, Globalization.CultureInfo.InvariantCulture)
    End Function

    ''' <summary>
    ''' Converts date text to the same yyyyMMdd integer form that createDaily writes.
    ''' </summary>
    Public Function convDate(ByVal dStr As String) As Integer
        Dim retStr As String
        Dim dt As Date
        ' The text is parsed under the current culture, so its expected order follows the
        ' machine's settings.
        dt = CType(dStr, Date)

        retStr = CType(dt.Year, String)
        ' Month and day are padded to two digits, so month 3 and day 7 add "03" and "07".
        If dt.Month < 10 Then
            retStr = retStr & "0" & CType(dt.Month, String)
        Else
            retStr = retStr & CType(dt.Month, String)
        End If

        If dt.Day < 10 Then
            retStr = retStr & "0" & CType(dt.Day, String)
        Else
            retStr = retStr & CType(dt.Day, String)
        End If
        Return CType(retStr, Integer)
    End Function

    ''' <summary>
    ''' Creates an empty data directory with the library writer and closes it again at once.
    ''' </summary>
    Public Sub createNewDirectory(ByVal dName As String)
        Dim mkdir As New MLWriter
        mkdir.CreateDirectory(dName)
        mkdir.CloseDirectory()
    End Sub


End Class
