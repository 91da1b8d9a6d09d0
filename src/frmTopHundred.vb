' Builds a list of the top hundred securities by volume for one trading date, read from a
' MetaStock data directory through the METALIBLib reader, and shows it in the list view lv. The
' Show button validates the inputs. Then gettopvalue gathers each security's close and volume into
' a hashtable, fillLv writes the rows, algoSort orders them by volume, and TopHundredData trims
' and renumbers them. The list view's rows are the shared state: sorting, trimming, reporting and
' clearing all act on whatever rows it currently holds.
Imports METALIBLib
Public Class frmTopHundred
    ''' <summary>
    ''' Replaced with a new report object on each Close click.
    ''' </summary>
    Public rep As clsReport

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Private Sub cmdshowdata_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdshowdata.Click
        ' isValid has already shown its message and moved focus, so this only stops before any
        ' directory is read.
        If Me.isValid = False Then
            Exit Sub
        End If
        gettopvalue()
        Label6.Text = "List Of Top Hundred Data on " + dtp.Value.ToShortDateString
        ' An empty list means no security produced a row, either because each one failed inside
        ' gettopvalue or because the directory had no master records.
        If lv.Items.Count < 1 Then
            MsgBox("DATA for this Date is not available/updated, please choose another Date in the LAST TRADED date option.", MsgBoxStyle.Information)
        Else
            MsgBox("Report Generated.", MsgBoxStyle.Information)
        End If

    End Sub

    Private Sub lv_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles lv.ColumnClick
        '* Call the special sorting function
        Main.algoSort.sort(lv, e.Column)
    End Sub

    Private Sub cmdBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBrowse.Click

        Dim fdbWhatDirectory As New FolderBrowserDialog
        ' Only an OK result replaces the path, so cancelling keeps the typed or loaded directory.
        If fdbWhatDirectory.ShowDialog() = DialogResult.OK Then txtchoosedirectery.Text = fdbWhatDirectory.SelectedPath

    End Sub
    Public Function isValid() As Boolean
        If txtchoosedirectery.Text = "" Then
            MsgBox("Please specify MetaStock data directory.", MsgBoxStyle.Information)
            txtchoosedirectery.Focus()
            Return False
        End If
        ' This compares full date-time values, so only a picked date after this moment is refused.
        If dtp.Value > Now() Then
            MsgBox("Future date cannot be selected.", MsgBoxStyle.Information)
            dtp.Focus()
            Return False
        End If
        Return True
    End Function
    Sub topvalue()
        ' Opens the directory but no security, then shows a message box for each remaining day
        ' record.
        Dim reader As MLReader = New MLReaderClass
        reader.OpenDirectory(txtchoosedirectery.Text)

        lv.Items.Clear()
        Do While reader.iSeRecordsLeft > 0
            reader.ReadDay()
            MsgBox(reader.iSeDate & vbTab & reader.dSeHigh & vbTab & reader.dSeLow & vbTab & reader.dSeClose)

        Loop
        reader.CloseSecurity()
        reader.CloseDirectory()
    End Sub
    ''' <summary>
    ''' Reads every security's close and volume on the chosen date, lists them by volume from
    ''' highest down and cuts the list to the top hundred. A security without that date is skipped.
    ''' </summary>
    Sub gettopvalue()
        Dim reader As MLReader = New MLReaderClass
        Dim hsTable As New Hashtable
        Dim tempSecurity As metSecurity
        Try
            reader.OpenDirectory(txtchoosedirectery.Text)
            ' Priming read, so the loop condition and sMaSecName refer to the first master record;
            ' the call at the loop's end advances to the next one.
            reader.ReadMaster()
            While reader.iMaRecordsLeft > 0
                Try
                    reader.OpenSecurityByName(reader.sMaSecName)
                    ' The reader returned by seekByDate replaces the current one, so the following
                    ' ReadDay uses it.
                    reader = seekByDate(dtp.Value.ToString("yyyyMMdd"), reader)
                    reader.ReadDay()
                    tempSecurity = New metSecurity
                    tempSecurity.stName = reader.sMaSecName
                    tempSecurity.stClPr = reader.dSeClose
                    tempSecurity.stVol = reader.dSeVolume
                    ' Keyed by security name, so a repeated name overwrites the earlier entry and
                    ' the last one read wins.
                    hsTable(reader.sMaSecName) = tempSecurity
                Catch ex As Exception
                Finally
                    ' Runs even when a read fails, so the next OpenSecurityByName does not start
                    ' with a security still open.
                    reader.CloseSecurity()
                End Try
                reader.ReadMaster()
            End While
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        Finally
            ' Runs whether or not the master loop failed, and whatever was collected before an
            ' error is still listed below.
            reader.CloseDirectory()
        End Try
        fillLv(hsTable)
        ' Column 4 holds volume, and TopHundredData relies on this descending order to find ties.
        algoSort.sortDescending(AddressOf algoSort.compareNumeric, lv, 4)
        TopHundredData()
    End Sub

    Function TopHundredData() As Object

        Dim i As Integer 'ctr var
        Dim j As Integer = 0 'ctr var 2
        Dim index As Integer = lv.Items.Count 'index for inserting into arraylist

        ' With 100 or fewer rows, the function returns before trimming and also before
        ' renumbering.
        If lv.Items.Count < 101 Then
            Exit Function
        End If

        ' Starting at row 100, keeps extending the cut while volumes (column 4) match the row
        ' above, so ties at the 100th place stay in. This compares neighbouring rows, so it only
        ' groups ties when the list is ordered by volume. When every row from 100 on ties, index
        ' stays at the count and nothing is cut.
        For i = 100 To lv.Items.Count - 1

            If CInt(lv.Items(i - 1).SubItems(4).Text) <> CInt(lv.Items(i).SubItems(4).Text) Then
                index = i
                Exit For
            End If
        Next

        ' Count is read once when the loop starts, so this removes Count minus index rows, each at
        ' the same position. Example: with 150 rows, if rows 99 and 100 differ, index is 100 and
        ' 50 removals leave 100 rows. If row 100 ties row 99 but row 101 differs, 101 rows stay.
        For i = index To lv.Items.Count - 1

            lv.Items.RemoveAt(index)
        Next

        ' Writes Count minus j into the first column, so with 100 rows the first row reads 100 and
        ' the last reads 1.
        For j = 0 To lv.Items.Count - 1
            lv.Items(j).SubItems(0).Text = lv.Items.Count - j
        Next


    End Function

    Sub fillLv(ByVal hsTable As Hashtable)

        Dim ctrrow As Integer = 0

        lv.Items.Clear()

        Dim tempSecurity As metSecurity
        For Each tempSecurity In hsTable.Values  'BY VALUE
            ' Each row gets five columns: 0 running number, 1 chosen date, 2 name, 3 close, 4
            ' volume. Hashtable order is not defined, so the rows have no set order until they are
            ' sorted.
            lv.Items.Add(ctrrow + 1)
            With lv.Items(ctrrow).SubItems
                .Add(dtp.Value.ToShortDateString)
            End With

            lv.Items(ctrrow).SubItems.Add(tempSecurity.stName)
            lv.Items(ctrrow).SubItems.Add(tempSecurity.stClPr)
            lv.Items(ctrrow).SubItems.Add(tempSecurity.stVol)
            ctrrow = ctrrow + 1

        Next

    End Sub
    Function getMinimum(ByVal hsTable As Hashtable) As String
        Dim tempSecurity As metSecurity
        Dim min As Integer
        Dim temp As String
        For Each tempSecurity In hsTable.Values
            ' No name taken yet means the first entry seeds it. The result is Nothing for an
            ' empty table.
            If temp Is Nothing Then
                min = tempSecurity.stVol
                temp = tempSecurity.stName
            End If
            ' The strict comparison keeps the first lowest-volume security met in hashtable order
            ' when several tie.
            If min > tempSecurity.stVol Then

                min = tempSecurity.stVol
                temp = tempSecurity.stName

            End If
        Next
        Return temp
    End Function
    Private Sub frmTopHundred_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim tooltip As New System.Windows.Forms.ToolTip
        tooltip.SetToolTip(Me.dtp, " Select Last  Trade Date")
        tooltip.SetToolTip(Me.txtchoosedirectery, " Enter MetaStock File Path")
        tooltip.SetToolTip(Me.cmdBrowse, " Click Here For Choose MetaStock File Path")
        tooltip.SetToolTip(Me.cmdshowdata, " Click Here For Show MetaStock File")
        tooltip.SetToolTip(Me.cmdclear, " Click Here For Clear List View")
        tooltip.SetToolTip(Me.cmdClose, " Click Here For Get MetaStock Report")

        ' Fills the directory from Main's saved value and adds Main's last-update text to the
        ' title.
        txtchoosedirectery.Text = Main.getMetaDirectory()
        Me.Text = Me.Text & Space(20) & "Last Updated : " & Main.getLastUpdateCash()
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        rep = New clsReport
        ' Passes the current rows with Label1 and Label6 texts to clsReport, so the report matches
        ' the list as last sorted or trimmed.
        rep.showReport(lv, Me.Label1.Text, Me.Label6.Text, "Reports generated using TorroNo.             www.stockreports.example")
    End Sub

    Private Sub cmdclear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdclear.Click
        clearForm()
    End Sub
    ''' <summary>
    ''' Replaces all rows with the hashtable's securities in the same five-column layout as fillLv.
    ''' </summary>
    Function insertAscending(ByVal hsTable As Hashtable) As String

        Dim i As Integer
        Dim tempSecurity As New metSecurity

        i = 0
        Dim y As Boolean = False

        Do While (i < lv.Items.Count()) AndAlso y = False
            If CInt(lv.Items(i).SubItems(3).Text) > CInt(lv.Items(i).SubItems(4).Text) Then
                y = True
            Else
                i = i + 1
            End If
        Loop

        Dim ctr As Integer = 0
        lv.Items.Clear()
        For Each tempSecurity In hsTable.Values  'BY VALUE
            lv.Items.Add(ctr + 1)
            With lv.Items(ctr).SubItems
                .Add(dtp.Value.ToShortDateString)
            End With

            lv.Items(ctr).SubItems.Add(tempSecurity.stName)
            lv.Items(ctr).SubItems.Add(tempSecurity.stClPr)
            lv.Items(ctr).SubItems.Add(tempSecurity.stVol)
            ctr = ctr + 1

        Next
    End Function

    Sub clearForm()

        lv.Items.Clear()
        ' Resets the heading to its text without a date.
        Label6.Text = "List Of Top Hundred Data"

    End Sub

End Class
