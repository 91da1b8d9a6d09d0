' Starts the application and holds shared settings and helpers. main handles an uninstall
' argument, shows the splash, reads registration flags from the registry, registers the METALIBLib
' component, and shows either the login or the user-information dialog. It then enables main-menu
' items from logged and subType, starts the message thread for subType 1 or 3, and runs the main
' form modally before stopping that thread. The remaining functions read single values from the
' softSystem table of the local .mdb file or read and write values under one registry key.
Imports Microsoft.Win32
Imports System.Data.OleDb

Module Main
    Public regKey As String
    Public isRegistered As Boolean = True
    Public logged As Boolean = False
    Public subType As Integer = 0
    Public expDate As Date
    Public subsDate As Date
    Public lastLogin As String
    ''' <summary>
    ''' The setting conStrSql of the program's config file, or this string where it has none.
    ''' </summary>
    Public conStrSql As String = If(System.Configuration.ConfigurationManager.AppSettings("conStrSql"), "server=203.0.113.10; uid=YOUR_DB_USER; initial catalog=YOUR_DB_NAME; pwd=YOUR_DB_PASSWORD; connect timeout=600 ")
    ''' <summary>
    ''' Points at db1.mdb in the executable's folder through the Jet 4.0 provider; every .mdb query
    ''' in both files uses this string.
    ''' </summary>
    Public conStrAccess As String = "Provider = Microsoft.Jet.OleDB.4.0; Data Source = " & Application.StartupPath & "\db1.mdb "
    Private messThread As refMess
    Private login As frmlogin
    Private mdiForm As Form1
    Public sFrm As frmSplash
    Public usrInfoFrm As frmuserinformation
    Public algoSort As New clsalogorithm
    <STAThread()> _
    Sub main()
        uninstallProduct()
        sFrm = New frmSplash
        sFrm.ShowDialog()
        sFrm = Nothing
        getKey()
        getRegisterKey()
        Dim lic As New METALIBLib.MLRegistrationClass
        lic.SetRegistrationInfo("YOUR_COMPANY_NAME", "YOUR_REGISTRATION_KEY")
        lic = Nothing
        messThread = New refMess
        If isRegistered Then
            login = New frmlogin
            login.ShowDialog()
        Else
            usrInfoFrm = New frmuserinformation
            usrInfoFrm.ShowDialog()
        End If
        ' logged and subType are read only after the dialog above has closed. Not logged in, or
        ' any subType other than 1 or 3, disables all four items; subType 1 enables only
        ' MenuItem24; subType 3 enables all four.
        mdiForm = New Form1
        If logged = False Then
            mdiForm.MenuItem1.Enabled = False
            mdiForm.MenuItem35.Enabled = False
            mdiForm.MenuItem24.Enabled = False
            mdiForm.MenuItem6.Enabled = False
        Else
            If (subType = 1) Then
                mdiForm.MenuItem1.Enabled = False
                mdiForm.MenuItem35.Enabled = False
                mdiForm.MenuItem24.Enabled = True
                mdiForm.MenuItem6.Enabled = False
            ElseIf subType = 3 Then
                mdiForm.MenuItem1.Enabled = True
                mdiForm.MenuItem35.Enabled = True
                mdiForm.MenuItem24.Enabled = True
                mdiForm.MenuItem6.Enabled = True
            Else
                mdiForm.MenuItem1.Enabled = False
                mdiForm.MenuItem35.Enabled = False
                mdiForm.MenuItem24.Enabled = False
                mdiForm.MenuItem6.Enabled = False
            End If
        End If
        If logged Then mdiForm.Text &= " - [Expiry Date - " & expDate.ToShortDateString & "] " & lastLogin
        ' The message thread runs only for subType 1 or 3; otherwise the object is dropped, so the
        ' check after the main form closes skips stopThread.
        If (subType = 1 Or subType = 3) Then
            messThread.startThread()
        Else
            messThread = Nothing
        End If
        mdiForm.ShowDialog()
        If messThread IsNot Nothing Then messThread.stopThread()
    End Sub

    ''' <summary>
    ''' Looks for an argument of the form /u=&lt;path&gt;, with the key compared case-insensitively,
    ''' starts msiexec with /i and that path, and ends the process at once, so nothing after this
    ''' call in main runs.
    ''' </summary>
    Public Sub uninstallProduct()
        Dim sysDir, prodPath As String
        Dim totArgs As String() = System.Environment.GetCommandLineArgs
        For Each currentArg As String In totArgs
            If currentArg.Split("=")(0).ToLower = "/u" Then
                prodPath = currentArg.Split("=")(1)
                sysDir = Environment.GetFolderPath(Environment.SpecialFolder.System)
                Dim pInf As New Diagnostics.ProcessStartInfo(sysDir & "\msiexec.exe", "/i " & prodPath)
                Diagnostics.Process.Start(pInf)
                Application.Exit()
                End
            End If
        Next

    End Sub


    ''' <summary>
    ''' Returns the metaPath column, or an empty string when the column is NULL, the table is empty
    ''' or the query fails; with several rows the last one wins. The next two functions follow the
    ''' same pattern for metaFOPath and metaIndexPath.
    ''' </summary>
    Public Function getMetaDirectory() As String
        Dim tempStr As String = ""
        Dim cnAccess As New OleDbConnection(conStrAccess)
        Dim cmAccess As New OleDbCommand

        Dim sqlStr As String
        Dim dReader As OleDbDataReader
        sqlStr = "select metaPath from softSystem"
        Try
            cmAccess.CommandText = sqlStr
            cmAccess.Connection = cnAccess
            cnAccess.Open()
            dReader = cmAccess.ExecuteReader()
            While dReader.Read()
                If IsDBNull(dReader.Item(0)) = False Then
                    tempStr = dReader.Item(0)
                End If
            End While
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        Finally
            cnAccess.Close()
            cmAccess.Dispose()
            cnAccess.Dispose()
        End Try
        Return tempStr
    End Function

    Public Function getMetaFODirectory() As String
        Dim tempStr As String = ""
        Dim cnAccess As New OleDbConnection(conStrAccess)
        Dim cmAccess As New OleDbCommand

        Dim sqlStr As String
        Dim dReader As OleDbDataReader
        sqlStr = "select metaFOPath from softSystem"
        Try
            cmAccess.CommandText = sqlStr
            cmAccess.Connection = cnAccess
            cnAccess.Open()
            dReader = cmAccess.ExecuteReader()
            While dReader.Read()
                If IsDBNull(dReader.Item(0)) = False Then
                    tempStr = dReader.Item(0)
                End If
            End While
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        Finally
            cnAccess.Close()
            cmAccess.Dispose()
            cnAccess.Dispose()
        End Try
        Return tempStr
    End Function

    ''' <summary>
    ''' metaIndexPath is the column that setMetaStockFile in HandleIndices writes.
    ''' </summary>
    Public Function getMetaIndexDirectory() As String
        Dim tempStr As String = ""
        Dim cnAccess As New OleDbConnection(conStrAccess)
        Dim cmAccess As New OleDbCommand

        Dim sqlStr As String
        Dim dReader As OleDbDataReader
        sqlStr = "select metaIndexPath from softSystem"
        Try
            cmAccess.CommandText = sqlStr
            cmAccess.Connection = cnAccess
            cnAccess.Open()
            dReader = cmAccess.ExecuteReader()
            While dReader.Read()
                If IsDBNull(dReader.Item(0)) = False Then
                    tempStr = dReader.Item(0)
                End If
            End While
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        Finally
            cnAccess.Close()
            cmAccess.Dispose()
            cnAccess.Dispose()
        End Try
        Return tempStr
    End Function

    ''' <summary>
    ''' Rewinds the reader and reads day records until iSeDate equals iDate, calling Seek(-1) on the
    ''' match before returning the same reader object. Library errors are swallowed, so both an
    ''' error and reaching the end without a match surface as the same "Date not Found." exception.
    ''' </summary>
    Public Function seekByDate(ByVal iDate As Integer, _
                               ByVal reader As METALIBLib.MLReader) As METALIBLib.MLReader
        Try
            reader.SeekToBegin()
            While reader.iSeRecordsLeft > 0
                reader.ReadDay()
                If reader.iSeDate = iDate Then
                    reader.Seek(-1)
                    Return reader
                End If
            End While
        Catch ex As Exception

        End Try
        Throw New Exception("Date not Found.")
    End Function

    ''' <summary>
    ''' CreateSubKey opens the key or creates it when absent. A missing value reads as Nothing and
    ''' fails the comparison, so isRegistered is True only when the value equals the one setKey
    ''' writes.
    ''' </summary>
    Public Sub getKey()
        Dim regKey As RegistryKey
        Dim tempkey As String
        regKey = Registry.LocalMachine.CreateSubKey("Software\\{acd043-07a7fd-87f0f0-o11bf9}")
        tempkey = CType(regKey.GetValue("Duplicate"), String)
        If tempkey = "1100100010" Then
            isRegistered = True
        Else
            isRegistered = False
        End If
    End Sub

    Public Sub setKey()
        Dim regKey As RegistryKey
        regKey = Registry.LocalMachine.CreateSubKey("Software\\{acd043-07a7fd-87f0f0-o11bf9}")
        regKey.SetValue("Duplicate", "1100100010")
    End Sub

    Public Sub setRegisterKey(ByVal rKey As String)
        Dim regKey As RegistryKey
        regKey = Registry.LocalMachine.CreateSubKey("Software\\{acd043-07a7fd-87f0f0-o11bf9}")
        regKey.SetValue("unTake", rKey)
    End Sub

    ''' <summary>
    ''' Assigns the module-level regKey string; the other helpers declare a local RegistryKey of the
    ''' same name, which hides that field inside them. A missing value yields an empty string.
    ''' </summary>
    Public Sub getRegisterKey()
        Dim subKey As RegistryKey
        subKey = Registry.LocalMachine.CreateSubKey("Software\\{acd043-07a7fd-87f0f0-o11bf9}")
        regKey = CType(subKey.GetValue("unTake", ""), String)
    End Sub

    ''' <summary>
    ''' Unlike the helpers above, this one and getLastUserKey close the registry key after use;
    ''' getLastUserKey returns an empty string when no LastUser value exists.
    ''' </summary>
    Public Sub setLastUserKey(ByVal rKey As String)
        Dim regKey As RegistryKey
        regKey = Registry.LocalMachine.CreateSubKey("Software\\{acd043-07a7fd-87f0f0-o11bf9}")
        regKey.SetValue("LastUser", rKey)
        regKey.Close()
    End Sub

    Public Function getLastUserKey() As String
        Dim regKey As RegistryKey
        Dim temp As String
        regKey = Registry.LocalMachine.CreateSubKey("Software\\{acd043-07a7fd-87f0f0-o11bf9}")
        temp = CType(regKey.GetValue("LastUser", ""), String)
        regKey.Close()
        Return temp
    End Function

    ''' <summary>
    ''' Returns lastBhavCashPrice as a short date string, or an empty string when the column is
    ''' NULL. When there are no rows or the query fails, tempResult is never assigned and the
    ''' function returns Nothing.
    ''' </summary>
    Public Function getLastUpdateCash() As String
        Dim tempResult As String
        Dim cnAccess As New OleDbConnection(conStrAccess)
        Dim cmAccess As New OleDbCommand

        Dim sqlStr As String
        Dim dReader As OleDbDataReader
        sqlStr = "select lastBhavCashPrice from softSystem"
        Try
            cmAccess.CommandText = sqlStr
            cmAccess.Connection = cnAccess
            cnAccess.Open()
            dReader = cmAccess.ExecuteReader()
            While dReader.Read()
                If IsDBNull(dReader.Item(0)) = False Then
                    tempResult = CDate(dReader.Item(0)).ToShortDateString
                Else
                    tempResult = ""
                End If
            End While
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        Finally
            cnAccess.Close()
            cmAccess.Dispose()
            cnAccess.Dispose()
        End Try
        Return tempResult
    End Function
End Module
