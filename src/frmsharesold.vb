' Records a sale of shares from one holding, which is picked by the share id and BHId passed to
' the parameterised constructor along with the price and current total. Leaving the quantity box
' recomputes the remaining total. The sell button then runs the field checks and a date-bounded
' balance check (buys minus sells), inserts a sell row and rewrites shareinhand, in that order.
' All database work shares one mainclass command object, so each step sets its connection and text
' before executing.
Option Strict Off
Option Explicit On
Public Class frmsharesold
    ''' <summary>
    ''' One instance per form. Its single command object is reused by every query here, so each
    ''' method resets the command text, and the insert clears its parameters afterwards.
    ''' </summary>
    Dim objmain As New mainclass
    Dim shareid As Integer
    ''' <summary>
    ''' Keeps the holding as it was when the form opened, so the remaining total is always computed
    ''' from it rather than from the edited text box.
    ''' </summary>
    Dim sholdshare As Double
    Dim bHouseId As Integer

    Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    Public Sub New(ByVal sharename As String, ByVal id As Integer, ByVal price As Double, ByVal totalshare As Integer, ByVal bid As Integer)
        ' Calling the parameterless constructor first runs InitializeComponent, so the controls
        ' exist before they are filled in.
        Me.New()
        lblsharename.Text = sharename
        shareid = id
        ' With Option Strict Off, the Double and Integer values are converted to text implicitly.
        txtprice.Text = price
        txttotalshare.Text = totalshare
        sholdshare = totalshare
        bHouseId = bid
    End Sub

    Private Sub cmdsold_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdsold.Click
        If validation() = False Then
            Exit Sub
        End If

        If isTransacValid() = False Then
            Exit Sub
        End If
        objmain.command.Connection = objmain.conn
        ' The sale row is inserted first, and the holding is written from the recomputed total
        ' share only when that succeeded.
        If insertintotransaction() AndAlso updateshare() Then
            MsgBox("You Are Successfully Sold Share", MsgBoxStyle.Information)
            Me.Close()
        End If
    End Sub
    Public Function updateshare() As Boolean
        Try
            ' The new holding comes straight from txttotalshare.Text, which the LostFocus handler
            ' set to sholdshare minus the quantity sold.
            Dim str As String = "UPDATE shares set shareinhand='" & txttotalshare.Text & "' where  shareid = " & shareid & _
                                " and BHId = " & bHouseId & " "
            objmain.command.Connection = objmain.conn
            objmain.command.CommandText = str
            objmain.command.ExecuteNonQuery()
            Return True

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
            Return False
        End Try

    End Function
    ''' <summary>
    ''' Returns False when the net shares held on the chosen date are fewer than the quantity
    ''' entered. For example, with 100 bought and 30 sold by then, the net is 70, so 80 is refused
    ''' and 70 is allowed. A query error also returns False after showing its message.
    ''' </summary>
    Public Function isTransacValid() As Boolean
        Try
            Dim totalBuy As Integer
            Dim newdr As OleDb.OleDbDataReader
            ' Rows with transacShare '1' are buys and rows with '0' are sells, matching the '0'
            ' written by insertintotransaction. The date test is inclusive of the chosen day, whose
            ' literal is month first whatever the current culture.
            Dim str As String = "select sum(Transacqty) from transactions where shareId = " & shareid & " and " & _
                                "BHId = " & bHouseId & " and transacShare = '1' and transacDate <= #" & dtp.Value.ToString("MM/dd/yyyy", Globalization.CultureInfo.InvariantCulture) & "# "
            objmain.command.Connection = objmain.conn
            objmain.command.CommandText = str
            newdr = objmain.command.ExecuteReader
            ' The aggregate returns one row. SUM gives DBNull when no rows match, which is taken
            ' as zero.
            While newdr.Read
                If Not IsDBNull(newdr(0)) Then
                    totalBuy = CInt(newdr(0))
                Else
                    totalBuy = 0
                End If
            End While
            newdr.Close()
            Dim totalSold As Integer
            str = "select sum(Transacqty) from transactions where shareId = " & shareid & " and " & _
                                "BHId = " & bHouseId & " and transacShare = '0' and transacDate <= #" & dtp.Value.ToString("MM/dd/yyyy", Globalization.CultureInfo.InvariantCulture) & "# "
            objmain.command.Connection = objmain.conn
            objmain.command.CommandText = str
            newdr = objmain.command.ExecuteReader
            While newdr.Read
                If Not IsDBNull(newdr(0)) Then
                    totalSold = CInt(newdr(0))
                Else
                    totalSold = 0
                End If
            End While
            newdr.Close()

            totalBuy = totalBuy - totalSold
            ' Compares the integer net against the typed quantity converted to Double. validation
            ' has already rejected an empty box.
            If totalBuy < CDbl(txtnoofshairsold.Text) Then
                MsgBox("You cannot sell that much of shares.", MsgBoxStyle.Information)
                txtnoofshairsold.Focus()
                Return False
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
            Return False
        End Try
        Return True
    End Function
    Public Function insertintotransaction() As Boolean
        Try
            ' The sell row always has transacshare '0'. OleDb binds the ? placeholders by
            ' position, so the parameters below must be added in date, price, quantity order.
            Dim str As String = "INSERT INTO transactions(shareid,transacshare,transacdate,price,transacqty, BHId ) values" & _
            "(" & shareid & ", '0' , ?, ?, " & _
                "?, " & bHouseId & " ) "
            objmain.command.Connection = objmain.conn
            objmain.command.CommandText = str
            objmain.command.Parameters.Clear()
            objmain.command.Parameters.AddWithValue("?", dtp.Value.ToShortDateString)
            objmain.command.Parameters.AddWithValue("?", txtshareprice.Text)
            objmain.command.Parameters.AddWithValue("?", txtnoofshairsold.Text)
            objmain.command.ExecuteNonQuery()
            Return True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
            Return False
        Finally
            ' Runs on success or failure so later commands on the shared object, such as
            ' updateshare, do not carry stale parameters.
            objmain.command.Parameters.Clear()
        End Try
    End Function

    Private Sub txtnoofshairsold_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtnoofshairsold.LostFocus
        If IsNumeric(txtnoofshairsold.Text) Then
            ' For example, with sholdshare 100, typing 30 gives 70. Retyping 40 then gives 60, not
            ' 30, because sholdshare is unchanged.
            txttotalshare.Text = sholdshare - CDbl(txtnoofshairsold.Text)
        End If
    End Sub

    Private Sub frmsharesold_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            ' Escape goes through the same path as the cancel button.
            cmcancel_Click(sender, e)
        End If


    End Sub

    Private Sub cmcancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmcancel.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Stops at the first failing check. The first check reads txttotalshare.Text, which goes
    ''' negative only once LostFocus has subtracted a quantity larger than sholdshare.
    ''' </summary>
    Public Function validation() As Boolean
        If CDbl(txttotalshare.Text) < 0 Then
            MsgBox("You Have No Share For Sold", MsgBoxStyle.Information)
            Return False
        ElseIf Trim(txtnoofshairsold.Text) = "" Then
            MsgBox("Please Check Your Share", MsgBoxStyle.Information)
            txtnoofshairsold.Text = ""
            txtnoofshairsold.Focus()
            Return False
        ElseIf Trim(txtshareprice.Text) = "" Then
            MsgBox("Please Check Your Shareprice", MsgBoxStyle.Information)
            txtshareprice.Text = ""
            txtshareprice.Focus()
            Return False

        ElseIf dtp.Value > Now Then
            MsgBox("Date cannot be greater than Current Date.", MsgBoxStyle.Information)
            dtp.Focus()
            Return False
        Else
            Return True
        End If
    End Function

    Private Sub txtnoofshairsold_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtnoofshairsold.KeyPress
        ' Only digits and backspace (character code 8) reach the box, so the quantity cannot hold
        ' a sign or decimal point.
        If Char.IsNumber(e.KeyChar) = False AndAlso Asc(e.KeyChar) <> 8 Then
            e.Handled = True
        End If

    End Sub

    Private Sub txtshareprice_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtshareprice.KeyPress
        If Char.IsNumber(e.KeyChar) = False AndAlso Asc(e.KeyChar) <> 8 Then
            e.Handled = True
        End If
        ' Applied after the digit test so that a decimal point is accepted in the price.
        If e.KeyChar = "." Then
            e.Handled = False
        End If


    End Sub

    Private Sub frmsharesold_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Sets hover hints on the input controls and the two buttons.
        Dim tool As New ToolTip
        tool.SetToolTip(Me.dtp, " Select Date")
        tool.SetToolTip(Me.txtprice, "Share Price")
        tool.SetToolTip(Me.txttotalshare, "Total No Of Share")
        tool.SetToolTip(Me.txtnoofshairsold, "Enter Share For Sell")
        tool.SetToolTip(Me.txtshareprice, " Enter Share Price")
        tool.SetToolTip(Me.cmdsold, " Click Here For Sold Share")
        tool.SetToolTip(Me.cmcancel, " Click Here For Cancel Share")
    End Sub

End Class
