Imports System.Reflection

''' <summary>
''' Temporary chart folders and local databases, and the screens run the way a user runs them.
''' </summary>
Public Module TestData
    Public Function NewFolder() As String
        Dim dir As String = Path.Combine(Path.GetTempPath(), "torrono-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(dir)
        Return dir
    End Function

    ''' <summary>Points the program's local database at a new one in a fresh folder.</summary>
    Public Function UseNewLocalDb() As String
        Dim dir As String = NewFolder()
        File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "db1.sql"), Path.Combine(dir, "db1.sql"))
        conStrAccess = "Provider = Microsoft.Jet.OleDB.4.0; Data Source = " & dir & "\db1.mdb "
        Return dir
    End Function

    ''' <summary>
    ''' Writes a security (its symbol the name in lower case) with one bar a day from first on; each
    ''' bar is "high low close volume".
    ''' </summary>
    Public Sub AddSecurity(ByVal dir As String, ByVal name As String, ByVal first As Date, ByVal ParamArray bars As String())
        Dim w As New METALIBLib.MLWriter
        If Not w.IsMetastockDirectory(dir) Then w.CreateDirectory(dir)
        w.OpenDirectory(dir)
        w.AppendSecurity(name.ToLower(), name, METALIBLib.PERIODICITY.PD_DAILY)
        w.OpenSecurityBySymbol(name.ToLower())
        For i As Integer = 0 To bars.Length - 1
            Dim v As Double() = Array.ConvertAll(bars(i).Split(" "c), Function(s) Double.Parse(s, Globalization.CultureInfo.InvariantCulture))
            w.AppendDataRec(CInt(first.AddDays(i).ToString("yyyyMMdd")), 0, v(2), v(0), v(1), v(2), v(3), 0)
        Next
        w.CloseSecurity()
        w.CloseDirectory()
    End Sub

    ''' <summary>Runs the action with a day-first culture (en-GB) on this thread.</summary>
    Public Sub DayFirst(ByVal action As Action)
        Dim culture As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentCulture
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("en-GB")
        Try
            action()
        Finally
            Threading.Thread.CurrentThread.CurrentCulture = culture
        End Try
    End Sub

    ''' <summary>The form's control (or other member) of that name.</summary>
    Public Function Ctl(ByVal frm As Object, ByVal name As String) As Object
        Return frm.GetType().GetProperty(name, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.IgnoreCase).GetValue(frm)
    End Function

    ''' <summary>Points the program at the SQL Server stand-in that torrono.sh starts.</summary>
    Public Sub UseServer()
        conStrSql = "server=127.0.0.1," & If(Environment.GetEnvironmentVariable("TORRONO_SQL_PORT"), "1433") & "; uid=test; initial catalog=torrono; pwd=test; connect timeout=30"
    End Sub

    ''' <summary>Runs SQL on the server (the vendor's market data and messages, put in by the tests).</summary>
    Public Sub ServerSql(ByVal sql As String)
        Using cn As New SqlClient.SqlConnection(conStrSql)
            cn.Open()
            Call New SqlClient.SqlCommand(sql, cn).ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>Runs SQL on the local database (to set up a case).</summary>
    Public Sub LocalSql(ByVal sql As String)
        Dim db As New mainclass
        db.command.Connection = db.conn
        db.command.CommandText = sql
        db.command.ExecuteNonQuery()
        db.conn.Close()
    End Sub

    ''' <summary>Raises the control's event as the user's action would (LostFocus, KeyDown).</summary>
    Public Sub Raise(ByVal target As Control, ByVal handler As String, ByVal e As EventArgs)
        target.GetType().GetMethod(handler, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(target, {e})
    End Sub

    ''' <summary>Shows the screen, sets its folder and date, and clicks the button.</summary>
    Public Function RunScreen(ByVal frm As Form, ByVal folder As String, ByVal day As Date, Optional ByVal button As String = "cmdshowdata") As ListView
        frm.Show()
        Ctl(frm, "txtchoosedirectery").Text = folder
        Ctl(frm, "dtp").Value = day
        Ctl(frm, button).PerformClick()
        Return Ctl(frm, "lv")
    End Function

    ''' <summary>Runs the report and returns the path of the sheet the Excel stand-in wrote.</summary>
    Public Function ReportFile(ByVal report As Action) As String
        Dim out As TextWriter = Console.Out
        Dim captured As New StringWriter
        Console.SetOut(captured)
        Try
            report()
        Finally
            Console.SetOut(out)
        End Try
        Dim lines As String() = captured.ToString.Split({ControlChars.Lf, ControlChars.Cr}, StringSplitOptions.RemoveEmptyEntries)
        Return lines(lines.Length - 1)
    End Function

    ''' <summary>Each row's cells from column 2 on, joined by "|".</summary>
    Public Function Rows(ByVal lv As ListView) As List(Of String)
        Dim list As New List(Of String)
        For Each it As ListViewItem In lv.Items
            Dim cells As New List(Of String)
            For i As Integer = 2 To it.SubItems.Count - 1
                cells.Add(it.SubItems(i).Text)
            Next
            list.Add(String.Join("|", cells))
        Next
        Return list
    End Function
End Module
