' Stand-in for the HTML engine (a renderer) that Mono's System.Windows.Forms.WebBrowser loads by the name
' mono-webkit when MONO_BROWSER_ENGINE=webkit; this machine has none. It draws nothing: Load and Initialized
' answer True, Navigation is the engine itself, Document and Window are Nothing, and the other members do
' nothing. Visual Basic cannot declare IWebBrowser's CreateNewWindow event (its delegate returns a value),
' so the engine answers the calls of IWebBrowser and INavigation as a proxy.
Imports System.Runtime.Remoting
Imports System.Runtime.Remoting.Activation
Imports System.Runtime.Remoting.Messaging
Imports System.Runtime.Remoting.Proxies
Imports Mono.WebBrowser
Imports Mono.WebBrowser.DOM

Namespace Mono.WebKit
    ''' <summary>The class that Mono's WebBrowser creates by name; creating it hands back the engine.</summary>
    <EngineProxy>
    Public Class WebBrowser
        Inherits ContextBoundObject
    End Class

    Public Class EngineProxyAttribute
        Inherits ProxyAttribute

        Public Overrides Function CreateInstance(serverType As Type) As MarshalByRefObject
            Return CType(New Engine().GetTransparentProxy(), MarshalByRefObject)
        End Function
    End Class

    ''' <summary>The engine: an IWebBrowser and INavigation that draws nothing.</summary>
    Public Class Engine
        Inherits RealProxy
        Implements IRemotingTypeInfo

        Public Sub New()
            MyBase.New(GetType(MarshalByRefObject))
        End Sub

        Public Property TypeName As String Implements IRemotingTypeInfo.TypeName

        Public Function CanCastTo(fromType As Type, o As Object) As Boolean Implements IRemotingTypeInfo.CanCastTo
            Return fromType Is GetType(IWebBrowser) OrElse fromType Is GetType(INavigation)
        End Function

        Public Overrides Function Invoke(msg As IMessage) As IMessage
            If TypeOf msg Is IConstructionCallMessage Then
                ' WebBrowser's constructor, called on the engine: it has nothing to do.
                Dim constructor As New MethodCall({New Header("__TypeName", GetType(WebBrowser).AssemblyQualifiedName),
                                                   New Header("__MethodName", ".ctor"), New Header("__MethodSignature", Type.EmptyTypes)})
                Return New ConstructionResponse({}, constructor)
            End If
            Dim calling = CType(msg, IMethodCallMessage)
            Dim answerType = CType(calling.MethodBase, Reflection.MethodInfo).ReturnType
            Dim answer As Object = Nothing
            Select Case calling.MethodName
                Case "Load", "get_Initialized" : answer = True
                Case "get_Navigation" : answer = GetTransparentProxy()
                Case Else : If answerType.IsValueType AndAlso answerType IsNot GetType(Void) Then answer = Activator.CreateInstance(answerType)
            End Select
            Return New ReturnMessage(answer, Nothing, 0, calling.LogicalCallContext, calling)
        End Function
    End Class
End Namespace
