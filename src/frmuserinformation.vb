Imports System.Data.OleDb
Imports System.Data.SqlClient
Public Class frmuserinformation
    Inherits System.Windows.Forms.Form
    Private objmain As New mainclass
    Private maxUid As Integer

    ''' <summary>
    ''' End terminates the whole application rather than just closing this form, so Escape on the
    ''' form also quits the program.
    ''' </summary>
    Private Sub cmdclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdclose.Click
        End
    End Sub

    ''' <summary>
    ''' Registration runs in a fixed order: local field checks, then the SQL Server user ID check,
    ''' then the local companyinfo check, and only then the SQL insert. setKey and the companyinfo
    ''' insert run only after the server row exists. The result of insertdataintoaccess is not
    ''' checked, so the success message, logged and subType are set even if the local insert fails.
    ''' </summary>
    Private Sub cmdcreate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdcreate.Click
        If validation() = False Then
            Exit Sub
        End If

        If checkduplicateuserid() Then
            MsgBox("User ID is Allreddy Exist" & vbCrLf & "Choose Another ID", MsgBoxStyle.Information)
            Exit Sub
        End If

        ' Any existing row in companyinfo blocks registration, whatever its user ID, so this
        ' installation can hold only one registered user.
        If checkduplicateinaccess() Then
            MsgBox("You have Already created a user, cannot create another User", MsgBoxStyle.Information)
            Exit Sub
        End If

        If insertdataintosql = False Then
            Exit Sub
        End If
        setKey()
        insertdataintoaccess()
        MsgBox("Your registration is done.", MsgBoxStyle.Information)
        logged = True
        ' The value 3 matches the status column that insertdataintosql writes for the new userInfo
        ' row.
        subType = 3
        Me.Close()

    End Sub

    ''' <summary>
    ''' Draws random 8-byte values until one is not already used as a regKey in userInfo, then
    ''' returns it and leaves it in regKey.
    ''' </summary>
    Public Function getRegKey() As Long
        Dim conn As New SqlConnection
        Dim command As New SqlCommand
        Dim d As SqlDataReader
        Dim cnt As Integer = 1
        Dim tmp As String = ""
        Dim sqlstring As String
        Dim rng As New System.Security.Cryptography.RNGCryptoServiceProvider
        Dim buf(7) As Byte

        conn.ConnectionString = conStrSql
        Dim e As Exception
        command.Connection = conn

        rng.GetBytes(buf)
        ' The And clears the sign bit so the value is non-negative, and the Mod keeps it within 0
        ' to 10,000,000,000. For example, a raw value of 10,000,000,005 becomes 4.
        tmp = CStr((BitConverter.ToInt64(buf, 0) And Long.MaxValue) Mod 10000000001L)

        ' cnt starts at 1 so the first candidate is always queried. The loop ends only when the
        ' count for the current candidate is 0.
        Do While cnt > 0
            sqlstring = " select count(*) from userInfo where regKey = @regKey "
            Try
                command.CommandText = sqlstring
                command.Parameters.Clear()
                command.Parameters.AddWithValue("@regKey", tmp)
                conn.Open()
                d = command.ExecuteReader
                Do While d.Read
                    ' If the query throws, cnt keeps its earlier value, so a failure on the first
                    ' pass leads to another pass with a fresh candidate.
                    If Not IsDBNull(d.Item(0)) Then cnt = CInt(d.Item(0)) Else cnt = 1
                Loop
            Catch e
            Finally
                conn.Close()
            End Try
            ' regKey is set to the candidate just counted before a new one is drawn. When cnt
            ' reaches 0, regKey therefore holds the free key, and the newly drawn tmp is
            ' discarded.
            regKey = tmp
            rng.GetBytes(buf)
            tmp = CStr((BitConverter.ToInt64(buf, 0) And Long.MaxValue) Mod 10000000001L)
        Loop

        Return CLng(regKey)
    End Function

    ''' <summary>
    ''' Returns True only if the userInfo row was inserted. On any exception, the message is shown
    ''' and False stops the caller before setKey and the local insert.
    ''' </summary>
    Public Function insertdataintosql() As Boolean
        Dim conn As New SqlConnection
        Dim command As New SqlCommand
        conn.ConnectionString = conStrSql
        Dim sqlstring As String
        ' expDate comes from the local clock, while startdate and enddate are computed on the
        ' server as UTC plus 5 hours 30 minutes. The two can differ if the machine clock or time
        ' zone differs.
        Dim d As Date = Now.AddDays(7)
        Try
            conn.Open()

            ' enddate is seven days after the server-side start, status is fixed at 3, and regDate
            ' equals startdate. Only the user's fields and regKey are passed as parameters.
            sqlstring = "INSERT INTO userInfo(userid,username,upassword,forgetq,forgetp,address,phoneno,email,startdate,enddate,status,regDate,regKey) values(" & _
                        "@userid,@username,@upassword," & _
            "@forgetq,@forgetp,@address," & _
            "@phoneno,@email, dateAdd(hh,5,dateAdd(mi,30,getUTCDate())), " & _
            " DateAdd(dd, 7, dateAdd(hh,5,dateAdd(mi,30,getUTCDate()))), 3, dateAdd(hh,5,dateAdd(mi,30,getUTCDate())), " & _
            "@regKey )"
            command.Parameters.AddWithValue("@userid", txtuserid.Text)
            command.Parameters.AddWithValue("@username", txtname.Text)
            command.Parameters.AddWithValue("@upassword", txtpassword.Text)
            command.Parameters.AddWithValue("@forgetq", txtforgatequestion.Text)
            command.Parameters.AddWithValue("@forgetp", txtforgatephrase.Text)
            command.Parameters.AddWithValue("@address", txtaddress.Text)
            command.Parameters.AddWithValue("@phoneno", txtphoneno.Text)
            command.Parameters.AddWithValue("@email", txtemailid.Text)
            ' getRegKey opens and closes its own connection while conn is already open, and it
            ' also sets regKey before the command runs.
            command.Parameters.AddWithValue("@regKey", CStr(getRegKey))

            command.Connection = conn
            command.CommandText = sqlstring.ToString
            command.ExecuteNonQuery()
            expDate = d
            ' regKey here is the value getRegKey settled on, which is the same key just written to
            ' the row.
            setRegisterKey(regKey)
            insertdataintosql = True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
            insertdataintosql = False
        Finally
            conn.Close()
        End Try
    End Function

    ''' <summary>
    ''' Writes the user's contact fields to the local companyinfo table through the shared command
    ''' and connection in objmain.
    ''' </summary>
    Public Function insertdataintoaccess() As Boolean
        Dim sqlstring As String
        Try
            ' The OleDb provider binds ? placeholders by position, so the AddWithValue calls below
            ' must stay in column order. Their names are ignored. metapath is stored as a single
            ' space.
            sqlstring = "INSERT INTO companyinfo(userid,username,address,phoneno,email,metapath) values(?,?,?,?,?, ' ')"
            objmain.command.Connection = objmain.conn
            objmain.command.CommandText = sqlstring.ToString
            objmain.command.Parameters.Clear()
            objmain.command.Parameters.AddWithValue("@userid", txtuserid.Text)
            objmain.command.Parameters.AddWithValue("@username", txtname.Text)
            objmain.command.Parameters.AddWithValue("@address", txtaddress.Text)
            objmain.command.Parameters.AddWithValue("@phoneno", txtphoneno.Text)
            objmain.command.Parameters.AddWithValue("@email", txtemailid.Text)
            objmain.command.ExecuteNonQuery()
            insertdataintoaccess = True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
            insertdataintoaccess = False
        Finally
            ' The parameters are cleared so the shared objmain.command does not carry these values
            ' into its next use.
            If objmain.command IsNot Nothing Then objmain.command.Parameters.Clear()
        End Try
    End Function

    ''' <summary>
    ''' Returns True when the entered user ID already has a row in userInfo on the SQL Server. It is
    ''' used both by Check It and before registration.
    ''' </summary>
    Public Function checkduplicateuserid() As Boolean
        Dim objsqlconnection As New SqlConnection
        Dim sqlstring As String
        Dim objcommand As New SqlCommand
        Dim objdatareader As SqlDataReader
        objsqlconnection.ConnectionString = conStrSql
        Try
            objsqlconnection.Open()
            sqlstring = " select COUNT(*) from userinfo where userid=@userid"
            objcommand.Connection = objsqlconnection
            objcommand.CommandText = sqlstring.ToString
            objcommand.Parameters.AddWithValue("@userid", txtuserid.Text)
            objdatareader = objcommand.ExecuteReader
            ' COUNT(*) always yields one row, so the real decision is whether that count is above
            ' 0. Otherwise the function falls through and returns the default False.
            If objdatareader.HasRows = True Then
                objdatareader.Read()
                If objdatareader.Item(0) > 0 Then
                    checkduplicateuserid = True
                    Exit Function
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
            ' An ID that could not be checked is not offered as free.
            checkduplicateuserid = True
        Finally
            objsqlconnection.Dispose()
            If Not objdatareader Is Nothing Then objdatareader.Close()
        End Try
    End Function
    ''' <summary>
    ''' Returns True if companyinfo holds any row at all. If the query throws, the message is shown
    ''' and the default False is returned, which lets registration continue.
    ''' </summary>
    Public Function checkduplicateinaccess() As Boolean
        Dim sqlstring As String
        Dim objdatareader As OleDbDataReader
        Try
            sqlstring = " select count(*) from companyinfo "
            objmain.command.Connection = objmain.conn
            objmain.command.CommandText = sqlstring.ToString
            ' This reuses objmain's command and connection, so it shares state with
            ' insertdataintoaccess.
            objdatareader = objmain.command.ExecuteReader
            If objdatareader.HasRows = True Then
                objdatareader.Read()
                If objdatareader.Item(0) > 0 Then
                    checkduplicateinaccess = True
                    Exit Function
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        Finally
            If Not objdatareader Is Nothing Then objdatareader.Close()
        End Try
    End Function

    Private Sub cmdcheckit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdcheckit.Click

        ' The checks here mirror the user ID rules in validation, so the user can test an ID
        ' before filling in the rest of the form.
        If Trim(txtuserid.Text) = "" Then
            MsgBox("Please Enter User Id", MsgBoxStyle.Information)
            txtuserid.Text = ""
            txtuserid.Focus()
            Exit Sub
        End If

        ' The length is measured after trimming. For example, "ab c " trims to "ab c", which has 4
        ' characters and is rejected.
        If Trim(txtuserid.Text).Length < 5 Then
            MsgBox("User Id should be atleast 5 charactors long.", MsgBoxStyle.Information)
            txtuserid.Text = ""
            txtuserid.Focus()
            Exit Sub
        End If

        If checkduplicateuserid() Then
            MsgBox("The ID already exists. Try another ID.", MsgBoxStyle.Information)
            txtuserid.Focus()
        Else
            MsgBox("The ID is available, you can use it.", MsgBoxStyle.Information)
        End If
    End Sub

    ''' <summary>
    ''' Escape goes through the close handler and so ends the application.
    ''' </summary>
    Private Sub frmuserinformation_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = System.Windows.Forms.Keys.Escape Then
            cmdclose_Click(sender, e)
        End If
    End Sub
    ''' <summary>
    ''' Checks the fields in a fixed order and stops at the first failure, putting focus on that
    ''' field. The order decides which message the user sees when several fields are wrong.
    ''' </summary>
    Function validation() As Boolean
        If Trim(txtname.Text) = "" Then
            MsgBox("Enter User Name", MsgBoxStyle.Information)
            txtname.Text = ""
            txtname.Focus()
            validation = False
            Exit Function
        End If

        If Trim(txtuserid.Text) = "" Then
            MsgBox("Enter User ID", MsgBoxStyle.Information)
            txtuserid.Text = ""
            txtuserid.Focus()
            validation = False
            Exit Function
        End If

        If Trim(txtuserid.Text).Length < 5 Then
            MsgBox("User Id should be atleast 5 charactors long.", MsgBoxStyle.Information)
            txtuserid.Text = ""
            txtuserid.Focus()
            validation = False
            Exit Function
        End If

        If Trim(txtpassword.Text) = "" Then
            MsgBox("Please Enter Your Password", MsgBoxStyle.Information)
            txtpassword.Text = ""
            txtpassword.Focus()
            validation = False
            Exit Function
        End If

        If Trim(txtpassword.Text).Length < 5 Then
            MsgBox("Password should be atleast 5 charactors long.", MsgBoxStyle.Information)
            txtpassword.Text = ""
            txtpassword.Focus()
            validation = False
            Exit Function
        End If



        ' The comparison uses trimmed text, so "admin1" and " admin1 " count as the same.
        If Trim(txtpassword.Text) = Trim(txtuserid.Text) Then
            MsgBox("User Id. / Password should not be same.`" & vbCrLf & "Please Try Again", MsgBoxStyle.Information)
            txtpassword.Text = ""
            txtpassword.Focus()
            validation = False
            Exit Function
        End If


        ' The retype comparison is also trimmed, so a trailing space in either box still matches.
        ' The stored password, however, is the untrimmed txtpassword.Text.
        If Trim(txtpassword.Text) <> Trim(txtretypepassword.Text) Then
            MsgBox("Plase Check Password" & vbCrLf & "Please Try Again", MsgBoxStyle.Information)
            txtretypepassword.Text = ""
            txtretypepassword.Focus()
            validation = False
            Exit Function
        End If

        If Trim(txtforgatequestion.Text) = "" Then
            MsgBox("Select a Forget Question.", MsgBoxStyle.Information)
            txtforgatequestion.Focus()
            validation = False
            Exit Function
        End If
        If Trim(txtforgatephrase.Text) = "" Then
            MsgBox("Enter a Forget Answer.", MsgBoxStyle.Information)
            txtforgatephrase.Focus()
            validation = False
            Exit Function
        End If
        If Trim(txtaddress.Text) = "" Then
            MsgBox("Enter your Address.", MsgBoxStyle.Information)
            txtaddress.Focus()
            validation = False
            Exit Function
        End If
        If Trim(txtphoneno.Text) = "" Then
            MsgBox("Enter your Phone No.", MsgBoxStyle.Information)
            txtphoneno.Focus()
            validation = False
            Exit Function
        End If
        If Trim(txtemailid.Text) = "" Then
            MsgBox("Enter your Email Id.", MsgBoxStyle.Information)
            txtemailid.Focus()
            validation = False
            Exit Function
        End If

        If txtemailid.Text <> "" Then
            ' This only requires that an "@" and a "." appear somewhere in the address. For
            ' example, "a.b@c" passes, while "ab@cd" is rejected.
            If InStr(txtemailid.Text, "@") = 0 Or InStr(txtemailid.Text, ".") = 0 Then
                MsgBox("Incorrect Email Id", MsgBoxStyle.Information)
                txtemailid.Focus()
                validation = False
                Exit Function
            End If
        End If


        Return True
    End Function
End Class
