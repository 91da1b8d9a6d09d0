' Scans a chosen security data directory through MLReader and lists every security whose close on
' the selected date moved at least 5% from the earlier record read. Rising rows are shown in green
' and falling rows in red. The browse, date and run controls feed showData, which only runs after
' isValid passes. The report button hands the filled list view and two label texts to clsReport.
Option Strict Off
Option Explicit On 
Public Class frmrallyingandcorrecting
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Created new by each showData run, then closed and set to Nothing in its Finally, so it holds
    ''' a value only while a scan is running.
    ''' </summary>
    Private reader As METALIBLib.MLReader
    Public rep As clsReport
    Private Sub frmrallyingandcorrecting_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'ToolTip Code......Start
        Dim ttp As New ToolTip()
        ttp.SetToolTip(dtp, " Select Last Trade Date")
        ttp.SetToolTip(txtchoosedirectery, " MetaStock Directory")
        ttp.SetToolTip(cmdBrowse, "Click Here For Choose Directory")
        ttp.SetToolTip(cmdshowdata, " Click Here For Run MetaStock Directory Path")
        ttp.SetToolTip(cmdclear, " Click Here For Clear List View")
        ttp.SetToolTip(cmdclose, " Click Here For Get MetaStock Report")
        'ToolTip Code......End
        txtchoosedirectery.Text = getMetaDirectory()
        ' Twenty spaces separate the form's existing caption from the last-update text taken from
        ' getLastUpdateCash.
        Me.Text = Me.Text + Space(20) + "Last Updated : " + getLastUpdateCash()
    End Sub

    Private Sub cmdshowdata_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdshowdata.Click
        If isValid() = False Then Exit Sub
        showData()
        ' showData never clears lv, so a repeated run appends rows and continues the numbering.
        ' Any run that adds no rows shows the date message.
        If lv.Items.Count < 1 Then
            MsgBox("DATA for this Date is not available/updated, please choose another Date in the LAST TRADED date option.", MsgBoxStyle.Information)
        Else
            MsgBox("Report Generated.", MsgBoxStyle.Information)
        End If
    End Sub


    Private Sub cmdclear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdclear.Click
        clearForm()
    End Sub

    Private Sub lv_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles lv.ColumnClick
        algoSort.sort(lv, e.Column)
    End Sub

    ''' <summary>
    ''' Despite its name, this button opens the report. A new clsReport is built for each click.
    ''' </summary>
    Private Sub cmdclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdclose.Click
        rep = New clsReport
        rep.showReport(lv, Label1.Text, Label6.Text, "Reports generated using TorroNo.             www.stockreports.example")
    End Sub

    Private Sub cmdBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBrowse.Click
        Dim dlg As New FolderBrowserDialog
        If dlg.ShowDialog = DialogResult.OK Then
            txtchoosedirectery.Text = dlg.SelectedPath
        End If
    End Sub

    Public Function isValid() As Boolean
        If txtchoosedirectery.Text = "" Then
            MsgBox("Please specify MetaStock data directory.", MsgBoxStyle.Information)
            txtchoosedirectery.Focus()
            Return False
        End If

        ' Now includes the current time, so any time of day today is accepted.
        If dtp.Value > Now Then
            MsgBox("Future date cannot be selected.", MsgBoxStyle.Information)
            dtp.Focus()
            Return False
        End If

        Return True
    End Function

    Public Sub clearForm()
        lv.Items.Clear()
        ' Restores the caption text of this label, which showReport receives as one of its
        ' arguments.
        Label6.Text = " Volume "
    End Sub

    Public Sub showData()
        reader = New METALIBLib.MLReader
        Try
            Dim i As Integer = 0, iRepCount As Integer
            Dim dVal As Double, dSeClose As Double, dSeVolume As Double
            Dim PercentMoving As Double
            reader.OpenDirectory(txtchoosedirectery.Text)
            reader.ReadMaster()
            ' The loop reads one master record per security. ReadMaster at the end of the body
            ' moves on to the next one.
            While reader.iMaRecordsLeft > 0
                Try
                    reader.OpenSecurityByName(reader.sMaSecName)

                    ' seekByDate takes the date as a yyyyMMdd string and returns the reader, which
                    ' replaces the field.
                    reader = seekByDate(dtp.Value.ToString("yyyyMMdd"), reader)

                    reader.ReadDay()
                    dSeVolume = reader.dSeVolume
                    dSeClose = reader.dSeClose
                    ' Seeking back after the read makes the next ReadDay load an earlier record,
                    ' which becomes the comparison base.
                    reader.Seek(-2)
                    reader.ReadDay()

                    ' If the record has a date of 0, the reader steps back once more and uses that
                    ' record instead.
                    If reader.iSeDate = 0 Then
                        reader.Seek(-2)
                        reader.ReadDay()
                    End If
                    dVal = reader.dSeClose
                    ' For example, a close of 105 against a base of 100 gives (5*100)/100 = 5, so
                    ' the row is added in green.
                    PercentMoving = ((dSeClose - dVal) * 100) / dVal
                    ' Items.Add appends the new row, so the count taken before the add becomes
                    ' that row's index.
                    iRepCount = lv.Items.Count
                    ' Moves strictly between -5 and 5 add no row.
                    If PercentMoving <= -5 Then
                        lv.Items.Add((iRepCount + 1).ToString())
                        lv.Items(iRepCount).SubItems.Add(dtp.Value.ToShortDateString)
                        lv.Items(iRepCount).SubItems.Add(reader.sMaSecName)
                        lv.Items(iRepCount).SubItems.Add(Format(dSeClose, "0.000"))
                        lv.Items(iRepCount).SubItems.Add(Format(PercentMoving, "0.00"))
                        lv.Items(iRepCount).SubItems.Add(Format(dSeVolume, "0.000"))

                        lv.Items(iRepCount).BackColor = Color.Red
                        lv.Items(iRepCount).ForeColor = Color.White

                    ElseIf PercentMoving >= 5 Then
                        lv.Items.Add((iRepCount + 1).ToString())
                        lv.Items(iRepCount).SubItems.Add(dtp.Value.ToShortDateString)
                        lv.Items(iRepCount).SubItems.Add(reader.sMaSecName)
                        lv.Items(iRepCount).SubItems.Add(Format(dSeClose, "0.000"))
                        lv.Items(iRepCount).SubItems.Add(Format(PercentMoving, "0.00"))
                        lv.Items(iRepCount).SubItems.Add(Format(dSeVolume, "0.000"))

                        lv.Items(iRepCount).BackColor = Color.Green
                        lv.Items(iRepCount).ForeColor = Color.White

                    End If


                Catch ex As Exception
                Finally
                    ' The security is closed even after an error, and the swallowed exception only
                    ' skips that security.
                    reader.CloseSecurity()
                End Try

                reader.ReadMaster()
            End While
        Catch ex As Exception
            ' Errors outside a single security, such as opening the directory, end the scan with a
            ' message. The directory is still closed afterwards.
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        Finally
            reader.CloseDirectory()
            reader = Nothing
        End Try
    End Sub

    
End Class
