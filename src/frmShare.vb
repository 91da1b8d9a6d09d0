' Lets the user keep a table of share names in an OleDb database, accepting only names that match
' a security read from a directory through MLReader. On load, lstBH is filled from ShareTable and
' lb from the security directory. Add and Update both go through the same checks in order: isValid
' (the name is not empty and matches an lb entry exactly), then isDuplicate (a count query), then
' the write. After the write they reset the form through btnClear_Click. Each database method
' reuses the cnAccess and cmAccess fields, building them anew and disposing them before it
' returns.
Imports System.Data.OleDb
Imports METALIBLib
Partial Public Class frmShare
    ''' <summary>
    ''' Shared by every data method. Each call replaces both objects and disposes them in its
    ''' Finally block, so no connection stays open between calls.
    ''' </summary>
    Public cnAccess As OleDbConnection
    Public cmAccess As OleDbCommand

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click

        Me.Close()

    End Sub

    Private Sub btnClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClear.Click

        ' Setting SelectedIndex to -1 raises lstBH_SelectedIndexChanged, which enables Update and
        ' disables Add. The two button lines after it must stay last so that they undo that.
        txtName.Text = ""
        lstBH.SelectedIndex = -1
        btnUpdate.Enabled = False
        btnAdd.Enabled = True

    End Sub

    Private Sub lstBH_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstBH.SelectedIndexChanged

        txtName.Text = lstBH.SelectedItem
        btnAdd.Enabled = False
        btnUpdate.Enabled = True

    End Sub

    Private Sub btnUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpdate.Click

        If isValid() = False Then Exit Sub

        ' A rename to the same text skips the duplicate check. Otherwise the row's own name would
        ' count: with "ABC" selected and "ABC" typed, the count is 1 and the save would be
        ' blocked.
        If lstBH.SelectedItem <> txtName.Text Then
            If isDuplicate() Then Exit Sub
        End If

        ' The list entry is renamed in place only when the database write succeeded.
        If updateData() Then lstBH.Items(lstBH.SelectedIndex) = txtName.Text

        btnClear_Click(btnClear, New System.EventArgs)

    End Sub

    Private Sub frmShare_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '---Tooltip---
        Dim tp As New ToolTip
        tp.SetToolTip(txtName, " Enter Security Name")
        tp.SetToolTip(btnAdd, " Click Here To Add Security Name")
        tp.SetToolTip(btnUpdate, " Click Here For Update Security Name")
        tp.SetToolTip(btnClear, " Click Here For Clear List View")
        tp.SetToolTip(btnClose, " Click Here For Close Current Form")

        ' lb must be filled by GetListBoxValue before isValid can accept any name.
        setData()
        Call GetListBoxValue()

        btnAdd.Enabled = True
        btnUpdate.Enabled = False

    End Sub

    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click

        If isValid() = False Then Exit Sub
        If isDuplicate() Then Exit Sub

        If addData() Then lstBH.Items.Add(txtName.Text)
        btnClear_Click(btnClear, New System.EventArgs)

    End Sub

    Private Sub txtName_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtName.TextChanged
        Dim intIndex As Integer
        ' FindString does a prefix match. Typing "AB" selects the first lb entry that starts with
        ' "AB", and no match gives -1, which clears the selection.
        intIndex = lb.FindString(txtName.Text)
        lb.SelectedIndex = intIndex
    End Sub

    Private Sub lb_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lb.Click
        txtName.Text = lb.SelectedItem
    End Sub

    Public Function updateData() As Boolean

        Dim strSQL As String

        ' OleDb binds "?" placeholders by position, not by name, so the new name must be added
        ' before the old name. Every row whose ShareName equals the selected item is renamed.
        strSQL = "update ShareTable " & _
                 "set ShareName = ? " & _
                 "where ShareName = ? "

        cnAccess = New OleDbConnection(conStrAccess)
        cmAccess = New OleDbCommand
        cmAccess.Connection = cnAccess
        cmAccess.CommandText = strSQL
        cmAccess.Parameters.AddWithValue("@NewName", txtName.Text)
        cmAccess.Parameters.AddWithValue("@OldName", lstBH.SelectedItem)

        Try
            cnAccess.Open()
            cmAccess.ExecuteNonQuery()
        Catch E As Exception
            MsgBox(E.Message, MsgBoxStyle.Critical)
            ' Returning False keeps the caller from changing lstBH when the update fails.
            Return False
        Finally
            cnAccess.Close()
            cmAccess.Dispose()
            cnAccess.Dispose()
        End Try

        Return True

    End Function

    Public Function addData() As Boolean

        Dim strSQL As String
        strSQL = "insert into ShareTable " & _
                 "( ShareName ) values ( ? ) "

        cnAccess = New OleDbConnection(conStrAccess)
        cmAccess = New OleDbCommand
        cmAccess.Connection = cnAccess
        cmAccess.CommandText = strSQL
        cmAccess.Parameters.AddWithValue("@ShareName", txtName.Text)

        Try
            cnAccess.Open()
            cmAccess.ExecuteNonQuery()

        Catch E As Exception
            MsgBox(E.Message, MsgBoxStyle.Critical)
            Return False
        Finally
            cnAccess.Close()
            cmAccess.Dispose()
            cnAccess.Dispose()
        End Try

        Return True

    End Function

    ''' <summary>
    ''' Counts the rows in BHTable and returns False once there are 10 or more. For example, a count
    ''' of 10 gives i = 10, which is greater than 9, so the message is shown and the result is
    ''' False.
    ''' </summary>
    Public Function isUnderBar() As Boolean

        Dim drAccess As OleDbDataReader
        Dim i As Integer = 0
        Dim strSQL As String

        strSQL = "select count(*) from BHTable "
        cnAccess = New OleDbConnection(conStrAccess)
        cmAccess = New OleDbCommand
        cmAccess.Connection = cnAccess
        cmAccess.CommandText = strSQL

        Try
            cnAccess.Open()

            drAccess = cmAccess.ExecuteReader
            While drAccess.Read()
                ' A null count leaves i at 0, so the check passes.
                If IsDBNull(drAccess(0)) = False Then i = drAccess(0)
            End While

            If i > 9 Then
                MsgBox("Only 10 Brokerage Houses can be added.", MsgBoxStyle.Information)
                txtName.Focus()
                Return False
            End If

        Catch E As Exception
            MsgBox(E.Message, MsgBoxStyle.Critical)
            Return False
        Finally
            cnAccess.Close()
            cmAccess.Dispose()
            cnAccess.Dispose()
        End Try

        Return True

    End Function

    ''' <summary>
    ''' Returns True when the typed name is already stored, and also when the query fails. Either
    ''' way, callers stop before writing.
    ''' </summary>
    Public Function isDuplicate() As Boolean

        Dim drAccess As OleDbDataReader
        Dim i As Integer = 0
        Dim strSQL As String

        strSQL = "select count(*) from ShareTable " & _
                 "where ShareName = ? "
        cnAccess = New OleDbConnection(conStrAccess)
        cmAccess = New OleDbCommand
        cmAccess.Connection = cnAccess
        cmAccess.CommandText = strSQL
        cmAccess.Parameters.AddWithValue("@ShareName", txtName.Text)

        Try
            cnAccess.Open()

            drAccess = cmAccess.ExecuteReader
            While drAccess.Read()
                If IsDBNull(drAccess(0)) = False Then i = drAccess(0)
            End While

            ' Any count of 1 or more means the name exists.
            If i > 0 Then
                MsgBox("Share Already Existing. Select another Name.", MsgBoxStyle.Information)
                txtName.Focus()
                Return True
            End If

        Catch E As Exception
            MsgBox(E.Message, MsgBoxStyle.Critical)
            Return True
        Finally
            cnAccess.Close()
            cmAccess.Dispose()
            cnAccess.Dispose()
        End Try

        Return False

    End Function

    Public Function isValid() As Boolean
        Dim Index As Integer
        If txtName.Text = "" Then
            MsgBox("Enter Share Name.", MsgBoxStyle.Information)
            txtName.Focus()
            Return False
        End If

        ' Only an exact match in lb counts, so the name must be a market security read in
        ' GetListBoxValue.
        Index = lb.FindStringExact(txtName.Text)

        If Index = -1 Then
            MsgBox("Enter Share Name Existing in The List.", MsgBoxStyle.Information)
            txtName.Focus()
            Return False
        End If


        Return True
    End Function

    Public Sub setData()

        ' The list is cleared first so that reloading does not repeat names. Null rows are
        ' skipped, and an error leaves whatever rows were already read.
        lstBH.Items.Clear()

        Dim drAccess As OleDbDataReader
        Dim strSQL As String

        strSQL = "select ShareName from ShareTable " & _
                 "order by ShareName "
        cnAccess = New OleDbConnection(conStrAccess)
        cmAccess = New OleDbCommand
        cmAccess.Connection = cnAccess
        cmAccess.CommandText = strSQL

        Try
            cnAccess.Open()

            drAccess = cmAccess.ExecuteReader
            While drAccess.Read()
                If IsDBNull(drAccess(0)) = False Then lstBH.Items.Add(drAccess(0))
            End While

        Catch E As Exception
            MsgBox(E.Message, MsgBoxStyle.Critical)

        Finally
            cnAccess.Close()
            cmAccess.Dispose()
            cnAccess.Dispose()
        End Try

    End Sub
    Private Sub GetListBoxValue()
        Dim reader As MLReader
        reader = New MLReader
        Try


            ' A master record is read before the loop, and ReadMaster is called again at the end
            ' of each pass. The loop therefore runs once for each record while iMaRecordsLeft
            ' stays above zero.
            reader.OpenDirectory(getMetaDirectory)
            reader.ReadMaster()

            lb.Items.Clear()

            While reader.iMaRecordsLeft > 0

                ' Each security is opened by name and its day data read, but only the name is
                ' added to lb.
                reader.OpenSecurityByName(reader.sMaSecName)

                reader.ReadDay()

                lb.Items.Add(reader.sMaSecName)
                reader.ReadMaster()

            End While

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)

        Finally

            ' Runs even after an error, so the security and directory are closed however the loop
            ' ends.
            reader.CloseSecurity()
            reader.CloseDirectory()
        End Try

    End Sub

End Class
