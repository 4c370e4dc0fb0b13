Imports System.Reflection

''' <summary>
''' A ServiceClient whose data and program folders (settings DirData, DirApp) lie in a new temp
''' folder. Needs the order service stand-in (stubs/OrderService) and chrony (stubs/chrony) running.
''' </summary>
<Collection("selrolor")>
Public MustInherit Class ServiceTestBase
    Implements IDisposable

    Protected Shared ReadOnly Repo As String = Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../.."))
    Friend Shared ReadOnly Settings As Global.selrolor.My.MySettings = Global.selrolor.My.MySettings.Default
    Protected ReadOnly Root As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath, "selrolor-" & Guid.NewGuid.ToString("N"))).FullName
    Protected ReadOnly DirData As String = Path.Combine(Root, "data")
    Protected ReadOnly DirApp As String = Directory.CreateDirectory(Path.Combine(Root, "app")).FullName
    Protected ReadOnly Svc As New ServiceClient
    Private ReadOnly Started As New List(Of Process)

    Protected Sub New()
        Settings("DirData") = DirData
        Settings("DirApp") = DirApp
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        If Field("clSound") IsNot Nothing Then AlertPlays()
        Run("OrderNotification_Clear")
        For Each p As Process In Started
            If Not p.HasExited Then p.Kill()
        Next
        Directory.Delete(Root, True)
        ' The copy UpdateExecute runs the updater from.
        File.Delete(Path.Combine(Path.GetTempPath, "update.exe"))
    End Sub

    Protected Function Run(name As String, ParamArray args() As Object) As Object
        Return GetType(ServiceClient).GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Svc, args)
    End Function

    Protected Property Field(name As String) As Object
        Get
            Return GetType(ServiceClient).GetField(name, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(Svc)
        End Get
        Set(value As Object)
            GetType(ServiceClient).GetField(name, BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(Svc, value)
        End Set
    End Property

    Protected Function Log() As String
        Dim file As String = Path.Combine(DirData, "selrolor.log")
        Return If(IO.File.Exists(file), IO.File.ReadAllText(file), String.Empty)
    End Function

    Protected Function CommandWritten(name As String) As Boolean
        Return File.Exists(Path.Combine(DirData, "commands", name))
    End Function

    ''' <summary>
    ''' Settings with a log-in of the stand-in's user, saved to the data folder.
    ''' </summary>
    Protected Function SaveLoggedIn() As CLASSES.CLASS_Settings
        Dim guid As String = Nothing
        Using ws As New WSvcOrderClient.WSvcOrderClient
            ws.LogIn(Properties.GetKeyEncrypted, "restaurant", "Test#2024", guid, True)
        End Using
        Dim s As New CLASSES.CLASS_Settings With {.SeLogInGuid = Cryptography.DecryptString(guid, Properties.constOrderClientPassword)}
        Properties.SettingsSave(s)
        Return s
    End Function

    ''' <summary>
    ''' Restarts the order service stand-in, so it holds its seed data again.
    ''' </summary>
    Protected Shared Sub OrderServiceFresh()
        For Each command As String In {"stop", "start"}
            Process.Start("bash", Path.Combine(Repo, "stubs/OrderService/service.sh") & " " & command).WaitForExit()
        Next
    End Sub

    ''' <summary>
    ''' A program named like the client (a copy of sleep called garrarel) runs until the test ends.
    ''' _Slow: a copy of dd holding 512 MB, which like the client takes a moment to end when killed.
    ''' </summary>
    Protected Sub ClientRuns(Optional _Slow As Boolean = False)
        Dim exe As String = Path.Combine(Root, "garrarel")
        File.Copy(If(_Slow, "/bin/dd", "/bin/sleep"), exe, True)
        Started.Add(Process.Start(exe, If(_Slow, "if=/dev/zero of=/dev/null bs=512M", "60")))
        If _Slow Then Threading.Thread.Sleep(1000)
    End Sub

    ''' <summary>
    ''' Mono's SoundPlayer starts its loop on another thread and ignores a Stop that comes before.
    ''' </summary>
    Protected Shared Sub AlertPlays()
        Threading.Thread.Sleep(1000)
    End Sub

    Protected Shared Sub WriteScript(file As String, body As String)
        IO.File.WriteAllText(file, "#!/bin/sh" & vbLf & body & vbLf)
        Process.Start("chmod", "+x " & file).WaitForExit()
    End Sub

    Protected Shared Function WaitFor(condition As Func(Of Boolean)) As Boolean
        For i As Integer = 1 To 50
            If condition() Then Return True
            Threading.Thread.Sleep(100)
        Next
        Return False
    End Function

End Class
