Imports ObreTro.FunctionLib
Imports garrarel.WSvcOrderClient

''' <summary>
''' Calls of the order service whose answers the client decrypts and reads.
''' </summary>
Module WebServiceLocal

    Private Function Decrypt(_Value As String) As String
        Return Cryptography.DecryptString(_Value, Properties.constOrderClientPassword)
    End Function

    ''' <summary>
    ''' The visible orders, or the one with _OrderGuid; an empty list when there are none.
    ''' </summary>
    Friend Function GetOrdersVisible(_OrderGuid As String, _OnlyHeader As Boolean) As List(Of CLASSES.CLASS_OrdersMin)
        Dim reply As String = WSvc.GetOrdersVisible(GetKeyEncrypted, GetAutoLoginEncrypted, _OrderGuid, _OnlyHeader)
        If String.IsNullOrWhiteSpace(reply) Then Return New List(Of CLASSES.CLASS_OrdersMin)
        Return SerializationEx.XmlStringToObject(New List(Of CLASSES.CLASS_OrdersMin), Decrypt(reply))
    End Function

    ''' <summary>
    ''' The day's opening times; Nothing when the service sends none.
    ''' </summary>
    Friend Function GetTimesCurrent(_Date As Date) As List(Of CLASSES.CLASS_OrdLocationTimes)
        Dim reply As String = WSvc.GetTimes(GetKeyEncrypted, GetAutoLoginEncrypted, _Date)
        If String.IsNullOrWhiteSpace(reply) Then Return Nothing
        Return SerializationEx.XmlStringToObject(New List(Of CLASSES.CLASS_OrdLocationTimes), Decrypt(reply))
    End Function

    ''' <summary>
    ''' The log-in part of the back-office address.
    ''' </summary>
    Friend Function GetLogInTask() As String
        Return Decrypt(WSvc.GenerateLogInTask(GetKeyEncrypted, GetAutoLoginEncrypted))
    End Function

    ''' <summary>
    ''' Logs in with the stored GUID; when that fails and _ShowLoginForm is set, with the login form
    ''' until it succeeds or is cancelled. The GUID the service hands back is stored.
    ''' </summary>
    Friend Sub CheckLoginStatus(_ShowLoginForm As Boolean)
        Dim settings As CLASSES.CLASS_Settings = Properties.SettingsRead
        Dim guid As String = GetAutoLoginEncrypted()

        Try
            clProperties.LogInStatus = eLogin.FALSE
            If Not String.IsNullOrWhiteSpace(settings.SeLogInGuid) Then
                clProperties.LogInStatus = WSvc.LogIn(GetKeyEncrypted, String.Empty, String.Empty, guid, True)
            End If

            Do While clProperties.LogInStatus = eLogin.FALSE AndAlso _ShowLoginForm
                Using f As New frmLogin
                    If f.ShowDialog <> DialogResult.OK Then Exit Do
                    clProperties.LogInStatus = WSvc.LogIn(GetKeyEncrypted, f.GetUserName, f.GetPassword, guid, True)
                End Using
                If clProperties.LogInStatus = eLogin.FALSE Then
                    MessageBoxExt.MessageBoxExt.MessageBoxInfo("Benutzername oder Passwort ist falsch.", "Anmelden", False, False, False, False, MessageBoxExt.MessageBoxExt.eType.WARNING, Nothing, Nothing)
                End If
            Loop
        Catch ex As Exception
            Properties.LogWrite("WebServiceLocal - CheckLoginStatus", ex.Message, Properties.eLogType.ERROR)
            clProperties.LogInStatus = eLogin.NOT_CONNECTED
        End Try

        If clProperties.LogInStatus = eLogin.LOGGED_IN AndAlso Not String.IsNullOrWhiteSpace(guid) Then
            settings.SeLogInGuid = Decrypt(guid)
            Properties.SettingsSave(settings)
        End If
    End Sub

    ''' <summary>
    ''' When the service offers a higher version than this program's, the update folder is made, so
    ''' the service downloads and runs the update.
    ''' </summary>
    Friend Sub CheckUpdate()
        Try
            Dim errorMessage As String = String.Empty
            Dim isBeta As Boolean = Properties.SettingsRead.SeIsBeta
            Dim versionClient As String = FunctionsEx.GetFileVersionInfo(Application.ExecutablePath).ToString
            Dim reply As String = WSvc.UpdateProgramVersion_Get(GetKeyEncrypted, Properties.constOrderClientUIAppName, versionClient, isBeta, GetAutoLoginEncrypted, errorMessage)
            If Not String.IsNullOrWhiteSpace(errorMessage) Then Throw New Exception(errorMessage)

            Dim versionInfo As CLASSES.CLASS_VersionInfo = SerializationEx.XmlStringToObject(New CLASSES.CLASS_VersionInfo, Decrypt(reply))
            Dim versionServer As String = versionInfo.VerNrServerCurrent
            If isBeta AndAlso Not String.IsNullOrWhiteSpace(versionInfo.VerNrServerBeta) Then versionServer = versionInfo.VerNrServerBeta

            If FunctionsEx.GetVersionHigher(versionServer, versionClient) = FunctionsEx.eVersionHigher.FIRST Then
                IO.Directory.CreateDirectory(Properties.GetDirUpdate)
                Properties.LogWrite("WebServiceLocal - CheckUpdate", "Neue Version " & versionServer, Properties.eLogType.INFO)
            End If
        Catch ex As Exception
            Properties.LogWrite("WebServiceLocal - CheckUpdate", ex.Message, Properties.eLogType.ERROR)
        End Try
    End Sub

End Module
