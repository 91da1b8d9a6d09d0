' Scans every security in a MetaStock directory for the chosen date and lists those whose range
' opened a gap of at least 0.2 percent beyond the previous day's range. On load the form sets
' tooltips, fills the directory box and puts the last update time in the title. Show Data
' validates input, clears the list view, then calls showData, which fills lv with numbered rows.
' Column clicks sort lv, and Report passes lv with the two heading labels to clsReport. The reader
' field is set only inside showData, which creates it, closes the directory and then sets it to
' Nothing.
Imports System.Math
Public Class frmGapUPDown
    Private reader As METALIBLib.MLReader
    Public rep As clsReport

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Private Sub frmGapUPDown_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim tp As New ToolTip
        tp.SetToolTip(dtp, "Select Date For MetaStock Data")
        tp.SetToolTip(txtchoosedirectery, " Select MetaStock File Directory Text")
        tp.SetToolTip(cmdBrowse, " Click Here For Choose MetaStock File")
        tp.SetToolTip(cmdshowdata, " Click Here For Run MetaStock Directory")
        tp.SetToolTip(cmdclear, " Click Here For Clear Directory Text And List View For New MetaStock Data")
        tp.SetToolTip(btnReport, " Click Here For Get MetaStock Report")

        txtchoosedirectery.Text = getMetaDirectory()
        Me.Text = Me.Text & Space(20) & "Last Updated : " & getLastUpdateCash()


    End Sub

    Private Sub cmdshowdata_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdshowdata.Click
        If Not isValid() Then Exit Sub
        ' The heading carries the selected date, so a report made later shows which day was
        ' scanned.
        Label6.Text = "Stocks Closing Gap Up / Down on " & dtp.Value.ToShortDateString()
        lv.Items.Clear()
        showData()
        ' showData silently skips securities that fail, so an empty list can mean no security has
        ' data for that date, not only that none gapped.
        If lv.Items.Count < 1 Then
            MsgBox("DATA for this Date is not available/updated, please choose another Date in the LAST TRADED date option.", MsgBoxStyle.Information)
            Exit Sub
        End If
        MsgBox("Report Generated.", MsgBoxStyle.Information)
    End Sub

    Private Sub cmdBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBrowse.Click
        Dim fb As New FolderBrowserDialog
        If fb.ShowDialog = DialogResult.OK Then
            txtchoosedirectery.Text = fb.SelectedPath
        End If
    End Sub

    Private Sub cmdclear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdclear.Click
        clearForm()
    End Sub

    Private Sub lv_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles lv.ColumnClick
        algoSort.sort(lv, e.Column)
    End Sub

    Private Sub btnReport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReport.Click
        rep = New clsReport
        ' The report uses whatever lv holds at the time, including an empty list if Show Data has
        ' not run.
        rep.showReport(lv, Label1.Text, Label6.Text, "Reports generated using TorroNo.             " & _
            "www.torrono.example")
    End Sub

    ''' <summary>
    ''' dtp.Value is compared with the current date and time, so any date after now is rejected and
    ''' the offending control gets focus.
    ''' </summary>
    Public Function isValid() As Boolean
        If txtchoosedirectery.Text = "" Then
            MsgBox("Please specify MetaStock data directory.", MsgBoxStyle.Information)
            txtchoosedirectery.Focus()
            Return False
        End If
        If dtp.Value > Now Then
            MsgBox("Future date cannot be selected.", MsgBoxStyle.Information)
            dtp.Focus()
            Return False
        End If
        Return True
    End Function

    Public Sub clearForm()
        lv.Items.Clear()
        Label6.Text = "Stocks Closing Gap Up / Down"
    End Sub

    Public Sub showData()
        reader = New METALIBLib.MLReaderClass
        Dim CloseVal, HighVal, LowVal, VolVal, GapPercent As Double
        Dim YstHighVal, YstLowVal As Double
        Dim i As Integer
        Try
            i = 0
            reader.OpenDirectory(txtchoosedirectery.Text)
            reader.ReadMaster()
            ' ReadMaster runs once before the loop and again at the end of each pass, so each pass
            ' works on the security named by the latest master record.
            While reader.iMaRecordsLeft > 0
                Try
                    reader.OpenSecurityByName(reader.sMaSecName)
                    ' seekByDate receives the date as yyyyMMdd text and returns the reader, which
                    ' replaces the field before the day is read.
                    reader = seekByDate(dtp.Value.ToString("yyyyMMdd"), reader)
                    reader.ReadDay()
                    LowVal = reader.dSeLow
                    HighVal = reader.dSeHigh
                    VolVal = reader.dSeVolume
                    CloseVal = reader.dSeClose
                    ' ReadDay has moved past the chosen day, so stepping back two records reads
                    ' the day before it; if that record's date is 0, it steps back two more once.
                    reader.Seek(-2)
                    reader.ReadDay()
                    If reader.iSeDate = 0 Then reader.Seek(-2) : reader.ReadDay()
                    YstLowVal = reader.dSeLow
                    YstHighVal = reader.dSeHigh

                    ' i is the index the new row will get, so lv.Items(i) refers to the row just
                    ' added and the row number shown is i + 1.
                    i = lv.Items.Count
                    ' Gap up: yesterday's high 100 and today's low 100.5 give (100.5 - 100) * 100
                    ' / 100 = 0.5, which passes and is listed as 0.50.
                    If ((LowVal - YstHighVal) * 100) / YstHighVal >= 0.2 Then
                        ' Format returns text, which is converted back into the Double, so the
                        ' stored percentage is rounded to two decimals.
                        GapPercent = Format(((LowVal - YstHighVal) * 100) / YstHighVal, "0.00")
                        lv.Items.Add(i + 1)
                        lv.Items(i).SubItems.Add(dtp.Value.ToShortDateString)
                        lv.Items(i).SubItems.Add(reader.sMaSecName)
                        lv.Items(i).SubItems.Add(Format(CloseVal, "0.000"))
                        lv.Items(i).SubItems.Add(GapPercent)
                        lv.Items(i).SubItems.Add(Format(VolVal, "0.000"))
                        lv.Items(i).SubItems.Add("Gap Up")
                        lv.Items(i).BackColor = Color.Green
                        lv.Items(i).ForeColor = Color.White
                    ElseIf ((YstLowVal - HighVal) * 100) / YstLowVal >= 0.2 Then
                        GapPercent = Format(((YstLowVal - HighVal) * 100) / YstLowVal, "0.00")
                        lv.Items.Add(i + 1)
                        lv.Items(i).SubItems.Add(dtp.Value.ToShortDateString)
                        lv.Items(i).SubItems.Add(reader.sMaSecName)
                        lv.Items(i).SubItems.Add(Format(CloseVal, "0.000"))
                        lv.Items(i).SubItems.Add(GapPercent)
                        lv.Items(i).SubItems.Add(Format(VolVal, "0.000"))
                        lv.Items(i).SubItems.Add("Gap Down")
                        lv.Items(i).BackColor = Color.Red
                        lv.Items(i).ForeColor = Color.White
                    End If
                Catch ex As Exception
                Finally
                    reader.CloseSecurity()
                End Try
                reader.ReadMaster()
            End While
        Catch ex As Exception
            ' Errors outside the per-security block, such as opening the directory, stop the scan
            ' and are shown to the user.
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        Finally
            reader.CloseDirectory()
            reader = Nothing
        End Try
    End Sub
End Class
