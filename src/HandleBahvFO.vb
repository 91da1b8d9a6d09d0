' Copies futures-and-options daily rows from a SQL Server table into a MetaStock-format folder,
' and records progress in an Access settings table. updateDaily drives the sequence.
' getLastUpdate(dir) reads the folder's newest master date into lastDate, and fetchDaily loads
' every later SQL row into mMasters, grouped by symbol. createDaily then appends those rows to the
' folder and advances lastDate, after which setLastUpdate and setMetaStockFile store lastDate and
' the folder path. lastDate and mMasters are shared state, so fetchDaily must follow a
' getLastUpdate call and createDaily must follow fetchDaily; progress appears on the label given
' to the constructor.
Imports System.Data.OleDb
Imports System.Data.SqlClient

Public Class HandleBahvFO
    ''' <summary>
    ''' Keyed by symbol string; each value is a Master whose mSecurities holds that symbol's rows. A
    ''' new table is built on every fetchDaily call.
    ''' </summary>
    Public mMasters As Hashtable
    Public mReader As System.IO.StreamReader
    Public cnSql As SqlConnection
    Public cmSql As SqlCommand
    Public cnAccess As OleDbConnection
    Public cmAccess As OleDbCommand
    ''' <summary>
    ''' Cut-off for fetchDaily's query; createDaily moves it forward as rows are written.
    ''' </summary>
    Public lastDate As Date
    Public lStatus As Label

    Sub New(ByVal stat As Label)
        lStatus = stat
    End Sub

    ''' <summary>
    ''' Writes the folder path into every SoftSystem row, since the update has no WHERE clause;
    ''' errors are shown in a message box, not thrown.
    ''' </summary>
    Public Sub setMetaStockFile(ByVal oDir As String)
        cnAccess = New OleDbConnection(conStrAccess)
        cmAccess = New OleDbCommand

        Dim cString As String
        cString = " update SoftSystem set metaFOPath = ? "

        Try

            With cmAccess
                .CommandText = cString
                .Connection = cnAccess
                ' OleDb binds "?" placeholders by position, so the order of the Add calls is what
                ' matters, not the name.
                .Parameters.AddWithValue("?", oDir)
                cnAccess.Open()
                .ExecuteNonQuery()

            End With

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)

        Finally
            cnAccess.Close()
            cmAccess.Dispose()
            cnAccess.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' If fetchDaily or createDaily returns False, neither the stored date nor the path is written,
    ''' so the Access table keeps its previous values.
    ''' </summary>
    Public Function updateDaily(ByVal openDir As String) As Boolean
        ' The folder's master records, not the Access table, set the starting date here.
        getLastUpdate(openDir)
        If fetchDaily() Then
            If createDaily(openDir) Then
                setLastUpdate(lastDate)
                setMetaStockFile(openDir)
                lStatus.Text = "Completed."
                Return True
            End If
        End If

        Return False
    End Function

    ''' <summary>
    ''' Reads lastBhavFO from SoftSystem. A null value sets lastDate to the current time, with
    ''' several rows the last one read wins, and with no rows lastDate is left unchanged.
    ''' </summary>
    Public Sub getLastUpdate()
        cnAccess = New OleDbConnection(conStrAccess)
        cmAccess = New OleDbCommand

        Dim cString As String
        cString = "select lastBhavFO from softSystem"

        Dim dr As OleDbDataReader

        Try
            With cmAccess
                .CommandText = cString
                .Connection = cnAccess
                cnAccess.Open()
                dr = .ExecuteReader
            End With
            While dr.Read
                If Not IsDBNull(dr(0)) Then
                    lastDate = dr(0)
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
    ''' Sets lastDate to the newest last-date among the folder's master records. A folder that is
    ''' not a MetaStock directory, or holds no dated record, starts from 1/1/2005.
    ''' </summary>
    Public Sub getLastUpdate(ByVal oDir As String)
        Dim lastUpDate As Integer = 0
        Dim reader As New METALIBLib.MLReader
        ' A new folder therefore receives every SQL row dated after 1/1/2005.
        If Not reader.IsMetastockDirectory(oDir) Then
            lastDate = "1/1/2005"
            Exit Sub
        End If

        reader.OpenDirectory(oDir)
        reader.ReadMaster()
        While reader.iMaRecordsLeft > 0

            ' A record that throws, for example one whose date has fewer than eight digits so
            ' Substring fails, is skipped by the empty Catch.
            Try
                If lastUpDate < reader.iMaLastDate() Then
                    ' Rebuilds yyyymmdd as year-month-day, e.g. 20240315 gives "2024-03-15",
                    ' which reads the same in every culture.
                    Dim strdate As String = _
                        reader.iMaLastDate.ToString.Substring(0, 4) & "-" & _
                        reader.iMaLastDate.ToString.Substring(4, 2) & "-" & _
                        reader.iMaLastDate.ToString.Substring(6)
                    ' IsDate rejects values such as 20241340 that are not real days, so they never
                    ' become the maximum.
                    If IsDate(strdate) Then
                        lastUpDate = reader.iMaLastDate
                    End If
                End If
            Catch ex As Exception

            End Try
            reader.ReadMaster()
        End While
        reader.CloseDirectory()
        If lastUpDate = 0 Then
            lastDate = "1/1/2005"
            Exit Sub
        End If
        ' The "yyyy-MM-dd" string is converted implicitly to Date; for example 20240315 gives 15
        ' March 2024.
        lastDate = lastUpDate.ToString.Substring(0, 4) & "-" & _
                         lastUpDate.ToString.Substring(4, 2) & "-" & _
                         lastUpDate.ToString.Substring(6)
    End Sub

    Public Sub setLastUpdate(ByVal lDate As Date)
        cnAccess = New OleDbConnection(conStrAccess)
        cmAccess = New OleDbCommand

        Dim cString As String
        ' The WHERE clause only moves the stored date forward. If lastBhavFO is already on or
        ' after lDate, nothing changes, and a null lastBhavFO fails the comparison too.
        cString = " update SoftSystem set lastBhavFO = ? where lastBhavFO < ? "

        Try

            With cmAccess
                .CommandText = cString
                .Connection = cnAccess
                ' One positional parameter per "?", both holding the date with its time part
                ' dropped.
                .Parameters.Add("?", OleDbType.Date).Value = lDate.Date
                .Parameters.Add("?", OleDbType.Date).Value = lDate.Date
                cnAccess.Open()
                .ExecuteNonQuery()

            End With

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)

        Finally
            cnAccess.Close()
            cmAccess.Dispose()
            cnAccess.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Reads only rows strictly after lastDate, ordered by symbol then date, so each Master
    ''' receives its rows in ascending date order. On error it returns False, and mMasters may hold
    ''' partial data.
    ''' </summary>
    Public Function fetchDaily() As Boolean
        Dim cString As String

        Dim l As Integer = 0
        Dim dr As SqlDataReader
        cString = "select secSymbol, secName, secOpen, secHigh, secLow, secClose, secVolume, secDate from BhavFO " & _
         " where secDate > @lastDate order by secSymbol, secDate "

        mMasters = New Hashtable

        cnSql = New SqlConnection(conStrSql)
        cmSql = New SqlCommand

        Dim mst As Master
        Dim tsec As Sec
        Try

            With cmSql
                .CommandText = cString
                .Connection = cnSql
                .Parameters.Add("@lastDate", SqlDbType.DateTime).Value = lastDate.Date
                cnSql.Open()
                dr = .ExecuteReader
            End With

            While dr.Read
                l += 1
                lStatus.Text = "Downloading : " & l
                ' Lets the label repaint and the form respond during a long read.
                Application.DoEvents()
                ' Rows with a null symbol are skipped but still counted in l.
                If IsDBNull(dr(0)) Then Continue While
                Dim sym As String = dr(0)
                If Not mMasters.Contains(sym) Then
                    mMasters.Add(sym, New Master)
                End If
                mst = CType(mMasters(sym), Master)
                ' mName is overwritten by every row, so each symbol keeps the name from its last
                ' row.
                mst.mSym = dr(0)
                If Not IsDBNull(dr(1)) Then
                    mst.mName = dr(1)
                Else
                    mst.mName = ""
                End If

                tsec = New Sec

                ' Null prices and volume become 0, and a null date becomes today.
                If Not IsDBNull(dr(2)) Then
                    tsec.mOpen = dr(2)
                Else : tsec.mOpen = 0
                End If
                If Not IsDBNull(dr(3)) Then
                    tsec.mHigh = dr(3)
                Else : tsec.mHigh = 0
                End If
                If Not IsDBNull(dr(4)) Then
                    tsec.mLow = dr(4)
                Else : tsec.mLow = 0
                End If
                If Not IsDBNull(dr(5)) Then
                    tsec.mClose = dr(5)
                Else : tsec.mClose = 0
                End If
                If Not IsDBNull(dr(6)) Then
                    tsec.mVolume = dr(6)
                Else : tsec.mVolume = 0
                End If
                If Not IsDBNull(dr(7)) Then
                    ' Stored as a short-date string in the current culture; createDaily parses it
                    ' back with CDate in that same culture.
                    tsec.mDate = CDate(dr(7)).ToShortDateString
                Else : tsec.mDate = Now.ToShortDateString
                End If

                ' The key is one more than the current count, so keys run 1, 2, 3 in the order
                ' rows arrive.
                mst.mSecurities.Add(mst.mSecurities.Count + 1, tsec)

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
    ''' Adds each symbol to the folder if it is missing, then appends only rows whose date is not
    ''' already present, so rerunning over the same range adds no duplicates.
    ''' </summary>
    Public Function createDaily(ByVal openDir As String) As Boolean
        Dim l As Integer = 0

        Dim mWriter As New METALIBLib.MLWriter

        Try

            mWriter.OpenDirectory(openDir)

            Dim mst As Master

            For Each mst In mMasters.Values
                If Not mWriter.bSymbolExists(mst.mSym) Then
                    mWriter.AppendSecurity(mst.mSym, mst.mName, METALIBLib.PERIODICITY.PD_DAILY)
                End If
                mWriter.OpenSecurityBySymbol(mst.mSym)
                For Each sec As Sec In mst.mSecurities.Values
                    l += 1
                    lStatus.Text = "Converting. : " & l
                    Application.DoEvents()
                    ' For example, the short-date string for 15 March 2024 becomes "20240315" and
                    ' then the integer 20240315.
                    If Not mWriter.bDateExists(CInt(CDate(sec.mDate).ToString("yyyyMMdd"))) Then

                        mWriter.AppendDataRec(CInt(CDate(sec.mDate).ToString("yyyyMMdd")), 0, _
                            sec.mOpen, sec.mHigh, sec.mLow, sec.mClose, sec.mVolume, 0)

                        ' lastDate advances only for rows actually written; dates already in the
                        ' folder leave it unchanged.
                        If lastDate < CDate(sec.mDate) Then
                            lastDate = CDate(sec.mDate).ToShortDateString
                        End If

                    End If
                Next
                ' Each symbol's rows are released once written, in date order.
                mst.mSecurities = Nothing
                mWriter.SortEx()
                mWriter.CloseSecurity()
            Next

            mWriter.CloseDirectory()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
            Return False

        Finally
            ' Runs on both paths, so after an error the open security and directory are still
            ' closed.
            mWriter.CloseSecurity()
            mWriter.CloseDirectory()
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Builds a yyyyMMdd integer by zero-padding month and day. For example, 5 March 2024 gives
    ''' "2024" &amp; "03" &amp; "05", which is 20240305, the same form createDaily gets from
    ''' ToString("yyyyMMdd").
    ''' </summary>
    Public Function convDate(ByVal dStr As String) As Integer
        Dim d As Date = CDate(dStr)

        Dim dInt As String = d.Year
        If d.Month < 10 Then
            dInt = dInt & "0" & d.Month
        Else
            dInt = dInt & d.Month
        End If

        If d.Day < 10 Then
            dInt = dInt & "0" & d.Day
        Else
            dInt = dInt & d.Day
        End If

        Return CInt(dInt)

    End Function

    ''' <summary>
    ''' Creates a MetaStock folder at dName and closes it straight away.
    ''' </summary>
    Public Sub createNewDirectory(ByVal dName As String)
        Dim meta As New METALIBLib.MLWriter
        meta.CreateDirectory(dName)
        meta.CloseDirectory()
    End Sub

End Class
