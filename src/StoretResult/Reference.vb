Option Strict Off
Option Explicit On

Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace StoretResult

    ''' <summary>
    ''' Client proxy for the result SOAP service; getResults returns WQX results and getResultCount their number.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="StoretResultServiceBinding", [Namespace]:="http://gov.epa.storet.storetresultservice/StoretResultService.wsdl")>  _
    Public Class StoretResultService
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol

        ''' <summary>
        ''' The endpoint comes from the StoretResultService setting in My.MySettings when the proxy
        ''' is built; both calls below go to that Url unless the caller sets it again first.
        ''' </summary>
        Public Sub New()
            MyBase.New
            Me.Url = Global.WRDB.DataWeb.My.MySettings.Default.WRDBWebData_gov_epa_iaspub_StoretResultService
        End Sub
        ''' <summary>
        ''' This is a synchronous RPC-style call: it blocks until the response arrives or the
        ''' protocol's Timeout elapses, and a SOAP fault from the server is thrown from Invoke as a
        ''' SoapException. Every filter, dates included, is a string and is sent as given,
        ''' unchecked.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("urn:gov-epa-storet-storetresultservice-StoretResultService/getResults", RequestNamespace:="urn:gov-epa-storet-storetresultservice-StoretResultService", ResponseNamespace:="urn:gov-epa-storet-storetresultservice-StoretResultService")>  _
        Public Function getResults(ByVal OrganizationId As String, ByVal StationId As String, ByVal StationType As String, ByVal BeginDate As String, ByVal EndDate As String, ByVal StateCode As String, ByVal CountyCode As String, ByVal HUC As String, ByVal ActivityType As String, ByVal Medium As String, ByVal CharacteristicName As String, ByVal ResultType As String) As <System.Xml.Serialization.SoapElementAttribute("return")> Object
            ' Invoke finds this method's SOAP metadata by the name "getResults", so renaming the
            ' function without changing the string breaks the call. The array must list the
            ' arguments in parameter order, because that is the order they are written into the
            ' request.
            Dim results() As Object = Me.Invoke("getResults", New Object() {OrganizationId, StationId, StationType, BeginDate, EndDate, StateCode, CountyCode, HUC, ActivityType, Medium, CharacteristicName, ResultType})
            ' Element 0 is the single return value, left as Object; callers cast it themselves.
            Return CType(results(0),Object)
        End Function

        ''' <summary>
        ''' The parameter order differs from getResults: here CharacteristicName comes before
        ''' Medium. A caller that reuses a getResults argument list by position therefore sends the
        ''' characteristic as the medium and the medium as the characteristic, while passing
        ''' arguments by name keeps each value in its slot.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("urn:gov-epa-storet-storetresultservice-StoretResultService/getResultCount", RequestNamespace:="urn:gov-epa-storet-storetresultservice-StoretResultService", ResponseNamespace:="urn:gov-epa-storet-storetresultservice-StoretResultService")>  _
        Public Function getResultCount(ByVal OrganizationId As String, ByVal StationIds As String, ByVal StationType As String, ByVal BeginDate As String, ByVal EndDate As String, ByVal StateCode As String, ByVal CountyCode As String, ByVal HUC As String, ByVal ActivityType As String, ByVal CharacteristicName As String, ByVal Medium As String, ByVal ResultType As String) As <System.Xml.Serialization.SoapElementAttribute("return")> Integer
            Dim results() As Object = Me.Invoke("getResultCount", New Object() {OrganizationId, StationIds, StationType, BeginDate, EndDate, StateCode, CountyCode, HUC, ActivityType, CharacteristicName, Medium, ResultType})
            ' Under Option Strict Off a boxed Integer, or a numeric string such as "125", converts
            ' to 125; Nothing gives 0, and other text throws InvalidCastException.
            Return CType(results(0),Integer)
        End Function
    End Class

    ''' <summary>
    ''' Event data for an asynchronous getResults call: the response's return array together with
    ''' the base class's error, cancellation flag and user state.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class getResultsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As Object
            Get
                ' Throws if the call was cancelled or failed, so Result can only be read after a
                ' successful call.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Object)
            End Get
        End Property
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class getResultCountCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        ''' <summary>
        ''' This is the Integer variant: after the same failure check, element 0 is converted as in
        ''' getResultCount.
        ''' </summary>
        Public ReadOnly Property Result() As Integer
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Integer)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Same layout as getResultCountCompletedEventArgs, with an integer count in element 0 of the
    ''' stored array.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class getActivityCountCompletedEventArgs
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
End Namespace
