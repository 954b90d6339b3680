' Stand-in for the browser engine that Mono's WebBrowser control loads (assembly mono-webkit,
' class Mono.WebKit.WebBrowser, used when MONO_BROWSER_ENGINE=webkit). It draws no page and has
' no document: each navigation prints its URL and raises LoadStarted, LoadCommited and
' LoadFinished for it, so the control reaches Complete.
' Visual Basic cannot declare an event whose delegate returns a value (IWebBrowser.CreateNewWindow),
' so the class hands its instances out as a proxy that answers IWebBrowser and INavigation.
Imports System
Imports System.Collections.Generic
Imports System.Runtime.Remoting
Imports System.Runtime.Remoting.Messaging
Imports System.Runtime.Remoting.Activation
Imports System.Runtime.Remoting.Proxies
Imports System.Runtime.Remoting.Services
Imports Mono.WebBrowser

<Engine>
Public Class WebBrowser
    Inherits ContextBoundObject
End Class

Public Class EngineAttribute
    Inherits ProxyAttribute

    Public Overrides Function CreateInstance(serverType As Type) As MarshalByRefObject
        Return CType(New Engine().GetTransparentProxy(), MarshalByRefObject)
    End Function
End Class

Friend Class Engine
    Inherits RealProxy
    Implements IRemotingTypeInfo

    Private ReadOnly Handlers As New Dictionary(Of String, [Delegate])

    Public Sub New()
        MyBase.New(GetType(WebBrowser))
    End Sub

    Public Property TypeName As String Implements IRemotingTypeInfo.TypeName

    Public Function CanCastTo(fromType As Type, o As Object) As Boolean Implements IRemotingTypeInfo.CanCastTo
        Return True
    End Function

    Public Overrides Function Invoke(msg As IMessage) As IMessage
        If TypeOf msg Is IConstructionCallMessage Then
            Return EnterpriseServicesHelper.CreateConstructionReturnMessage(CType(msg, IConstructionCallMessage), CType(GetTransparentProxy(), MarshalByRefObject))
        End If
        Dim Request As IMethodCallMessage = CType(msg, IMethodCallMessage)
        Dim Name As String = Request.MethodName
        Dim Result As Object = Nothing
        If Name.StartsWith("add_") Then
            Handlers(Name.Substring(4)) = [Delegate].Combine(Handler(Name.Substring(4)), CType(Request.Args(0), [Delegate]))
        ElseIf Name.StartsWith("remove_") Then
            Handlers(Name.Substring(7)) = [Delegate].Remove(Handler(Name.Substring(7)), CType(Request.Args(0), [Delegate]))
        ElseIf Name = "Go" AndAlso TypeOf Request.Args(0) Is String Then
            Dim Url As String = CStr(Request.Args(0))
            Console.WriteLine(Url)
            Handler("LoadStarted")?.DynamicInvoke(Me, New LoadStartedEventArgs(Url, ""))
            Handler("LoadCommited")?.DynamicInvoke(Me, New LoadCommitedEventArgs(Url))
            Handler("LoadFinished")?.DynamicInvoke(Me, New LoadFinishedEventArgs(Url))
        ElseIf Name = "get_Navigation" Then
            Result = GetTransparentProxy()
        Else
            Dim Returns As Type = CType(Request.MethodBase, Reflection.MethodInfo).ReturnType
            If Returns Is GetType(Boolean) Then
                Result = Name = "Load" OrElse Name = "get_Initialized"
            ElseIf Returns.IsValueType AndAlso Returns IsNot GetType(Void) Then
                Result = Activator.CreateInstance(Returns)
            End If
        End If
        Return New ReturnMessage(Result, Nothing, 0, Request.LogicalCallContext, Request)
    End Function

    Private Function Handler(Name As String) As [Delegate]
        Dim Found As [Delegate] = Nothing
        Handlers.TryGetValue(Name, Found)
        Return Found
    End Function
End Class
