' Calls the licence SOAP service through SoapHttpClientProtocol. The constructor points Url at the
' application setting. Each public method passes its operation name and arguments to Invoke, which
' posts the request and returns the response values; element 0 of those values is cast to the
' method's return type. ReturnMessageV3 is the shape XmlSerializer fills from the V3 answers. Each
' of the three CompletedEventArgs classes keeps such a result array together with an error or
' cancellation, and its Result property rethrows these before reading element 0.
Namespace com.galriro.www
''' <summary>
''' Client of the licence web service. The address is the application setting
''' KJ_File_Manager_com_galriro_www_WebServices; only the calls the program makes are here.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Web.Services.WebServiceBindingAttribute(Name:="WebServicesSoap", [Namespace]:="http://tempuri.org/")> _
Partial Public Class WebServices
    Inherits System.Web.Services.Protocols.SoapHttpClientProtocol

    Public Sub New()
        MyBase.New()
        ' Read once per instance, so every call on this client goes to the address the setting
        ' held when the client was created.
        Me.Url = My.Settings.KJ_File_Manager_com_galriro_www_WebServices
    End Sub

    ''' <summary>The newest version of the program the service knows of.</summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/VersionCheck", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
    Public Function VersionCheck() As String
        ' New Object(-1) {} is an empty array, as the operation takes no arguments; a network
        ' error or SOAP fault comes out of Invoke as an exception, not as a result.
        Dim results() As Object = Me.Invoke("VersionCheck", New Object(-1) {})
        Return CType(results(0), String)
    End Function

    ''' <summary>Whether the named computer holds an activated licence.</summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/KeyCheckV3", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
    Public Function KeyCheckV3(ByVal ComputerName As String) As ReturnMessageV3
        ' The array's positions follow the method's parameters, so ComputerName is serialized as
        ' the request's single argument.
        Dim results() As Object = Me.Invoke("KeyCheckV3", New Object() {ComputerName})
        ' The answer can be Nothing when the service sends no result element, which is why its
        ' callers test for Nothing before reading Success.
        Return CType(results(0), ReturnMessageV3)
    End Function

    ''' <summary>Asks the service to activate the licence key for the named computer.</summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/ActivateLicenseV3", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
    Public Function ActivateLicenseV3(ByVal LicenseKey As String, ByVal ComputerName As String) As ReturnMessageV3
        ' LicenseKey must stay first and ComputerName second: Invoke matches the array to the
        ' parameters by position, so swapping them would send the key as the computer name.
        Dim results() As Object = Me.Invoke("ActivateLicenseV3", New Object() {LicenseKey, ComputerName})
        Return CType(results(0), ReturnMessageV3)
    End Function
End Class

''' <summary>
''' The answer of the V3 calls: whether the request succeeded and the service's message.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.1"), _
 System.SerializableAttribute(), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")> _
Partial Public Class ReturnMessageV3
    ''' <summary>
    ''' An absent Success element leaves False, the default of Boolean, so a partial answer counts
    ''' as a refusal for the callers.
    ''' </summary>
    Public Property Success As Boolean
    Public Property Message As String
End Class

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code")> _
Partial Public Class VersionCheckCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs

    Private results() As Object

    ''' <summary>
    ''' Friend, so only code of this assembly builds these arguments, passing the response array,
    ''' the error if the call failed and whether it was cancelled.
    ''' </summary>
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub

    Public ReadOnly Property Result() As String
        Get
            ' Throws a TargetInvocationException around the stored error, or an
            ' InvalidOperationException when the call was cancelled, so results(0) is read only
            ' after a call that succeeded.
            Me.RaiseExceptionIfNecessary()
            Return CType(Me.results(0), String)
        End Get
    End Property
End Class

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code")> _
Partial Public Class ActivateLicenseV3CompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs

    Private results() As Object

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
Partial Public Class KeyCheckV3CompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs

    Private results() As Object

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
End Namespace
