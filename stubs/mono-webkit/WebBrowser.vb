' Stand-in for the browser engine that Debian's Mono lacks: Mono's WebBrowser control creates
' Mono.WebKit.WebBrowser from this assembly when MONO_BROWSER_ENGINE=webkit is set. It renders
' nothing: it downloads each page over HTTP, keeps its text as the document and raises the load
' events; an address it can't parse is not loaded, and the page stays as it is. Every other
' member returns its default and does nothing.
'
' Visual Basic can't implement IWebBrowser directly, because its CreateNewWindow event has a
' delegate type with a return value. So New WebBrowser() hands out the transparent proxy of an
' Engine, and the engine answers the interface's calls by name. That proxy stands for a plain
' MarshalByRefObject, not a context-bound type, so that it answers on every thread: Mono's
' finalizer thread takes a call on a context-bound proxy for a local one, with no body to run.
Imports System.Net
Imports System.Reflection
Imports System.Runtime.Remoting
Imports System.Runtime.Remoting.Activation
Imports System.Runtime.Remoting.Messaging
Imports System.Runtime.Remoting.Proxies
Imports System.Runtime.Remoting.Services
Imports System.Text
Imports System.Text.RegularExpressions

<EngineProxy>
Public Class WebBrowser
    Inherits ContextBoundObject
End Class

<AttributeUsage(AttributeTargets.Class)>
Public Class EngineProxyAttribute
    Inherits ProxyAttribute

    Public Overrides Function CreateInstance(ByVal serverType As Type) As MarshalByRefObject
        Return CType(New Engine(GetType(MarshalByRefObject)).GetTransparentProxy(), MarshalByRefObject)
    End Function
End Class

''' <summary>
''' Answers the calls made on its transparent proxy, which may be cast to any interface. A member
''' that Answer does not handle returns its default value.
''' </summary>
Public MustInherit Class Stand
    Inherits RealProxy
    Implements IRemotingTypeInfo

    Protected Sub New(ByVal proxiedType As Type)
        MyBase.New(proxiedType)
    End Sub

    Protected MustOverride Function Answer(ByVal name As String, ByVal args As Object()) As Object

    Public Overrides Function Invoke(ByVal msg As IMessage) As IMessage
        If TypeOf msg Is IConstructionCallMessage Then
            Return EnterpriseServicesHelper.CreateConstructionReturnMessage(CType(msg, IConstructionCallMessage), CType(GetTransparentProxy(), MarshalByRefObject))
        End If

        Dim methodCall As IMethodCallMessage = CType(msg, IMethodCallMessage)
        Dim returnType As Type = CType(methodCall.MethodBase, MethodInfo).ReturnType
        Dim result As Object = Answer(methodCall.MethodName, methodCall.Args)

        If result Is Nothing AndAlso returnType.IsValueType AndAlso returnType IsNot GetType(Void) Then
            result = Activator.CreateInstance(returnType)
        End If
        Return New ReturnMessage(result, Nothing, 0, methodCall.LogicalCallContext, methodCall)
    End Function

    Public Function CanCastTo(ByVal fromType As Type, ByVal o As Object) As Boolean Implements IRemotingTypeInfo.CanCastTo
        Return True
    End Function

    Public Property TypeName As String Implements IRemotingTypeInfo.TypeName
End Class

''' <summary>
''' The engine: IWebBrowser and its INavigation, with a history list for back and forward.
''' </summary>
Public Class Engine
    Inherits Stand

    Private ReadOnly m_Handlers As New Dictionary(Of String, [Delegate])
    Private ReadOnly m_History As New List(Of String)
    Private m_Current As Integer = -1
    Private m_Document As Object

    Public Sub New(ByVal proxiedType As Type)
        MyBase.New(proxiedType)
    End Sub

    Protected Overrides Function Answer(ByVal name As String, ByVal args As Object()) As Object
        Select Case name
            Case "Load", "get_Initialized"
                Return True
            Case "get_Navigation"
                Return GetTransparentProxy()
            Case "get_Document"
                Return m_Document
            Case "Go"
                If TypeOf args(0) Is String Then
                    Go(CStr(args(0)))
                End If
            Case "Back"
                Return Walk(-1)
            Case "Forward"
                Return Walk(1)
            Case "Reload"
                Walk(0)
            Case "get_CanGoBack"
                Return m_Current > 0
            Case "get_CanGoForward"
                Return m_Current < m_History.Count - 1
            Case "get_HistoryCount"
                Return m_History.Count
        End Select

        ' Event handlers that Mono's control attaches, kept by event name.
        If name.StartsWith("add_") OrElse name.StartsWith("remove_") Then
            Dim eventName As String = name.Substring(name.IndexOf("_"c) + 1)
            Dim handlers As [Delegate] = Nothing

            m_Handlers.TryGetValue(eventName, handlers)
            If name.StartsWith("add_") Then
                m_Handlers(eventName) = [Delegate].Combine(handlers, CType(args(0), [Delegate]))
            Else
                m_Handlers(eventName) = [Delegate].Remove(handlers, CType(args(0), [Delegate]))
            End If
        End If
        Return Nothing
    End Function

    ''' <summary>
    ''' Loads the address and makes it the newest history entry, dropping any forward entries. Like
    ''' a browser, it goes by the address in its full form: http://host becomes http://host/, and
    ''' leaves the page as it is when it can't parse the address. Mono's control lets go of its
    ''' document before it calls Go, so the page that stays finishes loading again.
    ''' </summary>
    Private Sub Go(ByVal url As String)
        Dim address As Uri = Nothing

        If Not Uri.TryCreate(url, UriKind.Absolute, address) Then
            If m_Current >= 0 Then
                Raise("LoadFinished", New LoadFinishedEventArgs(m_History(m_Current)))
            End If
            Return
        End If
        url = address.AbsoluteUri
        m_History.RemoveRange(m_Current + 1, m_History.Count - m_Current - 1)
        m_History.Add(url)
        m_Current = m_History.Count - 1
        Open(url)
    End Sub

    ''' <summary>
    ''' Loads the history entry offset places from the current one; False when there is none.
    ''' </summary>
    Private Function Walk(ByVal offset As Integer) As Boolean
        If m_Current + offset < 0 OrElse m_Current + offset >= m_History.Count Then
            Return False
        End If
        m_Current += offset
        Open(m_History(m_Current))
        Return True
    End Function

    ''' <summary>
    ''' Raises the load events around the download, all on the calling thread. A failed download
    ''' still finishes, with the error text as the page.
    ''' </summary>
    Private Sub Open(ByVal url As String)
        Dim text As String

        Raise("LoadStarted", New LoadStartedEventArgs(url, String.Empty))
        Try
            Using client As New WebClient()
                client.Encoding = Encoding.UTF8
                text = client.DownloadString(url)
            End Using
        Catch ex As System.Exception
            text = ex.Message
        End Try

        Dim body As Match = Regex.Match(text, "<body[^>]*>(.*)</body>", RegexOptions.Singleline Or RegexOptions.IgnoreCase)
        m_Document = New Page(url, If(body.Success, body.Groups(1).Value, text)).GetTransparentProxy()
        Raise("LoadCommited", New LoadCommitedEventArgs(url))
        Raise("LoadFinished", New LoadFinishedEventArgs(url))
    End Sub

    Private Sub Raise(ByVal eventName As String, ByVal e As EventArgs)
        Dim handlers As [Delegate] = Nothing

        If m_Handlers.TryGetValue(eventName, handlers) AndAlso handlers IsNot Nothing Then
            handlers.DynamicInvoke(GetTransparentProxy(), e)
        End If
    End Sub
End Class

''' <summary>
''' A downloaded page: the document, which is its own body element. Url is the address that was
''' loaded, InnerHTML the text of its body.
''' </summary>
Public Class Page
    Inherits Stand

    Private ReadOnly m_Url As String
    Private ReadOnly m_Body As String

    Public Sub New(ByVal url As String, ByVal body As String)
        MyBase.New(GetType(IDocument))
        m_Url = url
        m_Body = body
    End Sub

    Protected Overrides Function Answer(ByVal name As String, ByVal args As Object()) As Object
        Select Case name
            Case "get_Url"
                Return m_Url
            Case "get_Body"
                Return GetTransparentProxy()
            Case "get_InnerHTML"
                Return m_Body
        End Select
        Return Nothing
    End Function
End Class
