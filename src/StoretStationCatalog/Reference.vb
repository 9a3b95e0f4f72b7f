' Wraps a remote SOAP catalog service in a client proxy. Each of the six operations has a blocking
' call, two asynchronous overloads, a private completion callback, a public completed event and an
' event-args class. Blocking calls go through the base Invoke and return the first reply element
' as an untyped Object. Asynchronous calls start InvokeAsync with a cached callback, which packs
' the base class's completion data into typed args and raises the event. The endpoint comes from
' application settings, and the Url and UseDefaultCredentials properties share a flag that decides
' whether changing the URL may switch default credentials off.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace StoretStationCatalog
    
    ''' <summary>
    ''' The binding attribute ties every SoapRpc method below to the remote binding and its
    ''' namespace, and the base class supplies Invoke, InvokeAsync, CancelAsync and the credential
    ''' and URL handling that these members wrap.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="StationCatalogServiceBinding", [Namespace]:="http://gov.epa.storet.stationcatalogservice/StationCatalogService.wsdl")>  _
    Public Class StationCatalogService
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Each callback field stays Nothing until its operation's first asynchronous call creates
        ''' the delegate. Later calls reuse the same delegate instead of building a new one.
        ''' </summary>
        Private getStationCharacteristicSummaryOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getStationCharTypeSummaryUsingStringInputOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getStationCharTypeSummaryUsingXMLInputOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getWatershedOrgStationCharTypeSummaryOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getWatershedStationCharTypeSummaryOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getWebServiceCatalogOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' True once the caller has chosen the credential behaviour, or when the first URL is not
        ''' local. While it is False, moving the URL from a local address to a remote one turns
        ''' default credentials back off.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        ''' <summary>
        ''' The URL is assigned through the shadowed setter below, and the flag is set afterwards so
        ''' that it reflects how credentials were decided here.
        ''' </summary>
        Public Sub New()
            MyBase.New
            Me.Url = Global.WRDB.DataWeb.My.MySettings.Default.WRDBDataWeb_StoretStationCatalog_StationCatalogService
            ' A local endpoint gets default credentials, but the flag stays False because the
            ' proxy chose them and the caller did not. A later Url change to a remote address can
            ' then undo that choice.
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                Me.UseDefaultCredentials = true
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        ''' <summary>
        ''' Shadows the base Url so that changing the endpoint can reverse the automatic credential
        ''' choice made in the constructor.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' The old URL must be tested before the assignment below replaces it. All three
                ' conditions must hold: the old URL is local, credentials were never set
                ' explicitly, and the new URL is not local. If any of them fails, the credentials
                ' are left as they are.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    MyBase.UseDefaultCredentials = false
                End If
                MyBase.Url = value
            End Set
        End Property
        
        ''' <summary>
        ''' Any assignment here, even of the current value, marks the choice as the caller's own, so
        ''' later Url changes never override it.
        ''' </summary>
        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                MyBase.UseDefaultCredentials = value
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        ''' <summary>
        ''' Each completed event is raised once per finished asynchronous call of its operation,
        ''' including calls that failed or were cancelled, with the outcome in the typed args.
        ''' </summary>
        Public Event getStationCharacteristicSummaryCompleted As getStationCharacteristicSummaryCompletedEventHandler
        
        Public Event getStationCharTypeSummaryUsingStringInputCompleted As getStationCharTypeSummaryUsingStringInputCompletedEventHandler
        
        Public Event getStationCharTypeSummaryUsingXMLInputCompleted As getStationCharTypeSummaryUsingXMLInputCompletedEventHandler
        
        Public Event getWatershedOrgStationCharTypeSummaryCompleted As getWatershedOrgStationCharTypeSummaryCompletedEventHandler
        
        Public Event getWatershedStationCharTypeSummaryCompleted As getWatershedStationCharTypeSummaryCompletedEventHandler
        
        Public Event getWebServiceCatalogCompleted As getWebServiceCatalogCompletedEventHandler
        
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("urn:gov-epa-storet-stationcatalogservice-StationCatalogService/getStationCharact"& _ 
            "eristicSummary", RequestNamespace:="urn:gov-epa-storet-stationcatalogservice-StationCatalogService", ResponseNamespace:="urn:gov-epa-storet-stationcatalogservice-StationCatalogService")>  _
        Public Function getStationCharacteristicSummary(ByVal CharType As String, ByVal StationId As String, ByVal OrganizationId As String) As <System.Xml.Serialization.SoapElementAttribute("return")> Object
            ' Invoke serializes the arguments in this order as the RPC parameters and blocks until
            ' the reply arrives. A SOAP fault or a transport error surfaces as an exception
            ' instead of a result.
            Dim results() As Object = Me.Invoke("getStationCharacteristicSummary", New Object() {CharType, StationId, OrganizationId})
            ' Element 0 is the element named return in the reply. It is passed back untyped, so
            ' the caller must inspect or cast it.
            Return CType(results(0),Object)
        End Function
        
        ''' <summary>
        ''' The short overload passes Nothing as the user state.
        ''' </summary>
        Public Overloads Sub getStationCharacteristicSummaryAsync(ByVal CharType As String, ByVal StationId As String, ByVal OrganizationId As String)
            Me.getStationCharacteristicSummaryAsync(CharType, StationId, OrganizationId, Nothing)
        End Sub
        
        ''' <summary>
        ''' The user state is handed back in the completed event's args, and CancelAsync uses it to
        ''' pick which pending call to cancel.
        ''' </summary>
        Public Overloads Sub getStationCharacteristicSummaryAsync(ByVal CharType As String, ByVal StationId As String, ByVal OrganizationId As String, ByVal userState As Object)
            If (Me.getStationCharacteristicSummaryOperationCompleted Is Nothing) Then
                Me.getStationCharacteristicSummaryOperationCompleted = AddressOf Me.OngetStationCharacteristicSummaryOperationCompleted
            End If
            ' InvokeAsync returns at once. When the call ends, the base class invokes the cached
            ' callback with an InvokeCompletedEventArgs.
            Me.InvokeAsync("getStationCharacteristicSummary", New Object() {CharType, StationId, OrganizationId}, Me.getStationCharacteristicSummaryOperationCompleted, userState)
        End Sub
        
        Private Sub OngetStationCharacteristicSummaryOperationCompleted(ByVal arg As Object)
            ' The compiler-made backing field of the event is Nothing when no handler is attached,
            ' and in that case the reply is dropped without building any args.
            If (Not (Me.getStationCharacteristicSummaryCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The args object keeps the raw results array, and reading Result later rethrows
                ' any stored error before it indexes the array.
                RaiseEvent getStationCharacteristicSummaryCompleted(Me, New getStationCharacteristicSummaryCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("urn:gov-epa-storet-stationcatalogservice-StationCatalogService/getStationCharTyp"& _ 
            "eSummaryUsingStringInput", RequestNamespace:="urn:gov-epa-storet-stationcatalogservice-StationCatalogService", ResponseNamespace:="urn:gov-epa-storet-stationcatalogservice-StationCatalogService")>  _
        Public Function getStationCharTypeSummaryUsingStringInput(ByVal StationIdentifiersInputString As String) As <System.Xml.Serialization.SoapElementAttribute("return")> Object
            ' The single identifier string is sent unchanged as the only RPC parameter.
            Dim results() As Object = Me.Invoke("getStationCharTypeSummaryUsingStringInput", New Object() {StationIdentifiersInputString})
            Return CType(results(0),Object)
        End Function
        
        Public Overloads Sub getStationCharTypeSummaryUsingStringInputAsync(ByVal StationIdentifiersInputString As String)
            Me.getStationCharTypeSummaryUsingStringInputAsync(StationIdentifiersInputString, Nothing)
        End Sub
        
        ''' <summary>
        ''' Follows the same lazy callback caching and user-state pass-through as the other
        ''' asynchronous overloads.
        ''' </summary>
        Public Overloads Sub getStationCharTypeSummaryUsingStringInputAsync(ByVal StationIdentifiersInputString As String, ByVal userState As Object)
            If (Me.getStationCharTypeSummaryUsingStringInputOperationCompleted Is Nothing) Then
                Me.getStationCharTypeSummaryUsingStringInputOperationCompleted = AddressOf Me.OngetStationCharTypeSummaryUsingStringInputOperationCompleted
            End If
            Me.InvokeAsync("getStationCharTypeSummaryUsingStringInput", New Object() {StationIdentifiersInputString}, Me.getStationCharTypeSummaryUsingStringInputOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' As with the other callbacks, nothing is raised when no handler is attached.
        ''' </summary>
        Private Sub OngetStationCharTypeSummaryUsingStringInputOperationCompleted(ByVal arg As Object)
            If (Not (Me.getStationCharTypeSummaryUsingStringInputCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent getStationCharTypeSummaryUsingStringInputCompleted(Me, New getStationCharTypeSummaryUsingStringInputCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("urn:gov-epa-storet-stationcatalogservice-StationCatalogService/getStationCharTyp"& _ 
            "eSummaryUsingXMLInput", RequestNamespace:="urn:gov-epa-storet-stationcatalogservice-StationCatalogService", ResponseNamespace:="urn:gov-epa-storet-stationcatalogservice-StationCatalogService")>  _
        Public Function getStationCharTypeSummaryUsingXMLInput(ByVal StationIdentifiersInputXML As Object) As <System.Xml.Serialization.SoapElementAttribute("return")> Object
            ' The XML input is typed Object, so whatever the caller passes is handed to the
            ' serializer as is.
            Dim results() As Object = Me.Invoke("getStationCharTypeSummaryUsingXMLInput", New Object() {StationIdentifiersInputXML})
            Return CType(results(0),Object)
        End Function
        
        Public Overloads Sub getStationCharTypeSummaryUsingXMLInputAsync(ByVal StationIdentifiersInputXML As Object)
            Me.getStationCharTypeSummaryUsingXMLInputAsync(StationIdentifiersInputXML, Nothing)
        End Sub
        
        Public Overloads Sub getStationCharTypeSummaryUsingXMLInputAsync(ByVal StationIdentifiersInputXML As Object, ByVal userState As Object)
            If (Me.getStationCharTypeSummaryUsingXMLInputOperationCompleted Is Nothing) Then
                Me.getStationCharTypeSummaryUsingXMLInputOperationCompleted = AddressOf Me.OngetStationCharTypeSummaryUsingXMLInputOperationCompleted
            End If
            Me.InvokeAsync("getStationCharTypeSummaryUsingXMLInput", New Object() {StationIdentifiersInputXML}, Me.getStationCharTypeSummaryUsingXMLInputOperationCompleted, userState)
        End Sub
        
        Private Sub OngetStationCharTypeSummaryUsingXMLInputOperationCompleted(ByVal arg As Object)
            If (Not (Me.getStationCharTypeSummaryUsingXMLInputCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent getStationCharTypeSummaryUsingXMLInputCompleted(Me, New getStationCharTypeSummaryUsingXMLInputCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("urn:gov-epa-storet-stationcatalogservice-StationCatalogService/getWatershedOrgSta"& _ 
            "tionCharTypeSummary", RequestNamespace:="urn:gov-epa-storet-stationcatalogservice-StationCatalogService", ResponseNamespace:="urn:gov-epa-storet-stationcatalogservice-StationCatalogService")>  _
        Public Function getWatershedOrgStationCharTypeSummary(ByVal HydrologicUnitCode As String, ByVal OrganizationId As String) As <System.Xml.Serialization.SoapElementAttribute("return")> Object
            ' The hydrologic unit code and the organization ID are sent in this order, which must
            ' match the remote parameter order.
            Dim results() As Object = Me.Invoke("getWatershedOrgStationCharTypeSummary", New Object() {HydrologicUnitCode, OrganizationId})
            Return CType(results(0),Object)
        End Function
        
        Public Overloads Sub getWatershedOrgStationCharTypeSummaryAsync(ByVal HydrologicUnitCode As String, ByVal OrganizationId As String)
            Me.getWatershedOrgStationCharTypeSummaryAsync(HydrologicUnitCode, OrganizationId, Nothing)
        End Sub
        
        ''' <summary>
        ''' Uses its own callback field, so pending calls of this operation complete through their
        ''' own handler and never through another operation's.
        ''' </summary>
        Public Overloads Sub getWatershedOrgStationCharTypeSummaryAsync(ByVal HydrologicUnitCode As String, ByVal OrganizationId As String, ByVal userState As Object)
            If (Me.getWatershedOrgStationCharTypeSummaryOperationCompleted Is Nothing) Then
                Me.getWatershedOrgStationCharTypeSummaryOperationCompleted = AddressOf Me.OngetWatershedOrgStationCharTypeSummaryOperationCompleted
            End If
            Me.InvokeAsync("getWatershedOrgStationCharTypeSummary", New Object() {HydrologicUnitCode, OrganizationId}, Me.getWatershedOrgStationCharTypeSummaryOperationCompleted, userState)
        End Sub
        
        Private Sub OngetWatershedOrgStationCharTypeSummaryOperationCompleted(ByVal arg As Object)
            If (Not (Me.getWatershedOrgStationCharTypeSummaryCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent getWatershedOrgStationCharTypeSummaryCompleted(Me, New getWatershedOrgStationCharTypeSummaryCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("urn:gov-epa-storet-stationcatalogservice-StationCatalogService/getWatershedStatio"& _ 
            "nCharTypeSummary", RequestNamespace:="urn:gov-epa-storet-stationcatalogservice-StationCatalogService", ResponseNamespace:="urn:gov-epa-storet-stationcatalogservice-StationCatalogService")>  _
        Public Function getWatershedStationCharTypeSummary(ByVal HydrologicUnitCode As String) As <System.Xml.Serialization.SoapElementAttribute("return")> Object
            ' Sends a single-parameter request with only the hydrologic unit code.
            Dim results() As Object = Me.Invoke("getWatershedStationCharTypeSummary", New Object() {HydrologicUnitCode})
            Return CType(results(0),Object)
        End Function
        
        Public Overloads Sub getWatershedStationCharTypeSummaryAsync(ByVal HydrologicUnitCode As String)
            Me.getWatershedStationCharTypeSummaryAsync(HydrologicUnitCode, Nothing)
        End Sub
        
        Public Overloads Sub getWatershedStationCharTypeSummaryAsync(ByVal HydrologicUnitCode As String, ByVal userState As Object)
            If (Me.getWatershedStationCharTypeSummaryOperationCompleted Is Nothing) Then
                Me.getWatershedStationCharTypeSummaryOperationCompleted = AddressOf Me.OngetWatershedStationCharTypeSummaryOperationCompleted
            End If
            Me.InvokeAsync("getWatershedStationCharTypeSummary", New Object() {HydrologicUnitCode}, Me.getWatershedStationCharTypeSummaryOperationCompleted, userState)
        End Sub
        
        Private Sub OngetWatershedStationCharTypeSummaryOperationCompleted(ByVal arg As Object)
            If (Not (Me.getWatershedStationCharTypeSummaryCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent getWatershedStationCharTypeSummaryCompleted(Me, New getWatershedStationCharTypeSummaryCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("urn:gov-epa-storet-stationcatalogservice-StationCatalogService/getWebServiceCatal"& _ 
            "og", RequestNamespace:="urn:gov-epa-storet-stationcatalogservice-StationCatalogService", ResponseNamespace:="urn:gov-epa-storet-stationcatalogservice-StationCatalogService")>  _
        Public Function getWebServiceCatalog() As <System.Xml.Serialization.SoapElementAttribute("return")> Object
            ' New Object(-1) {} is an empty array, so the request carries no parameters.
            Dim results() As Object = Me.Invoke("getWebServiceCatalog", New Object(-1) {})
            Return CType(results(0),Object)
        End Function
        
        Public Overloads Sub getWebServiceCatalogAsync()
            Me.getWebServiceCatalogAsync(Nothing)
        End Sub
        
        ''' <summary>
        ''' Even with no service arguments, the user state still identifies the call for
        ''' cancellation and comes back in the completed args.
        ''' </summary>
        Public Overloads Sub getWebServiceCatalogAsync(ByVal userState As Object)
            If (Me.getWebServiceCatalogOperationCompleted Is Nothing) Then
                Me.getWebServiceCatalogOperationCompleted = AddressOf Me.OngetWebServiceCatalogOperationCompleted
            End If
            Me.InvokeAsync("getWebServiceCatalog", New Object(-1) {}, Me.getWebServiceCatalogOperationCompleted, userState)
        End Sub
        
        Private Sub OngetWebServiceCatalogOperationCompleted(ByVal arg As Object)
            If (Not (Me.getWebServiceCatalogCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent getWebServiceCatalogCompleted(Me, New getWebServiceCatalogCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Shadows exposes the base cancellation publicly. A cancelled call still raises its
        ''' completed event, with Cancelled set.
        ''' </summary>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub
        
        ''' <summary>
        ''' Treats a URL as local only when its host equals localHost under an ordinal,
        ''' case-insensitive comparison and its port is 1024 or higher. For example, host LOCALHOST
        ''' with port 8080 gives True, but the same host with no explicit http port resolves to 80
        ''' and gives False.
        ''' </summary>
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            ' A Nothing URL is rejected here before it reaches the Uri constructor.
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            ' A string that is not an absolute URI makes this constructor throw, and the exception
            ' leaves the proxy's constructor or the Url setter.
            Dim wsUri As System.Uri = New System.Uri(url)
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class
    
    ''' <summary>
    ''' Holds the outcome of an asynchronous call of this operation. Error, Cancelled and UserState
    ''' come from the base class, and the reply payload is kept privately.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class getStationCharacteristicSummaryCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' The raw reply array from the base class's completion data, whose first element is the
        ''' result.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' The constructor is Friend, so only code in this assembly, such as the proxy's completion
        ''' callbacks, creates these args.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As Object
            Get
                ' Throws if the call failed or was cancelled: the base class wraps the stored
                ' error in a TargetInvocationException, and a cancellation throws
                ' InvalidOperationException.
                Me.RaiseExceptionIfNecessary
                ' Indexing happens only after the check above, so a failed call never reaches the
                ' results array.
                Return CType(Me.results(0),Object)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Works the same way as the args class above, for the string-input summary operation.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class getStationCharTypeSummaryUsingStringInputCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' Rethrows a stored failure or cancellation before it returns the first reply element.
        ''' </summary>
        Public ReadOnly Property Result() As Object
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Object)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Works the same way for the XML-input summary operation.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class getStationCharTypeSummaryUsingXMLInputCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As Object
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Object)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Works the same way for the watershed-and-organization summary operation.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class getWatershedOrgStationCharTypeSummaryCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As Object
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Object)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Works the same way for the watershed summary operation.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class getWatershedStationCharTypeSummaryCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As Object
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Object)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Works the same way for the catalog listing operation, whose request carries no parameters.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class getWebServiceCatalogCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' Like the other Result properties, reading this after a failure or cancellation throws
        ''' instead of returning a value.
        ''' </summary>
        Public ReadOnly Property Result() As Object
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Object)
            End Get
        End Property
    End Class
End Namespace
