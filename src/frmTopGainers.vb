' Builds a list of securities from a MetaStock data directory that traded at least a given volume
' on a chosen date, with each one's close and percentage change. Load fills the directory box and
' caption. The show button runs isValid, and only if it passes does it call showData. showData
' walks every master record and appends qualifying rows to lv. Clearing empties lv, column clicks
' sort it, and the close button hands lv and the two labels to clsReport.
Option Strict Off
Option Explicit On
Imports METALIBLib
Public Class frmTopGainers
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Only in use while showData runs; it is created at the start and set to Nothing at the end.
    ''' </summary>
    Dim reader As METALIBLib.MLReader

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' Replaced with a new clsReport on each click of the close button.
    ''' </summary>
    Public rep As clsReport

    Private Sub frmTopGainers_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim t As New ToolTip()
        t.SetToolTip(dtp, " Select Last  Trade Date")
        t.SetToolTip(txtchoosedirectery, " Enter MetaStock File Path")
        t.SetToolTip(cmdBrowse, " Click Here For Choose MetaStock File Path")
        t.SetToolTip(txtvolume, "Enter Volume")
        t.SetToolTip(cmdshowdata, " Click Here For Show MetaStock File")
        t.SetToolTip(cmdclear, " Click Here For Clear List View")
        t.SetToolTip(cmdclose, " Click Here For Get MetaStock Report")
        txtchoosedirectery.Text = getMetaDirectory()
        ' Text on the right is the current caption, so the date is appended to it.
        Me.Text = Text & Space(20) & "Last Updated : " & getLastUpdateCash()
    End Sub

    Private Sub cmdshowdata_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdshowdata.Click
        If Not isValid() Then Exit Sub
        Label6.Text = " Volume " & txtvolume.Text
        showData()

        ' An empty list may also mean no security met the volume, or that every security failed,
        ' since showData swallows per-security errors.
        If lv.Items.Count < 1 Then
            MsgBox("DATA for this Date is not available/updated, please choose another Date in the LAST TRADED date option.", MsgBoxStyle.Information + MsgBoxStyle.ApplicationModal)

        Else
            MsgBox("Report Generated.", MsgBoxStyle.Information + MsgBoxStyle.ApplicationModal)
        End If
    End Sub

    Private Sub cmdclear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdclear.Click
        clearForm()
    End Sub

    Private Sub lv_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles lv.ColumnClick
        algoSort.sort(lv, e.Column)
    End Sub

    Private Sub cmdBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBrowse.Click
        Dim browseDialog As New FolderBrowserDialog
        If browseDialog.ShowDialog = Windows.Forms.DialogResult.OK Then
            txtchoosedirectery.Text = browseDialog.SelectedPath
        End If
    End Sub

    Private Sub cmdclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdclose.Click
        rep = New clsReport
        ' Label6 carries the volume that cmdshowdata_Click set for the last run.
        rep.showReport(lv, Label1.Text, Label6.Text, "Reports generated using TorroNo.             www.stockreports.example")
    End Sub
    ''' <summary>
    ''' Checks run in order and stop at the first failure, moving focus to the control at fault. The
    ''' date test also compares time of day against Now.
    ''' </summary>
    Public Function isValid() As Boolean
        If (txtchoosedirectery.Text = "") Then
            MsgBox("Please specify MetaStock data directory.", MsgBoxStyle.Information + MsgBoxStyle.ApplicationModal)
            txtchoosedirectery.Focus()
            Return False
        ElseIf dtp.Value > Now Then
            MsgBox("Future date cannot be selected.", MsgBoxStyle.Information + MsgBoxStyle.ApplicationModal)
            dtp.Focus()
            Return False
        ElseIf (Trim(txtvolume.Text)) = "" OrElse Not IsNumeric(txtvolume.Text) Then
            MsgBox("Please specify volume.", MsgBoxStyle.Information + MsgBoxStyle.ApplicationModal)
            txtvolume.Text = ""
            txtvolume.Focus()
            Return False
        Else
            Return True
        End If
    End Function

    Public Sub clearForm()
        lv.Items.Clear()
        Label6.Text = " Volume "
    End Sub


    Public Sub showData()
        reader = New MLReader
        Dim i As Integer
        Dim closeP, closePYsd, PercentgainorLoss, volTdy As Double

        Try
            i = 0
            reader.OpenDirectory(txtchoosedirectery.Text)

            reader.ReadMaster()
            While reader.iMaRecordsLeft > 0
                Try
                    reader.OpenSecurityByName(reader.sMaSecName)
                    ' The date is passed as a yyyyMMdd integer.
                    reader = seekByDate(CInt(dtp.Value.ToString("yyyyMMdd")), reader)
                    reader.ReadDay()

                    volTdy = reader.dSeVolume
                    closeP = reader.dSeClose
                    If volTdy >= CDbl(txtvolume.Text) Then
                        ' Steps back two records and reads again to get the prior close; if that
                        ' record's date is 0, it steps back two more.
                        reader.Seek(-2)
                        reader.ReadDay()
                        If reader.iSeDate = 0 Then
                            reader.Seek(-2)
                            reader.ReadDay()
                        End If

                        closePYsd = reader.dSeClose
                        ' For example, a close of 110 and a prior close of 100 gives (10 * 100) /
                        ' 100 = 10.00. A prior close of 0 yields Infinity or NaN rather than an
                        ' error, so the row is still added.
                        PercentgainorLoss = ((closeP - closePYsd) * 100) / closePYsd
                        ' The row index is taken from the current count, so the serial number is
                        ' one above it.
                        i = lv.Items.Count
                        lv.Items.Add(CStr(i + 1))
                        lv.Items(i).SubItems.Add(dtp.Value.ToShortDateString())
                        lv.Items(i).SubItems.Add(reader.sMaSecName)
                        lv.Items(i).SubItems.Add(Format$(closeP, "0.000"))
                        lv.Items(i).SubItems.Add(Format$(PercentgainorLoss, "0.00"))
                        lv.Items(i).SubItems.Add(Format$(volTdy, "0.000"))
                    End If
                Catch ex As Exception
                Finally
                    reader.CloseSecurity()
                End Try
                reader.ReadMaster()
            End While

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        Finally
            ' Runs even after an error, so the directory is closed on every exit path.
            reader.CloseDirectory()
            reader = Nothing
        End Try
    End Sub

End Class
