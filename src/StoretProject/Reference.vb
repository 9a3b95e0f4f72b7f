Option Strict Off
Option Explicit On

Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace StoretProject

    ''' <summary>
    ''' Client proxy for the project catalog SOAP service; created by clsStoret, no operation is called.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="ProjectCatalogServiceBinding", [Namespace]:="http://gov.epa.storet.projectcatalogservice/ProjectCatalogService.wsdl")>  _
    Public Class ProjectCatalogService
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol

        ''' <summary>
        ''' Each new proxy reads its endpoint from the
        ''' WRDBWebData_gov_epa_iaspub_ProjectCatalogService setting of My.MySettings, so it calls
        ''' whatever address that setting holds when the proxy is built. The Namespace in the
        ''' binding attribute is only an XML namespace, not an address, and a caller may set Url
        ''' again afterwards.
        ''' </summary>
        Public Sub New()
            MyBase.New
            Me.Url = Global.WRDB.DataWeb.My.MySettings.Default.WRDBWebData_gov_epa_iaspub_ProjectCatalogService
        End Sub
    End Class

    ''' <summary>
    ''' Carries the outcome of an asynchronous project-count call: the raw return array, plus the
    ''' error, the cancellation flag and the user state that AsyncCompletedEventArgs keeps.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class getProjectCountByParametersCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        ''' <summary>
        ''' Return values of the SOAP response, in order; index 0 holds the operation's return value
        ''' and is the only element Result reads.
        ''' </summary>
        Private results() As Object

        ''' <summary>
        ''' Friend, so only code in this assembly can build one. The array is kept by reference, not
        ''' copied, so later changes to it by the creator show through Result.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As Integer
            Get
                ' Throws before any value is read if the call failed (a TargetInvocationException
                ' wrapping Error) or was cancelled (InvalidOperationException), so Result never
                ' hands back a default after a failed call.
                Me.RaiseExceptionIfNecessary
                ' With Option Strict Off this is a late-bound conversion: a boxed Integer unboxes
                ' as is, a string such as "42" becomes 42 and Nothing becomes 0. A non-numeric
                ' string throws InvalidCastException, and an empty results array throws
                ' IndexOutOfRangeException.
                Return CType(Me.results(0),Integer)
            End Get
        End Property
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class getProjectInfoByParametersCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        ''' <summary>
        ''' Unlike the count classes, Result here is Object: the first return value is passed on as
        ''' the XML deserializer produced it, and the caller must cast it.
        ''' </summary>
        Public ReadOnly Property Result() As Object
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Object)
            End Get
        End Property
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class getProjectCountByLatLongCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As Integer
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Integer)
            End Get
        End Property
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class getProjectInfoByLatLongCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As Object
            Get
                Me.RaiseExceptionIfNecessary
                ' CType to Object changes nothing, so a Nothing in element 0 reaches the caller as
                ' Nothing rather than throwing.
                Return CType(Me.results(0),Object)
            End Get
        End Property
    End Class
End Namespace
