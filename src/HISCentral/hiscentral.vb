' Wraps a remote SOAP search service as a .NET client that the rest of the program calls for
' sites, services, series catalogs, variable mappings and concept vocabularies. Each of the
' fourteen remote operations comes in three forms: a blocking function that returns the
' deserialized result, a pair of Async overloads that start the call in the background, and a
' private handler that turns the finished call into a typed Completed event. The blocking and
' background forms send the same operation name and the same argument array, so the server sees
' identical requests either way. Two shadowed properties, Url and UseDefaultCredentials, share a
' private flag that decides whether switching away from a localhost endpoint also turns off
' default Windows credentials.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace HISCentral
    
    ''' <summary>
    ''' Proxy class built on SoapHttpClientProtocol, which does the HTTP transport and XML
    ''' (de)serialization. The binding attribute fixes the SOAP namespace that every request and
    ''' response in this class is written in, and DebuggerStepThrough makes the debugger step over
    ''' these members instead of into them.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="hiscentralSoap", [Namespace]:="http://hiscentral.cuahsi.org/20100205/")>  _
    Public Class hiscentral
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' One cached completion delegate per operation, created on the first Async call and reused
        ''' afterwards. It is shared by all pending calls of that operation; the userState passed to
        ''' the Async overload is what tells those calls apart in the event.
        ''' </summary>
        Private GetSitesInBox2OperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetSitesInBoxOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetMappedVariables2OperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetMappedVariablesOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetServicesInBoxOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetServicesInBox2OperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetWaterOneFlowServiceInfoOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetSeriesCatalogForBoxOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetSeriesCatalogForBox2OperationCompleted As System.Threading.SendOrPostCallback
        
        Private getSeriesCatalogInBoxPagedOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getSearchablePathsOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetSearchableConceptsOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getOntologyTreeOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetWordListOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Remembers whether the caller has assigned UseDefaultCredentials. While it is False, the
        ''' Url setter may turn default credentials off on its own; once True, the Url setter leaves
        ''' credentials alone.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        ''' <summary>
        ''' The endpoint comes from application settings rather than a constructor argument, so all
        ''' instances start at the same address unless Url is changed afterwards.
        ''' </summary>
        Public Sub New()
            MyBase.New
            Me.Url = My.MySettings.Default.WRDBWebData_edu_sdsc_water_hiscentral
            ' A localhost endpoint on port 1024 or above gets default credentials switched on
            ' automatically. The flag is marked not explicit so that moving Url to a remote host
            ' later can undo that default.
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                Me.UseDefaultCredentials = true
                ' This assignment must come after the one above: the shadowed
                ' UseDefaultCredentials setter sets the flag to True, and this line puts it back
                ' to False to record that the value was chosen automatically.
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' For any non-local endpoint the flag is set True up front, so the Url setter will
                ' never change credentials for this instance.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        ''' <summary>
        ''' Shadows rather than overrides, so this logic runs only when the property is reached
        ''' through a hiscentral reference; code holding the object as SoapHttpClientProtocol sets
        ''' the base Url directly and skips the credential check.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' The check reads the old address from MyBase.Url before it is overwritten, so the
                ' assignment below must stay last. Example: old URL on localhost port 8080, flag
                ' False, new URL on a remote host port 80, all three tests pass and default
                ' credentials are turned off before the switch.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    MyBase.UseDefaultCredentials = false
                End If
                MyBase.Url = value
            End Set
        End Property
        
        ''' <summary>
        ''' Shadowed so that any assignment by the caller, True or False, is recorded in the flag
        ''' and later Url changes stop adjusting credentials.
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
        ''' Completion events, one per operation. They are raised from the private handlers below
        ''' only when at least one handler is attached; the event-based async machinery of the base
        ''' class posts the callback through the synchronization context captured when InvokeAsync
        ''' was called.
        ''' </summary>
        Public Event GetSitesInBox2Completed As GetSitesInBox2CompletedEventHandler
        
        Public Event GetSitesInBoxCompleted As GetSitesInBoxCompletedEventHandler
        
        Public Event GetMappedVariables2Completed As GetMappedVariables2CompletedEventHandler
        
        Public Event GetMappedVariablesCompleted As GetMappedVariablesCompletedEventHandler
        
        Public Event GetServicesInBoxCompleted As GetServicesInBoxCompletedEventHandler
        
        Public Event GetServicesInBox2Completed As GetServicesInBox2CompletedEventHandler
        
        Public Event GetWaterOneFlowServiceInfoCompleted As GetWaterOneFlowServiceInfoCompletedEventHandler
        
        Public Event GetSeriesCatalogForBoxCompleted As GetSeriesCatalogForBoxCompletedEventHandler
        
        Public Event GetSeriesCatalogForBox2Completed As GetSeriesCatalogForBox2CompletedEventHandler
        
        Public Event getSeriesCatalogInBoxPagedCompleted As getSeriesCatalogInBoxPagedCompletedEventHandler
        
        Public Event getSearchablePathsCompleted As getSearchablePathsCompletedEventHandler
        
        Public Event GetSearchableConceptsCompleted As GetSearchableConceptsCompletedEventHandler
        
        Public Event getOntologyTreeCompleted As getOntologyTreeCompletedEventHandler
        
        Public Event GetWordListCompleted As GetWordListCompletedEventHandler
        
        ''' <summary>
        ''' The SOAP action string, document/literal use and wrapped parameter style must match the
        ''' service description exactly, or the server will not recognise the request.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://hiscentral.cuahsi.org/20100205/GetSitesInBox2", RequestNamespace:="http://hiscentral.cuahsi.org/20100205/", ResponseNamespace:="http://hiscentral.cuahsi.org/20100205/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetSitesInBox2(ByVal xmin As Double, ByVal xmax As Double, ByVal ymin As Double, ByVal ymax As Double, ByVal conceptKeyword As String, ByVal networkIDs As String) As <System.Xml.Serialization.XmlArrayItemAttribute(IsNullable:=false)> Site()
            ' Invoke sends the values by position, so the array order must match the method
            ' signature: here xmin, xmax, ymin, ymax. A SOAP fault from the server surfaces as a
            ' SoapException thrown from this call.
            Dim results() As Object = Me.Invoke("GetSitesInBox2", New Object() {xmin, xmax, ymin, ymax, conceptKeyword, networkIDs})
            ' The return value of the operation is the first element of the results array; any out
            ' parameters would follow it.
            Return CType(results(0),Site())
        End Function
        
        ''' <summary>
        ''' Convenience overload that starts the call with no userState; the Completed event then
        ''' carries Nothing in UserState, so concurrent calls of this operation cannot be told
        ''' apart.
        ''' </summary>
        Public Overloads Sub GetSitesInBox2Async(ByVal xmin As Double, ByVal xmax As Double, ByVal ymin As Double, ByVal ymax As Double, ByVal conceptKeyword As String, ByVal networkIDs As String)
            Me.GetSitesInBox2Async(xmin, xmax, ymin, ymax, conceptKeyword, networkIDs, Nothing)
        End Sub
        
        ''' <summary>
        ''' Lazily assigns the completion delegate once, then hands the same argument array as the
        ''' blocking form to InvokeAsync, which returns at once and later calls the handler below.
        ''' </summary>
        Public Overloads Sub GetSitesInBox2Async(ByVal xmin As Double, ByVal xmax As Double, ByVal ymin As Double, ByVal ymax As Double, ByVal conceptKeyword As String, ByVal networkIDs As String, ByVal userState As Object)
            If (Me.GetSitesInBox2OperationCompleted Is Nothing) Then
                Me.GetSitesInBox2OperationCompleted = AddressOf Me.OnGetSitesInBox2OperationCompleted
            End If
            Me.InvokeAsync("GetSitesInBox2", New Object() {xmin, xmax, ymin, ymax, conceptKeyword, networkIDs}, Me.GetSitesInBox2OperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' VB exposes the backing delegate of an event as the event name plus Event; testing it
        ''' avoids building event args when nobody listens. If no handler is attached, the result,
        ''' including any error or cancellation, is dropped silently.
        ''' </summary>
        Private Sub OnGetSitesInBox2OperationCompleted(ByVal arg As Object)
            If (Not (Me.GetSitesInBox2CompletedEvent) Is Nothing) Then
                ' The base class delivers the outcome as an untyped object; casting it recovers
                ' Results, Error, Cancelled and UserState, which are passed unchanged into the
                ' operation-specific event args.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetSitesInBox2Completed(Me, New GetSitesInBox2CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://hiscentral.cuahsi.org/20100205/GetSitesInBox", RequestNamespace:="http://hiscentral.cuahsi.org/20100205/", ResponseNamespace:="http://hiscentral.cuahsi.org/20100205/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetSitesInBox(ByVal box As Box, ByVal conceptKeyword As String, ByVal networkIDs() As Integer) As <System.Xml.Serialization.XmlArrayItemAttribute(IsNullable:=false)> Site()
            Dim results() As Object = Me.Invoke("GetSitesInBox", New Object() {box, conceptKeyword, networkIDs})
            Return CType(results(0),Site())
        End Function
        
        Public Overloads Sub GetSitesInBoxAsync(ByVal box As Box, ByVal conceptKeyword As String, ByVal networkIDs() As Integer)
            Me.GetSitesInBoxAsync(box, conceptKeyword, networkIDs, Nothing)
        End Sub
        
        Public Overloads Sub GetSitesInBoxAsync(ByVal box As Box, ByVal conceptKeyword As String, ByVal networkIDs() As Integer, ByVal userState As Object)
            If (Me.GetSitesInBoxOperationCompleted Is Nothing) Then
                Me.GetSitesInBoxOperationCompleted = AddressOf Me.OnGetSitesInBoxOperationCompleted
            End If
            ' The Box and the Integer array are serialized as XML elements, so a Nothing array is
            ' sent as an absent element rather than an empty list.
            Me.InvokeAsync("GetSitesInBox", New Object() {box, conceptKeyword, networkIDs}, Me.GetSitesInBoxOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetSitesInBoxOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetSitesInBoxCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetSitesInBoxCompleted(Me, New GetSitesInBoxCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Variant taking concept and network IDs as single strings; how several IDs are packed
        ''' into one string is decided by the server, not by this client.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://hiscentral.cuahsi.org/20100205/GetMappedVariables2", RequestNamespace:="http://hiscentral.cuahsi.org/20100205/", ResponseNamespace:="http://hiscentral.cuahsi.org/20100205/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetMappedVariables2(ByVal conceptids As String, ByVal Networkids As String) As <System.Xml.Serialization.XmlArrayItemAttribute(IsNullable:=false)> MappedVariable()
            Dim results() As Object = Me.Invoke("GetMappedVariables2", New Object() {conceptids, Networkids})
            Return CType(results(0),MappedVariable())
        End Function
        
        Public Overloads Sub GetMappedVariables2Async(ByVal conceptids As String, ByVal Networkids As String)
            Me.GetMappedVariables2Async(conceptids, Networkids, Nothing)
        End Sub
        
        Public Overloads Sub GetMappedVariables2Async(ByVal conceptids As String, ByVal Networkids As String, ByVal userState As Object)
            If (Me.GetMappedVariables2OperationCompleted Is Nothing) Then
                Me.GetMappedVariables2OperationCompleted = AddressOf Me.OnGetMappedVariables2OperationCompleted
            End If
            Me.InvokeAsync("GetMappedVariables2", New Object() {conceptids, Networkids}, Me.GetMappedVariables2OperationCompleted, userState)
        End Sub
        
        Private Sub OnGetMappedVariables2OperationCompleted(ByVal arg As Object)
            If (Not (Me.GetMappedVariables2CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetMappedVariables2Completed(Me, New GetMappedVariables2CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Array form of the mapping lookup; the two arrays are sent as separate parameters, so
        ''' their lengths are not checked against each other here.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://hiscentral.cuahsi.org/20100205/GetMappedVariables", RequestNamespace:="http://hiscentral.cuahsi.org/20100205/", ResponseNamespace:="http://hiscentral.cuahsi.org/20100205/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetMappedVariables(ByVal conceptids() As String, ByVal Networkids() As String) As <System.Xml.Serialization.XmlArrayItemAttribute(IsNullable:=false)> MappedVariable()
            Dim results() As Object = Me.Invoke("GetMappedVariables", New Object() {conceptids, Networkids})
            Return CType(results(0),MappedVariable())
        End Function
        
        Public Overloads Sub GetMappedVariablesAsync(ByVal conceptids() As String, ByVal Networkids() As String)
            Me.GetMappedVariablesAsync(conceptids, Networkids, Nothing)
        End Sub
        
        Public Overloads Sub GetMappedVariablesAsync(ByVal conceptids() As String, ByVal Networkids() As String, ByVal userState As Object)
            If (Me.GetMappedVariablesOperationCompleted Is Nothing) Then
                Me.GetMappedVariablesOperationCompleted = AddressOf Me.OnGetMappedVariablesOperationCompleted
            End If
            Me.InvokeAsync("GetMappedVariables", New Object() {conceptids, Networkids}, Me.GetMappedVariablesOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetMappedVariablesOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetMappedVariablesCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetMappedVariablesCompleted(Me, New GetMappedVariablesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://hiscentral.cuahsi.org/20100205/GetServicesInBox", RequestNamespace:="http://hiscentral.cuahsi.org/20100205/", ResponseNamespace:="http://hiscentral.cuahsi.org/20100205/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetServicesInBox(ByVal box As Box) As <System.Xml.Serialization.XmlArrayItemAttribute(IsNullable:=false)> ServiceInfo()
            Dim results() As Object = Me.Invoke("GetServicesInBox", New Object() {box})
            Return CType(results(0),ServiceInfo())
        End Function
        
        Public Overloads Sub GetServicesInBoxAsync(ByVal box As Box)
            Me.GetServicesInBoxAsync(box, Nothing)
        End Sub
        
        Public Overloads Sub GetServicesInBoxAsync(ByVal box As Box, ByVal userState As Object)
            If (Me.GetServicesInBoxOperationCompleted Is Nothing) Then
                Me.GetServicesInBoxOperationCompleted = AddressOf Me.OnGetServicesInBoxOperationCompleted
            End If
            Me.InvokeAsync("GetServicesInBox", New Object() {box}, Me.GetServicesInBoxOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetServicesInBoxOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetServicesInBoxCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetServicesInBoxCompleted(Me, New GetServicesInBoxCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://hiscentral.cuahsi.org/20100205/GetServicesInBox2", RequestNamespace:="http://hiscentral.cuahsi.org/20100205/", ResponseNamespace:="http://hiscentral.cuahsi.org/20100205/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetServicesInBox2(ByVal xmin As Double, ByVal ymin As Double, ByVal xmax As Double, ByVal ymax As Double) As <System.Xml.Serialization.XmlArrayItemAttribute(IsNullable:=false)> ServiceInfo()
            ' Argument order here is xmin, ymin, xmax, ymax, unlike GetSitesInBox2 and the
            ' series-catalog calls which use xmin, xmax, ymin, ymax. Swapping them would still
            ' compile, since all four are Double, but would send a different box.
            Dim results() As Object = Me.Invoke("GetServicesInBox2", New Object() {xmin, ymin, xmax, ymax})
            Return CType(results(0),ServiceInfo())
        End Function
        
        Public Overloads Sub GetServicesInBox2Async(ByVal xmin As Double, ByVal ymin As Double, ByVal xmax As Double, ByVal ymax As Double)
            Me.GetServicesInBox2Async(xmin, ymin, xmax, ymax, Nothing)
        End Sub
        
        Public Overloads Sub GetServicesInBox2Async(ByVal xmin As Double, ByVal ymin As Double, ByVal xmax As Double, ByVal ymax As Double, ByVal userState As Object)
            If (Me.GetServicesInBox2OperationCompleted Is Nothing) Then
                Me.GetServicesInBox2OperationCompleted = AddressOf Me.OnGetServicesInBox2OperationCompleted
            End If
            Me.InvokeAsync("GetServicesInBox2", New Object() {xmin, ymin, xmax, ymax}, Me.GetServicesInBox2OperationCompleted, userState)
        End Sub
        
        Private Sub OnGetServicesInBox2OperationCompleted(ByVal arg As Object)
            If (Not (Me.GetServicesInBox2CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetServicesInBox2Completed(Me, New GetServicesInBox2CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://hiscentral.cuahsi.org/20100205/GetWaterOneFlowServiceInfo", RequestNamespace:="http://hiscentral.cuahsi.org/20100205/", ResponseNamespace:="http://hiscentral.cuahsi.org/20100205/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetWaterOneFlowServiceInfo() As <System.Xml.Serialization.XmlArrayItemAttribute(IsNullable:=false)> ServiceInfo()
            ' New Object(-1) {} is a zero-length array in VB, so the request carries no parameters
            ' at all.
            Dim results() As Object = Me.Invoke("GetWaterOneFlowServiceInfo", New Object(-1) {})
            Return CType(results(0),ServiceInfo())
        End Function
        
        Public Overloads Sub GetWaterOneFlowServiceInfoAsync()
            Me.GetWaterOneFlowServiceInfoAsync(Nothing)
        End Sub
        
        Public Overloads Sub GetWaterOneFlowServiceInfoAsync(ByVal userState As Object)
            If (Me.GetWaterOneFlowServiceInfoOperationCompleted Is Nothing) Then
                Me.GetWaterOneFlowServiceInfoOperationCompleted = AddressOf Me.OnGetWaterOneFlowServiceInfoOperationCompleted
            End If
            ' The background form passes the same empty parameter array; only userState
            ' distinguishes one pending call from another.
            Me.InvokeAsync("GetWaterOneFlowServiceInfo", New Object(-1) {}, Me.GetWaterOneFlowServiceInfoOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetWaterOneFlowServiceInfoOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetWaterOneFlowServiceInfoCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetWaterOneFlowServiceInfoCompleted(Me, New GetWaterOneFlowServiceInfoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://hiscentral.cuahsi.org/20100205/GetSeriesCatalogForBox", RequestNamespace:="http://hiscentral.cuahsi.org/20100205/", ResponseNamespace:="http://hiscentral.cuahsi.org/20100205/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetSeriesCatalogForBox(ByVal box As Box, ByVal conceptCode As String, ByVal networkIDs() As Integer, ByVal beginDate As String, ByVal endDate As String) As <System.Xml.Serialization.XmlArrayItemAttribute(IsNullable:=false)> SeriesRecord()
            Dim results() As Object = Me.Invoke("GetSeriesCatalogForBox", New Object() {box, conceptCode, networkIDs, beginDate, endDate})
            Return CType(results(0),SeriesRecord())
        End Function
        
        Public Overloads Sub GetSeriesCatalogForBoxAsync(ByVal box As Box, ByVal conceptCode As String, ByVal networkIDs() As Integer, ByVal beginDate As String, ByVal endDate As String)
            Me.GetSeriesCatalogForBoxAsync(box, conceptCode, networkIDs, beginDate, endDate, Nothing)
        End Sub
        
        Public Overloads Sub GetSeriesCatalogForBoxAsync(ByVal box As Box, ByVal conceptCode As String, ByVal networkIDs() As Integer, ByVal beginDate As String, ByVal endDate As String, ByVal userState As Object)
            If (Me.GetSeriesCatalogForBoxOperationCompleted Is Nothing) Then
                Me.GetSeriesCatalogForBoxOperationCompleted = AddressOf Me.OnGetSeriesCatalogForBoxOperationCompleted
            End If
            Me.InvokeAsync("GetSeriesCatalogForBox", New Object() {box, conceptCode, networkIDs, beginDate, endDate}, Me.GetSeriesCatalogForBoxOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetSeriesCatalogForBoxOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetSeriesCatalogForBoxCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetSeriesCatalogForBoxCompleted(Me, New GetSeriesCatalogForBoxCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://hiscentral.cuahsi.org/20100205/GetSeriesCatalogForBox2", RequestNamespace:="http://hiscentral.cuahsi.org/20100205/", ResponseNamespace:="http://hiscentral.cuahsi.org/20100205/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetSeriesCatalogForBox2(ByVal xmin As Double, ByVal xmax As Double, ByVal ymin As Double, ByVal ymax As Double, ByVal conceptKeyword As String, ByVal networkIDs As String, ByVal beginDate As String, ByVal endDate As String) As <System.Xml.Serialization.XmlArrayItemAttribute(IsNullable:=false)> SeriesRecord()
            Dim results() As Object = Me.Invoke("GetSeriesCatalogForBox2", New Object() {xmin, xmax, ymin, ymax, conceptKeyword, networkIDs, beginDate, endDate})
            Return CType(results(0),SeriesRecord())
        End Function
        
        Public Overloads Sub GetSeriesCatalogForBox2Async(ByVal xmin As Double, ByVal xmax As Double, ByVal ymin As Double, ByVal ymax As Double, ByVal conceptKeyword As String, ByVal networkIDs As String, ByVal beginDate As String, ByVal endDate As String)
            Me.GetSeriesCatalogForBox2Async(xmin, xmax, ymin, ymax, conceptKeyword, networkIDs, beginDate, endDate, Nothing)
        End Sub
        
        Public Overloads Sub GetSeriesCatalogForBox2Async(ByVal xmin As Double, ByVal xmax As Double, ByVal ymin As Double, ByVal ymax As Double, ByVal conceptKeyword As String, ByVal networkIDs As String, ByVal beginDate As String, ByVal endDate As String, ByVal userState As Object)
            If (Me.GetSeriesCatalogForBox2OperationCompleted Is Nothing) Then
                Me.GetSeriesCatalogForBox2OperationCompleted = AddressOf Me.OnGetSeriesCatalogForBox2OperationCompleted
            End If
            Me.InvokeAsync("GetSeriesCatalogForBox2", New Object() {xmin, xmax, ymin, ymax, conceptKeyword, networkIDs, beginDate, endDate}, Me.GetSeriesCatalogForBox2OperationCompleted, userState)
        End Sub
        
        Private Sub OnGetSeriesCatalogForBox2OperationCompleted(ByVal arg As Object)
            If (Not (Me.GetSeriesCatalogForBox2CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetSeriesCatalogForBox2Completed(Me, New GetSeriesCatalogForBox2CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://hiscentral.cuahsi.org/20100205/getSeriesCatalogInBoxPaged", RequestNamespace:="http://hiscentral.cuahsi.org/20100205/", ResponseNamespace:="http://hiscentral.cuahsi.org/20100205/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getSeriesCatalogInBoxPaged(ByVal xmin As Double, ByVal xmax As Double, ByVal ymin As Double, ByVal ymax As Double, ByVal conceptKeyword As String, ByVal networkIDs As String, ByVal beginDate As String, ByVal endDate As String, ByVal pageno As Integer) As <System.Xml.Serialization.XmlArrayItemAttribute(IsNullable:=false)> SeriesRecord()
            Dim results() As Object = Me.Invoke("getSeriesCatalogInBoxPaged", New Object() {xmin, xmax, ymin, ymax, conceptKeyword, networkIDs, beginDate, endDate, pageno})
            Return CType(results(0),SeriesRecord())
        End Function
        
        Public Overloads Sub getSeriesCatalogInBoxPagedAsync(ByVal xmin As Double, ByVal xmax As Double, ByVal ymin As Double, ByVal ymax As Double, ByVal conceptKeyword As String, ByVal networkIDs As String, ByVal beginDate As String, ByVal endDate As String, ByVal pageno As Integer)
            Me.getSeriesCatalogInBoxPagedAsync(xmin, xmax, ymin, ymax, conceptKeyword, networkIDs, beginDate, endDate, pageno, Nothing)
        End Sub
        
        Public Overloads Sub getSeriesCatalogInBoxPagedAsync(ByVal xmin As Double, ByVal xmax As Double, ByVal ymin As Double, ByVal ymax As Double, ByVal conceptKeyword As String, ByVal networkIDs As String, ByVal beginDate As String, ByVal endDate As String, ByVal pageno As Integer, ByVal userState As Object)
            If (Me.getSeriesCatalogInBoxPagedOperationCompleted Is Nothing) Then
                Me.getSeriesCatalogInBoxPagedOperationCompleted = AddressOf Me.OngetSeriesCatalogInBoxPagedOperationCompleted
            End If
            ' pageno is boxed as an Integer at the end of the array, matching its position in the
            ' signature.
            Me.InvokeAsync("getSeriesCatalogInBoxPaged", New Object() {xmin, xmax, ymin, ymax, conceptKeyword, networkIDs, beginDate, endDate, pageno}, Me.getSeriesCatalogInBoxPagedOperationCompleted, userState)
        End Sub
        
        Private Sub OngetSeriesCatalogInBoxPagedOperationCompleted(ByVal arg As Object)
            If (Not (Me.getSeriesCatalogInBoxPagedCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent getSeriesCatalogInBoxPagedCompleted(Me, New getSeriesCatalogInBoxPagedCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://hiscentral.cuahsi.org/20100205/getSearchablePaths", RequestNamespace:="http://hiscentral.cuahsi.org/20100205/", ResponseNamespace:="http://hiscentral.cuahsi.org/20100205/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getSearchablePaths() As <System.Xml.Serialization.XmlArrayItemAttribute(IsNullable:=false)> OntologyPath()
            Dim results() As Object = Me.Invoke("getSearchablePaths", New Object(-1) {})
            Return CType(results(0),OntologyPath())
        End Function
        
        Public Overloads Sub getSearchablePathsAsync()
            Me.getSearchablePathsAsync(Nothing)
        End Sub
        
        Public Overloads Sub getSearchablePathsAsync(ByVal userState As Object)
            If (Me.getSearchablePathsOperationCompleted Is Nothing) Then
                Me.getSearchablePathsOperationCompleted = AddressOf Me.OngetSearchablePathsOperationCompleted
            End If
            Me.InvokeAsync("getSearchablePaths", New Object(-1) {}, Me.getSearchablePathsOperationCompleted, userState)
        End Sub
        
        Private Sub OngetSearchablePathsOperationCompleted(ByVal arg As Object)
            If (Not (Me.getSearchablePathsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent getSearchablePathsCompleted(Me, New getSearchablePathsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://hiscentral.cuahsi.org/20100205/GetSearchableConcepts", RequestNamespace:="http://hiscentral.cuahsi.org/20100205/", ResponseNamespace:="http://hiscentral.cuahsi.org/20100205/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetSearchableConcepts() As String()
            Dim results() As Object = Me.Invoke("GetSearchableConcepts", New Object(-1) {})
            Return CType(results(0),String())
        End Function
        
        Public Overloads Sub GetSearchableConceptsAsync()
            Me.GetSearchableConceptsAsync(Nothing)
        End Sub
        
        Public Overloads Sub GetSearchableConceptsAsync(ByVal userState As Object)
            If (Me.GetSearchableConceptsOperationCompleted Is Nothing) Then
                Me.GetSearchableConceptsOperationCompleted = AddressOf Me.OnGetSearchableConceptsOperationCompleted
            End If
            Me.InvokeAsync("GetSearchableConcepts", New Object(-1) {}, Me.GetSearchableConceptsOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetSearchableConceptsOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetSearchableConceptsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetSearchableConceptsCompleted(Me, New GetSearchableConceptsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://hiscentral.cuahsi.org/20100205/getOntologyTree", RequestNamespace:="http://hiscentral.cuahsi.org/20100205/", ResponseNamespace:="http://hiscentral.cuahsi.org/20100205/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getOntologyTree(ByVal conceptKeyword As String) As OntologyNode
            Dim results() As Object = Me.Invoke("getOntologyTree", New Object() {conceptKeyword})
            Return CType(results(0),OntologyNode)
        End Function
        
        Public Overloads Sub getOntologyTreeAsync(ByVal conceptKeyword As String)
            Me.getOntologyTreeAsync(conceptKeyword, Nothing)
        End Sub
        
        Public Overloads Sub getOntologyTreeAsync(ByVal conceptKeyword As String, ByVal userState As Object)
            If (Me.getOntologyTreeOperationCompleted Is Nothing) Then
                Me.getOntologyTreeOperationCompleted = AddressOf Me.OngetOntologyTreeOperationCompleted
            End If
            Me.InvokeAsync("getOntologyTree", New Object() {conceptKeyword}, Me.getOntologyTreeOperationCompleted, userState)
        End Sub
        
        Private Sub OngetOntologyTreeOperationCompleted(ByVal arg As Object)
            If (Not (Me.getOntologyTreeCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent getOntologyTreeCompleted(Me, New getOntologyTreeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://hiscentral.cuahsi.org/20100205/GetWordList", RequestNamespace:="http://hiscentral.cuahsi.org/20100205/", ResponseNamespace:="http://hiscentral.cuahsi.org/20100205/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetWordList(ByVal prefixText As String, ByVal count As Integer) As String()
            Dim results() As Object = Me.Invoke("GetWordList", New Object() {prefixText, count})
            Return CType(results(0),String())
        End Function
        
        Public Overloads Sub GetWordListAsync(ByVal prefixText As String, ByVal count As Integer)
            Me.GetWordListAsync(prefixText, count, Nothing)
        End Sub
        
        Public Overloads Sub GetWordListAsync(ByVal prefixText As String, ByVal count As Integer, ByVal userState As Object)
            If (Me.GetWordListOperationCompleted Is Nothing) Then
                Me.GetWordListOperationCompleted = AddressOf Me.OnGetWordListOperationCompleted
            End If
            Me.InvokeAsync("GetWordList", New Object() {prefixText, count}, Me.GetWordListOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetWordListOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetWordListCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetWordListCompleted(Me, New GetWordListCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Shadowed pass-through to the base CancelAsync. A cancelled call still reaches its
        ''' handler, which raises the Completed event with Cancelled set to True, provided the same
        ''' userState object was given when the call was started.
        ''' </summary>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub
        
        ''' <summary>
        ''' Decides whether an address counts as a local development endpoint. Returns False for
        ''' Nothing before any parsing; otherwise the string is parsed with System.Uri, which throws
        ''' UriFormatException on a relative or malformed address, so a bad setting fails in the
        ''' constructor.
        ''' </summary>
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            Dim wsUri As System.Uri = New System.Uri(url)
            ' Both tests must hold. Example: localhost port 8080 gives True; localhost port 80
            ' gives False because 80 is below 1024; port 8080 on a loopback IP address gives False
            ' because the host is compared as text to localhost, ignoring case.
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class
    
End Namespace
