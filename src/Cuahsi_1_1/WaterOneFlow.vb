' Wraps a remote SOAP web service for water data sites, variables and time-series values in a
' client class. Each remote operation has three entry points: a blocking method, and two Async
' overloads that report back through a matching Completed event. The blocking methods pass their
' arguments to the base class Invoke and cast the first result. The Async overloads cache one
' completion callback per operation, start the call with InvokeAsync and later raise that
' operation's event. The Url and UseDefaultCredentials overrides share one flag, so that default
' credentials used for a localhost address are switched off when the client moves to another host,
' unless a caller set credentials.
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace Cuahsi_1_1
    
    ''' <summary>
    ''' The binding attribute ties every operation below to one named binding and namespace. The
    ''' XmlInclude entry tells the XML serializer about TimeZoneType, so that it can handle that
    ''' type where a base or Object type is declared. DebuggerStepThrough makes the debugger step
    ''' over this class's members.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="WaterOneFlow", [Namespace]:="http://www.cuahsi.org/his/1.1/ws/"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(TimeZoneType))>  _
    Public Class WaterOneFlow
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Each of these callback fields is filled the first time its operation's Async overload
        ''' runs. It is then reused for later calls, so the delegate is built only once per client
        ''' instance.
        ''' </summary>
        Private GetSitesOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetSiteInfoOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetVariableInfoOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetSitesObjectOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetSiteInfoObjectOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetVariableInfoObjectOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetValuesOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetValuesObjectOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetSiteInfoMultpleObjectOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetSitesByBoxObjectOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetValuesForASiteObjectOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetVariablesOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetVariablesObjectOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Tracks whether UseDefaultCredentials came from a caller (True) or from the localhost
        ''' rule in the constructor (False). The Url setter only resets credentials while this is
        ''' False.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        ''' <summary>
        ''' Builds the client from the application settings value. If that address is a localhost
        ''' one, it turns on default credentials and leaves them marked as not explicit, so a later
        ''' move to another host can undo them.
        ''' </summary>
        Public Sub New()
            MyBase.New
            ' Goes through the shadowed Url setter, not straight to the base class. The setter's
            ' credential reset only fires when the old base URL was already a localhost one.
            Me.Url = My.MySettings.Default.WRDBDataWeb_edu_uta_hydrodb_WaterOneFlow
            ' Sets the backing flag after the property, because assigning the shadowed
            ' UseDefaultCredentials property would itself mark the value as explicit.
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                Me.UseDefaultCredentials = true
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' For any non-localhost address the credentials setting is treated as the
                ' caller's, so later Url changes never touch it.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        ''' <summary>
        ''' Shadows the base Url so that changing the endpoint can also undo credentials that were
        ''' enabled only because the old endpoint was local.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' All three tests must hold. Example: the old URL is localhost on port 8080, the
                ' flag is False, and the new URL names another host, so default credentials are
                ' turned off. If the new URL is localhost on port 9000, they stay on.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' Writes the base property directly so that the explicit flag stays False.
                    ' Going through Me.UseDefaultCredentials would mark it explicit.
                    MyBase.UseDefaultCredentials = false
                End If
                ' The URL is stored after the check, because the check has to read the previous
                ' value from MyBase.Url.
                MyBase.Url = value
            End Set
        End Property
        
        ''' <summary>
        ''' Shadows the base property so that every assignment made through this class counts as an
        ''' explicit choice and stops the Url setter from overriding it.
        ''' </summary>
        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                MyBase.UseDefaultCredentials = value
                ' Once True, this flag is never cleared, so any later Url change leaves the
                ' caller's credentials as they are.
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        ''' <summary>
        ''' The Completed events are raised only from the matching On...OperationCompleted
        ''' callbacks. Those callbacks run after the base class finishes an async call started by
        ''' the Async overloads.
        ''' </summary>
        Public Event GetSitesCompleted As GetSitesCompletedEventHandler
        
        Public Event GetSiteInfoCompleted As GetSiteInfoCompletedEventHandler
        
        Public Event GetVariableInfoCompleted As GetVariableInfoCompletedEventHandler
        
        Public Event GetSitesObjectCompleted As GetSitesObjectCompletedEventHandler
        
        Public Event GetSiteInfoObjectCompleted As GetSiteInfoObjectCompletedEventHandler
        
        Public Event GetVariableInfoObjectCompleted As GetVariableInfoObjectCompletedEventHandler
        
        Public Event GetValuesCompleted As GetValuesCompletedEventHandler
        
        Public Event GetValuesObjectCompleted As GetValuesObjectCompletedEventHandler
        
        Public Event GetSiteInfoMultpleObjectCompleted As GetSiteInfoMultpleObjectCompletedEventHandler
        
        Public Event GetSitesByBoxObjectCompleted As GetSitesByBoxObjectCompletedEventHandler
        
        Public Event GetValuesForASiteObjectCompleted As GetValuesForASiteObjectCompletedEventHandler
        
        Public Event GetVariablesCompleted As GetVariablesCompletedEventHandler
        
        Public Event GetVariablesObjectCompleted As GetVariablesObjectCompletedEventHandler
        
        ''' <summary>
        ''' With Literal use and the Wrapped style, the parameters travel as child elements of one
        ''' element named after the operation. The action string must match the service's own name
        ''' for the call to be routed.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.cuahsi.org/his/1.1/ws/GetSites", RequestNamespace:="http://www.cuahsi.org/his/1.1/ws/", ResponseNamespace:="http://www.cuahsi.org/his/1.1/ws/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetSites(ByVal site() As String, ByVal authToken As String) As String
            ' The array order must match the parameter order the service expects. Invoke reads the
            ' method attributes to build the request and returns the decoded reply parts.
            Dim results() As Object = Me.Invoke("GetSites", New Object() {site, authToken})
            ' results(0) holds the operation's return value. This variant returns the reply as a
            ' raw string instead of deserialized objects.
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Passes Nothing as userState. Two such calls running at the same time therefore cannot be
        ''' told apart in the event arguments or cancelled one by one with CancelAsync.
        ''' </summary>
        Public Overloads Sub GetSitesAsync(ByVal site() As String, ByVal authToken As String)
            Me.GetSitesAsync(site, authToken, Nothing)
        End Sub
        
        ''' <summary>
        ''' The callback is assigned lazily, so a client that never makes async calls never builds
        ''' the delegate.
        ''' </summary>
        Public Overloads Sub GetSitesAsync(ByVal site() As String, ByVal authToken As String, ByVal userState As Object)
            If (Me.GetSitesOperationCompleted Is Nothing) Then
                Me.GetSitesOperationCompleted = AddressOf Me.OnGetSitesOperationCompleted
            End If
            ' Returns as soon as the request starts. The result arrives later through
            ' OnGetSitesOperationCompleted, along with the userState given here.
            Me.InvokeAsync("GetSites", New Object() {site, authToken}, Me.GetSitesOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' The base class calls this when the async call ends, whether it succeeded, failed or was
        ''' cancelled. The outcome travels in the argument, not as a thrown exception.
        ''' </summary>
        Private Sub OnGetSitesOperationCompleted(ByVal arg As Object)
            ' If no handler is attached, the result, any error and the cancel flag are all dropped
            ' without notice.
            If (Not (Me.GetSitesCompletedEvent) Is Nothing) Then
                ' The cast holds because InvokeAsync hands its completion callback an
                ' InvokeCompletedEventArgs.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The Results array, Error, Cancelled flag and userState are copied into the
                ' operation-specific event arguments. The reply value itself is read from there by
                ' the handler.
                RaiseEvent GetSitesCompleted(Me, New GetSitesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Takes a single site string, where GetSites takes an array. Like GetSites, it returns the
        ''' reply as unparsed text.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.cuahsi.org/his/1.1/ws/GetSiteInfo", RequestNamespace:="http://www.cuahsi.org/his/1.1/ws/", ResponseNamespace:="http://www.cuahsi.org/his/1.1/ws/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetSiteInfo(ByVal site As String, ByVal authToken As String) As String
            Dim results() As Object = Me.Invoke("GetSiteInfo", New Object() {site, authToken})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub GetSiteInfoAsync(ByVal site As String, ByVal authToken As String)
            Me.GetSiteInfoAsync(site, authToken, Nothing)
        End Sub
        
        ''' <summary>
        ''' Follows the same lazy-callback pattern. Each operation has its own field, so callbacks
        ''' for different operations never mix.
        ''' </summary>
        Public Overloads Sub GetSiteInfoAsync(ByVal site As String, ByVal authToken As String, ByVal userState As Object)
            If (Me.GetSiteInfoOperationCompleted Is Nothing) Then
                Me.GetSiteInfoOperationCompleted = AddressOf Me.OnGetSiteInfoOperationCompleted
            End If
            Me.InvokeAsync("GetSiteInfo", New Object() {site, authToken}, Me.GetSiteInfoOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetSiteInfoOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetSiteInfoCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetSiteInfoCompleted(Me, New GetSiteInfoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The variable argument is sent as one string. This is the text-returning counterpart of
        ''' GetVariableInfoObject.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.cuahsi.org/his/1.1/ws/GetVariableInfo", RequestNamespace:="http://www.cuahsi.org/his/1.1/ws/", ResponseNamespace:="http://www.cuahsi.org/his/1.1/ws/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetVariableInfo(ByVal variable As String, ByVal authToken As String) As String
            Dim results() As Object = Me.Invoke("GetVariableInfo", New Object() {variable, authToken})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub GetVariableInfoAsync(ByVal variable As String, ByVal authToken As String)
            Me.GetVariableInfoAsync(variable, authToken, Nothing)
        End Sub
        
        ''' <summary>
        ''' Reuses the cached callback on every later call. Several calls to this operation can run
        ''' at once, and their userState values tell them apart.
        ''' </summary>
        Public Overloads Sub GetVariableInfoAsync(ByVal variable As String, ByVal authToken As String, ByVal userState As Object)
            If (Me.GetVariableInfoOperationCompleted Is Nothing) Then
                Me.GetVariableInfoOperationCompleted = AddressOf Me.OnGetVariableInfoOperationCompleted
            End If
            Me.InvokeAsync("GetVariableInfo", New Object() {variable, authToken}, Me.GetVariableInfoOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetVariableInfoOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetVariableInfoCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetVariableInfoCompleted(Me, New GetVariableInfoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The return value carries an XmlElement attribute. The deserializer therefore expects a
        ''' sitesResponse element in the waterML namespace and maps it to SiteInfoResponseType.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.cuahsi.org/his/1.1/ws/GetSitesObject", RequestNamespace:="http://www.cuahsi.org/his/1.1/ws/", ResponseNamespace:="http://www.cuahsi.org/his/1.1/ws/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetSitesObject(ByVal site() As String, ByVal authToken As String) As <System.Xml.Serialization.XmlElementAttribute("sitesResponse", [Namespace]:="http://www.cuahsi.org/waterML/1.1/")> SiteInfoResponseType
            Dim results() As Object = Me.Invoke("GetSitesObject", New Object() {site, authToken})
            ' A reply that deserializes to nothing comes back as Nothing here. Callers must check
            ' for it before reading members.
            Return CType(results(0),SiteInfoResponseType)
        End Function
        
        Public Overloads Sub GetSitesObjectAsync(ByVal site() As String, ByVal authToken As String)
            Me.GetSitesObjectAsync(site, authToken, Nothing)
        End Sub
        
        ''' <summary>
        ''' The site array is passed by reference into the request array. Changing it before the
        ''' request is serialized can change what is sent.
        ''' </summary>
        Public Overloads Sub GetSitesObjectAsync(ByVal site() As String, ByVal authToken As String, ByVal userState As Object)
            If (Me.GetSitesObjectOperationCompleted Is Nothing) Then
                Me.GetSitesObjectOperationCompleted = AddressOf Me.OnGetSitesObjectOperationCompleted
            End If
            Me.InvokeAsync("GetSitesObject", New Object() {site, authToken}, Me.GetSitesObjectOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetSitesObjectOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetSitesObjectCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetSitesObjectCompleted(Me, New GetSitesObjectCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Shares the sitesResponse return element and type with GetSitesObject and
        ''' GetSiteInfoMultpleObject. All three replies can therefore be handled by the same code.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.cuahsi.org/his/1.1/ws/GetSiteInfoObject", RequestNamespace:="http://www.cuahsi.org/his/1.1/ws/", ResponseNamespace:="http://www.cuahsi.org/his/1.1/ws/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetSiteInfoObject(ByVal site As String, ByVal authToken As String) As <System.Xml.Serialization.XmlElementAttribute("sitesResponse", [Namespace]:="http://www.cuahsi.org/waterML/1.1/")> SiteInfoResponseType
            Dim results() As Object = Me.Invoke("GetSiteInfoObject", New Object() {site, authToken})
            Return CType(results(0),SiteInfoResponseType)
        End Function
        
        Public Overloads Sub GetSiteInfoObjectAsync(ByVal site As String, ByVal authToken As String)
            Me.GetSiteInfoObjectAsync(site, authToken, Nothing)
        End Sub
        
        Public Overloads Sub GetSiteInfoObjectAsync(ByVal site As String, ByVal authToken As String, ByVal userState As Object)
            If (Me.GetSiteInfoObjectOperationCompleted Is Nothing) Then
                Me.GetSiteInfoObjectOperationCompleted = AddressOf Me.OnGetSiteInfoObjectOperationCompleted
            End If
            Me.InvokeAsync("GetSiteInfoObject", New Object() {site, authToken}, Me.GetSiteInfoObjectOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Converts the base completion data into GetSiteInfoObjectCompletedEventArgs. The handler
        ''' receives the deserialized SiteInfoResponseType through those arguments.
        ''' </summary>
        Private Sub OnGetSiteInfoObjectOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetSiteInfoObjectCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetSiteInfoObjectCompleted(Me, New GetSiteInfoObjectCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Unlike most operations here, the reply wrapper is named VariablesResponse and sits in
        ''' the waterML namespace rather than the request namespace. These settings must match the
        ''' service's reply exactly, or deserialization will not find the result.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.cuahsi.org/his/1.1/ws/GetVariableInfoObject", RequestNamespace:="http://www.cuahsi.org/his/1.1/ws/", ResponseElementName:="VariablesResponse", ResponseNamespace:="http://www.cuahsi.org/waterML/1.1/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetVariableInfoObject(ByVal variable As String, ByVal authToken As String) As <System.Xml.Serialization.XmlElementAttribute("variablesResponse")> VariablesResponseType
            Dim results() As Object = Me.Invoke("GetVariableInfoObject", New Object() {variable, authToken})
            ' The return element variablesResponse has no namespace of its own in its attribute,
            ' so it is read in the response namespace set above.
            Return CType(results(0),VariablesResponseType)
        End Function
        
        Public Overloads Sub GetVariableInfoObjectAsync(ByVal variable As String, ByVal authToken As String)
            Me.GetVariableInfoObjectAsync(variable, authToken, Nothing)
        End Sub
        
        ''' <summary>
        ''' Sends the same two values as the blocking call. The only extra is the userState that is
        ''' passed back in the event.
        ''' </summary>
        Public Overloads Sub GetVariableInfoObjectAsync(ByVal variable As String, ByVal authToken As String, ByVal userState As Object)
            If (Me.GetVariableInfoObjectOperationCompleted Is Nothing) Then
                Me.GetVariableInfoObjectOperationCompleted = AddressOf Me.OnGetVariableInfoObjectOperationCompleted
            End If
            Me.InvokeAsync("GetVariableInfoObject", New Object() {variable, authToken}, Me.GetVariableInfoObjectOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetVariableInfoObjectOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetVariableInfoObjectCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetVariableInfoObjectCompleted(Me, New GetVariableInfoObjectCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Takes location, variable and the two dates as plain strings. The client does not check
        ''' or format the dates; the service receives them as given.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.cuahsi.org/his/1.1/ws/GetValues", RequestNamespace:="http://www.cuahsi.org/his/1.1/ws/", ResponseNamespace:="http://www.cuahsi.org/his/1.1/ws/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetValues(ByVal location As String, ByVal variable As String, ByVal startDate As String, ByVal endDate As String, ByVal authToken As String) As String
            ' The five values must stay in this order: location, variable, startDate, endDate,
            ' authToken. Swapping the dates here would send them to the wrong fields.
            Dim results() As Object = Me.Invoke("GetValues", New Object() {location, variable, startDate, endDate, authToken})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub GetValuesAsync(ByVal location As String, ByVal variable As String, ByVal startDate As String, ByVal endDate As String, ByVal authToken As String)
            Me.GetValuesAsync(location, variable, startDate, endDate, authToken, Nothing)
        End Sub
        
        ''' <summary>
        ''' Same lazy callback setup. The date strings are sent untouched, just as in the blocking
        ''' call.
        ''' </summary>
        Public Overloads Sub GetValuesAsync(ByVal location As String, ByVal variable As String, ByVal startDate As String, ByVal endDate As String, ByVal authToken As String, ByVal userState As Object)
            If (Me.GetValuesOperationCompleted Is Nothing) Then
                Me.GetValuesOperationCompleted = AddressOf Me.OnGetValuesOperationCompleted
            End If
            Me.InvokeAsync("GetValues", New Object() {location, variable, startDate, endDate, authToken}, Me.GetValuesOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetValuesOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetValuesCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetValuesCompleted(Me, New GetValuesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Like GetVariableInfoObject, the reply wrapper is renamed, here to TimeSeriesResponse in
        ''' the waterML namespace. The return element timeSeriesResponse is mapped to
        ''' TimeSeriesResponseType.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.cuahsi.org/his/1.1/ws/GetValuesObject", RequestNamespace:="http://www.cuahsi.org/his/1.1/ws/", ResponseElementName:="TimeSeriesResponse", ResponseNamespace:="http://www.cuahsi.org/waterML/1.1/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetValuesObject(ByVal location As String, ByVal variable As String, ByVal startDate As String, ByVal endDate As String, ByVal authToken As String) As <System.Xml.Serialization.XmlElementAttribute("timeSeriesResponse")> TimeSeriesResponseType
            Dim results() As Object = Me.Invoke("GetValuesObject", New Object() {location, variable, startDate, endDate, authToken})
            ' The cast fails with an exception if the first result is neither Nothing nor a
            ' TimeSeriesResponseType.
            Return CType(results(0),TimeSeriesResponseType)
        End Function
        
        Public Overloads Sub GetValuesObjectAsync(ByVal location As String, ByVal variable As String, ByVal startDate As String, ByVal endDate As String, ByVal authToken As String)
            Me.GetValuesObjectAsync(location, variable, startDate, endDate, authToken, Nothing)
        End Sub
        
        Public Overloads Sub GetValuesObjectAsync(ByVal location As String, ByVal variable As String, ByVal startDate As String, ByVal endDate As String, ByVal authToken As String, ByVal userState As Object)
            If (Me.GetValuesObjectOperationCompleted Is Nothing) Then
                Me.GetValuesObjectOperationCompleted = AddressOf Me.OnGetValuesObjectOperationCompleted
            End If
            Me.InvokeAsync("GetValuesObject", New Object() {location, variable, startDate, endDate, authToken}, Me.GetValuesObjectOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises GetValuesObjectCompleted only when someone is listening. Reading the result in
        ''' the handler should follow a check of the Error and Cancelled fields.
        ''' </summary>
        Private Sub OnGetValuesObjectOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetValuesObjectCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetValuesObjectCompleted(Me, New GetValuesObjectCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Takes an array of sites, as GetSitesObject does. Its reply uses the same sitesResponse
        ''' element and type.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.cuahsi.org/his/1.1/ws/GetSiteInfoMultpleObject", RequestNamespace:="http://www.cuahsi.org/his/1.1/ws/", ResponseNamespace:="http://www.cuahsi.org/his/1.1/ws/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetSiteInfoMultpleObject(ByVal site() As String, ByVal authToken As String) As <System.Xml.Serialization.XmlElementAttribute("sitesResponse", [Namespace]:="http://www.cuahsi.org/waterML/1.1/")> SiteInfoResponseType
            Dim results() As Object = Me.Invoke("GetSiteInfoMultpleObject", New Object() {site, authToken})
            Return CType(results(0),SiteInfoResponseType)
        End Function
        
        Public Overloads Sub GetSiteInfoMultpleObjectAsync(ByVal site() As String, ByVal authToken As String)
            Me.GetSiteInfoMultpleObjectAsync(site, authToken, Nothing)
        End Sub
        
        ''' <summary>
        ''' Uses its own callback field, so its completions never trigger handlers for
        ''' GetSitesObject even though the two reply types match.
        ''' </summary>
        Public Overloads Sub GetSiteInfoMultpleObjectAsync(ByVal site() As String, ByVal authToken As String, ByVal userState As Object)
            If (Me.GetSiteInfoMultpleObjectOperationCompleted Is Nothing) Then
                Me.GetSiteInfoMultpleObjectOperationCompleted = AddressOf Me.OnGetSiteInfoMultpleObjectOperationCompleted
            End If
            Me.InvokeAsync("GetSiteInfoMultpleObject", New Object() {site, authToken}, Me.GetSiteInfoMultpleObjectOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetSiteInfoMultpleObjectOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetSiteInfoMultpleObjectCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetSiteInfoMultpleObjectCompleted(Me, New GetSiteInfoMultpleObjectCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The four edges are Single values, followed by the IncludeSeries flag. The serializer
        ''' writes them as elements in this order.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.cuahsi.org/his/1.1/ws/GetSitesByBoxObject", RequestNamespace:="http://www.cuahsi.org/his/1.1/ws/", ResponseNamespace:="http://www.cuahsi.org/his/1.1/ws/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetSitesByBoxObject(ByVal west As Single, ByVal south As Single, ByVal east As Single, ByVal north As Single, ByVal IncludeSeries As Boolean, ByVal authToken As String) As <System.Xml.Serialization.XmlElementAttribute("sitesResponse", [Namespace]:="http://www.cuahsi.org/waterML/1.1/")> SiteInfoResponseType
            ' The order west, south, east, north must match the service's parameter list. The
            ' client does not check that west is below east or south below north.
            Dim results() As Object = Me.Invoke("GetSitesByBoxObject", New Object() {west, south, east, north, IncludeSeries, authToken})
            Return CType(results(0),SiteInfoResponseType)
        End Function
        
        Public Overloads Sub GetSitesByBoxObjectAsync(ByVal west As Single, ByVal south As Single, ByVal east As Single, ByVal north As Single, ByVal IncludeSeries As Boolean, ByVal authToken As String)
            Me.GetSitesByBoxObjectAsync(west, south, east, north, IncludeSeries, authToken, Nothing)
        End Sub
        
        ''' <summary>
        ''' The Boolean and the four Single values are boxed into the request array. Apart from
        ''' that, the async path is the same as the blocking one.
        ''' </summary>
        Public Overloads Sub GetSitesByBoxObjectAsync(ByVal west As Single, ByVal south As Single, ByVal east As Single, ByVal north As Single, ByVal IncludeSeries As Boolean, ByVal authToken As String, ByVal userState As Object)
            If (Me.GetSitesByBoxObjectOperationCompleted Is Nothing) Then
                Me.GetSitesByBoxObjectOperationCompleted = AddressOf Me.OnGetSitesByBoxObjectOperationCompleted
            End If
            Me.InvokeAsync("GetSitesByBoxObject", New Object() {west, south, east, north, IncludeSeries, authToken}, Me.GetSitesByBoxObjectOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetSitesByBoxObjectOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetSitesByBoxObjectCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetSitesByBoxObjectCompleted(Me, New GetSitesByBoxObjectCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Unlike GetValuesObject, this operation keeps the request namespace for its wrapper. It
        ''' sets the timeSeriesResponse element's namespace directly on the return value instead.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.cuahsi.org/his/1.1/ws/GetValuesForASiteObject", RequestNamespace:="http://www.cuahsi.org/his/1.1/ws/", ResponseNamespace:="http://www.cuahsi.org/his/1.1/ws/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetValuesForASiteObject(ByVal site As String, ByVal startDate As String, ByVal endDate As String, ByVal authToken As String) As <System.Xml.Serialization.XmlElementAttribute("timeSeriesResponse", [Namespace]:="http://www.cuahsi.org/waterML/1.1/")> TimeSeriesResponseType
            ' No variable is sent, only the site and the date range. The four values must stay in
            ' this order.
            Dim results() As Object = Me.Invoke("GetValuesForASiteObject", New Object() {site, startDate, endDate, authToken})
            Return CType(results(0),TimeSeriesResponseType)
        End Function
        
        Public Overloads Sub GetValuesForASiteObjectAsync(ByVal site As String, ByVal startDate As String, ByVal endDate As String, ByVal authToken As String)
            Me.GetValuesForASiteObjectAsync(site, startDate, endDate, authToken, Nothing)
        End Sub
        
        ''' <summary>
        ''' Each call gets its own userState, which is what CancelAsync uses to find the call to
        ''' stop.
        ''' </summary>
        Public Overloads Sub GetValuesForASiteObjectAsync(ByVal site As String, ByVal startDate As String, ByVal endDate As String, ByVal authToken As String, ByVal userState As Object)
            If (Me.GetValuesForASiteObjectOperationCompleted Is Nothing) Then
                Me.GetValuesForASiteObjectOperationCompleted = AddressOf Me.OnGetValuesForASiteObjectOperationCompleted
            End If
            Me.InvokeAsync("GetValuesForASiteObject", New Object() {site, startDate, endDate, authToken}, Me.GetValuesForASiteObjectOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetValuesForASiteObjectOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetValuesForASiteObjectCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetValuesForASiteObjectCompleted(Me, New GetValuesForASiteObjectCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends only the token and returns the reply as raw text. It is the string counterpart of
        ''' GetVariablesObject.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.cuahsi.org/his/1.1/ws/GetVariables", RequestNamespace:="http://www.cuahsi.org/his/1.1/ws/", ResponseNamespace:="http://www.cuahsi.org/his/1.1/ws/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetVariables(ByVal authToken As String) As String
            Dim results() As Object = Me.Invoke("GetVariables", New Object() {authToken})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub GetVariablesAsync(ByVal authToken As String)
            Me.GetVariablesAsync(authToken, Nothing)
        End Sub
        
        ''' <summary>
        ''' Uses the same lazy setup. The single-value request array holds only authToken.
        ''' </summary>
        Public Overloads Sub GetVariablesAsync(ByVal authToken As String, ByVal userState As Object)
            If (Me.GetVariablesOperationCompleted Is Nothing) Then
                Me.GetVariablesOperationCompleted = AddressOf Me.OnGetVariablesOperationCompleted
            End If
            Me.InvokeAsync("GetVariables", New Object() {authToken}, Me.GetVariablesOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetVariablesOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetVariablesCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetVariablesCompleted(Me, New GetVariablesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The return element variablesResponse is placed in the waterML namespace here.
        ''' GetVariableInfoObject handles the same type through its renamed reply wrapper instead.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.cuahsi.org/his/1.1/ws/GetVariablesObject", RequestNamespace:="http://www.cuahsi.org/his/1.1/ws/", ResponseNamespace:="http://www.cuahsi.org/his/1.1/ws/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetVariablesObject(ByVal authToken As String) As <System.Xml.Serialization.XmlElementAttribute("variablesResponse", [Namespace]:="http://www.cuahsi.org/waterML/1.1/")> VariablesResponseType
            Dim results() As Object = Me.Invoke("GetVariablesObject", New Object() {authToken})
            ' Returns Nothing if the reply holds no variablesResponse element, so callers should
            ' test the result.
            Return CType(results(0),VariablesResponseType)
        End Function
        
        Public Overloads Sub GetVariablesObjectAsync(ByVal authToken As String)
            Me.GetVariablesObjectAsync(authToken, Nothing)
        End Sub
        
        ''' <summary>
        ''' Shares nothing with GetVariableInfoObjectAsync but the reply type. Completion raises
        ''' GetVariablesObjectCompleted only.
        ''' </summary>
        Public Overloads Sub GetVariablesObjectAsync(ByVal authToken As String, ByVal userState As Object)
            If (Me.GetVariablesObjectOperationCompleted Is Nothing) Then
                Me.GetVariablesObjectOperationCompleted = AddressOf Me.OnGetVariablesObjectOperationCompleted
            End If
            Me.InvokeAsync("GetVariablesObject", New Object() {authToken}, Me.GetVariablesObjectOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Wraps the base completion data in GetVariablesObjectCompletedEventArgs, so the handler
        ''' reads the deserialized VariablesResponseType from it.
        ''' </summary>
        Private Sub OnGetVariablesObjectOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetVariablesObjectCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetVariablesObjectCompleted(Me, New GetVariablesObjectCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Cancels the pending async call that was started with this same userState object. A
        ''' cancelled call still raises its Completed event, with Cancelled set.
        ''' </summary>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub
        
        ''' <summary>
        ''' Treats an address as local when its host is localhost, in any letter case, and its port
        ''' is 1024 or above. Other loopback forms, such as a numeric address, do not count.
        ''' </summary>
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            ' A Nothing URL returns False before parsing, so the constructor and the Url setter
            ' can call this on an unset address.
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            ' The System.Uri constructor throws on a relative or malformed address, and that
            ' exception reaches the Url setter or constructor that called this.
            Dim wsUri As System.Uri = New System.Uri(url)
            ' Uri.Port gives the scheme's default port when none is written. For example,
            ' localhost over http with no port gives 80, fails this test and is not treated as
            ' local, while localhost on port 8080 passes.
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class
    
End Namespace
