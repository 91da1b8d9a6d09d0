''' <summary>
''' A per-broker share portfolio screen over a database. Choosing a brokerage house in cmbbroker
''' fills lv with that house's shares, and selecting a share fills lvtr with its buy and sell
''' transactions, which can then be edited and saved. The chosen broker sets bHouseId, which filters
''' every later query. "All" sets it to 0 and switches to a joined listing where buying, selling,
''' refreshing and transaction browsing return early. Broker lookups open their own short-lived
''' connections, while listings, transaction updates and totals share objmain's connection and
''' command, which only the two portfolio loaders open.
''' </summary>
Public Class frmPortfolio
    ''' <summary>
    ''' Holdings left after the last passing validationoftrans run, kept as text; updatesharedata
    ''' writes it to shares.shareinhand.
    ''' </summary>
    Dim totalshare As String
    ''' <summary>
    ''' Average bought price set by gettotalprice just before updatesharedata stores it.
    ''' </summary>
    Dim totalprice As Double
    ''' <summary>
    ''' Supplies the shared conn and command used by the listing, transaction and update methods;
    ''' commands built here run only while that connection is open.
    ''' </summary>
    Dim objmain As New mainclass
    ''' <summary>
    ''' Replaced with a fresh connection on each getBHouseId or fillBrokerageHouses call and
    ''' disposed at the end of that call.
    ''' </summary>
    Public cnAccess As System.Data.OleDb.OleDbConnection
    Public cmAccess As System.Data.OleDb.OleDbCommand
    ''' <summary>
    ''' Id of the selected brokerage house, spliced into every shares and transactions query; 0
    ''' while "All" is chosen, and left unchanged when a name lookup finds no row.
    ''' </summary>
    Public bHouseId As Integer

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
    End Sub

    ''' <summary>
    ''' Opens the portfolio as an MDI child of the given main form.
    ''' </summary>
    Public Sub New(ByVal pForm As Form1)
        Me.New()
        MdiParent = pForm
    End Sub

    Private Sub cmdclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdclose.Click
        Me.Close()
    End Sub

    Private Sub cmdrefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdrefresh.Click
        ' With "All" chosen, bHouseId is 0, so reloading would replace the joined listing with a
        ' per-broker query that matches no house.
        If cmbbroker.SelectedItem = "All" Then Exit Sub
        getlistportfoliodata()
    End Sub

    Sub sellShares()
        Dim Shares As String
        Dim Price As String
        Try
            Shares = InputBox("Enter the No. of shares.", , "0")
            If Shares <= 0 Then
                Exit Sub
            End If
            Price = InputBox("Enter the Price of shares.", , "0")
            If Price < 0 Then
                Exit Sub
            End If
            If lvtr.SelectedItems.Count > 0 Then
                ' Column 3 of lv holds the shares in hand, so the entered quantity may not exceed
                ' it.
                If Val(Shares) > Val(lv.SelectedItems(0).SubItems(3).Text) Then
                    MsgBox("You Can't Sold Share Grater Than Existing Share", MsgBoxStyle.Information)
                    Exit Sub
                End If
                Dim cShare As String
                cShare = Val(lv.SelectedItems(0).SubItems(3).Text) - Val(Shares)
                lv.SelectedItems(0).SubItems(3).Text = cShare
            End If
            MsgBox("Shares sold.")
        Catch ex As Exception
        End Try

    End Sub

    Private Sub Lv_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lv.DoubleClick
        If cmbbroker.SelectedItem = "All" Then Exit Sub
        If lv.SelectedItems.Count > 0 Then
            ' Passes lv columns 2, 6, 5 and 3 (share name, share id, price, shares in hand) with
            ' the broker id, then reloads the list once the dialog closes.
            Dim sharesold As New frmsharesold(lv.SelectedItems(0).SubItems(2).Text, lv.SelectedItems(0).SubItems(6).Text, lv.SelectedItems(0).SubItems(5).Text, lv.SelectedItems(0).SubItems(3).Text, bHouseId)
            sharesold.ShowDialog()
            getlistportfoliodata()
        End If
    End Sub

    Private Sub cmdsold_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdsold.Click

        Dim shares As frmsharesold

        ' Column 1 of the joined listing holds a broker name rather than an id, so selling is
        ' blocked for "All".
        If cmbbroker.SelectedItem = "All" Then Exit Sub

        If lv.SelectedItems.Count = 0 Then
            MsgBox("Please Select Any Of The Share", MsgBoxStyle.Information)
            Exit Sub
        End If
        If lv.SelectedItems.Count > 0 Then
            ' Same column mapping as the double-click path; both lists are reloaded once the modal
            ' dialog returns.
            shares = New frmsharesold(lv.SelectedItems(0).SubItems(2).Text, lv.SelectedItems(0).SubItems(6).Text, lv.SelectedItems(0).SubItems(5).Text, lv.SelectedItems(0).SubItems(3).Text, bHouseId)
            shares.ShowDialog()
            getlistportfoliodata()
            getlisttransaction()

        End If
    End Sub

    Private Sub cmdbought_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdbought.Click
        If cmbbroker.SelectedItem = "All" Then Exit Sub
        ' With no broker chosen, SelectedItem is Nothing, which VB's = treats as equal to "".
        If cmbbroker.SelectedItem = "" Then
            MsgBox("Select Broker First.", MsgBoxStyle.Information)
            Exit Sub
        End If
        ' The buy dialog gets only the broker id; the list is reloaded afterwards to show its
        ' result.
        Dim shares As New frmSharesBuy(bHouseId)
        shares.ShowDialog()
        getlistportfoliodata()
    End Sub

    Private Sub cmdmodify_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdmodify.Click
        If lv.SelectedItems.Count < 1 Then
            MsgBox("Select any item in the list.")
        Else
            Dim obj As New modShare
            obj.ShowDialog()
        End If
    End Sub

    Private Sub frmPortfolio_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim tip As New ToolTip
        tip.SetToolTip(cmbbroker, "Select Brokerage House")
        tip.SetToolTip(cmdbought, "Click Here For Bought New Share")
        tip.SetToolTip(cmdsold, "Click Here For Sold Share")
        tip.SetToolTip(cmdrefresh, "Click Here For Refresh List View Data")
        tip.SetToolTip(cmdclose, "Click Here For Close Current Form")
        tip.SetToolTip(txtsharename, "Share Name")
        tip.SetToolTip(rdobought, "Check Option For Bought Share")
        tip.SetToolTip(rdosold, "Check Option For Sold Share")
        tip.SetToolTip(txtprice, "Share Price")
        tip.SetToolTip(txtnoofshare, "No Of Share")
        tip.SetToolTip(cmdsave, "Click Here For update Share")
        tip.SetToolTip(cmdclear, "Click Here For Clear List View")


        getcolor()
        fillBrokerageHouses()

        ' Shown only when Main.logged is False.
        If Main.logged = False Then MsgBox("This Portfolio Manager uses the last closing value of stocks." + vbLf + "Please update the bhavcopies.", MsgBoxStyle.Information)

    End Sub
    Private Sub cmbbroker_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbbroker.SelectedIndexChanged
        lv.Items.Clear()
        lvtr.Items.Clear()
        ' In the joined listing column 1 holds the broker name, so it is shown at 150 pixels;
        ' per-broker listings put the BHId there, and width 0 hides it.
        If cmbbroker.SelectedItem = "All" Then
            bHouseId = 0
            getlistportfoliodataAll()
            lv.Columns(1).Width = 150
        Else
            ' The id must be looked up before loading, because getlistportfoliodata filters by
            ' bHouseId.
            getBHouseId()
            getlistportfoliodata()
            lv.Columns(1).Width = 0
        End If

    End Sub

    Sub getBHouseId()
        Dim Reader As OleDb.OleDbDataReader
        Dim CommandString As String
        ' OleDb binds ? placeholders by position, so the "@BHName" name below is ignored; & ""
        ' turns a missing selection into an empty string.
        CommandString = "select BHId from BHTable where BHName = ? "
        cnAccess = New System.Data.OleDb.OleDbConnection(Main.conStrAccess)
        cmAccess = New System.Data.OleDb.OleDbCommand
        cmAccess.Connection = cnAccess
        cmAccess.CommandText = CommandString
        cmAccess.Parameters.AddWithValue("@BHName", cmbbroker.SelectedItem & "")
        Try
            cnAccess.Open()
            Reader = cmAccess.ExecuteReader()
            ' When several rows match, the last non-null id wins; when none match, bHouseId keeps
            ' its old value.
            While Reader.Read
                If Not IsDBNull(Reader.Item(0)) Then bHouseId = Reader.Item(0)
            End While
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        Finally
            ' Runs even when Open fails, so both objects are always released.
            cnAccess.Close()
            cmAccess.Dispose()
            cnAccess.Dispose()
        End Try

    End Sub

    Private Sub frmPortfolio_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' F2 buys, F3 sells, F4 modifies and Escape closes, reusing the button handlers and their
        ' checks.
        If e.KeyCode = Keys.F2 Then
            cmdbought_Click(cmdbought, New EventArgs)
        ElseIf e.KeyCode = Keys.F3 Then
            cmdsold_Click(cmdsold, New EventArgs)
        ElseIf e.KeyCode = Keys.F4 Then
            cmdmodify_Click(cmdmodify, New EventArgs)
        ElseIf e.KeyCode = Keys.Escape Then
            cmdclose_Click(cmdclose, New EventArgs)
        End If
    End Sub

    Private Sub lv_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lv.SelectedIndexChanged
        ' Skipped for "All" because the transactions query filters by bHouseId, which is then 0.
        If cmbbroker.SelectedItem = "All" Then Exit Sub
        getlisttransaction()
    End Sub

    Sub getcolor()
        Dim i As Integer
        ' Rows of lvtr are colored by their type column: Bought sky blue, Sold light green,
        ' anything else left as is.
        For i = 0 To lvtr.Items.Count - 1
            If lvtr.Items(i).SubItems(2).Text = "Bought" Then
                lvtr.Items(i).BackColor = Color.SkyBlue
            ElseIf lvtr.Items(i).SubItems(2).Text = "Sold" Then
                lvtr.Items(i).BackColor = Color.LightGreen
            End If
        Next i
    End Sub

    ''' <summary>
    ''' Rescales the selected row's total price to a new quantity at the same unit price. Example:
    ''' price field 100 and quantity 10 give a unit of 10; for a Sold row with 4 entered, quantity
    ''' becomes 6 and price 60, while a Bought row becomes 14 and 140.
    ''' </summary>
    Function updatedata()
        If lvtr.SelectedItems.Count > 0 Then
            lvtr.SelectedItems(0).SubItems(3).Text = txtprice.Text
            Dim a As Double
            If lvtr.SelectedItems(0).SubItems(2).Text = "Sold" Then
                a = lvtr.SelectedItems(0).SubItems(3).Text / lvtr.SelectedItems(0).SubItems(4).Text
                lvtr.SelectedItems(0).SubItems(4).Text = lvtr.SelectedItems(0).SubItems(4).Text - txtnoofshare.Text
                lvtr.SelectedItems(0).SubItems(3).Text = lvtr.SelectedItems(0).SubItems(4).Text * a
            ElseIf lvtr.SelectedItems(0).SubItems(2).Text = "Bought" Then
                Dim b As Double
                b = lvtr.SelectedItems(0).SubItems(3).Text / lvtr.SelectedItems(0).SubItems(4).Text
                lvtr.SelectedItems(0).SubItems(4).Text = CDbl(lvtr.SelectedItems(0).SubItems(4).Text) + CDbl(txtnoofshare.Text)
                lvtr.SelectedItems(0).SubItems(3).Text = lvtr.SelectedItems(0).SubItems(4).Text * b
            End If
        End If
    End Function


    Private Sub lvtr_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lvtr.SelectedIndexChanged
        ' Loads the selected transaction into the edit fields: column 1 date, 2 type, 3 price, 4
        ' quantity. Any type other than "Bought", blank included, selects rdosold.
        If lvtr.SelectedItems.Count > 0 Then
            If lvtr.SelectedItems(0).SubItems(2).Text = "Bought" Then
                rdobought.Checked = True
            Else
                rdosold.Checked = True
            End If
            txtprice.Text = lvtr.SelectedItems(0).SubItems(3).Text
            lbldate.Text = lvtr.SelectedItems(0).SubItems(1).Text
            txtnoofshare.Text = lvtr.SelectedItems(0).SubItems(4).Text
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Save runs in a fixed order. validationoftrans must pass first because it also leaves the new
    ''' holding in totalshare. gettransactiondata copies the edited values into the row,
    ''' updatetransdata writes that row to the database, and updatesharedata then recalculates the
    ''' average from the stored rows, only when that write succeeded. Running updatesharedata before
    ''' updatetransdata would price the share from the old values.
    ''' </summary>
    Private Sub cmdsave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdsave.Click

        ' A selected transaction is required, since validationoftrans and updatetransdata both
        ' read lvtr.SelectedItems(0).
        If lvtr.SelectedItems.Count < 1 Then Exit Sub
        If validation() = False Then Exit Sub
        ' True means some sale would exceed the shares held at that point.
        If validationoftrans() = True Then
            MsgBox("You can't Sell Shares more then Existing shares", MsgBoxStyle.Information)
            Exit Sub
        Else
            gettransactiondata()
            If updatetransdata() Then updatesharedata()
            ' Reloading lv drops its selection, and clear empties lvtr, so the next edit starts by
            ' choosing a share again.
            getlistportfoliodata()
            clear()
        End If

    End Sub

    Private Sub getlistportfoliodata()
        Dim commandstring As String
        Dim reader As System.Data.OleDb.OleDbDataReader
        Dim count As Integer

        Try
            ' bHouseId is an Integer, so concatenating it yields a plain number in the WHERE
            ' clause.
            commandstring = " select shareId, shareName, dividend, price, shareInHand, BHId from shares " & _
                            " where BHId = " & bHouseId & " order by sharename "

            ' Closing first also closes any reader still open on the shared connection, so
            ' ExecuteReader can run; the connection is then left open for the transaction and
            ' update methods, which never open it themselves.
            If objmain.conn.State = ConnectionState.Open Then
                objmain.conn.Close()
            End If
            objmain.command.Connection = objmain.conn
            objmain.command.CommandText = commandstring
            objmain.conn.Open()
            reader = objmain.command.ExecuteReader
            lv.Items.Clear()

            ' Builds lv columns as 0 row number, 1 BHId, 2 share name, 3 shares in hand, 4
            ' dividend, 5 price, 6 share id; NULLs become "". The other handlers read sub-items by
            ' these indexes.
            Do While reader.Read
                ' count is re-read from Items.Count on each pass, so it always indexes the row
                ' just added.
                count = lv.Items.Count
                lv.Items.Add(count + 1)
                If Not IsDBNull(reader.Item("BHId")) Then
                    lv.Items(count).SubItems.Add(reader.Item("BHId"))
                Else : lv.Items(count).SubItems.Add("")
                End If
                If Not IsDBNull(reader.Item("sharename")) Then
                    lv.Items(count).SubItems.Add(reader.Item("sharename"))
                Else : lv.Items(count).SubItems.Add("")
                End If
                If Not IsDBNull(reader.Item("shareinhand")) Then
                    lv.Items(count).SubItems.Add(reader.Item("shareinhand"))
                Else : lv.Items(count).SubItems.Add("")
                End If
                If Not IsDBNull(reader.Item("dividend")) Then
                    lv.Items(count).SubItems.Add(reader.Item("dividend"))
                Else : lv.Items(count).SubItems.Add("")
                End If
                If Not IsDBNull(reader.Item("price")) Then
                    lv.Items(count).SubItems.Add(reader.Item("price"))
                Else : lv.Items(count).SubItems.Add("")
                End If
                If Not IsDBNull(reader.Item("shareid")) Then
                    lv.Items(count).SubItems.Add(reader.Item("shareid"))
                Else : lv.Items(count).SubItems.Add("")
                End If

                count += 1
            Loop
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try

        lv.Update()
        ' reader stays Nothing when the query fails before ExecuteReader, hence the check.
        If Not reader Is Nothing Then reader.Close()
    End Sub

    Private Sub getlistportfoliodataAll()
        Dim commandstring As String
        Dim reader As System.Data.OleDb.OleDbDataReader
        Dim count As Integer

        Try
            ' One row per share per broker, sorted by share name and then broker, so a share held
            ' at two houses appears twice.
            commandstring = " select s.shareId, s.shareName, s.dividend, s.price, s.shareInHand, b.BHName from shares s " & _
                            " inner join BHTable b on s.BHId = b.BHId order by s.sharename, b.BHName "

            If objmain.conn.State = ConnectionState.Open Then
                objmain.conn.Close()
            End If
            objmain.command.Connection = objmain.conn
            objmain.command.CommandText = commandstring
            objmain.conn.Open()
            reader = objmain.command.ExecuteReader
            lv.Items.Clear()

            Do While reader.Read
                count = lv.Items.Count
                lv.Items.Add(count + 1)
                ' Same column layout as the per-broker listing, except column 1 holds the broker
                ' name.
                If Not IsDBNull(reader.Item("BHName")) Then
                    lv.Items(count).SubItems.Add(reader.Item("BHName"))
                Else : lv.Items(count).SubItems.Add("")
                End If
                If Not IsDBNull(reader.Item("sharename")) Then
                    lv.Items(count).SubItems.Add(reader.Item("sharename"))
                Else : lv.Items(count).SubItems.Add("")
                End If
                If Not IsDBNull(reader.Item("shareinhand")) Then
                    lv.Items(count).SubItems.Add(reader.Item("shareinhand"))
                Else : lv.Items(count).SubItems.Add("")
                End If
                If Not IsDBNull(reader.Item("dividend")) Then
                    lv.Items(count).SubItems.Add(reader.Item("dividend"))
                Else : lv.Items(count).SubItems.Add("")
                End If
                If Not IsDBNull(reader.Item("price")) Then
                    lv.Items(count).SubItems.Add(reader.Item("price"))
                Else : lv.Items(count).SubItems.Add("")
                End If
                If Not IsDBNull(reader.Item("shareid")) Then
                    lv.Items(count).SubItems.Add(reader.Item("shareid"))
                Else : lv.Items(count).SubItems.Add("")
                End If

                count += 1
            Loop
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try

        lv.Update()
        If Not reader Is Nothing Then reader.Close()
    End Sub

    Function updatetransdata() As Boolean
        Dim str As String

        Try
            ' transacshare '1' marks a purchase and '0' a sale, matching how getlisttransaction
            ' decodes it.
            If rdobought.Checked = True Then
                str = " UPDATE transactions set transacqty=?,price=?" & _
                      ",transacshare='1' where transacid= ?"
            Else
                str = " UPDATE transactions set transacqty=?,price=?" & _
                     ",transacshare='0'  where transacid= ?"
            End If
            objmain.command.Connection = objmain.conn
            objmain.command.CommandText = str
            ' Parameters are positional and must be added in the order of the ? marks; clearing
            ' before and after keeps them off the shared command's later unparameterized queries.
            objmain.command.Parameters.Clear()
            objmain.command.Parameters.AddWithValue("@transacqty", txtnoofshare.Text)
            objmain.command.Parameters.AddWithValue("@price", txtprice.Text)
            ' Column 5 of lvtr holds the transaction id.
            objmain.command.Parameters.AddWithValue("@transacid", lvtr.SelectedItems(0).SubItems(5).Text)
            ' Runs on objmain.conn as left open by the last portfolio load.
            objmain.command.ExecuteNonQuery()
            objmain.command.Parameters.Clear()
            updatetransdata = True
        Catch ex As Exception
            If Not objmain.command Is Nothing Then objmain.command.Parameters.Clear()
            MsgBox(ex.Message, MsgBoxStyle.Information)
            updatetransdata = False
        End Try

    End Function

    Function updatesharedata() As Boolean
        Dim str As String

        Try
            ' Must run after updatetransdata so the average reflects the saved row.
            gettotalprice()
            ' shareId comes from lv column 6, the same value getlisttransaction copied into lblid
            ' for gettotalprice.
            str = " update shares set shareinhand='" & totalshare & "', price='" & totalprice & _
                  "' where shareID= " & lv.SelectedItems(0).SubItems(6).Text & " and  BHID= " & bHouseId & " "
            objmain.command.Connection = objmain.conn
            objmain.command.CommandText = str
            objmain.command.ExecuteNonQuery()
            updatesharedata = True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
            updatesharedata = False
        End Try

    End Function

    Private Sub gettotalprice()
        Dim commandstring As String
        Dim reader As System.Data.OleDb.OleDbDataReader

        Try
            ' Average cost over purchases only. Example: bought rows 10 at 50 and 30 at 70 give
            ' 500 + 2100 = 2600 over 40 shares, so totalprice is 65; sales leave the average
            ' unchanged.
            commandstring = "select sum( price * TransacQty ), sum( TransacQty ) from " & _
             " transactions  where  shareid  = " & lblid.Text & " and transacShare = '1' " & _
             "and BHId = " & bHouseId & " "

            objmain.command.Connection = objmain.conn
            objmain.command.CommandText = commandstring
            reader = objmain.command.ExecuteReader
            ' A share with no bought quantity is priced 0, not at an earlier share's price.
            totalprice = 0
            Do While reader.Read
                ' SUM yields one row, with NULL totals when no bought rows match, so the checks
                ' avoid dividing by NULL or 0.
                If Not IsDBNull(reader.Item(1)) AndAlso reader.Item(1) <> 0 Then totalprice = reader.Item(0) / reader.Item(1)
            Loop

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try

        ' reader is Nothing when the query fails before ExecuteReader.
        If Not reader Is Nothing Then reader.Close()
    End Sub

    Private Sub clear()
        rdobought.Checked = False
        rdosold.Checked = False
        txtsharename.Text = ""
        txtprice.Text = ""
        txtnoofshare.Text = ""
        lvtr.Items.Clear()
        ' The date label is reset to the current date and time.
        lbldate.Text = Now
    End Sub

    Sub fillBrokerageHouses()
        cmbbroker.Items.Clear()
        ' "All" is added first, ahead of the broker names in alphabetical order; NULL names are
        ' skipped.
        cmbbroker.Items.Add("All")
        Dim Reader As OleDb.OleDbDataReader
        Dim CommandString As String
        CommandString = "select BHName from BHTable order by BHName "
        cnAccess = New System.Data.OleDb.OleDbConnection(Main.conStrAccess)
        cmAccess = New System.Data.OleDb.OleDbCommand
        cmAccess.Connection = cnAccess
        cmAccess.CommandText = CommandString
        Try
            cnAccess.Open()
            Reader = cmAccess.ExecuteReader()
            While Reader.Read
                If Not IsDBNull(Reader.Item(0)) Then
                    cmbbroker.Items.Add(Reader.Item(0))
                End If
            End While
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        Finally
            cnAccess.Close()
            cmAccess.Dispose()
            cnAccess.Dispose()
        End Try

    End Sub

    Private Sub gettransactiondata()
        If lvtr.SelectedItems.Count > 0 Then
            ' Copies the edited price and quantity into the selected row so the list matches what
            ' updatetransdata writes.
            Dim i As Integer = lvtr.SelectedItems(0).Index
            lvtr.Items(i).SubItems(3).Text = txtprice.Text
            lvtr.Items(i).SubItems(4).Text = txtnoofshare.Text
        End If
    End Sub


    Private Sub cmdclear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdclear.Click
        clear()
    End Sub

    Function validationoftrans() As Boolean
        Dim i, sharOfTrans, tot As Integer

        ' Replays the transactions in displayed order (date, then id) with a running total, using
        ' the edited quantity and type for the selected row. Example: Bought 10, Sold 4, Bought 5
        ' with the sale edited to 12 fails at 12 > 10; left at 4 it ends with totalshare 11.
        For i = 0 To lvtr.Items.Count - 1
            If i = lvtr.SelectedItems(0).Index Then
                sharOfTrans = CInt(txtnoofshare.Text)
                If rdobought.Checked Then
                    tot = tot + sharOfTrans
                Else
                    If tot < sharOfTrans Then
                        Return True
                    End If
                    tot = tot - sharOfTrans
                End If
            Else
                sharOfTrans = CInt(lvtr.Items(i).SubItems(4).Text)
                If lvtr.Items(i).SubItems(2).Text = "Bought" Then
                    tot = tot + sharOfTrans
                Else
                    If tot < sharOfTrans Then
                        Return True
                    End If
                    tot = tot - sharOfTrans
                End If
            End If
        Next
        ' Set only when every step passes, so a failed check leaves the previous value.
        totalshare = tot
        Return False
    End Function

    Private Sub rdosold_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdosold.CheckedChanged
    End Sub

    Private Sub txtnoofshare_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtnoofshare.KeyPress
        ' Accepts only numeric characters and backspace (code 8); everything else is swallowed.
        If Char.IsNumber(e.KeyChar) = False Then
            If Asc(e.KeyChar) <> 8 Then
                e.Handled = True
            End If
        End If
    End Sub

    Private Sub txtprice_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtprice.KeyPress
        If Char.IsNumber(e.KeyChar) = False Then
            If Asc(e.KeyChar) <> 8 Then
                e.Handled = True
            End If
        End If
        ' Same as the quantity box, but a decimal point is also let through.
        If e.KeyChar = "." Then
            e.Handled = False
        End If
    End Sub

    Function validation() As Boolean
        ' Only blank or whitespace-only fields are rejected; the failing box is cleared and
        ' focused.
        If Trim(txtprice.Text) = "" Then
            MsgBox("Plese Check Your Price", MsgBoxStyle.Information)
            txtprice.Text = ""
            txtprice.Focus()
            Return False
        ElseIf Trim(txtnoofshare.Text) = "" Then
            MsgBox("Please Check No of Share", MsgBoxStyle.Information)
            txtnoofshare.Text = ""
            txtnoofshare.Focus()
            Return False
        End If
        Return True
    End Function

    Sub getlisttransaction()
        Dim reader As System.Data.OleDb.OleDbDataReader

        If lv.SelectedItems.Count < 1 Then
            Exit Sub
        End If

        If lv.SelectedItems.Count > 0 Then
            txtsharename.Text = lv.SelectedItems(0).SubItems(2).Text
            ' lblid keeps the share id that gettotalprice later filters on.
            lblid.Text = lv.SelectedItems(0).SubItems(6).Text
        End If
        Dim commandstring As String
        Dim count As Integer
        Try
            ' Sorting by date and then id fixes the order validationoftrans replays to compute
            ' running holdings.
            commandstring = " select transacdate,transacshare,price,transacqty,transacid  FROM transactions where shareId = " & _
                            lv.SelectedItems(0).SubItems(6).Text & " and  BHId = " & bHouseId & " order by transacdate, transacid "
            objmain.command.Connection = objmain.conn
            objmain.command.CommandText = commandstring
            reader = objmain.command.ExecuteReader
            lvtr.Items.Clear()

            Dim rStr1 As String
            ' Builds lvtr columns as 0 row number, 1 date as yyyy-MM-dd, 2 Bought/Sold, 3 price, 4
            ' quantity, 5 transaction id.
            Do While reader.Read
                count = lvtr.Items.Count
                lvtr.Items.Add(count + 1)
                If Not IsDBNull(reader.Item("transacdate")) Then
                    lvtr.Items(count).SubItems.Add((CDate(reader.Item("transacdate"))).ToString("yyyy-MM-dd"))
                Else : lvtr.Items(count).SubItems.Add("")
                End If
                If Not IsDBNull(reader.Item("transacshare")) Then
                    rStr1 = reader.Item("transacshare")
                    ' "1" maps to Bought and any other non-null value to Sold.
                    If rStr1 = "1" Then
                        lvtr.Items(count).SubItems.Add("Bought")
                    Else
                        lvtr.Items(count).SubItems.Add("Sold")
                    End If
                Else : lvtr.Items(count).SubItems.Add("")
                End If
                If Not IsDBNull(reader.Item("price")) Then
                    lvtr.Items(count).SubItems.Add(reader.Item("price"))
                Else : lvtr.Items(count).SubItems.Add("")
                End If
                If Not IsDBNull(reader.Item("transacqty")) Then
                    lvtr.Items(count).SubItems.Add(reader.Item("transacqty"))
                Else : lvtr.Items(count).SubItems.Add("")
                End If
                If Not IsDBNull(reader.Item("transacid")) Then
                    lvtr.Items(count).SubItems.Add(reader.Item("transacid"))
                Else : lvtr.Items(count).SubItems.Add("")
                End If

                count += 1
            Loop
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try

        If Not reader Is Nothing Then reader.Close()
        ' Colors are applied after the rows exist, since getcolor reads the type column.
        getcolor()

    End Sub

End Class
