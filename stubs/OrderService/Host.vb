' Web server of the order service stand-in, in place of xsp4 (Debian's 4.2 stops at start on Mono 6.8).
Imports System.Net
Imports System.Web
Imports System.Web.Hosting

Public Class Host
    Inherits MarshalByRefObject

    ''' <summary>
    ''' Arguments: address, port, the application's folder.
    ''' </summary>
    Public Shared Sub Main(args() As String)
        Dim app = CType(ApplicationHost.CreateApplicationHost(GetType(Host), "/", IO.Path.GetFullPath(args(2))), Host)
        app.Run("http://" & args(0) & ":" & args(1) & "/")
    End Sub

    ''' <summary>
    ''' Runs inside the application's domain, one request per pool thread.
    ''' </summary>
    Public Sub Run(_Prefix As String)
        Dim listener As New HttpListener
        listener.Prefixes.Add(_Prefix)
        listener.Start()
        Do
            Dim context As HttpListenerContext = listener.GetContext()
            ' Each request goes straight to the thread pool with no cap on how many run at once,
            ' and the loop has no exit, so Run never returns and the listener is never stopped;
            ' xsp4, by contrast, stops when Return is pressed on its console.
            Threading.ThreadPool.QueueUserWorkItem(Sub() HttpRuntime.ProcessRequest(New Request(context)))
        Loop
    End Sub

    Public Overrides Function InitializeLifetimeService() As Object
        Return Nothing
    End Function

    Private Class Request
        Inherits SimpleWorkerRequest

        Private ReadOnly Ctx As HttpListenerContext

        Public Sub New(_Context As HttpListenerContext)
            MyBase.New(_Context.Request.Url.AbsolutePath.Substring(1), _Context.Request.Url.Query.TrimStart("?"c), Nothing)
            Ctx = _Context
        End Sub

        ''' <summary>
        ''' The whole path is the file's path (SimpleWorkerRequest would cut it at the first folder).
        ''' </summary>
        Public Overrides Function GetFilePath() As String
            Return Ctx.Request.Url.LocalPath
        End Function

        Public Overrides Function GetUriPath() As String
            Return GetFilePath()
        End Function

        ''' <summary>
        ''' Path info is always empty here, so a URL with segments after the page, such as
        ''' /Service.asmx/LogIn, reaches ASP.NET as a single file path; xsp4 splits the trailing
        ''' part off as path info.
        ''' </summary>
        Public Overrides Function GetPathInfo() As String
            Return String.Empty
        End Function

        Public Overrides Function GetFilePathTranslated() As String
            Return MapPath(GetFilePath())
        End Function

        Public Overrides Function GetHttpVerbName() As String
            Return Ctx.Request.HttpMethod
        End Function

        Public Overrides Function GetServerName() As String
            Return Ctx.Request.Url.Host
        End Function

        Public Overrides Function GetLocalPort() As Integer
            Return Ctx.Request.Url.Port
        End Function

        Public Overrides Function GetRemoteAddress() As String
            Return Ctx.Request.RemoteEndPoint.Address.ToString
        End Function

        Public Overrides Function GetKnownRequestHeader(index As Integer) As String
            Return Ctx.Request.Headers(GetKnownRequestHeaderName(index))
        End Function

        Public Overrides Function GetUnknownRequestHeader(name As String) As String
            Return Ctx.Request.Headers(name)
        End Function

        Public Overrides Function GetUnknownRequestHeaders() As String()()
            Return (From name In Ctx.Request.Headers.AllKeys
                    Where GetKnownRequestHeaderIndex(name) < 0
                    Select New String() {name, Ctx.Request.Headers(name)}).ToArray
        End Function

        Public Overrides Function ReadEntityBody(buffer() As Byte, size As Integer) As Integer
            Return ReadEntityBody(buffer, 0, size)
        End Function

        Public Overrides Function ReadEntityBody(buffer() As Byte, offset As Integer, size As Integer) As Integer
            Return Ctx.Request.InputStream.Read(buffer, offset, size)
        End Function

        Public Overrides Sub SendStatus(statusCode As Integer, statusDescription As String)
            Ctx.Response.StatusCode = statusCode
            Ctx.Response.StatusDescription = statusDescription
        End Sub

        Public Overrides Sub SendKnownResponseHeader(index As Integer, value As String)
            SendUnknownResponseHeader(GetKnownResponseHeaderName(index), value)
        End Sub

        ''' <summary>
        ''' HttpListener sets the length and connection headers itself.
        ''' </summary>
        Public Overrides Sub SendUnknownResponseHeader(name As String, value As String)
            Select Case name.ToLowerInvariant
                Case "content-length"
                    Ctx.Response.ContentLength64 = CLng(value)
                Case "transfer-encoding", "connection", "keep-alive"
                Case Else
                    Ctx.Response.AppendHeader(name, value)
            End Select
        End Sub

        Public Overrides Sub SendResponseFromMemory(data() As Byte, length As Integer)
            Ctx.Response.OutputStream.Write(data, 0, length)
        End Sub

        Public Overrides Sub SendResponseFromFile(filename As String, offset As Long, length As Long)
            Using file As New IO.FileStream(filename, IO.FileMode.Open, IO.FileAccess.Read)
                SendFile(file, offset, length)
            End Using
        End Sub

        Public Overrides Sub SendResponseFromFile(handle As IntPtr, offset As Long, length As Long)
            Using file As New IO.FileStream(New Microsoft.Win32.SafeHandles.SafeFileHandle(handle, False), IO.FileAccess.Read)
                SendFile(file, offset, length)
            End Using
        End Sub

        Private Sub SendFile(_File As IO.FileStream, _Offset As Long, _Length As Long)
            If _Length < 0 Then _Length = _File.Length - _Offset
            Dim data(CInt(_Length) - 1) As Byte
            _File.Position = _Offset
            SendResponseFromMemory(data, _File.Read(data, 0, data.Length))
        End Sub

        Public Overrides Sub EndOfRequest()
            Ctx.Response.Close()
        End Sub

    End Class

End Class
