' Brings a METALIBLib data directory up to date with index price rows held in SQL Server, then
' records progress in the local .mdb settings table. updateDaily drives the sequence:
' getLastUpdate finds the newest valid date already in the directory and puts it in lastDate, and
' fetchDaily pulls every later row into mMasters grouped by symbol. createDaily writes those rows
' and pushes lastDate forward, sortDaily sorts each touched security, and setLastUpdate and
' setMetaStockFile save the date and the path. lastDate and mMasters are the shared state, so the
' steps only work in this order.
Imports System.Data.SqlClient
Imports System.Data.OleDb
Public Class HandleIndices

    ''' <summary>
    ''' Keyed by symbol string; each value is a Master whose mSecurities holds that symbol's rows.
    ''' Filled by fetchDaily and read by createDaily and sortDaily.
    ''' </summary>
    Public mMasters As Hashtable
    Public mReader As System.IO.StreamReader
    Public cnSql As SqlConnection
    Public cmSql As SqlCommand

    Public cnAccess As OleDbConnection
    Public cmAccess As OleDbCommand
    ''' <summary>
    ''' Lower bound for the SQL query, then raised by createDaily to the newest date written;
    ''' setLastUpdate stores whatever it holds at the end.
    ''' </summary>
    Public lastDate As Date
    Public lStatus As Label

    Public Sub New(ByVal stat As Label)
        lStatus = stat
    End Sub

    ''' <summary>
    ''' Returns True only when both fetching and writing succeed; the result of sortDaily is not
    ''' checked. When an earlier step fails, neither the date nor the path is saved, so the next run
    ''' starts again from the directory's own newest date.
    ''' </summary>
    Public Function updateDaily(ByVal openDir As String) As Boolean
        getLastUpdate(openDir)
        If fetchDaily() Then
            If createDaily(openDir) Then
                sortDaily(openDir)
                setLastUpdate(lastDate)
                setMetaStockFile(openDir)
                lStatus.Text = "Completed."
                Return True
            End If
        End If
        Return False
    End Function
    Public Sub setMetaStockFile(ByVal oDir As String)
        cnAccess = New OleDbConnection(conStrAccess)
        cmAccess = New OleDbCommand

        Dim sqlStr As String
        ' Has no WHERE clause, so every row of SoftSystem gets the path, which
        ' getMetaIndexDirectory in Main reads back. A Nothing directory is stored as an empty
        ' string.
        sqlStr = " update SoftSystem set metaIndexPath = ? "
        Try
            cmAccess.CommandText = sqlStr
            cmAccess.Parameters.AddWithValue("@metaIndexPath", If(oDir, ""))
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
    ''' Reads the stored date instead of scanning the directory. A NULL column falls back to the
    ''' current time, and with several rows the last one read wins. updateDaily uses the overload
    ''' below instead.
    ''' </summary>
    Public Sub getLastUpdate()
        cnAccess = New OleDbConnection(conStrAccess)
        cmAccess = New OleDbCommand

        Dim sqlStr As String
        Dim dReader As OleDbDataReader
        sqlStr = "select lastNSEIndexUpdate from softSystem"
        Try
            cmAccess.CommandText = sqlStr
            cmAccess.Connection = cnAccess
            cnAccess.Open()
            dReader = cmAccess.ExecuteReader()
            While dReader.Read()
                If IsDBNull(dReader.Item(0)) = False Then
                    lastDate = dReader.Item(0)
                Else
                    lastDate = Now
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
    ''' Scans every master record and keeps the largest iMaLastDate that parses as a date when split
    ''' as yyyy-MM-dd. A number too short for the Substring calls throws and is skipped by the empty
    ''' Catch; an 8-digit value whose middle digits are 13 fails IsDate and is skipped too. An
    ''' unrecognised directory, or one with no valid date, falls back to the fixed starting date.
    ''' </summary>
    Public Sub getLastUpdate(ByVal oDir As String)
        '' Ref Param
        Dim refNo As Integer = 0
        Dim reader As New METALIBLib.MLReader
        If reader.IsMetastockDirectory(oDir) = False Then
            lastDate = "1/1/2005"
            Exit Sub
        End If
        '' Open DB
        reader.OpenDirectory(oDir)
        '' Read Master
        reader.ReadMaster()
        While reader.iMaRecordsLeft > 0
            Try
                If refNo < reader.iMaLastDate Then
                    Dim curStr As String
                    curStr = reader.iMaLastDate.ToString.Substring(0, 4) & "-" & reader.iMaLastDate.ToString.Substring(4, 2) & "-" & reader.iMaLastDate.ToString.Substring(6)
                    If IsDate(curStr) Then
                        refNo = reader.iMaLastDate
                    End If
                End If
            Catch ex As Exception

            End Try
            reader.ReadMaster()
        End While
        reader.CloseDirectory()
        If refNo = 0 Then
            lastDate = "1/1/2005"
            Exit Sub
        End If
        ' refNo only ever holds a value that passed IsDate above, so splitting it the same way
        ' again converts cleanly.
        lastDate = CDate(refNo.ToString.Substring(0, 4) & "-" & refNo.ToString.Substring(4, 2) & "-" & refNo.ToString.Substring(6))
    End Sub

    Public Sub setLastUpdate(ByVal lDate As Date)
        cnAccess = New OleDbConnection(conStrAccess)
        cmAccess = New OleDbCommand

        ' OleDb binds ? markers by position, so both parameters carry lDate: the column changes
        ' only when its stored value is older, which keeps the date from moving backwards. A NULL
        ' stored value fails the comparison, so that row is left unchanged.
        Dim sqlStr As String = " update SoftSystem set lastNSEIndexUpdate = ? " & _
                            "where lastNSEIndexUpdate < ? "
        Try
            cmAccess.CommandText = sqlStr
            cmAccess.Parameters.Add("@newDate", OleDbType.Date).Value = lDate.Date
            cmAccess.Parameters.Add("@oldDate", OleDbType.Date).Value = lDate.Date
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
    ''' Loads every row newer than lastDate's date part, ordered by symbol then date, so each
    ''' symbol's rows land in its collection in date order under keys 1, 2, 3 and so on. Returns
    ''' False after showing any error; the Finally block still closes the connection.
    ''' </summary>
    Public Function fetchDaily() As Boolean
        Dim curCount As Integer = 0
        Dim dReader As SqlDataReader
        Dim sqlStr As String = "select secSymbol, secOpen, secHigh, secLow, secClose, secDate " & _
                                "from NSEIndex " & _
                                " where secDate > @lastDate " & _
                                "order by secSymbol, secDate "

        mMasters = New Hashtable
        cnSql = New SqlConnection(conStrSql)
        cmSql = New SqlCommand
        Try
            cmSql.CommandText = sqlStr
            cmSql.Parameters.Add("@lastDate", SqlDbType.DateTime).Value = lastDate.Date
            cmSql.Connection = cnSql
            cnSql.Open()
            dReader = cmSql.ExecuteReader
            While dReader.Read()
                curCount += 1
                lStatus.Text = "Downloading : " & curCount
                Application.DoEvents()

                ' Rows with a NULL symbol are dropped; NULL prices below become 0, and the volume
                ' is always 0.
                If IsDBNull(dReader.Item(0)) = False Then
                    Dim curSym As String = dReader.Item(0)
                    ''Earlier if curSym (current security) isn't there then add to Collection
                    If Not mMasters.Contains(curSym) Then
                        mMasters.Add(curSym, New Master)
                    End If

                    '' Create/Add data in curMaster's Security Collection
                    Dim curMaster As Master = mMasters(curSym)
                    curMaster.mSym = dReader.Item(0)
                    curMaster.mName = dReader.Item(0)

                    Dim curSec As New Sec
                    If IsDBNull(dReader.Item(1)) = False Then
                        curSec.mOpen = dReader.Item(1) '' Todays Open
                    Else
                        curSec.mOpen = 0
                    End If
                    If IsDBNull(dReader.Item(2)) = False Then
                        curSec.mHigh = dReader.Item(2) '' Todays High
                    Else
                        curSec.mHigh = 0
                    End If
                    If IsDBNull(dReader.Item(3)) = False Then
                        curSec.mLow = dReader.Item(3)  '' Todays Low
                    Else
                        curSec.mLow = 0
                    End If
                    If IsDBNull(dReader.Item(4)) = False Then
                        curSec.mClose = dReader.Item(4)  '' Todays Close
                    Else
                        curSec.mClose = 0
                    End If
                    curSec.mVolume = 0             '' Todays Volume
                    If IsDBNull(dReader.Item(5)) = False Then
                        ' Dates are kept as short date strings in the current culture and turned
                        ' back with CDate in createDaily, so both conversions use the same
                        ' culture. A NULL date becomes today.
                        curSec.mDate = CDate(dReader.Item(5)).ToShortDateString    '' Todays Date
                    Else
                        curSec.mDate = Now.ToShortDateString
                    End If
                    curMaster.mSecurities.Add(curMaster.mSecurities.Count + 1, curSec)

                End If
            End While
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
            Return False
        Finally
            cnSql.Close()
            cmSql.Dispose()
            cnSql.Dispose()
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Adds the symbol to the directory when it is missing, then appends one daily record per row.
    ''' Rows whose yyyyMMdd date already exists in the security are skipped, so re-running over the
    ''' same period adds no duplicates, and only appended rows advance lastDate.
    ''' </summary>
    Public Function createDaily(ByVal openDir As String) As Boolean
        Dim curCount As Integer = 0
        Dim writer As New METALIBLib.MLWriter
        '' Open File
        Try
            writer.OpenDirectory(openDir)
            For Each curMaster As Master In mMasters.Values
                If writer.bSymbolExists(curMaster.mSym) = False Then
                    writer.AppendSecurity(curMaster.mSym, curMaster.mName, METALIBLib.PERIODICITY.PD_DAILY)
                End If
                ''Set Current Security
                writer.OpenSecurityBySymbol(curMaster.mSym)

                For Each curSec As Sec In curMaster.mSecurities.Values
                    curCount += 1
                    lStatus.Text = "Converting : " & curCount
                    Application.DoEvents()

                    If writer.bDateExists(CDate(curSec.mDate).ToString("yyyyMMdd")) Then Continue For

                    writer.AppendDataRec(CDate(curSec.mDate).ToString("yyyyMMdd"), 0, curSec.mOpen, curSec.mHigh, curSec.mLow, curSec.mClose, curSec.mVolume, 0)
                    If lastDate < CDate(curSec.mDate) Then
                        lastDate = CDate(curSec.mDate).ToShortDateString
                    End If
                Next
                ' Frees the row collection once written; sortDaily later reads only mSym, so
                ' nothing after this point may rely on mSecurities.
                curMaster.mSecurities = Nothing
                writer.CloseSecurity()
            Next
            writer.CloseDirectory()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
            Return False
        Finally
            writer.CloseSecurity()
            writer.CloseDirectory()
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Sorts each security that fetchDaily touched. A failure on one symbol is swallowed by the
    ''' inner Catch so the rest are still sorted; only directory-level errors return False.
    ''' </summary>
    Public Function sortDaily(ByVal openDir As String) As Boolean
        Dim curCount As Integer = 0
        Dim writer As New METALIBLib.MLWriter

        Try
            writer.OpenDirectory(openDir)
            For Each curMaster As Master In mMasters.Values
                Try
                    '' instruction for Real-Time processing
                    Application.DoEvents()
                    curCount += 1
                    lStatus.Text = "Sorting : [" & curCount & " / " & mMasters.Count & "] " & curMaster.mSym
                    writer.OpenSecurityBySymbol(curMaster.mSym)
                    writer.SortEx()
                    writer.CloseSecurity()
                Catch ex As Exception

                End Try
            Next
            writer.CloseDirectory()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
            Return False
        Finally
            writer.CloseSecurity()
            writer.CloseDirectory()
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Builds a yyyyMMdd integer by zero-padding month and day: month 3 and day 7 give "03" and
    ''' "07", so the result is the year times 10000 plus 307. This is the same digit layout
    ''' getLastUpdate splits.
    ''' </summary>
    Public Function convDate(ByVal dStr As String) As Integer
        Dim curDate As Date = CDate(dStr)
        Dim newStr As String = curDate.Year
        If curDate.Month < 10 Then
            newStr &= "0" & curDate.Month
        Else
            newStr &= curDate.Month
        End If
        If curDate.Day < 10 Then
            newStr &= "0" & curDate.Day
        Else
            newStr &= curDate.Day
        End If
        Return CInt(newStr)
    End Function

    Public Sub createNewDirectory(ByVal dName As String)
        Dim writer As New METALIBLib.MLWriter
        writer.CreateDirectory(dName)
        writer.CloseDirectory()
    End Sub

End Class
