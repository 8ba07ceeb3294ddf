' Stand-in for the WebKit browser engine that Mono's WebBrowser control loads, as the assembly
' mono-webkit, when MONO_BROWSER_ENGINE=webkit. It is no browser: it fetches and draws nothing.
' A navigation only reports that the page started, finished and was committed, once the message
' that asked for it has been handled, so the control raises DocumentCompleted and keeps its Url.
'
' Visual Basic cannot declare IWebBrowser's CreateNewWindow event (its delegate returns a value),
' so the class that Mono creates is answered by a proxy: each IWebBrowser call goes to the member
' of Engine with the same name, and a call that Engine lacks does nothing.
Imports System.Reflection
Imports System.Runtime.Remoting
Imports System.Runtime.Remoting.Activation
Imports System.Runtime.Remoting.Messaging
Imports System.Runtime.Remoting.Proxies
Imports System.Runtime.Remoting.Services
Imports System.Threading
Imports Mono.WebBrowser
Imports Mono.WebBrowser.DOM

Namespace Mono.WebKit
    <EngineProxy()>
    Public Class WebBrowser
        Inherits ContextBoundObject
    End Class

    <AttributeUsage(AttributeTargets.Class)>
    Public Class EngineProxyAttribute
        Inherits ProxyAttribute

        Public Overrides Function CreateInstance(ByVal serverType As Type) As MarshalByRefObject
            Return New EngineProxy(serverType).GetTransparentProxy()
        End Function
    End Class

    Public Class EngineProxy
        Inherits RealProxy
        Implements IRemotingTypeInfo

        Private ReadOnly engine As New Engine()
        Private name As String

        Public Sub New(ByVal serverType As Type)
            MyBase.New(serverType)
            name = serverType.FullName
        End Sub

        Public Overrides Function Invoke(ByVal msg As IMessage) As IMessage
            If TypeOf msg Is IConstructionCallMessage Then
                Return EnterpriseServicesHelper.CreateConstructionReturnMessage(msg, GetTransparentProxy())
            End If
            Dim [call] = CType(msg, IMethodCallMessage)
            Dim method = GetType(Engine).GetMethod([call].MethodName, CType([call].MethodSignature, Type()))
            Dim result As Object = Nothing
            If method IsNot Nothing Then result = method.Invoke(engine, [call].Args)
            Dim returnType = CType([call].MethodBase, MethodInfo).ReturnType
            If result Is Nothing AndAlso returnType.IsValueType AndAlso returnType IsNot GetType(Void) Then
                result = Activator.CreateInstance(returnType)
            End If
            Return New ReturnMessage(result, Nothing, 0, [call].LogicalCallContext, [call])
        End Function

        Public Function CanCastTo(ByVal fromType As Type, ByVal o As Object) As Boolean Implements IRemotingTypeInfo.CanCastTo
            Return fromType Is GetType(IWebBrowser) OrElse fromType.IsAssignableFrom(GetType(WebBrowser))
        End Function

        Public Property TypeName As String Implements IRemotingTypeInfo.TypeName
            Get
                Return name
            End Get
            Set(ByVal value As String)
                name = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' The members of IWebBrowser that the program's run rests on, and its INavigation.
    ''' </summary>
    Public Class Engine
        Implements INavigation

        Private closed As Boolean
        Private isLoaded As Boolean
        Private started As LoadStartedEventHandler
        Private finished As LoadFinishedEventHandler
        Private commited As LoadCommitedEventHandler

        Public Sub add_LoadStarted(ByVal handler As LoadStartedEventHandler)
            started = [Delegate].Combine(started, handler)
        End Sub

        Public Sub add_LoadFinished(ByVal handler As LoadFinishedEventHandler)
            finished = [Delegate].Combine(finished, handler)
        End Sub

        Public Sub add_LoadCommited(ByVal handler As LoadCommitedEventHandler)
            commited = [Delegate].Combine(commited, handler)
        End Sub

        Public Function Load(ByVal handle As IntPtr, ByVal width As Integer, ByVal height As Integer) As Boolean
            isLoaded = True
            Return True
        End Function

        Public Function get_Initialized() As Boolean
            Return isLoaded
        End Function

        Public Function get_Navigation() As INavigation
            Return Me
        End Function

        ''' <summary>
        ''' Dispose calls it: a navigation still pending is dropped.
        ''' </summary>
        Public Sub Shutdown()
            closed = True
        End Sub

        Public Sub Go(ByVal url As String) Implements INavigation.Go
            SynchronizationContext.Current.Post(Sub(state) Finish(url), Nothing)
        End Sub

        Private Sub Finish(ByVal url As String)
            If closed Then Return
            If started IsNot Nothing Then started(Me, New LoadStartedEventArgs(url, ""))
            If finished IsNot Nothing Then finished(Me, New LoadFinishedEventArgs(url))
            If commited IsNot Nothing Then commited(Me, New LoadCommitedEventArgs(url))
        End Sub

        Public Sub Go(ByVal url As String, ByVal flags As LoadFlags) Implements INavigation.Go
            Go(url)
        End Sub

        ' What the program's run never needs does nothing.
        Public Function Back() As Boolean Implements INavigation.Back
            Return False
        End Function
        Public Function Forward() As Boolean Implements INavigation.Forward
            Return False
        End Function
        Public Sub Go(ByVal index As Integer) Implements INavigation.Go
        End Sub
        Public Sub Go(ByVal index As Integer, ByVal relative As Boolean) Implements INavigation.Go
        End Sub
        Public Sub Home() Implements INavigation.Home
        End Sub
        Public Sub Reload() Implements INavigation.Reload
        End Sub
        Public Sub Reload(ByVal [option] As ReloadOption) Implements INavigation.Reload
        End Sub
        Public Sub [Stop]() Implements INavigation.Stop
        End Sub
        Public ReadOnly Property CanGoBack As Boolean Implements INavigation.CanGoBack
            Get
                Return False
            End Get
        End Property
        Public ReadOnly Property CanGoForward As Boolean Implements INavigation.CanGoForward
            Get
                Return False
            End Get
        End Property
        Public ReadOnly Property HistoryCount As Integer Implements INavigation.HistoryCount
            Get
                Return 0
            End Get
        End Property
    End Class
End Namespace
