' Stand-in for the browser engine behind Mono's WebBrowser control: the assembly "mono-webkit" that
' Mono.WebBrowser's Manager loads when MONO_BROWSER_ENGINE=webkit, and its class
' Mono.WebKit.WebBrowser. Debian has no real engine, so this one only loads pages and holds their
' HTML: it fetches http(s) for real, runs no script and draws nothing.
Imports System.Reflection
Imports System.Runtime.Remoting
Imports System.Runtime.Remoting.Messaging
Imports System.Runtime.Remoting.Proxies
Imports System.Text.RegularExpressions
Imports Mono.WebBrowser
Imports Mono.WebBrowser.DOM

Namespace Mono.WebKit

    ''' <summary>
    ''' What the Manager creates and casts to IWebBrowser. Its attribute hands back an Engine over a
    ''' Browser in its place.
    ''' </summary>
    <Engine()>
    Public Class WebBrowser
        Inherits ContextBoundObject
    End Class

    <AttributeUsage(AttributeTargets.Class)>
    Public Class EngineAttribute
        Inherits ProxyAttribute

        Public Overrides Function CreateInstance(ByVal serverType As Type) As MarshalByRefObject
            Return New Engine(serverType, New Browser).GetTransparentProxy()
        End Function
    End Class

    ''' <summary>
    ''' Answers for the interfaces of Mono.WebBrowser (IWebBrowser, IDocument, IElement, INavigation).
    ''' A call goes to the Target's public member of the same name and parameters. Handlers of an
    ''' event the Target does not raise are taken and ignored; any other member throws
    ''' NotSupportedException.
    ''' </summary>
    Public Class Engine
        Inherits RealProxy
        Implements IRemotingTypeInfo

        Private Target As Object

        Public Sub New(ByVal ProxyType As Type, ByVal Target As Object)
            MyBase.New(ProxyType)
            Me.Target = Target
        End Sub

        Public Shared Function Wrap(Of T)(ByVal Target As Object) As T
            Return CType(New Engine(GetType(T), Target).GetTransparentProxy(), T)
        End Function

        Public Property TypeName() As String Implements IRemotingTypeInfo.TypeName

        Public Function CanCastTo(ByVal fromType As Type, ByVal o As Object) As Boolean Implements IRemotingTypeInfo.CanCastTo
            Return fromType.IsInterface
        End Function

        Public Overrides Function Invoke(ByVal msg As IMessage) As IMessage
            If TypeOf msg Is Activation.IConstructionCallMessage Then
                Return Services.EnterpriseServicesHelper.CreateConstructionReturnMessage(CType(msg, Activation.IConstructionCallMessage), CType(GetTransparentProxy(), MarshalByRefObject))
            End If
            Dim CallMsg As IMethodCallMessage = CType(msg, IMethodCallMessage)
            Dim Types() As Type = Array.ConvertAll(CallMsg.MethodBase.GetParameters(), Function(p) p.ParameterType)
            Dim Member As MethodInfo = Target.GetType.GetMethod(CallMsg.MethodName, Types)
            If Member Is Nothing Then
                If CallMsg.MethodName.StartsWith("add_") Or CallMsg.MethodName.StartsWith("remove_") Then Return New ReturnMessage(Nothing, Nothing, 0, Nothing, CallMsg)
                Return New ReturnMessage(New NotSupportedException(CallMsg.MethodName), CallMsg)
            End If
            Try
                Return New ReturnMessage(Member.Invoke(Target, CallMsg.Args), Nothing, 0, Nothing, CallMsg)
            Catch ex As TargetInvocationException
                Return New ReturnMessage(ex.InnerException, CallMsg)
            End Try
        End Function
    End Class

    ''' <summary>
    ''' The engine itself, as IWebBrowser sees it.
    ''' </summary>
    Public Class Browser
        Private Page As New Document
        Public Event LoadStarted As LoadStartedEventHandler
        Public Event LoadFinished As LoadFinishedEventHandler

        ''' <summary>
        ''' The engine holds nothing a finalizer must free. The control's own finalizer would call
        ''' Shutdown through the Engine while Mono shuts down, when such calls fail, so it is dropped.
        ''' </summary>
        Public Function Load(ByVal handle As IntPtr, ByVal width As Integer, ByVal height As Integer) As Boolean
            GC.SuppressFinalize(System.Windows.Forms.Control.FromHandle(handle))
            Return True
        End Function

        Public Sub Shutdown()
        End Sub

        Public Sub FocusIn(ByVal focus As FocusOption)
        End Sub

        Public Sub FocusOut()
        End Sub

        Public Sub Activate()
        End Sub

        Public Sub Deactivate()
        End Sub

        Public Sub Resize(ByVal width As Integer, ByVal height As Integer)
        End Sub

        Public ReadOnly Property Initialized() As Boolean
            Get
                Return True
            End Get
        End Property

        Public Property Offline() As Boolean

        Public ReadOnly Property Document() As IDocument
            Get
                Return Engine.Wrap(Of IDocument)(Page)
            End Get
        End Property

        Public ReadOnly Property Navigation() As INavigation
            Get
                Return Engine.Wrap(Of INavigation)(New Navigation(Me))
            End Get
        End Property

        ''' <summary>
        ''' Loads about:blank or an http(s) page, then raises LoadStarted and LoadFinished after the
        ''' caller has returned, on the window's thread (a timer of that thread), as a real engine does.
        ''' </summary>
        Friend Sub Open(ByVal Url As String)
            Url = Url.Trim
            Page = New Document
            Page.Url = Url
            If Url.ToLower.StartsWith("http://") Or Url.ToLower.StartsWith("https://") Then Page.Html = Fetch(Url)
            Dim Done As New System.Windows.Forms.Timer
            Done.Interval = 1
            AddHandler Done.Tick, Sub()
                                      Done.Dispose()
                                      RaiseEvent LoadStarted(Me, New LoadStartedEventArgs(Url, ""))
                                      RaiseEvent LoadFinished(Me, New LoadFinishedEventArgs(Url))
                                  End Sub
            Done.Start()
        End Sub

        ''' <summary>
        ''' The page decoded by the charset its header names, else by the one its meta tag names, else
        ''' as UTF-8. A page that cannot be had leaves an empty document.
        ''' </summary>
        Private Function Fetch(ByVal Url As String) As String
            Try
                Using Client As New System.Net.WebClient
                    Dim Data() As Byte = Client.DownloadData(Url)
                    Dim Charset As Match = Regex.Match(Client.ResponseHeaders("Content-Type") & "", "charset=([\w-]+)", RegexOptions.IgnoreCase)
                    If Not Charset.Success Then Charset = Regex.Match(System.Text.Encoding.ASCII.GetString(Data), "<meta[^>]*charset=[""']?([\w-]+)", RegexOptions.IgnoreCase)
                    Dim Coding As System.Text.Encoding = System.Text.Encoding.UTF8
                    If Charset.Success Then Coding = System.Text.Encoding.GetEncoding(Charset.Groups(1).Value)
                    Return Coding.GetString(Data)
                End Using
            Catch ex As Exception
                Return ""
            End Try
        End Function
    End Class

    Public Class Navigation
        Private Owner As Browser

        Public Sub New(ByVal Owner As Browser)
            Me.Owner = Owner
        End Sub

        Public Sub Go(ByVal url As String)
            Owner.Open(url)
        End Sub

        ''' <summary>
        ''' WebBrowser.Refresh calls this whenever the window is enabled or disabled. Nothing is drawn,
        ''' so the page held stays as it is.
        ''' </summary>
        Public Sub Reload(ByVal opt As ReloadOption)
        End Sub
    End Class

    ''' <summary>
    ''' One loaded page, as IDocument sees it: its address and its HTML.
    ''' </summary>
    Public Class Document
        Friend Html As String = "<html><head></head><body></body></html>"

        Public Property Url() As String = "about:blank"

        Public ReadOnly Property DocumentElement() As IElement
            Get
                Return Engine.Wrap(Of IElement)(New Element(Me, "html"))
            End Get
        End Property

        Public ReadOnly Property Body() As IElement
            Get
                Return Engine.Wrap(Of IElement)(New Element(Me, "body"))
            End Get
        End Property
    End Class

    ''' <summary>
    ''' The page's html or body element, as IElement sees it, read and written through its Document.
    ''' </summary>
    Public Class Element
        Private Page As Document

        Public Sub New(ByVal Page As Document, ByVal TagName As String)
            Me.Page = Page
            Me.TagName = TagName
        End Sub

        Public ReadOnly Property TagName() As String

        ''' <summary>
        ''' For the body, what stands between its tags, or the whole page when it has none.
        ''' </summary>
        Public ReadOnly Property InnerHTML() As String
            Get
                Dim BodyCode As Match = Regex.Match(Page.Html, "<body[^>]*>(.*)</body>", RegexOptions.IgnoreCase Or RegexOptions.Singleline)
                If TagName = "body" And BodyCode.Success Then Return BodyCode.Groups(1).Value
                Return Page.Html
            End Get
        End Property

        ''' <summary>
        ''' The whole page; WebBrowser.DocumentText sets it here to replace the document.
        ''' </summary>
        Public Property OuterHTML() As String
            Get
                Return Page.Html
            End Get
            Set(ByVal value As String)
                Page.Html = value
            End Set
        End Property
    End Class

End Namespace
