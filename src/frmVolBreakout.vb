''' <summary>
''' Builds a volume-breakout list from a MetaStock-format data folder and a chosen last trade date.
''' The show button validates both inputs, empties the list and calls showData. showData walks every
''' security in the folder's master list and adds a coloured row wherever that day's volume beats
''' the average of the ten records read before it. The list can then be re-sorted by column,
''' cleared, or passed with two label captions to clsReport for a report. The reader field is only
''' set while showData runs: it creates the reader, then closes the directory and sets the field to
''' Nothing on the way out.
''' </summary>
Public Class frmVolBreakout
    Inherits System.Windows.Forms.Form
    Dim reader As METALIBLib.MLReader
    Public rep As clsReport

    Private Sub frmVolBreakout_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' -------------------------------------------------------------------
        ' VARIABLE LIST
        ' -------------------------------------------------------------------
        ' -------------------------------------------------------------------
        ' VARIABLE LIST - END
        ' -------------------------------------------------------------------  
        Dim tip As System.Windows.Forms.ToolTip = New ToolTip()
        tip.SetToolTip(dtp, " Select Last  Trade Date")
        tip.SetToolTip(txtchoosedirectery, " Enter MetaStock File Path")
        tip.SetToolTip(cmdBrowse, " Click Here For Choose MetaStock File Path")
        tip.SetToolTip(cmdshowdata, " Click Here For Show MetaStock File")
        tip.SetToolTip(cmdclear, " Click Here For Clear List View")
        tip.SetToolTip(Button1, " Click Here For Get MetaStock Report")
        ' The folder box starts with the value from getMetaDirectory, which the user can overwrite
        ' by typing or by using Browse.
        txtchoosedirectery.Text = getMetaDirectory()

        ' The caption gains twenty spaces and the text from getLastUpdateCash once, when the form
        ' loads.
        Me.Text = Me.Text + Space(20) + "Last Updated : " + getLastUpdateCash()

    End Sub

    Private Sub cmdshowdata_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdshowdata.Click
        ' -------------------------------------------------------------------
        ' VARIABLE LIST
        ' -------------------------------------------------------------------
        ' -------------------------------------------------------------------
        ' VARIABLE LIST - END
        ' -------------------------------------------------------------------  
        If isValid() = False Then Exit Sub
        ' The caption is set before the scan and later passed to the report as its subtitle, so a
        ' report carries the date of the last show.
        Label6.Text = "Stocks with Volume Breakout on " + dtp.Value.ToShortDateString()
        ' Clearing first matters because showData appends, and row numbers come from the item
        ' count, so they restart at 1.
        lv.Items.Clear()
        showData()
        ' Zero rows after the scan, whatever the reason, is reported to the user as missing data
        ' for the chosen date.
        If lv.Items.Count < 1 Then
            MsgBox("DATA for this Date is not available/updated, please choose another Date in the LAST TRADED date option.", MsgBoxStyle.Information)
            Exit Sub
        Else
            MsgBox("Report Generated.", MsgBoxStyle.Information)
        End If
    End Sub

    Private Sub cmdBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBrowse.Click
        ' -------------------------------------------------------------------
        ' VARIABLE LIST
        ' -------------------------------------------------------------------
        ' -------------------------------------------------------------------
        ' VARIABLE LIST - END
        ' -------------------------------------------------------------------  
        Dim fb As New FolderBrowserDialog
        ' Only OK copies the path; Cancel leaves the current folder text unchanged.
        If (fb.ShowDialog() = Windows.Forms.DialogResult.OK) Then
            txtchoosedirectery.Text = fb.SelectedPath
        End If
        fb.Dispose()
    End Sub

    Private Sub cmdclear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdclear.Click
        ' -------------------------------------------------------------------
        ' VARIABLE LIST
        ' -------------------------------------------------------------------
        ' -------------------------------------------------------------------
        ' VARIABLE LIST - END
        ' -------------------------------------------------------------------  
        clearForm()
    End Sub

    Private Sub lv_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles lv.ColumnClick
        ' -------------------------------------------------------------------
        ' VARIABLE LIST
        ' -------------------------------------------------------------------
        ' -------------------------------------------------------------------
        ' VARIABLE LIST - END
        ' -------------------------------------------------------------------  
        algoSort.sort(lv, e.Column)
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' -------------------------------------------------------------------
        ' VARIABLE LIST
        ' -------------------------------------------------------------------
        ' -------------------------------------------------------------------
        ' VARIABLE LIST - END
        ' -------------------------------------------------------------------  
        rep = New clsReport()
        rep.showReport(lv, Label1.Text, Label6.Text, "Reports generated using TorroNo.             www.torroNo.com")
    End Sub

    Public Function isValid() As Boolean
        ' -------------------------------------------------------------------
        ' VARIABLE LIST
        ' -------------------------------------------------------------------
        ' -------------------------------------------------------------------
        ' VARIABLE LIST - END
        ' -------------------------------------------------------------------
        If txtchoosedirectery.Text = "" Then
            MsgBox("Please specify MetaStock data directory.", MsgBoxStyle.Information)
            txtchoosedirectery.Focus()
            Return (False)
        End If
        ' The full DateTimePicker value, time included, is compared with the current date and
        ' time.
        If dtp.Value > Now Then
            MsgBox("Future date cannot be selected.", MsgBoxStyle.Information)
            dtp.Focus()
            Return (False)
        End If
        Return (True)
    End Function

    Public Sub clearForm()
        ' -------------------------------------------------------------------
        ' VARIABLE LIST
        ' -------------------------------------------------------------------
        ' -------------------------------------------------------------------
        ' VARIABLE LIST - END
        ' -------------------------------------------------------------------  
        lv.Items.Clear()
        ' Restores the caption without a date, matching the list's empty state.
        Label6.Text = "Stocks with Volume Breakout"
    End Sub

    ''' <summary>
    ''' Scans every security in the chosen folder and adds one row for each breakout. Rows are
    ''' appended after any already in the list, which the show button and Clear empty first.
    ''' </summary>
    Public Sub showData()
        ' -------------------------------------------------------------------
        ' VARIABLE LIST
        ' -------------------------------------------------------------------
        Dim avgVol, last, vol As Double
        Dim count As Integer
        Dim temp As Double
        Dim i, no As Integer
        ' -------------------------------------------------------------------
        ' VARIABLE LIST - END
        ' -------------------------------------------------------------------  
        reader = New METALIBLib.MLReaderClass
        Try
            i = 0
            reader.OpenDirectory(txtchoosedirectery.Text)
            ' Each ReadMaster call loads the next master record; the loop continues while
            ' iMaRecordsLeft is above zero, and the read at the loop's end advances it.
            reader.ReadMaster()
            While reader.iMaRecordsLeft > 0
                Try
                    reader.OpenSecurityByName(reader.sMaSecName)
                    ' The picked date goes to seekByDate as an eight-digit yyyyMMdd integer, and
                    ' the reader it returns replaces the field.
                    reader = seekByDate(CInt(dtp.Value.ToString("yyyyMMdd")), reader)
                    ' After this read, dSeVolume and dSeClose hold that day's volume and close.
                    reader.ReadDay()

                    'Is Time to get stock data
                    vol = reader.dSeVolume
                    last = reader.dSeClose
                    temp = 0.0
                    avgVol = 0.0
                    ' Ten passes each seek back two places and read one record, adding its volume.
                    ' If that record's date field is 0, the pass steps back once more and reads
                    ' again before adding.
                    For count = 0 To 9
                        reader.Seek(-2)
                        reader.ReadDay()
                        If reader.iSeDate = 0 Then
                            reader.Seek(-2)
                            reader.ReadDay()
                        End If
                        temp = temp + reader.dSeVolume
                    Next

                    ' Example: ten volumes summing to 1,000,000 give an average of 100,000.
                    avgVol = temp / 10.0
                    ' With that average, a volume of 160,000 reaches 150,000 and gets a green row.
                    ' A volume of 120,000 gets a blue row, and 100,000 gets no row. Both branches
                    ' need a positive average, so a zero history adds nothing.
                    If (avgVol * 1.5 <= vol And avgVol > 0) Then
                        no = lv.Items.Count
                        lv.Items.Add((no + 1).ToString)
                        lv.Items(no).SubItems.Add(dtp.Value.ToShortDateString)
                        lv.Items(no).SubItems.Add(reader.sMaSecName)
                        lv.Items(no).SubItems.Add(Format(last, "0.000"))
                        lv.Items(no).SubItems.Add(Format(avgVol, "0.000"))
                        lv.Items(no).SubItems.Add(Format(vol, "0.000"))
                        ' Green rows leave the sixth sub-column blank and put Yes in the seventh;
                        ' blue rows do the reverse, so the two columns separate the two levels.
                        lv.Items(no).SubItems.Add("")
                        lv.Items(no).SubItems.Add("Yes")
                        lv.Items(no).BackColor = Color.Green
                        lv.Items(no).ForeColor = Color.White
                    ElseIf ((avgVol < vol) And avgVol > 0) Then
                        no = lv.Items.Count
                        lv.Items.Add((no + 1).ToString)
                        lv.Items(no).SubItems.Add(dtp.Value.ToShortDateString)
                        lv.Items(no).SubItems.Add(reader.sMaSecName)
                        lv.Items(no).SubItems.Add(Format(last, "0.000"))
                        lv.Items(no).SubItems.Add(Format(avgVol, "0.000"))
                        lv.Items(no).SubItems.Add(Format(vol, "0.000"))
                        lv.Items(no).SubItems.Add("Yes")
                        lv.Items(no).SubItems.Add("")
                        lv.Items(no).BackColor = Color.Blue
                        lv.Items(no).ForeColor = Color.White
                    End If
                Catch ee As Exception
                Finally
                    reader.CloseSecurity()
                End Try
                reader.ReadMaster()
            End While
        Catch xe As Exception
            MsgBox(xe.Message, MsgBoxStyle.Critical)
        Finally
            ' The directory is closed and the field cleared however the scan ended.
            reader.CloseDirectory()
            reader = Nothing
        End Try

    End Sub

End Class
