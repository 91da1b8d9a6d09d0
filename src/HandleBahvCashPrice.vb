' Copies daily price bars from a SQL Server table into a data directory written through
' METALIBLib, then records progress in an Access settings table. updateDaily drives the run: it
' reads the newest date already in the directory, fetches every newer row grouped by symbol into
' mMasters, appends the bars per symbol, sorts each symbol it touched, and stores the new last
' date and the directory path. mMasters and lastDate are shared between these steps, so fetchDaily
' must run before createDaily and sortDaily. Progress is shown on the label passed to the
' constructor.
Imports METALIBLib
Imports System.Data.SqlClient
Imports System.Data.OleDb

Public Class HandleBahvCashPrice

    ''' <summary>
    ''' Map from symbol to Master, filled by fetchDaily; createDaily and sortDaily walk its values
    ''' in no guaranteed order.
    ''' </summary>
    Public mMasters As Hashtable
    Public mReader As System.IO.StreamReader
    Public cnSql As SqlConnection
    Public cmSql As SqlCommand
    Public cnAccess As OleDb.OleDbConnection
    Public cmAccess As OleDb.OleDbCommand
    ''' <summary>
    ''' Cutoff date: only rows after it are fetched, and createDaily raises it to the newest bar it
    ''' writes.
    ''' </summary>
    Public lastDate As Date
    Public lStatus As Label

    Public Sub New(ByVal stat As Label)
        Me.lStatus = stat
    End Sub

    ''' <summary>
    ''' Returns True only when both the fetch and the write succeed; on failure nothing is sorted
    ''' and neither the date nor the path is stored in Access. Sorting runs after all writes, so
    ''' each symbol that was touched is reordered once.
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
        ' Saves the directory path in the Access settings table; the update has no filter, so
        ' every SoftSystem row gets the path.
        cnAccess = New OleDb.OleDbConnection(Main.conStrAccess)
        cmAccess = New OleDb.OleDbCommand()
        Dim sql As String = " update SoftSystem set metaPath = ? "
        Try
            cmAccess.CommandText = sql
            cmAccess.Parameters.AddWithValue("@metaPath", oDir)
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
    ''' Reads the stored date from Access instead of from the data files; when several rows exist
    ''' the last one read wins, and a null value gives the current time. updateDaily uses the
    ''' directory overload instead.
    ''' </summary>
    Public Sub getLastUpdate()
        cnAccess = New OleDb.OleDbConnection(Main.conStrAccess)
        cmAccess = New OleDb.OleDbCommand()

        Dim rdr As OleDbDataReader

        Dim sql As String = "select lastBhavCashPrice from softSystem"
        Try
            cmAccess.CommandText = sql
            cmAccess.Connection = cnAccess
            cnAccess.Open()
            rdr = cmAccess.ExecuteReader
            While rdr.Read
                If Not IsDBNull(rdr.Item(0)) Then
                    Me.lastDate = CDate(rdr.Item(0))
                Else
                    Me.lastDate = Now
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
    ''' Finds the largest last-date among the master records in the directory. A directory that the
    ''' reader does not accept, or one with no usable record, yields the fixed default date.
    ''' </summary>
    Public Sub getLastUpdate(ByVal oDir As String)
        Dim lastUpDate As Int32 = 0
        Dim reader As METALIBLib.MLReader = New MLReaderClass
        If Not reader.IsMetastockDirectory(oDir) Then
            Me.lastDate = "1/1/2005"
            Exit Sub
        End If
        reader.OpenDirectory(oDir)
        reader.ReadMaster()
        ' Each record is checked inside its own Try, so a value with fewer than six digits, which
        ' makes Substring throw, is skipped rather than ending the scan.
        While reader.iMaRecordsLeft > 0
            Try
                If lastUpDate < reader.iMaLastDate Then
                    ' iMaLastDate is a yyyyMMdd integer; it is rearranged to yyyy-MM-dd, which
                    ' reads the same in every culture, so IsDate can reject records whose date
                    ' field does not form a real date.
                    Dim checkVar As String = reader.iMaLastDate.ToString.Substring(0, 4) & "-" & reader.iMaLastDate.ToString.Substring(4, 2) & "-" & reader.iMaLastDate.ToString.Substring(6)
                    If IsDate(checkVar) Then
                        lastUpDate = reader.iMaLastDate
                    End If
                End If
            Catch e As Exception

            End Try
            reader.ReadMaster()
        End While
        reader.CloseDirectory()
        If lastUpDate = 0 Then
            Me.lastDate = "1/1/2005"
            Exit Sub
        End If
        ' The winning yyyyMMdd integer is split into year, month and the remaining digits as
        ' yyyy-MM-dd before it is converted to a Date.
        Me.lastDate = lastUpDate.ToString.Substring(0, 4) & "-" & lastUpDate.ToString.Substring(4, 2) & "-" & lastUpDate.ToString.Substring(6)
    End Sub

    Public Sub setLastUpdate(ByVal lDate As Date)
        cnAccess = New OleDb.OleDbConnection(Main.conStrAccess)
        cmAccess = New OleDb.OleDbCommand()
        ' Both parameters get the same date, so the row is updated only when its stored date is
        ' earlier; the stored value never moves backward.
        Dim sql As String = " update SoftSystem set lastBhavCashPrice = ? where lastBhavCashPrice < ? "
        Try
            cmAccess.CommandText = sql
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

    Public Function fetchDaily() As Boolean


        Dim rdr As SqlDataReader
        Dim i As Integer
        i = 0

        Dim mMaster As Master
        Dim mSec As Sec
        ' get the bahav cash tradde last date
        Dim sql As String = "select secSymbol, secName, secOpen, secHigh, secLow, secClose, secVolume, secDate from BhavCashPrice " & _
                            " where secDate > @lastDate order by secSymbol, secDate "
        ' A new map is made on each call, so masters from an earlier run are dropped.
        mMasters = New Hashtable
        cnSql = New SqlConnection(Main.conStrSql)
        cmSql = New SqlCommand
        Try
            cmSql.CommandText = sql
            ' Only the date part is compared and the test is strict, so the day already present is
            ' not fetched again.
            cmSql.Parameters.AddWithValue("@lastDate", Me.lastDate.Date)
            cmSql.Connection = cnSql
            cnSql.Open()
            rdr = cmSql.ExecuteReader
            While rdr.Read
                i = i + 1
                lStatus.Text = "Downloading : " & i
                ' DoEvents lets the label repaint and the window respond during the long loop.
                Application.DoEvents()
                ' Rows with a null symbol are skipped; null prices or volume become 0 and a null
                ' date becomes today.
                If Not IsDBNull(rdr.Item(0)) Then
                    Dim sym As String
                    sym = CStr(rdr.Item(0))
                    If Not mMasters.Contains(sym) Then
                        mMasters.Add(sym, New TorroNo.Master)
                    End If
                    mMaster = CType(mMasters.Item(sym), TorroNo.Master)
                    mMaster.mSym = CStr(rdr.Item(0))
                    If Not IsDBNull(rdr.Item(1)) Then
                        ' The name is overwritten on every row, so the last row read for the
                        ' symbol decides it.
                        mMaster.mName = CStr(rdr.Item(1))
                    Else
                        mMaster.mName = ""
                    End If
                    mSec = New TorroNo.Sec
                    If Not IsDBNull(rdr.Item(2)) Then
                        mSec.mOpen = CDbl(rdr.Item(2))
                    Else
                        mSec.mOpen = 0.0
                    End If
                    If Not IsDBNull(rdr.Item(3)) Then
                        mSec.mHigh = CDbl(rdr.Item(3))
                    Else
                        mSec.mHigh = 0.0
                    End If
                    If Not IsDBNull(rdr.Item(4)) Then
                        mSec.mLow = CDbl(rdr.Item(4))
                    Else
                        mSec.mLow = 0.0
                    End If
                    If Not IsDBNull(rdr.Item(5)) Then
                        mSec.mClose = CDbl(rdr.Item(5))
                    Else
                        mSec.mClose = 0.0
                    End If
                    If Not IsDBNull(rdr.Item(6)) Then
                        mSec.mVolume = CDbl(rdr.Item(6))
                    Else
                        mSec.mVolume = 0.0
                    End If
                    If Not IsDBNull(rdr.Item(7)) Then
                        ' Kept as a short date string and parsed back with CDate in createDaily,
                        ' so both steps rely on the same current culture.
                        mSec.mDate = CDate(rdr.Item(7)).ToShortDateString

                    Else
                        mSec.mDate = Now.ToShortDateString
                    End If
                    ' Keys run 1, 2, 3 in read order; since the query sorts by symbol then date,
                    ' each symbol's bars are held oldest first.
                    mMaster.mSecurities.Add(mMaster.mSecurities.Count + 1, mSec)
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

    Public Function createDaily(ByVal openDir As String) As Boolean
        Dim i As Integer = 0
        Dim mMaster As Master
        Dim writer As METALIBLib.MLWriter
        writer = New MLWriterClass
        Try
            writer.OpenDirectory(openDir)
            Dim mSec As Sec
            For Each mMaster In Me.mMasters.Values
                ' A missing symbol is first added as a daily security so that OpenSecurityBySymbol
                ' can find it.
                If Not writer.bSymbolExists(mMaster.mSym) Then
                    writer.AppendSecurity(mMaster.mSym, mMaster.mName, PERIODICITY.PD_DAILY)
                End If
                writer.OpenSecurityBySymbol(mMaster.mSym)
                For Each mSec In mMaster.mSecurities.Values
                    i = i + 1
                    lStatus.Text = "Converting : " & i
                    Application.DoEvents()
                    ' Dates are passed as yyyyMMdd integers; a bar whose date already exists in
                    ' the file is not written again and does not advance lastDate.
                    If Not writer.bDateExists(CInt(CDate(mSec.mDate).ToString("yyyyMMdd"))) Then
                        writer.AppendDataRec(CInt(CDate(mSec.mDate).ToString("yyyyMMdd")), 0, CSng(mSec.mOpen), CSng(mSec.mHigh), CSng(mSec.mLow), CSng(mSec.mClose), CSng(mSec.mVolume), 0.0)
                        If Me.lastDate < CDate(mSec.mDate) Then
                            Me.lastDate = CDate(mSec.mDate).ToShortDateString
                        End If
                    End If
                Next
                ' The bars are released once written; sortDaily needs only mSym, so it still works
                ' after this.
                mMaster.mSecurities = Nothing
                writer.CloseSecurity()

            Next
            writer.CloseDirectory()


        Catch e As Exception
            MsgBox(e.Message, MsgBoxStyle.Critical)
            Return False
        Finally
            writer.CloseSecurity()
            writer.CloseDirectory()
        End Try
        Return True
    End Function

    Public Function sortDaily(ByVal openDir As String) As Boolean
        Dim writer As METALIBLib.MLWriter
        writer = New MLWriterClass
        Dim mMaster As Master
        Dim j As Integer = 0
        Try
            writer.OpenDirectory(openDir)
            For Each mMaster In Me.mMasters.Values
                ' Each symbol has its own Try, so a failure to open or sort one symbol leaves the
                ' rest to be sorted.
                Try
                    Application.DoEvents()
                    j = j + 1
                    lStatus.Text = "Sorting : [" & j & " / " & mMasters.Count & "] " & mMaster.mSym
                    writer.OpenSecurityBySymbol(mMaster.mSym)
                    writer.SortEx()
                    writer.CloseSecurity()
                Catch e As Exception
                End Try
            Next
            writer.CloseDirectory()


        Catch e As Exception
            MsgBox(e.Message, MsgBoxStyle.Critical)
            Return False
        Finally
            writer.CloseSecurity()
            writer.CloseDirectory()
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Builds a yyyyMMdd integer by appending the year, then the month and the day each padded to
    ''' two digits; a month of 3 and a day of 7 give a result ending in 0307.
    ''' </summary>
    Public Function convDate(ByVal dStr As String) As Integer
        Dim dDate As Date = CDate(dStr)
        Dim rDate As String
        rDate = dDate.Year
        If dDate.Month < 10 Then
            rDate &= "0" & CStr(dDate.Month)
        Else
            rDate &= dDate.Month
        End If
        If dDate.Day < 10 Then
            rDate &= "0" & dDate.Day
        Else
            rDate &= dDate.Day
        End If
        Return CInt(rDate)
    End Function

    ''' <summary>
    ''' Creates a new empty data directory through the writer and closes it at once.
    ''' </summary>
    Public Sub createNewDirectory(ByVal dName As String)
        Dim writer As METALIBLib.MLWriter
        writer = New MLWriterClass
        writer.CreateDirectory(dName)
        writer.CloseDirectory()
    End Sub

End Class
