' A Windows form that keeps the list of brokerage house names in the database table BHTable. On
' load it fills the list box from the table and enters add mode. Picking a list item switches to
' update mode, and Clear switches back. Add and Update run their checks in order, then change the
' table, then mirror the change in the list box without reloading it. Each database helper builds
' a new connection and command in the shared fields and closes and disposes both in its Finally
' block.
Option Strict Off
Option Explicit On

Imports System.Data.OleDb
Public Class frmBroker

    Public Sub New()
        MyBase.New()

        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Shared by every database helper and replaced on each call, so they hold only the most
    ''' recent, already disposed, objects between calls.
    ''' </summary>
    Public cnAccess As OleDbConnection
    Public cmAccess As OleDbCommand

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub btnClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClear.Click
        txtName.Text = ""
        ' Resetting the index can raise lstBH_SelectedIndexChanged, which enables Update and
        ' disables Add. The two lines below run after the reset so that add mode wins.
        lstBH.SelectedIndex = -1
        btnUpdate.Enabled = False
        btnAdd.Enabled = True
    End Sub

    Private Sub lstBH_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstBH.SelectedIndexChanged
        ' This also runs when btnClear sets the index to -1. SelectedItem is then Nothing, which
        ' leaves the text box empty.
        txtName.Text = lstBH.SelectedItem
        btnAdd.Enabled = False
        btnUpdate.Enabled = True
    End Sub

    Private Sub btnUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpdate.Click
        If isValid() = False Then Exit Sub
        ' The duplicate check runs only when the name was changed other than in its case. An
        ' unchanged name would otherwise match its own row and be rejected.
        If StrComp(lstBH.SelectedItem, txtName.Text, CompareMethod.Text) <> 0 Then
            If isDuplicate() = True Then
                Exit Sub
            End If
        End If
        ' If the update fails, the list entry keeps its old text, so the list still matches the
        ' table.
        If updateData() = True Then
            lstBH.Items(lstBH.SelectedIndex) = txtName.Text
        End If
        ' Runs whether or not the update succeeded, so the typed name and the selection are
        ' dropped either way.
        btnClear_Click(btnClear, New System.EventArgs)
    End Sub

    Private Sub frmBroker_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim toolTip1 As New ToolTip
        toolTip1.SetToolTip(btnAdd, " Click Here For Add New Brokerage House")
        toolTip1.SetToolTip(btnUpdate, " Click Here For Update Brokerage House")
        toolTip1.SetToolTip(btnClear, " Click Here For Clear Text For New Brokerage House")
        toolTip1.SetToolTip(btnClose, " Click Here For Close Current Form")
        toolTip1.SetToolTip(txtName, " Text For Brokerage House Name")
        toolTip1.SetToolTip(lstBH, " List For Brokerage House Name")
        Call setData()
        btnAdd.Enabled = True
        btnUpdate.Enabled = False
    End Sub

    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        If isValid() = False Then Exit Sub
        ' The checks run in order and stop at the first failure, each showing its own message. The
        ' count limit is checked only for additions, because renaming does not change the row
        ' count.
        If isDuplicate() = True Then Exit Sub
        If isUnderBar() = False Then Exit Sub
        If addData() = True Then
            lstBH.Items.Add(txtName.Text)
        End If
        ' Runs whether or not the insert succeeded.
        btnClear_Click(btnClear, New System.EventArgs)
    End Sub

    Function updateData() As Boolean
        Dim stSQL As String = "update BHTable set BHName = ? where BHName = ? "
        cnAccess = New OleDbConnection(conStrAccess)
        cmAccess = New OleDbCommand
        cmAccess.Connection = cnAccess
        cmAccess.CommandText = stSQL
        ' OLE DB binds the ? placeholders by position and ignores these names. The parameters must
        ' therefore be added in placeholder order: new name first, then old name.
        cmAccess.Parameters.AddWithValue("@NewName", txtName.Text)
        ' Appending "" turns the selected item into a string, and Nothing into "".
        cmAccess.Parameters.AddWithValue("@OldName", lstBH.SelectedItem & "")

        Try
            cnAccess.Open()
            cmAccess.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
            Return False
        Finally
            cnAccess.Close()
            cmAccess.Dispose()
            cnAccess.Dispose()
        End Try
        ' The affected row count is not read, so True means only that no exception was raised.
        Return True
    End Function

    Function addData() As Boolean
        Dim stSQL As String = "insert into BHTable ( " & _
                                "BHName ) values (" & _
                                " ? ) "

        cnAccess = New OleDbConnection(conStrAccess)
        cmAccess = New OleDbCommand
        cmAccess.Connection = cnAccess
        cmAccess.CommandText = stSQL
        cmAccess.Parameters.AddWithValue("@BHName", txtName.Text)

        Try
            cnAccess.Open()
            cmAccess.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
            ' Returning False keeps the name out of the list box when the insert did not happen.
            Return False
        Finally
            cnAccess.Close()
            cmAccess.Dispose()
            cnAccess.Dispose()
        End Try
        Return True
    End Function

    Function isUnderBar() As Boolean
        Dim rsAccess As OleDbDataReader
        Dim totrec As Integer = 0

        Dim stSQL As String = "select count(*) from BHTable "

        cnAccess = New OleDbConnection(conStrAccess)
        cmAccess = New OleDbCommand
        cmAccess.Connection = cnAccess
        cmAccess.CommandText = stSQL

        Try
            cnAccess.Open()
            rsAccess = cmAccess.ExecuteReader()
            While rsAccess.Read()
                ' COUNT(*) returns one row, so the loop keeps just that value.
                If Not IsDBNull(rsAccess(0)) Then totrec = rsAccess(0)
            End While
            ' Rejects the add when 10 or more rows already exist. With 9 rows the add passes and
            ' the table reaches 10; with 10 rows it is refused.
            If totrec > 9 Then
                MsgBox("Only 10 Brokerage Houses can be added.", MsgBoxStyle.Information)
                txtName.Focus()
                Return False
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
            ' A failed count also blocks the add.
            Return False
        Finally
            cnAccess.Close()
            cmAccess.Dispose()
            cnAccess.Dispose()
        End Try
        Return True
    End Function

    Function isDuplicate() As Boolean
        Dim rsAccess As OleDbDataReader
        Dim totrec As Integer = 0

        Dim stSQL As String = "select count(*) from BHTable where " & _
                            "BHName = ? "

        cnAccess = New OleDbConnection(conStrAccess)
        cmAccess = New OleDbCommand
        cmAccess.Connection = cnAccess
        cmAccess.CommandText = stSQL
        cmAccess.Parameters.AddWithValue("@BHName", txtName.Text)

        Try
            cnAccess.Open()
            rsAccess = cmAccess.ExecuteReader()
            While rsAccess.Read()
                If Not IsDBNull(rsAccess(0)) Then totrec = rsAccess(0)
            End While
            ' The match is made by the database's own comparison of BHName with the typed text.
            If totrec > 0 Then
                MsgBox("Brokerage House Already Existing. Select another Name.", MsgBoxStyle.Information)
                txtName.Focus()
                Return True
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
            ' A database error counts as a duplicate, so both callers stop instead of writing.
            Return True
        Finally
            cnAccess.Close()
            cmAccess.Dispose()
            cnAccess.Dispose()
        End Try
        Return False
    End Function

    Function isValid() As Boolean
        ' Only a completely empty name is refused. A name made only of spaces passes.
        If txtName.Text = "" Then
            MsgBox("Enter Brokerage House Name.", MsgBoxStyle.Information)
            txtName.Focus()
            Return False
        End If
        Return True
    End Function

    Sub setData()
        ' The list is cleared first so that a repeated load does not add the names twice.
        lstBH.Items.Clear()
        Dim dataAccess As OleDbDataReader
        Dim stSQL As String = "select BHName from BHTable order by BHName "

        cnAccess = New OleDbConnection(conStrAccess)
        cmAccess = New OleDbCommand
        cmAccess.Connection = cnAccess
        cmAccess.CommandText = stSQL

        Try
            cnAccess.Open()
            dataAccess = cmAccess.ExecuteReader()
            While dataAccess.Read()
                ' Rows with a NULL name are skipped. Names arrive sorted by the query's ORDER BY.
                If Not IsDBNull(dataAccess(0)) Then lstBH.Items.Add(dataAccess(0))
            End While
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        Finally
            cnAccess.Close()
            cmAccess.Dispose()
            cnAccess.Dispose()
        End Try
    End Sub

End Class
