' Stand-in for METALIBLib, the outside chart-data COM library, which can't be had here. It keeps
' the members the program calls and does their work on disk in its own plain format: a folder's
' "master.txt" lists its securities (one line each: file number, symbol, name, periodicity,
' interval, session start, session end, tab separated) and "F<number>.txt" holds one security's
' records (date yyyyMMdd, time HHmmss, open, high, low, close, volume, open interest).
Imports System.Globalization

Namespace METALIBLib

    Public Enum PERIODICITY
        PD_DAILY = 1
    End Enum

    Public Enum INTERVAL
        IL_1_MINUTE = 1
    End Enum

    ''' <summary>One line of the master file.</summary>
    Public Class MLMasterRecord
        Public FileNo As Integer
        Public Symbol As String
        Public Name As String
    End Class

    ''' <summary>One record of a security's data file.</summary>
    Public Class MLRecord
        Public iDate As Integer
        Public iTime As Integer
        Public dOpen, dHigh, dLow, dClose, dVolume, dOpenInterest As Double

        Public Overrides Function ToString() As String
            Return String.Join(",", iDate, iTime, D(dOpen), D(dHigh), D(dLow), D(dClose), D(dVolume), D(dOpenInterest))
        End Function

        Private Shared Function D(ByVal v As Double) As String
            Return v.ToString("R", CultureInfo.InvariantCulture)
        End Function

        Public Shared Function Parse(ByVal line As String) As MLRecord
            Dim f As String() = line.Split(","c)
            Dim r As New MLRecord
            r.iDate = Integer.Parse(f(0), CultureInfo.InvariantCulture)
            r.iTime = Integer.Parse(f(1), CultureInfo.InvariantCulture)
            r.dOpen = Double.Parse(f(2), CultureInfo.InvariantCulture)
            r.dHigh = Double.Parse(f(3), CultureInfo.InvariantCulture)
            r.dLow = Double.Parse(f(4), CultureInfo.InvariantCulture)
            r.dClose = Double.Parse(f(5), CultureInfo.InvariantCulture)
            r.dVolume = Double.Parse(f(6), CultureInfo.InvariantCulture)
            r.dOpenInterest = Double.Parse(f(7), CultureInfo.InvariantCulture)
            Return r
        End Function
    End Class

    ''' <summary>The folder and security handling the reader and the writer share.</summary>
    Public MustInherit Class MLFolder
        Protected mDir As String
        Protected mMaster As New List(Of MLMasterRecord)
        Protected mSecurity As MLMasterRecord
        Protected mRecords As List(Of MLRecord)
        Protected mPos As Integer

        Public Function IsMetastockDirectory(ByVal dir As String) As Boolean
            Return dir IsNot Nothing AndAlso File.Exists(Path.Combine(dir, "master.txt"))
        End Function

        Public Sub OpenDirectory(ByVal dir As String)
            If Not IsMetastockDirectory(dir) Then Throw New IOException("Not a chart data directory: " & dir)
            mDir = dir
            mMaster.Clear()
            For Each line As String In File.ReadAllLines(Path.Combine(dir, "master.txt"))
                If line.Trim = "" Then Continue For
                Dim f As String() = line.Split(ControlChars.Tab)
                mMaster.Add(New MLMasterRecord With {.FileNo = CInt(f(0)), .Symbol = f(1), .Name = f(2)})
            Next
        End Sub

        Public Sub CloseDirectory()
            CloseSecurity()
            mDir = Nothing
            mMaster.Clear()
        End Sub

        Public Overridable Sub CloseSecurity()
            mSecurity = Nothing
            mRecords = Nothing
        End Sub

        Public Sub OpenSecurityBySymbol(ByVal sym As String)
            OpenSecurity(mMaster.Find(Function(m) m.Symbol = sym), sym)
        End Sub

        Protected Sub OpenSecurity(ByVal rec As MLMasterRecord, ByVal key As String)
            CloseSecurity()
            If rec Is Nothing Then Throw New ArgumentException("Security not found: " & key)
            mSecurity = rec
            mRecords = ReadRecords(rec)
            mPos = 0
        End Sub

        Protected Function DataFile(ByVal rec As MLMasterRecord) As String
            Return Path.Combine(mDir, "F" & rec.FileNo & ".txt")
        End Function

        Protected Function ReadRecords(ByVal rec As MLMasterRecord) As List(Of MLRecord)
            Dim list As New List(Of MLRecord)
            If File.Exists(DataFile(rec)) Then
                For Each line As String In File.ReadAllLines(DataFile(rec))
                    If line.Trim <> "" Then list.Add(MLRecord.Parse(line))
                Next
            End If
            Return list
        End Function
    End Class

    Public Class MLReader
        Inherits MLFolder

        Private mMasterPos As Integer = -1

        Public sMaSecName As String
        Private mMaLastDate As Integer

        ''' <summary>yyyyMMdd of the current master record's newest record.</summary>
        Public ReadOnly Property iMaLastDate() As Integer
            Get
                Return mMaLastDate
            End Get
        End Property
        Public iSeDate, iSeTime As Integer
        Public dSeOpen, dSeHigh, dSeLow, dSeClose, dSeVolume As Double

        ''' <summary>Records from the current one on; 0 once ReadMaster has passed the last.</summary>
        Public ReadOnly Property iMaRecordsLeft() As Integer
            Get
                Return Math.Max(0, mMaster.Count - Math.Max(mMasterPos, 0))
            End Get
        End Property

        Public ReadOnly Property iSeRecordsLeft() As Integer
            Get
                If mRecords Is Nothing Then Return 0
                Return mRecords.Count - mPos
            End Get
        End Property

        Public Sub ReadMaster()
            mMasterPos += 1
            If mMasterPos >= mMaster.Count Then Exit Sub
            Dim rec As MLMasterRecord = mMaster(mMasterPos)
            sMaSecName = rec.Name
            mMaLastDate = 0
            ' The library keeps the last date in the master record, so a damaged data file shows
            ' only when the security is opened.
            Try
                For Each r As MLRecord In ReadRecords(rec)
                    If r.iDate > mMaLastDate Then mMaLastDate = r.iDate
                Next
            Catch ex As FormatException
            End Try
        End Sub

        Public Sub OpenSecurityByName(ByVal name As String)
            OpenSecurity(mMaster.Find(Function(m) m.Name = name), name)
        End Sub

        Public Sub SeekToBegin()
            mPos = 0
        End Sub

        Public Sub SeekToEnd()
            mPos = mRecords.Count
        End Sub

        Public Sub Seek(ByVal n As Integer)
            If mRecords Is Nothing OrElse mPos + n < 0 OrElse mPos + n > mRecords.Count Then
                Throw New ArgumentOutOfRangeException("n", "Seek outside the records.")
            End If
            mPos += n
        End Sub

        Public Sub ReadDay()
            If mRecords Is Nothing OrElse mPos >= mRecords.Count Then Throw New EndOfStreamException("No record to read.")
            Dim r As MLRecord = mRecords(mPos)
            iSeDate = r.iDate
            iSeTime = r.iTime
            dSeOpen = r.dOpen
            dSeHigh = r.dHigh
            dSeLow = r.dLow
            dSeClose = r.dClose
            dSeVolume = r.dVolume
            mPos += 1
        End Sub
    End Class

    Public Class MLReaderClass
        Inherits MLReader
    End Class

    Public Class MLWriter
        Inherits MLFolder

        Public Sub CreateDirectory(ByVal dir As String)
            Directory.CreateDirectory(dir)
            If Not IsMetastockDirectory(dir) Then File.WriteAllText(Path.Combine(dir, "master.txt"), "")
        End Sub

        Public Function bSymbolExists(ByVal sym As String) As Boolean
            Return mMaster.Exists(Function(m) m.Symbol = sym)
        End Function

        Public Sub AppendSecurity(ByVal sym As String, ByVal name As String, ByVal period As PERIODICITY)
            AddMaster(sym, name, CInt(period) & ControlChars.Tab & "0" & ControlChars.Tab & "0" & ControlChars.Tab & "0")
        End Sub

        Public Sub AppendIntradaySecurity(ByVal sym As String, ByVal name As String, ByVal interval As INTERVAL, ByVal startTime As Integer, ByVal endTime As Integer)
            AddMaster(sym, name, "0" & ControlChars.Tab & CInt(interval) & ControlChars.Tab & startTime & ControlChars.Tab & endTime)
        End Sub

        Private Sub AddMaster(ByVal sym As String, ByVal name As String, ByVal rest As String)
            Dim no As Integer = 1
            For Each m As MLMasterRecord In mMaster
                no = Math.Max(no, m.FileNo + 1)
            Next
            Dim line As String = no & ControlChars.Tab & sym & ControlChars.Tab & name & ControlChars.Tab & rest
            mMaster.Add(New MLMasterRecord With {.FileNo = no, .Symbol = sym, .Name = name})
            File.AppendAllText(Path.Combine(mDir, "master.txt"), line & Environment.NewLine)
        End Sub

        Public Function bDateExists(ByVal iDate As Integer) As Boolean
            Return mRecords.Exists(Function(r) r.iDate = iDate)
        End Function

        Public Sub AppendDataRec(ByVal iDate As Integer, ByVal iTime As Integer, ByVal dOpen As Double, ByVal dHigh As Double, ByVal dLow As Double, ByVal dClose As Double, ByVal dVolume As Double, ByVal dOpenInterest As Double)
            mRecords.Add(New MLRecord With {.iDate = iDate, .iTime = iTime, .dOpen = dOpen, .dHigh = dHigh, .dLow = dLow, .dClose = dClose, .dVolume = dVolume, .dOpenInterest = dOpenInterest})
        End Sub

        Public Sub AppendIntradayDataRec(ByVal iDate As Integer, ByVal iTime As Integer, ByVal dOpen As Double, ByVal dHigh As Double, ByVal dLow As Double, ByVal dClose As Double, ByVal dVolume As Double, ByVal dOpenInterest As Double)
            AppendDataRec(iDate, iTime, dOpen, dHigh, dLow, dClose, dVolume, dOpenInterest)
        End Sub

        ''' <summary>Sorts the open security by date, then time; equal records keep their order.</summary>
        Public Sub SortEx()
            Dim sorted As New List(Of MLRecord)(System.Linq.Enumerable.ThenBy(System.Linq.Enumerable.OrderBy(mRecords, Function(r) r.iDate), Function(r) r.iTime))
            mRecords = sorted
        End Sub

        ''' <summary>Saves the open security.</summary>
        Public Overrides Sub CloseSecurity()
            If mSecurity IsNot Nothing Then
                Dim lines As New List(Of String)
                For Each r As MLRecord In mRecords
                    lines.Add(r.ToString)
                Next
                File.WriteAllLines(DataFile(mSecurity), lines)
            End If
            MyBase.CloseSecurity()
        End Sub
    End Class

    Public Class MLWriterClass
        Inherits MLWriter
    End Class

    ''' <summary>The library's own registration: keeps the two values and checks nothing.</summary>
    Public Class MLRegistrationClass
        Public sCompany As String
        Public sKey As String

        Public Sub SetRegistrationInfo(ByVal company As String, ByVal key As String)
            sCompany = company
            sKey = key
        End Sub
    End Class

End Namespace
