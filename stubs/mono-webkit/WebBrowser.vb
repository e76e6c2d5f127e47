' Stand-in for a browser engine: the class that Mono's WebBrowser control loads from the assembly
' mono-webkit when MONO_BROWSER_ENGINE=webkit. It renders nothing and keeps no history. Each load
' is written to standard output, then ends from the message loop of the thread that called Load,
' so that the control stays busy until then, as with a real engine. The root namespace Mono.WebKit
' gives the class the full name that Mono looks for.
'
' VB cannot declare an event whose handler returns a value, as IWebBrowser.CreateNewWindow's does,
' so no VB class implements IWebBrowser itself. New on this class hands out a proxy instead, which
' passes for an IWebBrowser and for the INavigation of its Navigation property: it calls the member
' of the same name that Engine has, and does nothing for every other member.
Imports System.Runtime.Remoting
Imports System.Runtime.Remoting.Activation
Imports System.Runtime.Remoting.Messaging
Imports System.Runtime.Remoting.Proxies
Imports System.Runtime.Remoting.Services
Imports System.Threading
Imports Mono.WebBrowser
Imports Mono.WebBrowser.DOM

<WebBrowser.ProxyMaker>
Public Class WebBrowser
    Inherits ContextBoundObject

    Friend Class ProxyMaker
        Inherits ProxyAttribute

        Public Overrides Function CreateInstance(serverType As Type) As MarshalByRefObject
            Return New Proxy(serverType).GetTransparentProxy()
        End Function
    End Class

    Private Class Proxy
        Inherits RealProxy
        Implements IRemotingTypeInfo

        Private ReadOnly engine As New Engine

        Public Sub New(serverType As Type)
            MyBase.New(serverType)
            engine.Browser = GetTransparentProxy()
        End Sub

        Public Property TypeName As String Implements IRemotingTypeInfo.TypeName

        Public Function CanCastTo(toType As Type, o As Object) As Boolean Implements IRemotingTypeInfo.CanCastTo
            Return toType Is GetType(IWebBrowser) OrElse toType Is GetType(INavigation)
        End Function

        Public Overrides Function Invoke(message As IMessage) As IMessage
            If TypeOf message Is IConstructionCallMessage Then
                Return EnterpriseServicesHelper.CreateConstructionReturnMessage(message, GetTransparentProxy())
            End If
            Dim [call] = CType(message, IMethodCallMessage)
            Dim method = CType([call].MethodBase, Reflection.MethodInfo)
            Dim own = GetType(Engine).GetMethod(method.Name, method.GetParameters().Select(Function(p) p.ParameterType).ToArray())
            Dim result As Object = Nothing
            If own IsNot Nothing Then
                result = own.Invoke(engine, [call].Args)
            ElseIf method.ReturnType.IsValueType AndAlso method.ReturnType IsNot GetType(Void) Then
                result = Activator.CreateInstance(method.ReturnType)
            End If
            Return New ReturnMessage(result, Nothing, 0, [call].LogicalCallContext, [call])
        End Function
    End Class

    Private Class Engine
        ' The proxy: the sender of the events and the Navigation.
        Public Browser As Object
        Private context As SynchronizationContext

        Public Event LoadStarted As LoadStartedEventHandler
        Public Event LoadCommited As LoadCommitedEventHandler
        Public Event LoadFinished As LoadFinishedEventHandler

        Public Function Load(handle As IntPtr, width As Integer, height As Integer) As Boolean
            context = SynchronizationContext.Current
            Return True
        End Function

        Public ReadOnly Property Initialized As Boolean = True

        Public ReadOnly Property Navigation As INavigation
            Get
                Return Browser
            End Get
        End Property

        Public Sub Go(url As String)
            ' Like a browser, an address without a scheme is taken as http.
            If Not Uri.TryCreate(url, UriKind.Absolute, Nothing) Then url = "http://" & url
            Console.WriteLine("mono-webkit stand-in: load " & url)
            RaiseEvent LoadStarted(Browser, New LoadStartedEventArgs(url, Nothing))
            context.Post(Sub()
                             RaiseEvent LoadCommited(Browser, New LoadCommitedEventArgs(url))
                             RaiseEvent LoadFinished(Browser, New LoadFinishedEventArgs(url))
                         End Sub, Nothing)
        End Sub

        Public Sub Go(url As String, flags As LoadFlags)
            Go(url)
        End Sub
    End Class
End Class
