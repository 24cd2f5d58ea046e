' Stand-in for the browser engine behind Mono's WebBrowser control, which has none on this
' machine. Mono loads this assembly (mono-webkit) when MONO_BROWSER_ENGINE=webkit is set and makes
' a WebBrowser of it, which stands for the Engine below.
'
' Visual Basic cannot declare the event IWebBrowser.CreateNewWindow (its delegate returns a
' value), so no class here implements Mono's interfaces: a proxy (Dispatch) takes the interface's
' place and hands each call to the member of the same name and parameters, where there is one.
<EngineProxy>
Public Class WebBrowser
    Inherits ContextBoundObject
End Class

' Makes "New WebBrowser" give the proxy for a new Engine.
<AttributeUsage(AttributeTargets.Class)>
Public Class EngineProxyAttribute
    Inherits ProxyAttribute

    Public Overrides Function CreateInstance(serverType As Type) As MarshalByRefObject
        Return New Dispatch(New Engine(), GetType(IWebBrowser)).GetTransparentProxy()
    End Function
End Class

Public Class Dispatch
    Inherits RealProxy

    Private ReadOnly target As Object

    Public Sub New(target As Object, face As Type)
        MyBase.New(face)
        Me.target = target
    End Sub

    Public Overrides Function Invoke(message As IMessage) As IMessage
        If TypeOf message Is IConstructionCallMessage Then Return New Constructed()
        Dim methodCall = CType(message, IMethodCallMessage)
        Dim member = target.GetType().GetMethod(methodCall.MethodName, CType(methodCall.MethodSignature, Type()))
        Return New ReturnMessage(member?.Invoke(target, methodCall.Args), Nothing, 0, methodCall.LogicalCallContext, methodCall)
    End Function
End Class

' The answer to the constructor call that "New WebBrowser" sends to the proxy: nothing to return.
Public Class Constructed
    Implements IConstructionReturnMessage

    Public ReadOnly Property Exception As System.Exception Implements IMethodReturnMessage.Exception
    Public ReadOnly Property LogicalCallContext As LogicalCallContext Implements IMethodMessage.LogicalCallContext
    Public ReadOnly Property Args As Object() Implements IMethodReturnMessage.OutArgs, IMethodMessage.Args
    Public ReadOnly Property ReturnValue As Object Implements IMethodReturnMessage.ReturnValue
    Public ReadOnly Property Count As Integer Implements IMethodReturnMessage.OutArgCount, IMethodMessage.ArgCount
    Public ReadOnly Property Properties As Collections.IDictionary Implements IMessage.Properties
    Public ReadOnly Property HasVarArgs As Boolean Implements IMethodMessage.HasVarArgs
    Public ReadOnly Property MethodBase As Reflection.MethodBase Implements IMethodMessage.MethodBase
    Public ReadOnly Property MethodSignature As Object Implements IMethodMessage.MethodSignature
    Public ReadOnly Property Name As String Implements IMethodMessage.MethodName, IMethodMessage.TypeName, IMethodMessage.Uri

    Public Function GetArg(index As Integer) As Object Implements IMethodReturnMessage.GetOutArg, IMethodMessage.GetArg
        Return Nothing
    End Function

    Public Function GetArgName(index As Integer) As String Implements IMethodReturnMessage.GetOutArgName, IMethodMessage.GetArgName
        Return Nothing
    End Function
End Class
