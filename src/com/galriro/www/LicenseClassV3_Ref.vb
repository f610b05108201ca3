' Holds the completion types for asynchronous calls to a remote licensing service. Each
' CompletedEventArgs class passes the error, cancel flag and caller state to
' AsyncCompletedEventArgs and keeps the returned values as an Object array. Its Result property
' first checks for failure or cancellation, then casts element 0 to the call's return type. Each
' delegate fixes the handler signature that receives one of these argument objects when a call
' ends.
Namespace com.galriro.www
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code")> _
Partial Public Class ActivateLicenseConfirmV3CompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs

    ''' <summary>
    ''' Raw values returned by the service call; Result reads only element 0.
    ''' </summary>
    Private results() As Object

    ''' <summary>
    ''' The base class stores exception and cancelled, and RaiseExceptionIfNecessary reads them
    ''' later, so they must be passed here rather than kept in local fields.
    ''' </summary>
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub

    Public ReadOnly Property Result() As ReturnMessageV3
        Get
            ' Throws when the call failed or was cancelled, so the cast below never runs on the
            ' results of an unsuccessful call.
            Me.RaiseExceptionIfNecessary()
            ' A Nothing element comes back as Nothing; an element of any other type throws
            ' InvalidCastException.
            Return CType(Me.results(0), ReturnMessageV3)
        End Get
    End Property
End Class

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code")> _
Partial Public Class DeActivateLicenseV3CompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs

    Private results() As Object

    ''' <summary>
    ''' Same construction as the confirm-activation arguments: the base class receives the outcome
    ''' and the results array is kept unchanged.
    ''' </summary>
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub

    Public ReadOnly Property Result() As ReturnMessageV3
        Get
            ' Reading Result from a failed or cancelled call throws instead of returning a value.
            Me.RaiseExceptionIfNecessary()
            Return CType(Me.results(0), ReturnMessageV3)
        End Get
    End Property
End Class

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code")> _
Partial Public Class ConnectionTestV3CompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs

    Private results() As Object

    ''' <summary>
    ''' The results array is stored as given and is not copied.
    ''' </summary>
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub

    Public ReadOnly Property Result() As ReturnMessageV3
        Get
            Me.RaiseExceptionIfNecessary()
            Return CType(Me.results(0), ReturnMessageV3)
        End Get
    End Property
End Class

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code")> _
Partial Public Class CheckKeyCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs

    ''' <summary>
    ''' For this call, element 0 holds a number and not a message object.
    ''' </summary>
    Private results() As Object

    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub

    Public ReadOnly Property Result() As Long
        Get
            Me.RaiseExceptionIfNecessary()
            ' CType converts the boxed element to Long, and a Nothing element becomes 0. A caller
            ' therefore cannot tell an empty reply from a real zero.
            Return CType(Me.results(0), Long)
        End Get
    End Property
End Class


''' <summary>
''' A handler gets the sending proxy and the matching argument object. It should check e.Error or
''' e.Cancelled before reading e.Result, because Result throws in either case.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")> _
Public Delegate Sub VersionCheckCompletedEventHandler(ByVal sender As Object, ByVal e As VersionCheckCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")> _
Public Delegate Sub ActivateLicenseV3CompletedEventHandler(ByVal sender As Object, ByVal e As ActivateLicenseV3CompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")> _
Public Delegate Sub DeActivateLicenseV3CompletedEventHandler(ByVal sender As Object, ByVal e As DeActivateLicenseV3CompletedEventArgs)

''' <summary>
''' Like the other handlers, this one runs when the matching asynchronous call completes.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")> _
Public Delegate Sub KeyCheckV3CompletedEventHandler(ByVal sender As Object, ByVal e As KeyCheckV3CompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")> _
Public Delegate Sub CheckKeyCompletedEventHandler(ByVal sender As Object, ByVal e As CheckKeyCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")> _
Public Delegate Sub ConnectionTestV3CompletedEventHandler(ByVal sender As Object, ByVal e As ConnectionTestV3CompletedEventArgs)

''' <summary>
''' Handlers of this type receive ActivateLicenseConfirmV3CompletedEventArgs, whose Result is a
''' ReturnMessageV3.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")> _
Public Delegate Sub ActivateLicenseConfirmV3CompletedEventHandler(ByVal sender As Object, ByVal e As ActivateLicenseConfirmV3CompletedEventArgs)
End Namespace
