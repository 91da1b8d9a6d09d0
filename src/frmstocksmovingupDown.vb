''' <summary>
''' Scans every security in a chosen data directory and lists those whose daily highs rose, or whose
''' lows fell, at each step across the three bars before the selected date and that date itself. The
''' Show button validates the inputs, then showData walks the master records with one reader and
''' adds a green HH row or a red LL row for each match. The list view is shared state: showData
''' appends to it without clearing, the clear button empties it and resets the caption, column
''' clicks sort it, and the report button passes its rows to a new clsReport.
''' </summary>
Public Class frmstocksmovingupDown
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Created fresh in each showData call and set to Nothing afterwards, so it keeps no state
    ''' between scans.
    ''' </summary>
    Dim reader As METALIBLib.MLReader
    ''' <summary>
    ''' Replaced with a new instance on every report click.
    ''' </summary>
    Public rep As clsReport

    Private Sub frmstocksmovingupDown_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim tool As New System.Windows.Forms.ToolTip()
        tool.SetToolTip(Me.dtp, " Select Last  Trade Date")
        tool.SetToolTip(Me.txtchoosedirectery, " Enter MetaStock File Path")
        tool.SetToolTip(Me.cmdBrowse, " Click Here For Choose MetaStock File Path")
        tool.SetToolTip(Me.cmdshowdata, " Click Here For Show MetaStock File")
        tool.SetToolTip(Me.cmdclear, " Click Here For Clear List View")
        tool.SetToolTip(Me.cmdclose, " Click Here For Get MetaStock Report")
        ' Prefills the directory path and appends the last-update text to the caption after 20
        ' spaces of padding.
        Me.txtchoosedirectery.Text = getMetaDirectory()
        Me.Text = Me.Text + Space(20) + "Last Updated : " + getLastUpdateCash()
    End Sub

    Private Sub cmdshowdata_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdshowdata.Click
        ' Stops before scanning when isValid has already shown its message.
        If isValid() = False Then Exit Sub
        Call showData()
        ' An empty list after the scan is read as missing data for the chosen date; because
        ' earlier rows are kept, this message appears only when the list was already empty before
        ' the scan.
        If Me.lv.Items.Count < 1 Then
            MsgBox("DATA for this Date is not available/updated, please choose another Date in the LAST TRADED date option.", MsgBoxStyle.Information)
        Else : MsgBox("Report Generated.", MsgBoxStyle.Information)
        End If
    End Sub

    Private Sub cmdclear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdclear.Click
        Call clearForm()
    End Sub

    Private Sub lv_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles lv.ColumnClick
        algoSort.sort(Me.lv, e.Column)
    End Sub

    Private Sub cmdBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBrowse.Click
        Dim fld As New Windows.Forms.FolderBrowserDialog()
        If fld.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Me.txtchoosedirectery.Text = fld.SelectedPath
        End If
    End Sub

    Private Sub cmdbrows_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdbrows.Click
        Dim fld As New Windows.Forms.FolderBrowserDialog()
        If fld.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Me.txtchoosedirectery.Text = fld.SelectedPath
        End If
    End Sub

    Private Sub cmdclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdclose.Click
        ' Each click builds a new report from the list view's current rows and the two label
        ' texts.
        rep = New clsReport()
        rep.showReport(Me.lv, Me.Label1.Text, Me.Label6.Text, "Reports generated using TorroNo.             www.torroNo.com")

    End Sub

    Function isValid() As Boolean
        ' A StrComp result of 0 means the text equals the empty string, so a blank path is
        ' rejected; a path of only spaces passes.
        If StrComp(Me.txtchoosedirectery.Text, "") = 0 Then
            MsgBox("Please specify MetaStock data directory.", MsgBoxStyle.Information)
            Me.txtchoosedirectery.Focus()
            Return False
        End If
        ' Full date-time values are compared, so any moment up to the current time is accepted.
        If Me.dtp.Value > Now Then
            MsgBox("Future date cannot be selected.", MsgBoxStyle.Information)
            Me.dtp.Focus()
            Return False
        End If
        Return True
    End Function

    Sub clearForm()
        Me.lv.Items.Clear()
        ' Restores the default caption.
        Me.Label6.Text = "Stock List Up / Down from Three Cosecutive Days"
    End Sub

    Sub showData()
        reader = New METALIBLib.MLReaderClass()
        Try
            Dim c As Double
            Dim cur_high, cur_low As Double
            Dim z, flag As Integer
            Dim HH1, HH2, HH3 As Double
            Dim LL1, LL2, LL3 As Double
            Dim vol As Double

            flag = 0

            ' A failure opening the directory or reading the master goes to the outer Catch, which
            ' shows the message; the outer Finally closes the directory either way.
            reader.OpenDirectory(Me.txtchoosedirectery.Text)
            reader.ReadMaster()

            ' ReadMaster runs once before the loop and again at the end of each pass, so each pass
            ' works on the security record just read.
            Do While reader.iMaRecordsLeft > 0

                Try
                    ' Errors inside this inner block are swallowed, so a security that cannot be
                    ' opened or positioned is skipped and the scan moves on to the next one.
                    reader.OpenSecurityByName(reader.sMaSecName)
                    ' The date is passed as an eight-digit year-month-day string, and the reader
                    ' returned by seekByDate replaces the current one.
                    reader = seekByDate(Me.dtp.Value.ToString("yyyyMMdd"), reader)    ' seek to the startdate
                    reader.ReadDay()  ' current date

                    ' The bar at the selected date supplies the close and volume shown in the row,
                    ' plus the high and low that start each comparison.
                    vol = reader.dSeVolume
                    c = reader.dSeClose
                    cur_high = reader.dSeHigh
                    cur_low = reader.dSeLow

                    ' Each Seek(-2) followed by ReadDay steps to an earlier bar. A read whose date
                    ' is 0 triggers exactly one more step back. HH1/LL1 come from the nearest
                    ' earlier bar, HH2/LL2 from the one before, and HH3/LL3 from the one before
                    ' that.
                    reader.Seek(-2)
                    reader.ReadDay()
                    If reader.iSeDate = 0 Then
                        reader.Seek(-2)
                        reader.ReadDay()
                    End If
                    HH1 = reader.dSeHigh
                    LL1 = reader.dSeLow

                    reader.Seek(-2)
                    reader.ReadDay()
                    If reader.iSeDate = 0 Then
                        reader.Seek(-2)
                        reader.ReadDay()
                    End If
                    HH2 = reader.dSeHigh
                    LL2 = reader.dSeLow

                    reader.Seek(-2)
                    reader.ReadDay()
                    If reader.iSeDate = 0 Then
                        reader.Seek(-2)
                        reader.ReadDay()
                    End If
                    HH3 = reader.dSeHigh
                    LL3 = reader.dSeLow

                    ' z is the index the next item will get, and z + 1 is the one-based row number
                    ' shown in the first column.
                    z = lv.Items.Count
                    ' Needs three strict rises ending at the selected bar. For example, highs of
                    ' 100, 101, 103, 105 from oldest to newest match, but 100, 101, 101, 105 do
                    ' not because the two equal highs fail.
                    If cur_high > HH1 AndAlso HH1 > HH2 AndAlso HH2 > HH3 Then
                        lv.Items.Add(CStr(z + 1))
                        lv.Items(z).SubItems.Add(Me.dtp.Value.ToShortDateString)
                        lv.Items(z).SubItems.Add(reader.sMaSecName)
                        lv.Items(z).SubItems.Add(Format(c, "0.000"))
                        lv.Items(z).SubItems.Add("HH")
                        lv.Items(z).SubItems.Add(Format(vol, "0.000"))
                        lv.Items(z).BackColor = Color.Green
                        lv.Items(z).ForeColor = Color.White
                    End If

                    z = lv.Items.Count
                    ' z is recounted after the HH check, so a security whose highs rose and whose
                    ' lows fell by these rules gets both rows, each numbered in turn.
                    If cur_low < LL1 AndAlso LL1 < LL2 AndAlso LL2 < LL3 Then
                        lv.Items.Add(CStr(z + 1))
                        lv.Items(z).SubItems.Add(Me.dtp.Value.ToShortDateString)
                        lv.Items(z).SubItems.Add(reader.sMaSecName)
                        lv.Items(z).SubItems.Add(Format(c, "0.000"))
                        lv.Items(z).SubItems.Add("LL")
                        lv.Items(z).SubItems.Add(Format(vol, "0.000"))
                        lv.Items(z).BackColor = Color.Red
                        lv.Items(z).ForeColor = Color.White
                    End If

                Catch ex As Exception
                Finally
                    ' Runs whether or not the bar reads failed, so each opened security is closed
                    ' before the next master record is read.
                    reader.CloseSecurity()
                End Try
                reader.ReadMaster()
            Loop
        Catch EX As Exception
            MsgBox(EX.Message, MsgBoxStyle.Critical)
        Finally
            reader.CloseDirectory()
            reader = Nothing
        End Try
    End Sub

End Class
