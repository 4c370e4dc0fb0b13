Imports System.IO
Imports ObreTro.FunctionLib

''' <summary>
''' Settings, folders, files, keys and the log of the order client; the service compiles this
''' file as well. The folders come from the settings DirData and DirApp; empty means the common
''' data folder and the program's own folder.
''' </summary>
Partial Class Properties

    Friend Enum eLogType
        INFO
        WARNING
        [ERROR]
    End Enum

    Friend Const constOrderClientUIAppName As String = "garrarel.exe"
    Friend Const constOrderClientSettingsPin As String = "4711"
    Friend Const constTimeUrl As String = "https://backoffice.example/Stammdaten/Oeffnungszeiten"

    ''' <summary>
    ''' Log-in state as last checked by this program.
    ''' </summary>
    Friend LogInStatus As WSvcOrderClient.eLogin = WSvcOrderClient.eLogin.NOT_CONNECTED

#Region "Folders and files"

    Friend Shared Function GetDirData() As String
        If String.IsNullOrWhiteSpace(My.Settings.DirData) Then Return Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData), "garrarel")
        Return Path.Combine(AppDomain.CurrentDomain.BaseDirectory, My.Settings.DirData)
    End Function

    Friend Shared Function GetDirApp() As String
        Return Path.Combine(AppDomain.CurrentDomain.BaseDirectory, My.Settings.DirApp)
    End Function

    ''' <summary>
    ''' Created when missing, since the client watches it.
    ''' </summary>
    Friend Shared Function GetDirCommands() As String
        Return Directory.CreateDirectory(Path.Combine(GetDirData, "commands")).FullName
    End Function

    Friend Shared Function GetDirUpdate() As String
        Return Path.Combine(GetDirData, "update")
    End Function

    Friend Shared Function GetFilePathUpdateExe() As String
        Return Path.Combine(GetDirUpdate, "update.exe")
    End Function

    Friend Shared Function GetFilePathUpdateXml() As String
        Return Path.Combine(GetDirUpdate, "update.xml")
    End Function

    Friend Shared Function GetFilePathOrderNotifications() As String
        Return Path.Combine(GetDirData, "notifications.xml")
    End Function

    ''' <summary>
    ''' The sound chosen in the settings, as a .wav file in the Sounds folder; "kein Ton" has no
    ''' file, and no choice means "Telefon-2", as the settings page shows it.
    ''' </summary>
    Friend Shared Function GetFilePathAudioNotification() As String
        Dim sound As String = SettingsRead.SeSound
        If String.IsNullOrWhiteSpace(sound) Then sound = "Telefon-2"
        If sound = "kein Ton" Then Return String.Empty
        Return Path.Combine(GetDirApp, "Sounds", sound & ".wav")
    End Function

    Friend Shared Function GetFilePathClientExe() As String
        Return Path.Combine(GetDirApp, constOrderClientUIAppName)
    End Function

    Friend Shared Function GetFilePathBrowser() As String
        Return Path.Combine(GetDirApp, "lorletrabrowser.exe")
    End Function

    Friend Shared Function GetFilePathRemote() As String
        Return Path.Combine(GetDirApp, "Fernwartung.exe")
    End Function

    Friend Shared Function GetTimeUrl() As String
        Return constTimeUrl
    End Function

#End Region

#Region "Keys"

    Friend Shared Function GetKeyEncrypted() As String
        Return Cryptography.EncryptString(constOrderClientKey, constOrderClientPassword)
    End Function

    Friend Shared Function GetAutoLoginEncrypted() As String
        Return Cryptography.EncryptString(SettingsRead.SeLogInGuid, constOrderClientPassword)
    End Function

#End Region

#Region "Settings, values and log"

    Private Shared Function GetFilePathSettings() As String
        Return Path.Combine(GetDirData, "settings.xml")
    End Function

    Private Shared Function GetFilePathValues() As String
        Return Path.Combine(GetDirData, "values.xml")
    End Function

    ''' <summary>
    ''' Without a settings file the defaults of CLASS_Settings apply.
    ''' </summary>
    Friend Shared Function SettingsRead() As CLASSES.CLASS_Settings
        If Not File.Exists(GetFilePathSettings) Then Return New CLASSES.CLASS_Settings
        Return SerializationEx.XmlStringToObject(New CLASSES.CLASS_Settings, File.ReadAllText(GetFilePathSettings))
    End Function

    Friend Shared Sub SettingsSave(_Settings As CLASSES.CLASS_Settings)
        Directory.CreateDirectory(GetDirData)
        File.WriteAllText(GetFilePathSettings, SerializationEx.ObjectToXmlString(_Settings))
    End Sub

    Private Shared Function ValuesRead() As List(Of CLASSES.AppStorage)
        If Not File.Exists(GetFilePathValues) Then Return New List(Of CLASSES.AppStorage)
        Return SerializationEx.XmlStringToObject(New List(Of CLASSES.AppStorage), File.ReadAllText(GetFilePathValues))
    End Function

    ''' <summary>
    ''' A value stored by name with ValueSet, as text; _Default when there is none.
    ''' </summary>
    Friend Shared Function ValueGet(_Name As String, Optional _Default As Object = Nothing) As Object
        Dim value As CLASSES.AppStorage = ValuesRead.Find(Function(v) v.StoPrName = _Name)
        Return If(value Is Nothing, _Default, value.StoPrValueText)
    End Function

    Friend Shared Sub ValueSet(_Name As String, _Value As Object)
        Dim values As List(Of CLASSES.AppStorage) = ValuesRead()
        values.RemoveAll(Function(v) v.StoPrName = _Name)
        values.Add(New CLASSES.AppStorage With {.StoPrUser = FunctionsEx.GetStampUser, .StoPrName = _Name, .StoPrValueText = CStr(_Value)})
        Directory.CreateDirectory(GetDirData)
        File.WriteAllText(GetFilePathValues, SerializationEx.ObjectToXmlString(values))
    End Sub

    ''' <summary>
    ''' One line per entry in the program's own log file in the data folder; never throws. Writes
    ''' nothing while the data folder is missing: the service reads that as a client never started.
    ''' </summary>
    Friend Shared Sub LogWrite(_Function As String, _Text As String, _Type As eLogType, Optional _Detail As String = Nothing)
        Try
            Dim line As String = String.Join(";", Date.Now.ToString("yyyy-MM-dd HH:mm:ss"), _Type.ToString, _Function, _Text, _Detail)
            SyncLock GetType(Properties)
                File.AppendAllText(Path.Combine(GetDirData, GetType(Properties).Assembly.GetName.Name & ".log"), line & Environment.NewLine)
            End SyncLock
        Catch ex As Exception
        End Try
    End Sub

#End Region

End Class
