Imports System.IO

''' <summary>
''' The MDI main window. Its menus open the screens as child windows, run the three downloads
''' into a chart folder, and start and stop the live stock thread that fills the index panel.
''' </summary>
Public Class Form1
    Private liveStock As HandleLiveStock

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Private Sub showChild(ByVal frm As Form)
        frm.MdiParent = Me
        frm.Show()
    End Sub

    Private Sub MenuItem31_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem31.Click
        Dim frm As New frmPortfolio(Me)
        frm.Show()
    End Sub

    Private Sub MenuItem32_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem32.Click
        showChild(New frmBroker)
    End Sub

    Private Sub MenuItem33_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem33.Click
        showChild(New frmShare)
    End Sub

    Private Sub MenuItem34_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem34.Click
        showChild(New frmPL)
    End Sub

    ''' <summary>
    ''' Asks for the chart folder, starting at the one stored for this download, makes it a chart
    ''' folder where it isn't one yet, then runs the download into it. handler is a
    ''' HandleBahvCashPrice, HandleBahvFO or HandleIndices.
    ''' </summary>
    Private Sub runUpdate(ByVal handler As Object, ByVal startPath As String)
        Dim fd As New FolderBrowserDialog
        fd.SelectedPath = startPath
        If fd.ShowDialog() <> Windows.Forms.DialogResult.OK Then Exit Sub
        If Not New METALIBLib.MLReader().IsMetastockDirectory(fd.SelectedPath) Then handler.createNewDirectory(fd.SelectedPath)
        handler.updateDaily(fd.SelectedPath)
    End Sub

    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        runUpdate(New HandleBahvCashPrice(Label22), getMetaDirectory())
    End Sub

    Private Sub MenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
        runUpdate(New HandleBahvFO(Label22), getMetaFODirectory())
    End Sub

    Private Sub MenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem4.Click
        runUpdate(New HandleIndices(Label22), getMetaIndexDirectory())
    End Sub

    ''' <summary>
    ''' Writes the live quotes into the LStock and acde folders beside the program, making them
    ''' chart folders first where needed.
    ''' </summary>
    Private Sub MenuItem36_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem36.Click
        If liveStock IsNot Nothing Then Exit Sub
        Dim lDir As String = Path.Combine(Application.StartupPath, "LStock")
        Dim aDir As String = Path.Combine(Application.StartupPath, "acde")
        liveStock = New HandleLiveStock(Me)
        For Each dName As String In New String() {lDir, aDir}
            If Not New METALIBLib.MLReader().IsMetastockDirectory(dName) Then liveStock.createNewDirectory(dName)
        Next
        liveStock.startThread(lDir, aDir)
        Label22.Text = "Live Stock started."
    End Sub

    Private Sub MenuItem37_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem37.Click
        If liveStock Is Nothing Then Exit Sub
        liveStock.stopThread()
        liveStock = Nothing
        Label22.Text = "Live Stock stopped."
    End Sub

    Private Sub Form1_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' The live thread must end, or the program would not.
        MenuItem37_Click(sender, e)
    End Sub

    Private Sub MenuItem7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem7.Click
        showChild(New frmAverageVolumeofTenDays)
    End Sub

    Private Sub MenuItem8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem8.Click
        showChild(New frmGapUPDown)
    End Sub

    Private Sub MenuItem9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem9.Click
        showChild(New frmTopGainers)
    End Sub

    Private Sub MenuItem10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem10.Click
        showChild(New frmTopHundred)
    End Sub

    Private Sub MenuItem11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem11.Click
        showChild(New frmVolBreakout)
    End Sub

    Private Sub MenuItem12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem12.Click
        showChild(New frmmaksNewfiftytwoweeks)
    End Sub

    Private Sub MenuItem13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem13.Click
        showChild(New frmpivotLevels)
    End Sub

    Private Sub MenuItem14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem14.Click
        showChild(New frmrallyingandcorrecting)
    End Sub

    Private Sub MenuItem15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem15.Click
        showChild(New frmStockRallied)
    End Sub

    Private Sub MenuItem16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem16.Click
        showChild(New frmstocksmovingupDown)
    End Sub

    Private Sub MenuItem25_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem25.Click
        Dim frm As New frmmessagrsending(Me)
        frm.Show()
    End Sub
End Class
