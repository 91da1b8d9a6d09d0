' Scans every security in a chosen data directory and lists those whose high or low on the
' selected date goes past the range of roughly the previous year. Load fills the directory box and
' title. The show button validates the inputs with isValid and then runs showData, which fills the
' list view. The list view can then be sorted by column, cleared, or passed to clsReport for
' printing. The reader field is replaced on each run and is shared only within showData.
Imports METALIBLib
Public Class frmmaksNewfiftytwoweeks
    Private reader As MLReader

    Public rep As clsReport

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Private Sub frmmaksNewfiftytwoweeks_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim tip As New ToolTip()
        tip.SetToolTip(dtp, " Select Date For MetaStock Data")
        tip.SetToolTip(txtchoosedirectery, " Directory Text For MetaStock Directory")
        tip.SetToolTip(cmdBrowse, " Click Here For Choose MetaStock Directory")
        tip.SetToolTip(cmdclear, " Click Here For Clear List View ")
        tip.SetToolTip(cmdshowdata, " Click Here For Run MetaStock Directory")
        tip.SetToolTip(cmdclose, " Click Here For Get MetaStock Report")
        ' The directory box starts with the value from getMetaDirectory, and the title gets the
        ' last-update text appended after 20 spaces.
        txtchoosedirectery.Text = getMetaDirectory()
        Me.Text = Me.Text & Space(20) & "Last Updated : " & getLastUpdateCash()
    End Sub
    Private Sub cmdShowdata_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdshowdata.Click
        If Not isValid() Then Exit Sub
        lv.Items.Clear()
        showData()
        ' An empty list after the scan means no security had a new extreme on that date, or no
        ' data could be read for it.
        If lv.Items.Count < 1 Then
            MsgBox("DATA for this Date is not available/updated, please choose another Date in the LAST TRADED date option.", MsgBoxStyle.Information)
        Else
            MsgBox("Report Generated.", MsgBoxStyle.Information)
        End If
    End Sub
    Private Sub cmdBrowse_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdBrowse.Click
        Dim fol As New FolderBrowserDialog
        If fol.ShowDialog() = Windows.Forms.DialogResult.OK Then
            txtchoosedirectery.Text = fol.SelectedPath()
        End If
    End Sub

    Public Sub showData()
        reader = New MLReader
        Dim close, high, low As Double
        Dim stockCount As Integer
        Dim past52weeksHigh, past52weeksLow As Double
        Dim dateStart As Date = dtp.Value
        ' The window is 363 days back from the selected date, and that start day is counted as
        ' inside the window.
        dateStart = dateStart.AddDays(-363)
        Try
            Dim volume As Double
            stockCount = 0
            reader.OpenDirectory(txtchoosedirectery.Text)
            reader.ReadMaster()
            ' Each ReadMaster call loads the next master record, so the loop visits each security
            ' once until none are left.
            While reader.iMaRecordsLeft > 0
                Try
                    reader.OpenSecurityByName(reader.sMaSecName)
                    ' The returned reader replaces the field, so all later reads for this security
                    ' go through whatever seekByDate hands back.
                    reader = seekByDate(CInt(dtp.Value.ToString("yyyyMMdd")), reader)
                    reader.ReadDay()
                    close = reader.dSeClose
                    volume = reader.dSeVolume
                    high = reader.dSeHigh
                    low = reader.dSeLow
                    ' Each Seek(-2) before a ReadDay steps back one record from the one just read,
                    ' so the scan walks backwards in time. The extremes are seeded from the
                    ' trading day just before the selected one.
                    reader.Seek(-2)
                    reader.ReadDay()
                    past52weeksLow = reader.dSeLow
                    past52weeksHigh = reader.dSeHigh
                    ' Dates in yyyyMMdd form compare as integers in date order. The first record
                    ' older than the window is read but fails this test, so its values are never
                    ' counted.
                    While CInt(dateStart.ToString("yyyyMMdd")) <= reader.iSeDate
                        Try
                            If reader.dSeHigh > past52weeksHigh Then
                                past52weeksHigh = reader.dSeHigh
                            End If
                            If reader.dSeLow < past52weeksLow Then
                                past52weeksLow = reader.dSeLow
                            End If
                            reader.Seek(-2)
                            reader.ReadDay()
                        Catch ex As Exception
                            ' The security's first record has been reached.
                            Exit While
                        End Try
                    End While
                    ' now compare high & low to past52weeksHigh & past52weeksLow
                    If high > past52weeksHigh Then
                        ' Serial numbers continue from the list's current count.
                        stockCount = lv.Items.Count
                        lv.Items.Add(CStr(stockCount + 1))
                        lv.Items.Item(stockCount).SubItems.Add(dtp.Value.ToShortDateString())
                        lv.Items.Item(stockCount).SubItems.Add(reader.sMaSecName)
                        lv.Items.Item(stockCount).SubItems.Add(Format(close, "0.000"))
                        lv.Items.Item(stockCount).SubItems.Add(Format(past52weeksHigh, "0.000"))
                        lv.Items.Item(stockCount).SubItems.Add(Format(high, "0.000"))
                        lv.Items.Item(stockCount).SubItems.Add(Format(volume, "0.000"))
                        lv.Items.Item(stockCount).SubItems.Add("High")
                        lv.Items.Item(stockCount).BackColor = Color.Green
                        lv.Items.Item(stockCount).ForeColor = Color.White
                    End If
                    If low < past52weeksLow Then
                        stockCount = lv.Items.Count
                        lv.Items.Add(CStr(stockCount + 1))
                        lv.Items.Item(stockCount).SubItems.Add(dtp.Value.ToShortDateString())
                        lv.Items.Item(stockCount).SubItems.Add(reader.sMaSecName)
                        lv.Items.Item(stockCount).SubItems.Add(Format(close, "0.000"))
                        lv.Items.Item(stockCount).SubItems.Add(Format(past52weeksLow, "0.000"))
                        lv.Items.Item(stockCount).SubItems.Add(Format(low, "0.000"))
                        lv.Items.Item(stockCount).SubItems.Add(Format(volume, "0.000"))
                        lv.Items.Item(stockCount).SubItems.Add("Low")
                        lv.Items.Item(stockCount).BackColor = Color.Red
                        lv.Items.Item(stockCount).ForeColor = Color.White
                    End If
                Catch ex As Exception
                Finally
                    reader.CloseSecurity()
                End Try
                reader.ReadMaster()
            End While
        Catch ex As Exception
            ' Failures outside the per-security loop, such as opening the directory, end the whole
            ' scan with a message. Rows already added stay in the list.
            MsgBox(ex.Message, MsgBoxStyle.Information)
        Finally
            reader.CloseDirectory()
        End Try
    End Sub
    Private Sub cmdclear_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdclear.Click
        txtchoosedirectery.Text = ""
        lv.Items.Clear()
        ' Clear resets all three inputs: it empties the directory box, empties the list, and sets
        ' the date back to now.
        dtp.Value = Now
    End Sub

    Private Sub lv_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles lv.ColumnClick
        Main.algoSort.sort(lv, e.Column)
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        lv.Items.Clear()
    End Sub

    Private Sub cmdclose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdclose.Click
        ' The current list view contents, the two label texts and a footer line are handed to a
        ' new report object.
        rep = New clsReport()
        rep.showReport(lv, Label1.Text, Label6.Text, "Reports generated using TorroNo.             www.stockreports.example")
    End Sub

    Function isValid() As Boolean
        If txtchoosedirectery.Text = "" Then
            MsgBox("Please specify MetaStock data directory.", MsgBoxStyle.Information)
            txtchoosedirectery.Focus()
            Return False
        End If
        ' The comparison includes the time of day, so a value later than the current moment is
        ' rejected.
        If dtp.Value > Now Then
            MsgBox("Future date cannot be selected.", MsgBoxStyle.Information)
            dtp.Focus()
            Return False
        End If
        Return True
    End Function
End Class
