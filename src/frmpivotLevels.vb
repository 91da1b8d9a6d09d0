' Builds a pivot-level table for chosen securities from a market-data directory read through
' METALIBLib.MLReader. The user picks a directory and date, then fills the left list with security
' names from the directory's master records. Names move between the left list (lb) and the right
' list (lb1) with buttons, double-clicks or prefix search. cmdShow checks the inputs, and showData
' reads the chosen day for each name in lb1 and writes one row per security into lv. That list
' view is then handed to clsReport for output.
Imports System.Math
Imports METALIBLib.MLReader


Public Class frmpivotLevels
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Replaced with a new clsReport each time cmdclose is clicked, so it refers to the last report
    ''' shown.
    ''' </summary>
    Public rep As clsReport

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    '*************************************************************************


    Private Sub frmpivotLevels_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The tooltip object is local, but SetToolTip registers it with the controls, so the hints
        ' stay active after Load returns.
        Dim ToolTip1 As New ToolTip
        ToolTip1.SetToolTip(Me.dtp, " Select Date For MetaStock Data")
        ToolTip1.SetToolTip(Me.txtchoosedirectery, " MetaStock Directory Text")
        ToolTip1.SetToolTip(Me.cmdBrowse, " Click Here For Choose MetaStock Directory")
        ToolTip1.SetToolTip(Me.cmdclear, " Click Here Clear List View")
        ToolTip1.SetToolTip(Me.cmdclose, " Click Here For Get MetaStock Report")
        ToolTip1.SetToolTip(Me.cmdOneValueLeftToRight, " Click Here For Get One Data From Left")
        ToolTip1.SetToolTip(Me.cmdonevalueRightToLeft, " Click Here For Get One Data From Right")
        ToolTip1.SetToolTip(Me.cmdallvalueRightToLeft, " Click Here For Get All Data From Right")
        ToolTip1.SetToolTip(Me.cmdallLeftToRight, " Click Here For Get All Data From Left")
        ToolTip1.SetToolTip(Me.cmdShow, " Click Here For Run MetaStock")
        ToolTip1.SetToolTip(Me.btnGetStocks, " Fills the Stocks from the selected MetaStock Directory")

        txtchoosedirectery.Text = getMetaDirectory()
        ' Twenty spaces separate the form's own caption from the last-updated text.
        Me.Text = Me.Text + Space(20) + "Last Updated : " + getLastUpdateCash()


    End Sub

    '*************************************************************************
    Private Sub cmdallLeftToRight_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdallLeftToRight.Click
        Dim i As Integer
        ' Every item is copied in order before the source list is cleared, because clearing inside
        ' the loop would shift the indexes being read.
        For i = 0 To lb.Items.Count - 1
            lb1.Items.Add(lb.Items.Item(i))
        Next
        lb.Items.Clear()
    End Sub

    '*************************************************************************
    Private Sub lv_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles lv.ColumnClick
        ' Sorting is handed to algoSort, which gets the list view and the index of the clicked
        ' column.
        algoSort.sort(lv, e.Column)
    End Sub

    '*************************************************************************
    Private Sub GetListBoxValue()
        Dim reader As METALIBLib.MLReader = New METALIBLib.MLReader


        Try

            reader.OpenDirectory(Me.txtchoosedirectery.Text)
            ' Reads the first master record before the loop, so iMaRecordsLeft and sMaSecName are
            ' set when the While condition is first checked.
            reader.ReadMaster()     ' get record structure

            ' Both lists and both search boxes are reset, so names from an earlier directory never
            ' mix with the new ones.
            lb.Items.Clear()
            lb1.Items.Clear()
            txtSAvail.Text = ""
            txtSSelect.Text = ""

            While reader.iMaRecordsLeft > 0
                reader.OpenSecurityByName(reader.sMaSecName)
                reader.ReadDay()
                lb.Items.Add(reader.sMaSecName)
                ' Moves on to the next master record; the loop stops when iMaRecordsLeft reaches
                ' zero.
                reader.ReadMaster()     ' get record structure
            End While

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        Finally
            ' Runs on success and on error, so the reader's security and directory are released
            ' even if reading stops partway.
            reader.CloseSecurity()
            reader.CloseDirectory()
        End Try
    End Sub


    '*************************************************************************
    Private Sub cmdShow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdShow.Click
        ' Validation comes first, so nothing is cleared or read when the directory is blank or the
        ' date is in the future.
        If Not isValid() Then Exit Sub

        If lb1.Items.Count = 0 Then
            MsgBox("There Is No Name Of Share In this List Box" + vbCrLf + "Select Share Name", MsgBoxStyle.Information)
            Exit Sub
        Else

            lv.Items.Clear()
            showData()

            ' An empty lv after showData means no selected security produced a row for that date.
            If lv.Items.Count < 1 Then
                MsgBox("DATA for this Date is not available/updated, please choose another Date in the LAST TRADED date option.", MsgBoxStyle.Information)
            Else
                MsgBox("Report Generated.", MsgBoxStyle.Information)
            End If

        End If

    End Sub
    '*************************************************************************
    Private Sub cmdBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBrowse.Click
        Dim d As New FolderBrowserDialog

        If d.ShowDialog() = DialogResult.OK Then
            Me.txtchoosedirectery.Text = d.SelectedPath
        End If


    End Sub
    '*************************************************************************
    Public Sub showData()

        Dim objMeta As METALIBLib.MLReader = New METALIBLib.MLReader
        Dim i As Integer
        Dim close1 As Double, yHigh As Double, yLow As Double, pivot As Double
        Dim r1 As Double, r2 As Double, s1 As Double, s2 As Double
        Dim lRecord As Integer

        Try
            lRecord = 0
            objMeta.OpenDirectory(txtchoosedirectery.Text)

            ' Each name in lb1 is handled inside its own Try. A security that cannot be opened,
            ' sought or read adds no row, and the loop goes on to the next name.
            For i = 0 To lb1.Items.Count - 1

                Try
                    objMeta.OpenSecurityByName(lb1.Items(i))
                    ' The date becomes a yyyyMMdd integer (year*10000 + month*100 + day).
                    ' seekByDate gets the reader and returns the reader that ReadDay then uses.
                    objMeta = seekByDate(CInt(dtp.Value.ToString("yyyyMMdd")), objMeta)
                    objMeta.ReadDay()

                    close1 = objMeta.dSeClose
                    yHigh = objMeta.dSeHigh
                    yLow = objMeta.dSeLow

                    ' Worked example: high 110, low 90, close 100 give pivot 100. Then r1 =
                    ' 200-110 = 90, s1 = 200-90 = 110, r2 = 100-20 = 80 and s2 = 100+20 = 120.
                    pivot = (yHigh + yLow + close1) / 3
                    r1 = 2 * pivot - yHigh
                    s1 = 2 * pivot - yLow

                    r2 = pivot - (yHigh - yLow)
                    s2 = pivot + (yHigh - yLow)

                    ' The item count before Add is the zero-based index of the new row. The first
                    ' column shows that index plus one, so rows are numbered from 1.
                    lRecord = lv.Items.Count
                    lv.Items.Add(lRecord + 1)
                    lv.Items.Item(lRecord).SubItems.Add(lb1.Items.Item(i))
                    ' Columns go in this order: name, close to three decimals, then r2, r1, pivot,
                    ' s1 and s2 to two decimals. With the example above this is 100.000, 80.00,
                    ' 90.00, 100.00, 110.00, 120.00.
                    lv.Items.Item(lRecord).SubItems.Add(Format(close1, "0.000"))
                    lv.Items.Item(lRecord).SubItems.Add(Format(r2, "0.00"))
                    lv.Items.Item(lRecord).SubItems.Add(Format(r1, "0.00"))
                    lv.Items.Item(lRecord).SubItems.Add(Format(pivot, "0.00"))
                    lv.Items.Item(lRecord).SubItems.Add(Format(s1, "0.00"))
                    lv.Items.Item(lRecord).SubItems.Add(Format(s2, "0.00"))

                Catch ex As Exception

                Finally
                    ' Each security is closed before the next is opened, whether or not its row
                    ' was added.
                    objMeta.CloseSecurity()
                End Try


            Next

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)

        Finally
            objMeta.CloseDirectory()
        End Try


    End Sub
    '*************************************************************************
    Private Sub cmdOneValueLeftToRight_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOneValueLeftToRight.Click
        If lb.SelectedItems.Count > 0 Then
            ' With a single selection, SelectedItems(0) and SelectedIndex point to the same item,
            ' so that item is added to lb1 and then removed from lb.
            lb1.Items.Add(lb.SelectedItems.Item(0))
            lb.Items.RemoveAt(lb.SelectedIndex)
            ' Clearing the search boxes also fires their TextChanged handlers, which reset the
            ' list selections.
            txtSAvail.Text = ""
            txtSSelect.Text = ""
        End If


    End Sub
    '*************************************************************************
    Private Sub cmdonevalueRightToLeft_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdonevalueRightToLeft.Click
        If lb1.SelectedItems.Count > 0 Then
            lb.Items.Add(lb1.SelectedItems.Item(0))
            lb1.Items.RemoveAt(lb1.SelectedIndex)
            txtSAvail.Text = ""
            txtSSelect.Text = ""
        End If
    End Sub

    '*************************************************************************
    Private Sub cmdallvalueRightToLeft_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdallvalueRightToLeft.Click
        Dim i As Integer
        ' Mirrors cmdallLeftToRight: everything is copied to lb first, then lb1 is emptied in one
        ' step.
        For i = 0 To lb1.Items.Count - 1
            lb.Items.Add(lb1.Items.Item(i))
        Next
        lb1.Items.Clear()


    End Sub
    '*************************************************************************
    Private Sub cmdclear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdclear.Click
        lv.Items.Clear()
    End Sub

    '*************************************************************************
    Private Sub cmdclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdclose.Click
        rep = New clsReport
        ' Passes the list view as it is, with its current sort order, plus both label captions and
        ' a footer string.
        rep.showReport(lv, Label1.Text, Label6.Text, "Reports generated using TorroNo.             www.reportsvendor.example")

    End Sub
    '*************************************************************************
    Public Function isValid() As Boolean

        ' isValid returns False by assigning to the function name before Exit Function. Only the
        ' final Return gives True.
        If Me.txtchoosedirectery.Text = "" Then
            MsgBox("Please specify MetaStock data directory.", MsgBoxStyle.Information)
            txtchoosedirectery.Focus()
            isValid = False
            Exit Function
        End If

        ' Compares full date-times with Now, so a later time on today's date is also rejected.
        If dtp.Value > Now() Then
            MsgBox("Future date cannot be selected.", MsgBoxStyle.Information)
            dtp.Focus()
            isValid = False
            Exit Function
        End If

        Return True

    End Function

    '*************************************************************************
    Private Sub lb_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lb.DoubleClick
        ' Double-clicking reuses the button handler, so it moves the item the same way and clears
        ' the search boxes.
        cmdOneValueLeftToRight_Click(cmdOneValueLeftToRight, New EventArgs)
    End Sub

    '*************************************************************************
    Private Sub lb1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lb1.DoubleClick
        cmdonevalueRightToLeft_Click(cmdonevalueRightToLeft, New EventArgs)
    End Sub

    '*************************************************************************
    Private Sub txtSAvail_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSAvail.TextChanged
        ' FindString returns the first item that starts with the typed text. It returns -1 when
        ' none matches, and that clears the selection.
        lb.SelectedIndex = lb.FindString(txtSAvail.Text)
    End Sub

    '*************************************************************************
    Private Sub txtSSelect_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSSelect.TextChanged
        lb1.SelectedIndex = lb1.FindString(txtSSelect.Text)
    End Sub

    '*************************************************************************
    Private Sub lb_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lb.Click
        ' Setting the box text fires txtSAvail_TextChanged, which selects the first item that
        ' starts with the clicked name.
        txtSAvail.Text = lb.SelectedItem
    End Sub

    '*************************************************************************
    Private Sub lb1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lb1.Click
        txtSSelect.Text = lb1.SelectedItem
    End Sub

    '*************************************************************************
    Private Sub btnGetStocks_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGetStocks.Click
        ' The lists are filled only on this click, not on Load, so they stay empty until the
        ' directory is confirmed.
        GetListBoxValue()

    End Sub
End Class
