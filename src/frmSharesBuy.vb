' Records a purchase of shares for the house held in BHouseID. On load the combo is filled from
' shareTable; choosing a share loads that house's current holding, price and dividend from shares,
' and leaving the buy-quantity box shows holding plus quantity. Buy validates the input, then
' either logs a transaction and rewrites the existing shares row with a recomputed average price,
' or, once the user confirms, inserts a new shares row and its transaction. Every query reuses
' objmain.command on objmain.conn, so each method resets CommandText and Parameters before
' executing. shareidvalue must run first, because later statements concatenate the shareid field
' it fills.
Imports System.Data.OleDb
Partial Public Class frmSharesBuy
    ''' <summary>
    ''' Set by maxid to the largest numeric shareid in shares, or 0 when there is none.
    ''' </summary>
    Dim id As Integer
    Dim totalshare As String
    ''' <summary>
    ''' Average purchase price computed by gettotalprice, already rounded to two decimals.
    ''' </summary>
    Dim totalprice As Double
    Public shareid As String
    Private buyshare As Double
    Dim objmain As New mainclass
    ''' <summary>
    ''' Holding loaded by getdata; it becomes 0 when the share has no row or a null shareinhand, so
    ''' the LostFocus sum still works.
    ''' </summary>
    Dim sIHand As Integer
    Public BHouseID As Integer

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub
    ''' <summary>
    ''' Chains to the parameterless constructor so the designer controls exist before the house id
    ''' is stored.
    ''' </summary>
    Public Sub New(ByVal bId As Integer)
        Me.New()
        Me.BHouseID = bId
    End Sub

    ''' <summary>
    ''' count(*) yields one row even when nothing matches, so the result depends on the count and
    ''' not on HasRows. The OleDb provider binds "?" placeholders by position, so the name given to
    ''' AddWithValue plays no part.
    ''' </summary>
    Function checkduplicatevalue() As Boolean
        Dim dr As OleDbDataReader
        Try
            Dim str As String
            str = "select count(*) from shares  where sharename=? and  BHId = " & BHouseID & " "
            objmain.command.Connection = objmain.conn
            objmain.command.CommandText = str
            objmain.command.Parameters.Clear()
            objmain.command.Parameters.AddWithValue("?", Convert.ToString(cmbsharename.SelectedItem))
            dr = objmain.command.ExecuteReader
            If dr.HasRows Then
                dr.Read()
                If dr(0) > 0 Then
                    dr.Close()
                    Return True
                End If
                dr.Close()
                Return False
            End If
        Catch ex As Exception
            MsgBox(ex.Message, vbInformation)
        End Try
        If Not dr Is Nothing Then
            dr.Close()
        End If
    End Function
    ''' <summary>
    ''' The four "?" values are bound in the order added: name, dividend, price, shares in hand.
    ''' shareid and BHouseID are concatenated, so shareidvalue is called first to fill shareid.
    ''' </summary>
    Function insertsharedata() As Boolean
        Try
            Dim str As String
            shareidvalue()
            str = "INSERT INTO shares(sharename,dividend,price,shareinhand, shareId, BHId ) values(?, ?, ?, ?, " & shareid & ", " & BHouseID & " ) "
            objmain.command.Connection = objmain.conn
            objmain.command.CommandText = str
            objmain.command.Parameters.Clear()
            objmain.command.Parameters.AddWithValue("?", cmbsharename.Text)
            objmain.command.Parameters.AddWithValue("?", txtdivident.Text)
            objmain.command.Parameters.AddWithValue("?", txtprice.Text)
            objmain.command.Parameters.AddWithValue("?", txtnoofshares.Text)
            objmain.command.ExecuteNonQuery()
            Return True
        Catch ex As Exception
            MsgBox(ex.Message, vbInformation)
            Return False
        End Try


    End Function
    ''' <summary>
    ''' Uses the id from maxid and the current date rather than the picker's date. Two positional
    ''' parameters supply price then quantity.
    ''' </summary>
    Function inserttransactiondata() As Boolean
        Try
            Dim str As String
            maxid()
            shareidvalue()
            str = "INSERT INTO transactions(shareid,transacshare,transacdate,price,transacqty) values('" & id & "','1' ,'" & Now.ToShortDateString & "',?,?)"
            objmain.command.Connection = objmain.conn
            objmain.command.CommandText = str
            objmain.command.Parameters.Clear()
            objmain.command.Parameters.AddWithValue("?", txtprice.Text)
            objmain.command.Parameters.AddWithValue("?", txtnoofshares.Text)
            objmain.command.ExecuteNonQuery()
            Return True
        Catch ex As Exception
            MsgBox(ex.Message, vbInformation)
            Return False
        End Try

    End Function
    ''' <summary>
    ''' Logs the purchase with the picker date, the typed price and the bought quantity.
    ''' transacshare '1' marks the row as a buy, which is the filter gettotalprice uses.
    ''' </summary>
    Function inserttransaction() As Boolean
        Try
            Dim str As String
            shareidvalue()

            str = "INSERT INTO transactions(shareid,transacshare,transacdate,price,transacqty, BHId) values('" & shareid & "', '1' , '" & _
             dtp.Value.ToShortDateString _
             & "', ?, ?, " & BHouseID & " ) "
            objmain.command.Connection = objmain.conn
            objmain.command.CommandText = str
            objmain.command.Parameters.Clear()
            objmain.command.Parameters.AddWithValue("?", txtprice.Text)
            objmain.command.Parameters.AddWithValue("?", txtbuyshare.Text)
            objmain.command.ExecuteNonQuery()
            Return True
        Catch ex As Exception
            MsgBox(ex.Message, vbInformation)
            Return False

        End Try

    End Function
    ''' <summary>
    ''' Builds the same buy transaction as inserttransaction. The buy path calls it for shares the
    ''' house already holds, before updatesharedata recomputes the average.
    ''' </summary>
    Function transacdata() As Boolean
        Try
            Dim str As String
            shareidvalue()
            str = "INSERT INTO transactions(shareid,transacshare,transacdate,price,transacqty, BHId ) values('" & shareid & "','1' , '" & _
            dtp.Value.ToShortDateString _
            & "', ?, ?, " & BHouseID & " ) "
            objmain.command.Connection = objmain.conn
            objmain.command.CommandText = str
            objmain.command.Parameters.Clear()
            objmain.command.Parameters.AddWithValue("?", txtprice.Text)
            objmain.command.Parameters.AddWithValue("?", txtbuyshare.Text)
            objmain.command.ExecuteNonQuery()
            Return True
        Catch ex As Exception
            MsgBox(ex.Message, vbInformation)
            Return False
        End Try

    End Function
    ''' <summary>
    ''' Null names are not added to the list. Instead they clear the selection, and the loop goes on
    ''' to the next row.
    ''' </summary>
    Private Sub getcombosharename()
        Dim dr As OleDbDataReader
        Try
            Dim str As String
            str = "select sharename from shareTable order by sharename "
            objmain.command.Connection = objmain.conn
            objmain.command.CommandText = str
            objmain.command.Parameters.Clear()
            dr = objmain.command.ExecuteReader
            cmbsharename.Items.Clear()
            While dr.Read
                If Not IsDBNull(dr(0)) Then
                    cmbsharename.Items.Add(dr(0))
                Else
                    cmbsharename.SelectedIndex = -1
                End If
            End While

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        If Not dr Is Nothing Then
            dr.Close()
        End If
    End Sub
    Private Sub frmSharesBuy_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim tip As New ToolTip
        tip.SetToolTip(cmbsharename, "Select Share Name")
        tip.SetToolTip(dtp, "Select Date")

        tip.SetToolTip(txtnoofshares, "Total Noumber Of Share")
        tip.SetToolTip(txtpriceofshare, "Total Price Of Share")
        tip.SetToolTip(txtbuyshare, "Enter Buy Of Share")
        tip.SetToolTip(txtprice, "Enter Price")
        tip.SetToolTip(txtdivident, "Enter Divident")
        tip.SetToolTip(cmdbuy, "Click Here For Buy Share")
        tip.SetToolTip(cmdcancel, "Click Here For Cancel Of Buy Share")
        ' None keeps the dialog open. The update path later sets OK on success or Cancel on
        ' failure, either of which closes a modal dialog and tells the caller which.
        Me.DialogResult = DialogResult.None
        ' Runs after the tooltips are set, so the list is filled before the user can make a
        ' choice.
        getcombosharename()
    End Sub

    Private Sub cmdcancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdcancel.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Resets only the loaded-holding fields. The buy quantity and price the user typed are kept.
    ''' </summary>
    Public Sub clear()
        txtnoofshares.Text = ""
        sIHand = Nothing
        txtpriceofshare.Text = ""
        txtdivident.Text = ""
    End Sub
    ''' <summary>
    ''' Clears the fields before reading, so a share with no row for this house leaves them blank
    ''' and sIHand at 0. If several rows match, the last one read wins.
    ''' </summary>
    Private Sub getdata()
        Dim dr As OleDbDataReader
        Try
            Dim str As String
            str = "select dividend,price,shareinhand from shares where sharename=? and BHId = " & BHouseID & " "
            objmain.command.Connection = objmain.conn
            objmain.command.CommandText = str
            objmain.command.Parameters.Clear()
            objmain.command.Parameters.AddWithValue("?", Convert.ToString(cmbsharename.SelectedItem))
            dr = objmain.command.ExecuteReader
            clear()
            While dr.Read
                If Not IsDBNull(dr("shareinhand")) Then
                    txtnoofshares.Text = dr("shareinhand")
                    sIHand = dr("shareinhand")
                Else
                    txtnoofshares.Text = ""
                    sIHand = Nothing
                End If
                If Not IsDBNull(dr("price")) Then
                    txtpriceofshare.Text = dr("price")
                Else
                    txtpriceofshare.Text = ""
                End If
                If Not IsDBNull(dr("dividend")) Then
                    txtdivident.Text = dr("dividend")
                Else
                    txtdivident.Text = ""
                End If
            End While
        Catch ex As Exception
            MsgBox(ex.Message, vbInformation)
        End Try
        If Not dr Is Nothing Then
            dr.Close()
        End If
    End Sub

    Private Sub cmbsharename_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbsharename.SelectedIndexChanged
        getdata()
        ' A quantity typed before the share was chosen is added to the new share's holding.
        If txtbuyshare.Text <> "" Then txtbuyshare_LostFocus(sender, e)
    End Sub

    ''' <summary>
    ''' Validation runs first, so only checked input reaches the database.
    ''' </summary>
    Private Sub cmdbuy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdbuy.Click
        If validations() = False Then
            Exit Sub
        End If
        If checkduplicatevalue() = True Then
            MsgBox("This Share Is Allredy Available", vbInformation)
            objmain.command.Connection = objmain.conn
            ' The transaction is inserted before updatesharedata, so the new purchase is included
            ' in the average price. AndAlso skips the update if the insert reports failure.
            If transacdata() = True AndAlso updatesharedata() Then
                MsgBox("Data Successfully Updated", vbInformation)
                ' On this path the dialog result is set instead of calling Close, which hands the
                ' outcome to the caller.
                Me.DialogResult = DialogResult.OK
            Else
                Me.DialogResult = DialogResult.Cancel
            End If
        Else
            Dim result As MsgBoxResult
            ' DefaultButton2 makes No the default. Answering No keeps the form open unchanged.
            result = MsgBox("Would you like insert Data" & vbNewLine, MsgBoxStyle.YesNo + MsgBoxStyle.Information + MsgBoxStyle.DefaultButton2)
            If result = MsgBoxResult.Yes Then
                If insertsharedata() AndAlso inserttransaction() Then
                    MsgBox("Data Sucessfully Saved", vbInformation)
                End If

            Else
                Exit Sub
            End If
            ' Reached only after Yes. The form closes even when an insert fails, after that
            ' failure's message has been shown.
            Me.Close()
        End If
    End Sub
    Private Sub maxid()
        Dim dr As OleDbDataReader
        Try
            Dim str As String
            ' CLng converts the stored shareid to a number before taking the maximum. An empty
            ' table returns null, which becomes 0.
            str = "SELECT Max(CLng(shareid)) FROM shares"
            objmain.command.Connection = objmain.conn
            objmain.command.CommandText = str
            objmain.command.Parameters.Clear()
            dr = objmain.command.ExecuteReader
            While dr.Read
                If Not IsDBNull(dr(0)) Then
                    id = dr(0)
                Else
                    id = 0
                End If
            End While

        Catch ex As Exception
            MsgBox(ex.Message, vbInformation)
        End Try
        If Not dr Is Nothing Then
            dr.Close()
        End If
    End Sub

    ''' <summary>
    ''' Looks up the catalogue shareid for the selected name in shareTable. A null value becomes
    ''' "0". When no row matches, shareid keeps the value it already had.
    ''' </summary>
    Sub shareidvalue()
        Dim dr As OleDb.OleDbDataReader
        Try
            Dim str As String
            str = " select shareid from shareTable where sharename=?"
            objmain.command.Connection = objmain.conn
            objmain.command.CommandText = str
            objmain.command.Parameters.Clear()
            objmain.command.Parameters.AddWithValue("?", Convert.ToString(cmbsharename.SelectedItem))
            dr = objmain.command.ExecuteReader
            While dr.Read
                If Not IsDBNull(dr(0)) Then
                    shareid = dr(0)
                Else
                    shareid = "0"
                End If
            End While
        Catch ex As Exception
            MsgBox(ex.Message, vbInformation)
        End Try
        If Not dr Is Nothing Then
            dr.Close()
        End If
    End Sub
    Private Sub gettotalprice()
        Dim dr As OleDb.OleDbDataReader
        Try
            Dim str As String
            shareidvalue()
            ' Only buy rows (transacShare '1') for this share and house count. For example, 10 at
            ' 5.00 and 30 at 7.00 give 260 / 40 = 6.50.
            str = "select sum( price * TransacQty ), sum( TransacQty ) from  transactions " & _
                  " where  shareid  = " & shareid & " and transacShare = '1' and BHId = " & BHouseID & " "
            objmain.command.Connection = objmain.conn
            objmain.command.CommandText = str
            objmain.command.Parameters.Clear()
            dr = objmain.command.ExecuteReader
            While dr.Read
                ' FormatNumber rounds the weighted average to two decimals, and the text is
                ' converted back to Double on assignment.
                totalprice = FormatNumber((dr(0) / dr(1)), 2)
                totalshare = dr(1)
            End While
        Catch ex As Exception
            MsgBox(ex.Message, vbInformation)
        End Try
        If Not dr Is Nothing Then
            dr.Close()
        End If
    End Sub
    Private Sub txtbuyshare_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtbuyshare.LostFocus
        ' Val treats an empty or partly numeric entry as its leading number or 0. For example, a
        ' holding of 100 with "25" typed shows 125, and updatesharedata later stores that value.
        txtnoofshares.Text = sIHand + Val(txtbuyshare.Text)
    End Sub
    Function updatesharedata() As Boolean
        Try
            Dim str As String
            gettotalprice()
            ' shareinhand comes from txtnoofshares, which already holds the old holding plus this
            ' purchase. The price is replaced with the average from gettotalprice.
            str = " update shares set shareinhand=?, price='" & totalprice & "'" & " where shareid= " & shareid & " and BHId = " & BHouseID & " "
            objmain.command.Connection = objmain.conn
            objmain.command.CommandText = str
            objmain.command.Parameters.Clear()
            objmain.command.Parameters.AddWithValue("?", txtnoofshares.Text)
            objmain.command.ExecuteNonQuery()
            Return True
        Catch ex As Exception
            MsgBox(ex.Message, vbInformation)
        End Try

    End Function
    Private Sub txtbuyshare_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtbuyshare.KeyPress
        ' Accepts digits and Backspace (code 8) and discards every other key, so the quantity
        ' stays a whole number.
        If Not Char.IsNumber(e.KeyChar) AndAlso Asc(e.KeyChar) <> 8 Then
            e.Handled = True
        End If
    End Sub

    Private Sub txtpriceofshare_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtpriceofshare.KeyPress
        If Not Char.IsNumber(e.KeyChar) AndAlso Asc(e.KeyChar) <> 8 Then
            e.Handled = True
        End If
        ' Runs after the digit check, so a decimal point is let through for prices.
        If e.KeyChar = "." Then
            e.Handled = False
        End If
    End Sub

    ''' <summary>
    ''' Same filter as the price box, accepting digits, Backspace and the decimal point. No Handles
    ''' clause is attached here.
    ''' </summary>
    Private Sub txtdivident_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        If Not Char.IsNumber(e.KeyChar) AndAlso Asc(e.KeyChar) <> 8 Then
            e.Handled = True
        End If
        If e.KeyChar = "." Then
            e.Handled = False
        End If
    End Sub
    ''' <summary>
    ''' Checks run in order and stop at the first failure. Each failure shows a message, clears the
    ''' offending box and focuses it; for the date, only the focus moves.
    ''' </summary>
    Function validations() As Boolean
        If Trim(cmbsharename.Text) = "" Then
            MsgBox("Please Select any Share", vbInformation)
            txtbuyshare.Text = ""
            txtbuyshare.Focus()
            Return False
        ElseIf Trim(txtbuyshare.Text) = "" OrElse Not IsNumeric(txtbuyshare.Text) Then
            MsgBox("Please Check Share", vbInformation)
            txtbuyshare.Text = ""
            txtbuyshare.Focus()
            Return False
        ElseIf Trim(txtprice.Text) = "" OrElse Not IsNumeric(txtprice.Text) Then
            MsgBox("Please Check Share Of Price", vbInformation)
            txtprice.Text = ""
            txtprice.Focus()
            Return False
        ElseIf Trim(txtdivident.Text) = "" OrElse Not IsNumeric(txtdivident.Text) Then
            MsgBox("Please Check Dividend", vbInformation)
            txtdivident.Text = ""
            txtdivident.Focus()
            Return False
        ElseIf dtp.Value > Now Then
            MsgBox("Date cannot be greater than Current Date.", vbInformation)
            dtp.Focus()
            Return False
        End If

        Return True
    End Function

    Private Sub txtdivident_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtdivident.LostFocus
        ' An empty dividend becomes "0" when the box loses focus, so it passes the numeric check
        ' in validations.
        If txtdivident.Text = "" Then
            txtdivident.Text = "0"
        End If
    End Sub
End Class
