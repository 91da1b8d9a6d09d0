' Scans each security in a MetaStock data directory and lists those whose closing price moved by
' 10% or more over a Monday-to-Friday week derived from the chosen date. The show button validates
' the inputs, then getDate turns the picker value into the form-level stDate/endDate pair.
' showData then walks the master records, reads the start and end closes for each security and
' fills the list view, which the column sorter and the report button reuse. getDate must run
' before showData, because showData reads both dates from those fields.
Option Strict Off
Option Explicit On
Imports METALIBLib
Public Class frmStockRallied
    ''' <summary>
    ''' Created fresh by showData for each scan and set to Nothing when the scan ends.
    ''' </summary>
    Dim reader As MLReader
    ''' <summary>
    ''' Week bounds written by getDate and read by showData and the Label6 caption.
    ''' </summary>
    Dim stDate, endDate As Date
    Public rep As clsReport

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Private Sub frmStockRallied_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim aTooltip As New ToolTip
        aTooltip.SetToolTip(dtp, " Select Last  Trade Date")
        aTooltip.SetToolTip(txtchoosedirectery, " Enter MetaStock File Path")
        aTooltip.SetToolTip(cmdBrowse, " Click Here For Choose MetaStock File Path")
        aTooltip.SetToolTip(cmdshowdata, " Click Here For Show MetaStock File")
        aTooltip.SetToolTip(cmdclear, " Click Here For Clear List View")
        aTooltip.SetToolTip(Button1, " Click Here For Get MetaStock Report")
        ' Prefills the directory box and appends the last-update text to the window title.
        txtchoosedirectery.Text = getMetaDirectory()
        Me.Text = Me.Text & Space(20) & "Last Updated : " & getLastUpdateCash()
    End Sub

    Private Sub cmdshowdata_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdshowdata.Click
        ' Validation stops the run before any dates, caption or list contents change.
        If isValid() = False Then Exit Sub
        getDate()
        Label6.Text = "Stocks Rallied / Corrected From " & stDate.ToShortDateString() & " To " & endDate.ToShortDateString()
        showData()
        ' An empty list means either that no security had data in the week or that no move reached
        ' the threshold, and both cases get the same message.
        If lv.Items.Count < 1 Then
            MsgBox("DATA for this Date is not available/updated, please choose another Date in the LAST TRADED date option.", MsgBoxStyle.Information)
        Else
            MsgBox("Report Generated.", MsgBoxStyle.Information)
        End If
    End Sub

    Private Sub cmdBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBrowse.Click
        Dim fd As New FolderBrowserDialog
        If fd.ShowDialog = Windows.Forms.DialogResult.OK Then
            txtchoosedirectery.Text = fd.SelectedPath
        End If
    End Sub

    Private Sub cmdclear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdclear.Click
        clearForm()
    End Sub

    Private Sub lv_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles lv.ColumnClick
        ' Sorting is delegated with the clicked column index.
        algoSort.sort(lv, e.Column)
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Each click builds a new report from the current list rows and the two label captions.
        rep = New clsReport
        rep.showReport(lv, Label1.Text, Label6.Text, "Reports generated using TorroNo.             www.stockreports.example")
    End Sub

    Sub getDate()
        stDate = dtp.Value
        endDate = dtp.Value
        ' DayOfWeek runs from Sunday=0 to Saturday=6. Sunday to Thursday step back to the previous
        ' week's Monday, so Wednesday goes back 9 days and Sunday goes back 6. Friday and Saturday
        ' use the current week's Monday, so Friday goes back 4 days and Saturday goes back 5.
        If stDate.DayOfWeek < DayOfWeek.Friday Then
            stDate = stDate.AddDays(-(6 + (stDate.DayOfWeek)))
        Else
            stDate = stDate.AddDays(-(stDate.DayOfWeek) + 1)
        End If

        ' The matching Friday: Sunday to Thursday go back to the previous Friday (Wednesday minus
        ' 5, Sunday minus 2), Friday stays, and Saturday goes back 1. A week counts as finished
        ' only once its Friday is reached.
        If endDate.DayOfWeek < DayOfWeek.Friday Then
            endDate = endDate.AddDays(-(2 + (endDate.DayOfWeek)))
        Else
            endDate = endDate.AddDays(-(endDate.DayOfWeek) + 5)
        End If

    End Sub

    Function isValid() As Boolean
        If txtchoosedirectery.Text = "" Then
            MsgBox("Please specify MetaStock data directory.", MsgBoxStyle.Information)
            txtchoosedirectery.Focus()
            Return False
        End If
        ' Only future dates are refused, while weekends and holidays are absorbed by the week
        ' arithmetic and the day search.
        If dtp.Value > Now Then
            MsgBox("Future date cannot be selected.", MsgBoxStyle.Information)
            dtp.Focus()
            Return False
        End If
        Return True
    End Function

    Sub clearForm()
        lv.Items.Clear()
        Label6.Text = "Stocks Rallied / Corrected"
    End Sub

    Sub showData()
        reader = New MLReader
        Try
            Dim serial_no As Integer = 0
            Dim percentChange As Double
            ' These calls sit inside the outer Try, so a bad path shows its message and the
            ' directory still gets closed.
            reader.OpenDirectory(txtchoosedirectery.Text)
            reader.ReadMaster()
            Dim st, en As Date
            Dim sc, ec, v As Double
            Dim startFound, endFound As Boolean

            ' The master record read before the loop selects the first security, and the
            ' ReadMaster call at the loop's end advances to the next one.
            While reader.iMaRecordsLeft > 0
                Try
                    reader.OpenSecurityByName(reader.sMaSecName)
                    startFound = False : endFound = False
                    st = stDate
                    en = endDate


                    ' Walks forward from Monday until a read succeeds without an exception, so a
                    ' missing Monday falls through to Tuesday's close.
                    While startFound = False AndAlso st <= en
                        Try
                            reader = seekByDate(CType(st.ToString("yyyyMMdd"), Integer), reader)
                            reader.ReadDay()
                            sc = reader.dSeClose
                            startFound = True
                        Catch ex As Exception
                            st = st.AddDays(1)
                        End Try
                    End While

                    ' Walks back from Friday, bounded by the start day that was found, so start
                    ' and end can land on the same day and give a zero change.
                    While endFound = False AndAlso st <= en
                        Try
                            reader = seekByDate(CType(en.ToString("yyyyMMdd"), Integer), reader)
                            reader.ReadDay()
                            ec = reader.dSeClose
                            v = reader.dSeVolume

                            endFound = True
                        Catch ex As Exception
                            en = en.AddDays(-1)
                        End Try
                    End While

                    ' A security with no readable day in the week is left out.
                    If endFound = True Then
                        If startFound = True Then
                            ' The current row count is the new row's index, and one more than that
                            ' is its displayed serial.
                            serial_no = lv.Items.Count
                            ' Rounded to two decimals before the test: a start of 50 and an end of
                            ' 56 gives 12.00, which is kept as Up, while an end of 46 gives -8.00,
                            ' which is dropped.
                            percentChange = CType(Format(((ec - sc) * 100) / sc, "0.00"), Double)
                            If percentChange >= 10.0# Or percentChange <= -10.0# Then
                                lv.Items.Add(CType(serial_no + 1, String))
                                lv.Items(serial_no).SubItems.Add(dtp.Value.ToShortDateString())
                                lv.Items(serial_no).SubItems.Add(reader.sMaSecName)
                                lv.Items(serial_no).SubItems.Add(Format(sc, "0.000"))
                                lv.Items(serial_no).SubItems.Add(Format(ec, "0.000"))
                                ' This column holds the size of the move, while its direction goes
                                ' into the last column and the row colour.
                                lv.Items(serial_no).SubItems.Add(IIf(percentChange < 0.0#, -1.0# * percentChange, percentChange))
                                lv.Items(serial_no).SubItems.Add(Format(v, "0.000"))
                                ' Shows which weekdays actually supplied the two closes after the
                                ' day search.
                                lv.Items(serial_no).SubItems.Add(st.DayOfWeek.ToString() & " / " & en.DayOfWeek.ToString())
                                If percentChange < 0 Then
                                    lv.Items(serial_no).SubItems.Add("Down")
                                    lv.Items(serial_no).BackColor = Color.Red
                                    lv.Items(serial_no).ForeColor = Color.White
                                Else
                                    lv.Items(serial_no).SubItems.Add("Up")
                                    lv.Items(serial_no).BackColor = Color.Green
                                    lv.Items(serial_no).ForeColor = Color.White
                                End If
                            End If
                        End If
                    End If

                Catch ee As Exception
                Finally
                    ' An error in one security is swallowed so that the scan continues, and that
                    ' security is closed either way.
                    reader.CloseSecurity()
                End Try
                reader.ReadMaster()
            End While
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        Finally
            ' The directory is closed and the reader dropped even after a failure.
            reader.CloseDirectory()
            reader = Nothing
        End Try
    End Sub
End Class
