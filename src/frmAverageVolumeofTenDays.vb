' Finds securities in a MetaStock data directory whose volume on a chosen date, and on the two
' trading days before it, is above the average of ten earlier daily volumes. The Load handler
' fills the directory box and the title. The show-data handler validates input, clears the list
' and calls showData, which fills the list view. Column clicks sort that list, and the close
' button builds a report from its rows and label texts. showData creates a new MLReader on each
' run and sets it to Nothing at the end.
Option Strict Off
Option Explicit On 
Imports METALIBLib
Public Class frmAverageVolumeofTenDays
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Dim reader As MLReader
    Public rep As clsReport

    Private Sub frmAverageVolumeofTenDays_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim t As ToolTip = New ToolTip()
        t.SetToolTip(cmdBrowse, "Click Here For Brows Meta File")
        t.SetToolTip(cmdshowdata, "Click Here For Get Meta Data")
        t.SetToolTip(cmdclear, "Click Here For Get New  Meta Data")
        t.SetToolTip(cmdclose, "Click Here For Get Repoprt")
        t.SetToolTip(txtchoosedirectery, "Select MetaStock File Directory Text")
        t.SetToolTip(dtp, "Select Date For MetaStock Data")

        ' Starts with the directory from getMetaDirectory, which the Browse button can replace.
        txtchoosedirectery.Text = getMetaDirectory()
        Me.Text = Me.Text + Space(20) + " Last Updated : " + getLastUpdateCash()
    End Sub

    Private Sub cmdshowdata_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdshowdata.Click
        ' Exiting here, before the list is cleared, keeps earlier results visible when input is
        ' rejected.
        If Not isValid() Then Exit Sub
        Label6.Text = "Ten Days Average Volume Before Date " & dtp.Value.ToShortDateString()
        lv.Items.Clear()
        showData()
        ' An empty list also happens when data exists but no security passes the volume test.
        If lv.Items.Count < 1 Then
            MsgBox("DATA for this Date is not available/updated, please choose another Date in the LAST TRADED date option.", MsgBoxStyle.Information)
        Else
            MsgBox("Report Generated.", MsgBoxStyle.Information)
        End If
    End Sub

    Private Sub cmdBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBrowse.Click
        Dim fd As FolderBrowserDialog
        fd = New FolderBrowserDialog
        If fd.ShowDialog() = Windows.Forms.DialogResult.OK Then
            txtchoosedirectery.Text = fd.SelectedPath
        End If

    End Sub

    Private Sub cmdclear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdclear.Click
        clearForm()

    End Sub

    Private Sub lv_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles lv.ColumnClick
        algoSort.sort(lv, e.Column)
    End Sub

    Private Sub cmdclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdclose.Click
        rep = New clsReport
        ' Label1 and Label6 supply the report headings, so the date text set in cmdshowdata_Click
        ' appears on the report.
        rep.showReport(lv, Label1.Text, Label6.Text, "Reports generated using TorroNo.             www.torroNo.example")
    End Sub
    ''' <summary>
    ''' Requires a non-empty directory and a date no later than the current time, and moves focus to
    ''' the field that fails.
    ''' </summary>
    Function isValid() As Boolean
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

    Sub clearForm()
        lv.Items.Clear()
        Label6.Text = "Ten Days Average Volume"
    End Sub
    Sub showData()
        reader = New MLReader
        Try
            Dim conPrice As Double
            Dim closePrice As Double
            Dim prev1Vol As Double
            Dim prev2Vol As Double
            Dim prev3Vol As Double
            Dim count As Integer
            Dim total As Double
            Dim tenDaysAverage As Double
            Dim sr As Integer

            sr = 0
            reader.OpenDirectory(txtchoosedirectery.Text)
            ' ReadMaster loads the first security record; the call at the end of the loop moves to
            ' the next one until iMaRecordsLeft reaches zero.
            reader.ReadMaster()
            While reader.iMaRecordsLeft > 0
                Try
                    reader.OpenSecurityByName(reader.sMaSecName)
                    ' seekByDate returns the reader placed at the chosen date, and that returned
                    ' reader replaces the field.
                    reader = seekByDate(dtp.Value.ToString("yyyyMMdd"), reader)
                    reader.ReadDay()
                    ' conPrice holds the chosen day's volume, not a price.
                    conPrice = reader.dSeVolume
                    closePrice = reader.dSeClose
                    total = 0
                    tenDaysAverage = 0
                    count = 0
                    ' count runs from 0 to 9, so exactly ten earlier records are added to total.
                    While count <= 9
                        ' Seeking back two and then reading one steps the reader back one record
                        ' on each pass.
                        reader.Seek(-2)
                        reader.ReadDay()

                        ' A record with a zero date is skipped by stepping back one more record.
                        If reader.iSeDate = 0 Then
                            reader.Seek(-2)
                            reader.ReadDay()
                        End If
                        If count = 2 Then
                            prev3Vol = reader.dSeVolume
                        End If
                        If count = 1 Then
                            prev2Vol = reader.dSeVolume
                        End If
                        If count = 0 Then
                            prev1Vol = reader.dSeVolume
                        End If
                        total = total + reader.dSeVolume
                        count = count + 1

                    End While
                    ' For example, ten volumes adding up to 50,000 give an average of 5,000. The
                    ' row is added only if the chosen day's volume and the first two earlier
                    ' volumes are each above 5,000.
                    tenDaysAverage = total / 10
                    ' sr equals the current item count, so the new item is at index sr and is
                    ' numbered sr + 1.
                    sr = lv.Items.Count
                    If conPrice > tenDaysAverage AndAlso prev2Vol > tenDaysAverage AndAlso prev1Vol > tenDaysAverage Then
                        lv.Items.Add(CStr(sr + 1))
                        lv.Items(sr).SubItems.Add(dtp.Value.ToShortDateString())
                        lv.Items(sr).SubItems.Add(reader.sMaSecName)
                        lv.Items(sr).SubItems.Add(Format(closePrice, "0.000"))
                        lv.Items(sr).SubItems.Add(Format(conPrice, "0.000"))
                        lv.Items(sr).SubItems.Add(Format(tenDaysAverage, "0.000"))
                    End If
                Catch ex As System.Exception
                Finally
                    reader.CloseSecurity()
                End Try
                reader.ReadMaster()
            End While
        Catch ex As System.Exception
            MsgBox(ex.Message(), MsgBoxStyle.Critical)
        Finally
            ' The directory is closed and the reader released even when the scan stops with an
            ' error.
            reader.CloseDirectory()
            reader = Nothing
        End Try

    End Sub
End Class
