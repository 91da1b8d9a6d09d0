Imports System.Data.SqlClient

''' <summary>
''' Login form that checks a user id and either a password or a forget question and phrase against
''' the userinfo table, using the connection string in Main.conStrSql. On success, Button3 runs a
''' fixed sequence: it loads the subscription status and dates into shared variables, remembers the
''' user id, reads the previous login time, writes a new log row, sets logged and closes the form.
''' Each query method opens its own connection, reads the form's text boxes directly, and shows any
''' exception in a message box instead of throwing it. In every query, "now" is the server's UTC
''' time plus five hours thirty minutes, so end dates and log times are compared on that shifted
''' clock. The form can also file a forget-password request, open the help document, register a new
''' user, or skip login with logged left False.
''' </summary>
Public Class frmlogin
    ''' <summary>
    ''' Replaced by a fresh frmuserinformation on every LinkLabel1 click and shown modally, so the
    ''' login form waits until that dialog closes.
    ''' </summary>
    Public newUserForm As frmuserinformation
    ''' <summary>
    ''' Set only by getExpiryDate and read only by Button3's failure branch to show the date the
    ''' account ended.
    ''' </summary>
    Private eDate As Date

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' End terminates the whole application at once, so logged is never set on this path.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        End
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click

        ' LinkLabel2 shows "Back" only while it has brought the forget panel forward, so in that
        ' state the recovery answers are checked instead of the password.
        If LinkLabel2.Text = "Back" Then
            If checkduplicateforgetpass() Then
                ' This order matters: checkduplicateforgetpass has just copied the stored password
                ' into TextBox2, and getSubscriptionType filters on TextBox2, so the status lookup
                ' also works after recovery.
                getSubscriptionType()
                checkExpiryDate()
                setLastUserKey(TextBox1.Text)
                ' getLastLogin must run before updateLog, because MAX(uDateTime) would otherwise
                ' return the row this login is about to insert rather than the previous session.
                lastLogin = getLastLogin()
                updateLog()
                logged = True
                Me.Close()
            Else
                MsgBox("Enter Correct UserName / Forget Question / Forget Phrase.", MsgBoxStyle.Information)
                cmbFQues.Focus()
            End If
        Else
            If checkduplicateuseridpass() Then
                getSubscriptionType()
                checkExpiryDate()
                setLastUserKey(TextBox1.Text)
                lastLogin = getLastLogin()
                updateLog()
                logged = True
                Me.Close()
            Else
                ' getExpiryDate matches id, password and key without testing the end date, so a
                ' row found here means the credentials are right but enddate is not later than the
                ' shifted current time.
                If getExpiryDate() Then
                    MsgBox("Your account has been Expired on : " + eDate.ToShortDateString(), MsgBoxStyle.Information)
                Else
                    MsgBox("Enter Correct UserName / Password.", MsgBoxStyle.Information)
                End If
                TextBox1.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Toggles the panel and Button2 only; LinkLabel2's caption is left alone, so Button3 stays in
    ''' password mode whatever this button shows.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        If Button1.Text <> "Back" Then
            Me.Panel1.BringToFront()
            Button2.Visible = True
            Button1.Text = "Back"
        Else
            Me.Panel1.SendToBack()
            Button2.Visible = False
            Button1.Text = "Forget"
        End If
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click

        ' Only a message is shown before the application ends; unlike LinkLabel3, nothing is
        ' written to the database.
        MsgBox("The mail containing your password would be sent.", MsgBoxStyle.Information)
        End
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        ' Answering Yes closes the form with logged False; DefaultButton2 makes No the default,
        ' and No leaves the form open.
        If MsgBox("You would not able to get live date from internet" + Chr(13) + Chr(10) + "Do You wish Continue", MsgBoxStyle.YesNo Or MsgBoxStyle.Information Or MsgBoxStyle.DefaultButton2) = MsgBoxResult.Yes Then
            logged = False
            Me.Close()
        Else
            Exit Sub
        End If
    End Sub

    Private Sub LinkLabel2_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        ' The recovery answers are checked against this user id, so the panel is not opened until
        ' an id is typed.
        If TextBox1.Text.Trim() = "" Then
            MsgBox("Enter User Id First.", MsgBoxStyle.Information)
            TextBox1.Focus()
        Else
            If LinkLabel2.Text <> "Back" Then
                Me.Panel1.BringToFront()
                LinkLabel3.Visible = True
                LinkLabel2.Text = "Back"
            Else
                Me.Panel1.SendToBack()
                LinkLabel3.Visible = False
                LinkLabel2.Text = "Forget Password"
            End If

        End If
    End Sub

    ''' <summary>
    ''' Load disables this link when isRegistered is True, so this form only offers registration
    ''' when isRegistered is not True.
    ''' </summary>
    Private Sub LinkLabel1_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked

        newUserForm = New frmuserinformation
        newUserForm.ShowDialog()
    End Sub

    Private Sub LinkLabel3_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel3.LinkClicked
        ' Trim treats an id made only of spaces as empty, and the box is cleared so those spaces
        ' do not remain.
        If Trim(Me.TextBox1.Text) = "" Then
            MsgBox("Enter User ID", MsgBoxStyle.Information)
            TextBox1.Text = ""
            Me.TextBox1.Focus()
        Else
            ' checkduplicateValue is True only when a row for the id has an end date later than
            ' now, so an unknown id also gets the expired message.
            If checkduplicateValue() = False Then
                MsgBox("Your User Id Is Expired", MsgBoxStyle.Information)
            Else
                Dim connString As String
                Dim sqlConnect As SqlConnection
                connString = Main.conStrSql
                sqlConnect = New SqlConnection()
                sqlConnect.ConnectionString = connString

                Dim sqlComm As SqlCommand = New SqlCommand

                Dim sqlString As String

                Try

                    sqlConnect.Open()

                    ' Each click inserts a new row with status fixed at '1'; nothing here checks
                    ' for an earlier request from the same user.
                    sqlString = "INSERT INTO forgetpass(userid,status) values(@userid,'1' ) "

                    ' set command parameters 
                    sqlComm.Connection = sqlConnect
                    sqlComm.CommandText = sqlString.ToString()
                    sqlComm.Parameters.AddWithValue("@userid", TextBox1.Text)

                    ' Execute the command string... 
                    sqlComm.ExecuteNonQuery()
                    sqlConnect.Close()

                Catch Ex As Exception

                    ' Error condition detected... display error message to the user 
                    MsgBox(Ex.Message, MsgBoxStyle.Information)

                End Try

                ' This message and End run whether or not the insert worked, because the Catch
                ' above only displays the error and continues.
                MsgBox("The mail containing your password would be sent to your eMail Id.", MsgBoxStyle.Information)
                End
            End If
        End If
    End Sub

    Private Sub LinkLabel4_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel4.LinkClicked
        Try
            ' Quoting the path keeps a StartupPath with spaces as one argument; Wait is False, so
            ' the call returns as soon as explorer starts.
            Shell("explorer.exe " & Chr(34) & Application.StartupPath & "\manual.doc" & Chr(34), AppWinStyle.MaximizedFocus, False, -1)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub

    ''' <summary>
    ''' Writes one 'Login' row for TextBox1's user id; the Finally closes and disposes the
    ''' connection whether or not the insert fails.
    ''' </summary>
    Public Sub updateLog()
        Dim sqlConnect As SqlConnection
        Dim sqlComm As SqlCommand
        Dim sqlString As String
        Dim connString As String

        connString = Main.conStrSql

        ' create ADO SQL Objects 
        sqlConnect = New SqlConnection()
        sqlConnect.ConnectionString = connString
        sqlComm = New SqlCommand

        Try

            ' open database connection 
            sqlConnect.Open()
            ' The timestamp is taken on the server as UTC plus 5 hours 30 minutes, the same clock
            ' the end-date checks use, so log times and expiry compare consistently.
            sqlString = " insert into log ( userId, uDateTime, uAction ) values ( @userId, dateAdd(hh,5,dateAdd(mi,30,getUTCDate())), 'Login' ) "

            ' set command parameters 
            sqlComm.Connection = sqlConnect
            sqlComm.CommandText = sqlString.ToString()
            sqlComm.Parameters.AddWithValue("@userId", TextBox1.Text)

            ' Execute the command string... 
            sqlComm.ExecuteNonQuery()

        Catch Ex As Exception
            MsgBox(Ex.Message, MsgBoxStyle.Information)

        Finally

            ' cleanup resources and exit the function. 
            sqlConnect.Close()
            sqlConnect.Dispose()

        End Try
    End Sub

    ''' <summary>
    ''' Returns a display string for the previous login; if the query fails, the error is shown and
    ''' the function returns Nothing.
    ''' </summary>
    Public Function getLastLogin() As String

        Dim sqlDatareder As SqlDataReader
        Dim sqlConnect As SqlConnection
        Dim sqlComm As SqlCommand
        Dim sqlString As String
        Dim connString As String

        connString = Main.conStrSql

        ' create ADO SQL Objects 
        sqlConnect = New SqlConnection()
        sqlConnect.ConnectionString = connString
        sqlComm = New SqlCommand
        Try

            ' open database connection 
            sqlConnect.Open()
            sqlString = " select max(uDateTime) from log where userId=@userId "

            ' set command parameters 
            sqlComm.Connection = sqlConnect
            sqlComm.CommandText = sqlString.ToString()
            sqlComm.Parameters.AddWithValue("@userId", TextBox1.Text)
            sqlDatareder = sqlComm.ExecuteReader()

            ' An aggregate with no GROUP BY always returns one row, so a user with no log rows
            ' reaches this branch with a null MAX and gets "[First Time Login]".
            If sqlDatareder.HasRows() Then
                sqlDatareder.Read()

                If Not IsDBNull(sqlDatareder(0)) Then
                    ' For example, a MAX of 14:20 on some day yields "[Last Successful Login - "
                    ' plus that day's short date in the current culture "]", and the time of day
                    ' is dropped.
                    getLastLogin = "[Last Successful Login - " & CDate(sqlDatareder(0)).ToShortDateString() & "]"
                Else
                    getLastLogin = "[First Time Login]"
                End If
                Exit Function

            End If

            getLastLogin = "[First Time Login]"

        Catch Ex As Exception

            ' Error condition detected... display error message to the user. 
            MsgBox(Ex.Message, MsgBoxStyle.Information)

        Finally

            ' cleanup resources and exit the function. 
            sqlConnect.Dispose()
            If Not (sqlDatareder Is Nothing) Then sqlDatareder.Close()

        End Try

    End Function

    ''' <summary>
    ''' Returns True only when one or more rows match the id, password, registration key and an end
    ''' date later than now; otherwise, including on error, it returns the Boolean default False.
    ''' </summary>
    Public Function checkduplicateuseridpass() As Boolean

        Dim sqlDatareder As SqlDataReader
        Dim sqlConnect As SqlConnection
        Dim sqlComm As SqlCommand
        Dim sqlString As String
        Dim connString As String

        connString = Main.conStrSql

        ' create ADO SQL Objects 
        sqlConnect = New SqlConnection()
        sqlConnect.ConnectionString = connString
        sqlComm = New SqlCommand
        Try

            ' open database connection 
            sqlConnect.Open()
            sqlString = " select COUNT(*) from userinfo where userid=@userid and  uPassword = @password And enddate > dateAdd(hh,5,dateAdd(mi,30,getUTCDate())) and regKey = @regKey "

            ' set command parameters 
            sqlComm.Connection = sqlConnect
            sqlComm.CommandText = sqlString.ToString()
            sqlComm.Parameters.AddWithValue("@userid", TextBox1.Text)
            sqlComm.Parameters.AddWithValue("@password", TextBox2.Text())
            ' A Nothing regKey is sent as an empty string, so the parameter always carries a
            ' string value.
            sqlComm.Parameters.AddWithValue("@regKey", If(regKey, String.Empty))
            sqlDatareder = sqlComm.ExecuteReader()

            ' if user validated, indicate so. 
            If sqlDatareder.HasRows() Then
                sqlDatareder.Read()

                ' COUNT(*) always yields one row, so this comparison decides the result: a count
                ' of 1 returns True, and a count of 0 falls through to False.
                If sqlDatareder(0) > 0 Then
                    checkduplicateuseridpass = True
                    Exit Function

                End If

            End If

        Catch Ex As Exception

            ' Error condition detected... display error message to the user, 
            ' set function return value to false, and exit function. 
            MsgBox(Ex.Message, MsgBoxStyle.Information)

        Finally

            ' cleanup resources and exit the function. 
            sqlConnect.Dispose()
            If Not (sqlDatareder Is Nothing) Then sqlDatareder.Close()

        End Try

    End Function

    ''' <summary>
    ''' Sets subType from the status column for a matching, unexpired id and password; unlike the
    ''' login check it ignores regKey, and Button3 discards the Boolean result.
    ''' </summary>
    Public Function getSubscriptionType() As Boolean

        Dim sqlDatareder As SqlDataReader
        Dim sqlConnect As SqlConnection
        Dim sqlComm As SqlCommand
        Dim sqlString As String
        Dim connString As String

        connString = Main.conStrSql

        ' create ADO SQL Objects 
        sqlConnect = New SqlConnection()
        sqlConnect.ConnectionString = connString
        sqlComm = New SqlCommand
        Try

            ' open database connection 
            sqlConnect.Open()
            sqlString = " select status from userinfo where userid=@userid and  uPassword = @password And enddate > dateAdd(hh,5,dateAdd(mi,30,getUTCDate()))"

            ' set command parameters 
            sqlComm.Connection = sqlConnect
            sqlComm.CommandText = sqlString.ToString()
            sqlComm.Parameters.AddWithValue("@userid", TextBox1.Text)
            sqlComm.Parameters.AddWithValue("@password", TextBox2.Text())
            sqlDatareder = sqlComm.ExecuteReader()

            If sqlDatareder.HasRows() Then
                sqlDatareder.Read()

                If IsDBNull(sqlDatareder(0)) = False Then
                    ' A status that cannot be converted to Integer throws here and is caught
                    ' below, leaving subType unchanged and the result False.
                    subType = CType(CType(sqlDatareder(0), Integer), Integer)
                    getSubscriptionType = True
                    Exit Function
                End If

            End If
        Catch Ex As Exception

            ' Error condition detected... display error message to the user, 
            ' set function return value to false, and exit function. 
            MsgBox(Ex.Message, MsgBoxStyle.Information)

        Finally

            ' cleanup resources and exit the function. 
            sqlConnect.Dispose()
            If Not (sqlDatareder Is Nothing) Then sqlDatareder.Close()

        End Try

    End Function

    Public Function checkduplicateforgetpass() As Boolean

        Dim sqlDatareder As SqlDataReader
        Dim sqlConnect As SqlConnection
        Dim sqlComm As SqlCommand
        Dim sqlString As String
        Dim connString As String

        connString = Main.conStrSql

        ' create ADO SQL Objects 
        sqlConnect = New SqlConnection()
        sqlConnect.ConnectionString = connString
        sqlComm = New SqlCommand
        Try

            ' open database connection 
            sqlConnect.Open()
            sqlString = " select uPassword from userinfo where userid=@userid and  forgetQ = @forgetQ and forgetP = @forgetP And enddate > dateAdd(hh,5,dateAdd(mi,30,getUTCDate())) and regKey = @regKey "

            ' set command parameters 
            sqlComm.Connection = sqlConnect
            sqlComm.CommandText = sqlString.ToString()
            sqlComm.Parameters.AddWithValue("@userid", TextBox1.Text)
            sqlComm.Parameters.AddWithValue("@forgetQ", cmbFQues.Text())
            sqlComm.Parameters.AddWithValue("@forgetP", TextBox4.Text())
            sqlComm.Parameters.AddWithValue("@regKey", If(regKey, String.Empty))
            sqlDatareder = sqlComm.ExecuteReader()

            ' if user validated, indicate so. 
            If sqlDatareder.HasRows() Then
                sqlDatareder.Read()

                If IsDBNull(sqlDatareder(0)) = False Then
                    ' The returned column is uPassword, so this message shows the stored password
                    ' itself.
                    MsgBox("Your Password is : " & sqlDatareder(0), MsgBoxStyle.Information)
                    Me.TextBox2.Text = CType(sqlDatareder(0), String)
                    checkduplicateforgetpass = True
                    Exit Function
                End If

            End If

        Catch Ex As Exception

            ' Error condition detected... display error message to the user, 
            ' set function return value to false, and exit function. 
            MsgBox(Ex.Message, MsgBoxStyle.Information)

        Finally

            ' cleanup resources and exit the function. 
            sqlConnect.Dispose()
            If Not (sqlDatareder Is Nothing) Then sqlDatareder.Close()

        End Try

        ' Reached on no match or after an error; the Exit Function above skips it, leaving True
        ' after the Finally has run.
        checkduplicateforgetpass = False

    End Function

    ''' <summary>
    ''' True when any row for the id has an end date later than now; the password is not checked
    ''' here.
    ''' </summary>
    Function checkduplicateValue() As Boolean

        Dim sqlDatareder As SqlDataReader
        Dim sqlConnect As SqlConnection
        Dim sqlComm As SqlCommand

        Dim sqlString As String
        Dim connString As String

        connString = Main.conStrSql

        ' create ADO SQL Objects 
        sqlConnect = New SqlConnection()
        sqlConnect.ConnectionString = connString
        sqlComm = New SqlCommand
        Try

            ' open database connection 
            sqlConnect.Open()
            sqlString = "select * from userinfo where userid=@userid And enddate > dateAdd(hh,5,dateAdd(mi,30,getUTCDate()))"

            ' set command parameters 
            sqlComm.Connection = sqlConnect
            sqlComm.CommandText = sqlString.ToString()
            sqlComm.Parameters.AddWithValue("@userid", TextBox1.Text)
            sqlDatareder = sqlComm.ExecuteReader()

            ' if user validated, indicate so. 
            If sqlDatareder.HasRows() Then
                sqlDatareder.Read()
                checkduplicateValue = True
                Exit Function
            End If
            ' Runs only when no row was found, because the Exit Function above leaves through the
            ' Finally.
            sqlConnect.Close()

        Catch Ex As Exception

            ' Error condition detected... display error message to the user, 
            ' set function return value to false, and exit function. 
            MsgBox(Ex.Message, MsgBoxStyle.Information)
        Finally
            sqlConnect.Dispose()
            If Not (sqlDatareder Is Nothing) Then sqlDatareder.Close()
        End Try

    End Function

    Private Sub frmlogin_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Prefills the id saved by setLastUserKey after the last successful login.
        TextBox1.Text = getLastUserKey()
        If isRegistered = True Then LinkLabel1.Enabled = False
        Dim tp As New ToolTip
        tp.SetToolTip(TextBox1, "Enter User Id.")
        tp.SetToolTip(TextBox2, "Enter Password.")
        tp.SetToolTip(Button5, "Click Here to Skip login.")
        tp.SetToolTip(Button4, "Click Here to Login TorroNo.")
        tp.SetToolTip(LinkLabel1, "Click Here To Register New User.")
        tp.SetToolTip(LinkLabel3, "Click Here To Get Your Password Mailed to Your E-Mail.")
        tp.SetToolTip(LinkLabel2, "Click Here If You Forget Your Password.")
        tp.SetToolTip(LinkLabel4, "Click Here To See Help Document.")
    End Sub

    ''' <summary>
    ''' Loads expDate and subsDate for the id without checking password or end date; both stay
    ''' unchanged when the id has no row or a null endDate.
    ''' </summary>
    Public Function checkExpiryDate()

        Dim sqlDatareder As SqlDataReader
        Dim sqlConnect As SqlConnection
        Dim sqlComm As SqlCommand
        Dim sqlString As String
        Dim connString As String

        connString = Main.conStrSql

        ' create ADO SQL Objects 
        sqlConnect = New SqlConnection()
        sqlConnect.ConnectionString = connString
        sqlComm = New SqlCommand

        Try

            ' open database connection 
            sqlConnect.Open()
            sqlString = " select endDate, startDate from userinfo where userid=@userid "

            ' set command parameters 
            sqlComm.Connection = sqlConnect
            sqlComm.CommandText = sqlString.ToString()
            sqlComm.Parameters.AddWithValue("@userid", TextBox1.Text)
            sqlDatareder = sqlComm.ExecuteReader()

            If sqlDatareder.HasRows() Then
                sqlDatareder.Read()

                If IsDBNull(sqlDatareder(0)) = False Then
                    expDate = CDate(sqlDatareder(0))
                    ' A null startDate makes CDate throw here; the Catch reports it after expDate
                    ' has already been updated.
                    subsDate = CDate(sqlDatareder(1))
                End If

            End If
        Catch Ex As Exception
            ' Error condition detected... display error message to the user. 
            MsgBox(Ex.Message, MsgBoxStyle.Information)

        Finally

            ' cleanup resources and exit the function. 
            sqlConnect.Dispose()
            If Not (sqlDatareder Is Nothing) Then sqlDatareder.Close()

        End Try
    End Function

    ''' <summary>
    ''' Separates an expired account from wrong credentials: it finds the row by id, password and
    ''' key alone and stores endDate in eDate for Button3's message.
    ''' </summary>
    Function getExpiryDate() As Boolean

        Dim sqlDatareder As SqlDataReader
        Dim sqlConnect As SqlConnection
        Dim sqlComm As SqlCommand

        Dim sqlString As String
        Dim connString As String

        connString = Main.conStrSql

        ' create ADO SQL Objects 
        sqlConnect = New SqlConnection()
        sqlConnect.ConnectionString = connString
        sqlComm = New SqlCommand

        Try

            ' open database connection 
            sqlConnect.Open()
            sqlString = " select endDate from userinfo where userid=@userid and uPassword = @password and regKey = @regKey "

            ' set command parameters 
            sqlComm.Connection = sqlConnect
            sqlComm.CommandText = sqlString.ToString()
            sqlComm.Parameters.AddWithValue("@userid", TextBox1.Text)
            sqlComm.Parameters.AddWithValue("@password", TextBox2.Text)
            sqlComm.Parameters.AddWithValue("@regKey", If(regKey, String.Empty))
            sqlDatareder = sqlComm.ExecuteReader()

            If sqlDatareder.HasRows() Then
                sqlDatareder.Read()

                If IsDBNull(sqlDatareder(0)) = False Then
                    eDate = CType(sqlDatareder(0), Date)
                    getExpiryDate = True
                    Exit Function
                End If

            End If

        Catch Ex As Exception

            ' Error condition detected... display error message to the user, 
            ' set function return value to false, and exit function. 
            MsgBox(Ex.Message, MsgBoxStyle.Information)

        Finally

            ' cleanup resources and exit the function. 
            sqlConnect.Dispose()
            If Not (sqlDatareder Is Nothing) Then sqlDatareder.Close()

        End Try
        ' Reached when no row matches, endDate is null, or the query fails; in each case eDate
        ' keeps its previous value.
        getExpiryDate = False
    End Function
End Class
