' Stand-in for the mono-webkit engine behind Mono's WebBrowser control: keeps the page written to it and shows its text, without layout or styles.

''' <summary>
''' The class Mono creates with MONO_BROWSER_ENGINE=webkit. Visual Basic cannot implement IWebBrowser (its
''' CreateNewWindow event returns a value), so creating it hands back an Engine behind that interface.
''' </summary>
<EngineProxy>
Public Class WebBrowser
    Inherits ContextBoundObject
End Class

Friend Class EngineProxyAttribute
    Inherits ProxyAttribute

    Public Overrides Function CreateInstance(serverType As Type) As MarshalByRefObject
        Return Dispatch.Wrap(Of IWebBrowser)(New Engine())
    End Function
End Class

''' <summary>Passes the calls made on an interface to the target's member of the same name and parameter types.</summary>
Friend Class Dispatch
    Inherits RealProxy

    Private ReadOnly target As Object

    Private Sub New(contract As Type, target As Object)
        MyBase.New(contract)
        Me.target = target
    End Sub

    Friend Shared Function Wrap(Of T)(target As Object) As T
        Return CType(New Dispatch(GetType(T), target).GetTransparentProxy(), T)
    End Function

    Public Overrides Function Invoke(msg As IMessage) As IMessage
        If TypeOf msg Is IConstructionCallMessage Then Return EnterpriseServicesHelper.CreateConstructionReturnMessage(CType(msg, IConstructionCallMessage), Nothing)
        Dim calling As IMethodCallMessage = CType(msg, IMethodCallMessage)
        Dim member As MethodInfo = target.GetType().GetMethod(calling.MethodName, CType(calling.MethodSignature, Type()))
        If member Is Nothing Then Return New ReturnMessage(New NotImplementedException(calling.MethodName), calling)
        Try
            Return New ReturnMessage(member.Invoke(target, calling.Args), Nothing, 0, Nothing, calling)
        Catch ex As TargetInvocationException
            Return New ReturnMessage(ex.InnerException, calling)
        End Try
    End Function
End Class

''' <summary>The engine (IWebBrowser and its INavigation): it can open about:blank only.</summary>
Friend Class Engine

    Private ReadOnly page As New Page()

    Public ReadOnly Property Document As IDocument = Dispatch.Wrap(Of IDocument)(page)
    Public ReadOnly Property Navigation As INavigation

    Public Sub New()
        Navigation = Dispatch.Wrap(Of INavigation)(Me)
    End Sub

    ''' <summary>The page's text goes into a read-only text box filling the control of that handle.</summary>
    Public Function Load(handle As IntPtr, width As Integer, height As Integer) As Boolean
        If page.View Is Nothing Then
            page.View = New TextBox With {.Multiline = True, .ReadOnly = True, .ScrollBars = ScrollBars.Vertical, .Dock = DockStyle.Fill, .BorderStyle = BorderStyle.None}
            Control.FromHandle(handle).Controls.Add(page.View)
        End If
        Return True
    End Function

    Public Sub Go(url As String)
        Go(url, LoadFlags.None)
    End Sub

    ''' <summary>Opens an empty page and raises the load events the control waits for.</summary>
    Public Sub Go(url As String, flags As LoadFlags)
        If url <> "about:blank" Then Throw New NotImplementedException(url)
        RaiseEvent LoadStarted(Me, New LoadStartedEventArgs(url, Nothing))
        page.Html = String.Empty
        RaiseEvent LoadCommited(Me, New LoadCommitedEventArgs(url))
        RaiseEvent LoadFinished(Me, New LoadFinishedEventArgs(url))
    End Sub

    ''' <summary>The control reloads whenever its form is enabled or disabled (around every dialog) and has no document
    ''' until the load ends: the page stays as written.</summary>
    Public Sub Reload(options As ReloadOption)
        RaiseEvent LoadFinished(Me, New LoadFinishedEventArgs("about:blank"))
    End Sub

    ' The text box fills the control, so showing, hiding, sizing, leaving and closing change nothing here.
    Public Sub Activate()
    End Sub
    Public Sub Deactivate()
    End Sub
    Public Sub Resize(width As Integer, height As Integer)
    End Sub
    Public Sub FocusOut()
    End Sub
    Public Sub Shutdown()
    End Sub

    Public Event LoadStarted As LoadStartedEventHandler
    Public Event LoadCommited As LoadCommitedEventHandler
    Public Event LoadFinished As LoadFinishedEventHandler
    ' The control also listens to these; no page here raises them.
    Public Event MouseClick As NodeEventHandler
    Public Event Focus As EventHandler
    Public Event ProgressChanged As ProgressChangedEventHandler
    Public Event Alert As AlertEventHandler
    Public Event StatusChanged As StatusChangedEventHandler
    Public Event SecurityChanged As SecurityChangedEventHandler
    Public Event ContextMenuShown As ContextMenuEventHandler
    Public Sub add_CreateNewWindow(handler As CreateNewWindowEventHandler)
    End Sub
End Class

''' <summary>The open page (IDocument): its HTML as written, and its text in the view.</summary>
Friend Class Page

    Private Shared ReadOnly LineBreak As New Regex("<(br|p|/tr)\b[^>]*>", RegexOptions.IgnoreCase)
    Private Shared ReadOnly CellEnd As New Regex("</td>", RegexOptions.IgnoreCase)
    Private Shared ReadOnly Tag As New Regex("<[^>]*>")
    Private _html As String = String.Empty
    Friend View As TextBox

    ''' <summary>Setting it shows the text of its body: tags dropped, a line break for each br, p and table row, a space after each cell.</summary>
    Friend Property Html As String
        Get
            Return _html
        End Get
        Set(value As String)
            _html = value
            If View IsNot Nothing Then View.Text = Net.WebUtility.HtmlDecode(Tag.Replace(CellEnd.Replace(LineBreak.Replace(Body.InnerHTML, vbCrLf), " "), String.Empty)).Trim
        End Set
    End Property

    Public ReadOnly Property Body As IElement

    Public Sub New()
        Body = Dispatch.Wrap(Of IElement)(New Body(Me))
    End Sub

    ''' <summary>Each Write makes a new page of the text (Nothing: an empty page).</summary>
    Public Sub Write(text As String)
        Html = If(text, String.Empty)
    End Sub
End Class

''' <summary>The page's body (IElement): the HTML between &lt;body&gt; and &lt;/body&gt;, or all of it.</summary>
Friend Class Body

    Private Shared ReadOnly BodyPart As New Regex("(?<=<body[^>]*>).*(?=</body\s*>)", RegexOptions.IgnoreCase Or RegexOptions.Singleline)
    Private ReadOnly page As Page

    Public Sub New(page As Page)
        Me.page = page
    End Sub

    Public Property InnerHTML As String
        Get
            Dim part = BodyPart.Match(page.Html)
            Return If(part.Success, part.Value, page.Html)
        End Get
        Set(value As String)
            Dim part = BodyPart.Match(page.Html)
            page.Html = If(part.Success, page.Html.Remove(part.Index, part.Length).Insert(part.Index, If(value, String.Empty)), If(value, String.Empty))
        End Set
    End Property
End Class
