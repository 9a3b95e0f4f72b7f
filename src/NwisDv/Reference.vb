' Calls a remote SOAP service for time-series data and turns its XML replies into objects.
' GetWSService extends SoapHttpClientProtocol and offers two operations, getDV and getIDA. Each
' can run as a blocking call through Invoke or as an asynchronous call through InvokeAsync, whose
' shared completion callback raises a matching event. XmlSerializer maps each reply into a
' TimeSeriesResponseType graph made of the plain field-backed classes below. For value-typed
' members, a companion Specified flag decides whether the member is written and records whether it
' was read. The constructor, the Url setter and the UseDefaultCredentials setter share one flag
' that decides when default credentials are switched off.
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace NwisDv
    
    ''' <summary>
    ''' The XmlInclude attributes register the listed types with the serializer built for this
    ''' client, so it can handle them when they appear in messages. The binding attribute names the
    ''' SOAP binding that the two operations belong to.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="GetWSPortBinding", [Namespace]:="http://nwis.usgs.gov/"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(getDVResponse)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(getDV)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(getIDAResponse)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(getIDA)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(MissingDataException)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(ServerException))>  _
    Public Class GetWSService
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Holds the completion delegate for getDV. It is created on the first asynchronous call
        ''' and reused by every later one, so each call does not allocate a new delegate.
        ''' </summary>
        Private getDVOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getIDAOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' False only when the constructor itself turned on default credentials for a local
        ''' endpoint. The Url setter resets credentials only while this is False, so a choice the
        ''' caller makes is never undone.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        ''' <summary>
        ''' Builds a client pointed at the endpoint stored in application settings. Credentials are
        ''' then chosen from whether that endpoint is local.
        ''' </summary>
        Public Sub New()
            MyBase.New
            ' This assignment goes through the shadowed Url setter below. That setter tests the
            ' base URL as it stands before the assignment, not the settings value.
            Me.Url = My.MySettings.Default.WRDBWebData_gov_usgs_waterservices_interim_GetWSService
            ' A localhost endpoint on a non-privileged port gets default credentials, with the
            ' flag left False so that a later move to a remote URL turns them off again. Any other
            ' endpoint marks the credentials as already decided, and nothing here changes them.
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                Me.UseDefaultCredentials = true
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        ''' <summary>
        ''' Shadows, rather than overrides, the base Url. A caller holding this object as a
        ''' SoapHttpClientProtocol or WebClientProtocol reference therefore sets the base property
        ''' directly and skips the credential logic.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' Turns default credentials off only when three things hold: the current URL is
                ' local, the constructor enabled the credentials implicitly, and the new URL is
                ' not local. For example, if the constructor saw a localhost URL on port 8080,
                ' then setting a remote host here turns the credentials off. Had the caller set
                ' UseDefaultCredentials at any point, they would stay as set.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' Writes the base property directly. Going through the shadowed setter would
                    ' mark the choice as explicit and block later automatic resets.
                    MyBase.UseDefaultCredentials = false
                End If
                ' The URL is stored only after the test, because the test needs the old value from
                ' MyBase.Url.
                MyBase.Url = value
            End Set
        End Property
        
        ''' <summary>
        ''' Shadows the base property so that any assignment made through this type counts as the
        ''' caller's own decision.
        ''' </summary>
        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                MyBase.UseDefaultCredentials = value
                ' Once this is True, the Url setter never touches UseDefaultCredentials again for
                ' this instance.
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        ''' <summary>
        ''' Raised from OngetDVOperationCompleted when an asynchronous getDV call ends, whether it
        ''' succeeded, failed or was cancelled.
        ''' </summary>
        Public Event getDVCompleted As getDVCompletedEventHandler
        
        Public Event getIDACompleted As getIDACompletedEventHandler
        
        ''' <summary>
        ''' Document/literal wrapped style with an empty SOAPAction. The six arguments become
        ''' unqualified child elements of a getDV wrapper in the service namespace, in declaration
        ''' order. The reply part timeSeriesResponse is read into TimeSeriesResponseType from the
        ''' waterML namespace.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", RequestNamespace:="http://nwis.usgs.gov/", ResponseNamespace:="http://nwis.usgs.gov/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getDV(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal siteNum As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal parameterCode As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal statisticCode As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal startDate As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal endDate As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal agencyCode As String) As <System.Xml.Serialization.XmlElementAttribute("timeSeriesResponse", [Namespace]:="http://www.cuahsi.org/waterML/1.0/")> TimeSeriesResponseType
            ' Blocks until the reply arrives. The argument array must keep the same order as the
            ' declared parameters, because Invoke matches values to parameters by position. A SOAP
            ' fault comes back as a SoapException, not as a return value.
            Dim results() As Object = Me.Invoke("getDV", New Object() {siteNum, parameterCode, statisticCode, startDate, endDate, agencyCode})
            ' The wrapped reply has a single return part, so element zero is the whole time-series
            ' response.
            Return CType(results(0),TimeSeriesResponseType)
        End Function
        
        ''' <summary>
        ''' Convenience overload that passes Nothing as the user state. Calls made through it cannot
        ''' be told apart by state in the completed event, and cannot be singled out by CancelAsync.
        ''' </summary>
        Public Overloads Sub getDVAsync(ByVal siteNum As String, ByVal parameterCode As String, ByVal statisticCode As String, ByVal startDate As String, ByVal endDate As String, ByVal agencyCode As String)
            Me.getDVAsync(siteNum, parameterCode, statisticCode, startDate, endDate, agencyCode, Nothing)
        End Sub
        
        Public Overloads Sub getDVAsync(ByVal siteNum As String, ByVal parameterCode As String, ByVal statisticCode As String, ByVal startDate As String, ByVal endDate As String, ByVal agencyCode As String, ByVal userState As Object)
            ' Creates the delegate only once. Every later getDV asynchronous call reuses the
            ' cached instance.
            If (Me.getDVOperationCompleted Is Nothing) Then
                Me.getDVOperationCompleted = AddressOf Me.OngetDVOperationCompleted
            End If
            ' Returns at once. When the call ends, the base class invokes the cached delegate with
            ' an InvokeCompletedEventArgs. userState travels with the call and is the key that
            ' CancelAsync uses.
            Me.InvokeAsync("getDV", New Object() {siteNum, parameterCode, statisticCode, startDate, endDate, agencyCode}, Me.getDVOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion callback for getDV. It repackages the base class's result as
        ''' getDVCompletedEventArgs, carrying the same results, error, cancelled flag and user
        ''' state.
        ''' </summary>
        Private Sub OngetDVOperationCompleted(ByVal arg As Object)
            ' getDVCompletedEvent is the hidden backing field that Visual Basic creates for the
            ' event. When no handler is attached, the outcome is dropped, including any error.
            If (Not (Me.getDVCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent getDVCompleted(Me, New getDVCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same SOAP layout as getDV, but with a getIDA wrapper and three arguments. The reply is
        ''' still a timeSeriesResponse of the same type.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", RequestNamespace:="http://nwis.usgs.gov/", ResponseNamespace:="http://nwis.usgs.gov/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getIDA(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal siteNum As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal startDate As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal endDate As String) As <System.Xml.Serialization.XmlElementAttribute("timeSeriesResponse", [Namespace]:="http://www.cuahsi.org/waterML/1.0/")> TimeSeriesResponseType
            ' Blocking call with three positional arguments. Their order must match the declared
            ' parameters: site, start date, end date.
            Dim results() As Object = Me.Invoke("getIDA", New Object() {siteNum, startDate, endDate})
            Return CType(results(0),TimeSeriesResponseType)
        End Function
        
        ''' <summary>
        ''' Passes Nothing as the user state, with the same limits as the getDV overload that takes
        ''' no state.
        ''' </summary>
        Public Overloads Sub getIDAAsync(ByVal siteNum As String, ByVal startDate As String, ByVal endDate As String)
            Me.getIDAAsync(siteNum, startDate, endDate, Nothing)
        End Sub
        
        Public Overloads Sub getIDAAsync(ByVal siteNum As String, ByVal startDate As String, ByVal endDate As String, ByVal userState As Object)
            ' Lazily caches the getIDA completion delegate, exactly as getDVAsync does for its
            ' own.
            If (Me.getIDAOperationCompleted Is Nothing) Then
                Me.getIDAOperationCompleted = AddressOf Me.OngetIDAOperationCompleted
            End If
            ' Starts the call without waiting. The result arrives later through
            ' OngetIDAOperationCompleted.
            Me.InvokeAsync("getIDA", New Object() {siteNum, startDate, endDate}, Me.getIDAOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Turns the base completion arguments into getIDACompletedEventArgs and raises
        ''' getIDACompleted. Nothing happens when no handler is attached.
        ''' </summary>
        Private Sub OngetIDAOperationCompleted(ByVal arg As Object)
            If (Not (Me.getIDACompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent getIDACompleted(Me, New getIDACompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Forwards to the base class, which cancels the pending asynchronous call started with
        ''' this same userState. That call's completed event then reports Cancelled instead of a
        ''' result.
        ''' </summary>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub
        
        ''' <summary>
        ''' Returns True only when the host is localhost, in any letter case, and the port is 1024
        ''' or higher. For example, localhost on port 8080 gives True. Localhost with no port gives
        ''' False, because the http default port 80 is below 1024.
        ''' </summary>
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            ' A null or empty URL counts as not local, so the constructor and the Url setter can
            ' test an unset base URL without building a Uri.
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            ' The Uri constructor throws UriFormatException for a relative or malformed string.
            ' Such an exception reaches whoever set Url.
            Dim wsUri As System.Uri = New System.Uri(url)
            ' Only the host name is compared. A loopback IP address or the machine's own name does
            ' not count as local here.
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class
    
    ''' <summary>
    ''' Root object of both replies. It holds the query echo and the returned series.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.225"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.cuahsi.org/waterML/1.0/")>  _
    Public Class TimeSeriesResponseType
        
        Private queryInfoField As QueryInfoType
        
        ''' <summary>
        ''' Starts as Nothing until the serializer fills it. Callers should check for Nothing before
        ''' looping over the series.
        ''' </summary>
        Private timeSeriesField() As TimeSeriesType
        
        Public Property queryInfo() As QueryInfoType
            Get
                Return Me.queryInfoField
            End Get
            Set
                Me.queryInfoField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Maps each repeated timeSeries child element straight into the array, with no wrapper
        ''' element around the list.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("timeSeries")>  _
        Public Property timeSeries() As TimeSeriesType()
            Get
                Return Me.timeSeriesField
            End Get
            Set
                Me.timeSeriesField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Describes the query that produced a reply. Every scalar here is kept as raw text, and
    ''' nothing is parsed or checked.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.225"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.cuahsi.org/waterML/1.0/")>  _
    Public Class QueryInfoType
        
        ''' <summary>
        ''' The creation time stays a String, so its original format and time zone text reach the
        ''' caller unchanged.
        ''' </summary>
        Private creationTimeField As String
        
        Private queryURLField As String
        
        Private querySQLField As String
        
        Private criteriaField As QueryInfoTypeCriteria
        
        ''' <summary>
        ''' Repeated note elements, read without a wrapper, in the order they appear.
        ''' </summary>
        Private noteField() As note
        
        ''' <summary>
        ''' Typed as Object, so the serializer decides the runtime type of whatever it reads into
        ''' this member.
        ''' </summary>
        Private extensionField As Object
        
        Public Property creationTime() As String
            Get
                Return Me.creationTimeField
            End Get
            Set
                Me.creationTimeField = value
            End Set
        End Property
        
        Public Property queryURL() As String
            Get
                Return Me.queryURLField
            End Get
            Set
                Me.queryURLField = value
            End Set
        End Property
        
        Public Property querySQL() As String
            Get
                Return Me.querySQLField
            End Get
            Set
                Me.querySQLField = value
            End Set
        End Property
        
        Public Property criteria() As QueryInfoTypeCriteria
            Get
                Return Me.criteriaField
            End Get
            Set
                Me.criteriaField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute("note")>  _
        Public Property note() As note()
            Get
                Return Me.noteField
            End Get
            Set
                Me.noteField = value
            End Set
        End Property
        
        Public Property extension() As Object
            Get
                Return Me.extensionField
            End Get
            Set
                Me.extensionField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' The AnonymousType setting maps this class to a complex type declared inline inside the
    ''' criteria element, not to a named schema type.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.225"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.cuahsi.org/waterML/1.0/")>  _
    Public Class QueryInfoTypeCriteria
        
        Private locationParamField As String
        
        Private variableParamField As String
        
        ''' <summary>
        ''' A nested object holding the requested time range as text.
        ''' </summary>
        Private timeParamField As QueryInfoTypeCriteriaTimeParam
        
        Public Property locationParam() As String
            Get
                Return Me.locationParamField
            End Get
            Set
                Me.locationParamField = value
            End Set
        End Property
        
        Public Property variableParam() As String
            Get
                Return Me.variableParamField
            End Get
            Set
                Me.variableParamField = value
            End Set
        End Property
        
        Public Property timeParam() As QueryInfoTypeCriteriaTimeParam
            Get
                Return Me.timeParamField
            End Get
            Set
                Me.timeParamField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Anonymous inline type for timeParam. Both bounds are kept as strings exactly as the service
    ''' sends them.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.225"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.cuahsi.org/waterML/1.0/")>  _
    Public Class QueryInfoTypeCriteriaTimeParam
        
        Private beginDateTimeField As String
        
        Private endDateTimeField As String
        
        Public Property beginDateTime() As String
            Get
                Return Me.beginDateTimeField
            End Get
            Set
                Me.beginDateTimeField = value
            End Set
        End Property
        
        Public Property endDateTime() As String
            Get
                Return Me.endDateTimeField
            End Get
            Set
                Me.endDateTimeField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' An offset of a measurement, with its value, description, units, direction and identifier.
    ''' The value-typed members follow the XmlSerializer Specified pattern.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.225"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.cuahsi.org/waterML/1.0/")>  _
    Public Class OffsetType
        
        ''' <summary>
        ''' Single precision here. ValueSingleVariable keeps its own offsetValue as Double, so
        ''' copying between the two can lose digits.
        ''' </summary>
        Private offsetValueField As Single
        
        ''' <summary>
        ''' Must be set True before serializing, or offsetValue is left out. After reading, it is
        ''' True only if the element was present, which tells a real zero apart from a missing
        ''' value.
        ''' </summary>
        Private offsetValueFieldSpecified As Boolean
        
        Private offsetDescriptionField As String
        
        Private unitsField As units
        
        ''' <summary>
        ''' Starts True, matching the DefaultValue attribute on the property. An absent element then
        ''' reads as True, and a True value is omitted when writing.
        ''' </summary>
        Private offsetIsVerticalField As Boolean = true
        
        ''' <summary>
        ''' Like offsetValue, it is written only when its Specified flag is True.
        ''' </summary>
        Private offsetHorizDirectionDegreesField As Integer
        
        Private offsetHorizDirectionDegreesFieldSpecified As Boolean
        
        Private offsetTypeIDField As Integer
        
        ''' <summary>
        ''' Controls whether the offsetTypeID attribute is emitted or was present.
        ''' </summary>
        Private offsetTypeIDFieldSpecified As Boolean
        
        Public Property offsetValue() As Single
            Get
                Return Me.offsetValueField
            End Get
            Set
                Me.offsetValueField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property offsetValueSpecified() As Boolean
            Get
                Return Me.offsetValueFieldSpecified
            End Get
            Set
                Me.offsetValueFieldSpecified = value
            End Set
        End Property
        
        Public Property offsetDescription() As String
            Get
                Return Me.offsetDescriptionField
            End Get
            Set
                Me.offsetDescriptionField = value
            End Set
        End Property
        
        Public Property units() As units
            Get
                Return Me.unitsField
            End Get
            Set
                Me.unitsField = value
            End Set
        End Property
        
        ''' <summary>
        ''' The serializer skips this element whenever the value equals True. Both this attribute
        ''' and the field initializer must change together, or a vertical offset that was omitted
        ''' would read back as False.
        ''' </summary>
        <System.ComponentModel.DefaultValueAttribute(true)>  _
        Public Property offsetIsVertical() As Boolean
            Get
                Return Me.offsetIsVerticalField
            End Get
            Set
                Me.offsetIsVerticalField = value
            End Set
        End Property
        
        Public Property offsetHorizDirectionDegrees() As Integer
            Get
                Return Me.offsetHorizDirectionDegreesField
            End Get
            Set
                Me.offsetHorizDirectionDegreesField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property offsetHorizDirectionDegreesSpecified() As Boolean
            Get
                Return Me.offsetHorizDirectionDegreesFieldSpecified
            End Get
            Set
                Me.offsetHorizDirectionDegreesFieldSpecified = value
            End Set
        End Property
        
        ''' <summary>
        ''' Stored as an XML attribute rather than a child element, and written only when
        ''' offsetTypeIDSpecified is True.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property offsetTypeID() As Integer
            Get
                Return Me.offsetTypeIDField
            End Get
            Set
                Me.offsetTypeIDField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property offsetTypeIDSpecified() As Boolean
            Get
                Return Me.offsetTypeIDFieldSpecified
            End Get
            Set
                Me.offsetTypeIDFieldSpecified = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Unit descriptor defined inline. Its abbreviation, code and type are attributes, and the unit
    ''' name is the element's own text.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.225"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.cuahsi.org/waterML/1.0/")>  _
    Public Class units
        
        Private unitsAbbreviationField As String
        
        Private unitsCodeField As String
        
        ''' <summary>
        ''' Enum-typed attribute. An attribute text that matches no enum member makes
        ''' deserialization fail.
        ''' </summary>
        Private unitsTypeField As unitsTypeEnum
        
        ''' <summary>
        ''' False after reading when the unitsType attribute is absent. In that case unitsType keeps
        ''' the enum's default value, which is not a value the reply supplied.
        ''' </summary>
        Private unitsTypeFieldSpecified As Boolean
        
        Private valueField As String
        
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property unitsAbbreviation() As String
            Get
                Return Me.unitsAbbreviationField
            End Get
            Set
                Me.unitsAbbreviationField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property unitsCode() As String
            Get
                Return Me.unitsCodeField
            End Get
            Set
                Me.unitsCodeField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property unitsType() As unitsTypeEnum
            Get
                Return Me.unitsTypeField
            End Get
            Set
                Me.unitsTypeField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property unitsTypeSpecified() As Boolean
            Get
                Return Me.unitsTypeFieldSpecified
            End Get
            Set
                Me.unitsTypeFieldSpecified = value
            End Set
        End Property
        
        ''' <summary>
        ''' Binds to the text content of the units element, not to a child element.
        ''' </summary>
        <System.Xml.Serialization.XmlTextAttribute()>  _
        Public Property Value() As String
            Get
                Return Me.valueField
            End Get
            Set
                Me.valueField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Contact details for a data source. Every field is optional text, apart from Address, which
    ''' is Object.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.225"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.cuahsi.org/waterML/1.0/")>  _
    Public Class ContactInformationType
        
        Private contactNameField As String
        
        Private typeOfContactField As String
        
        Private phoneField As String
        
        Private emailField As String
        
        ''' <summary>
        ''' Typed as Object, so its runtime type depends on what the serializer reads from the
        ''' address element.
        ''' </summary>
        Private addressField As Object
        
        Public Property ContactName() As String
            Get
                Return Me.contactNameField
            End Get
            Set
                Me.contactNameField = value
            End Set
        End Property
        
        Public Property TypeOfContact() As String
            Get
                Return Me.typeOfContactField
            End Get
            Set
                Me.typeOfContactField = value
            End Set
        End Property
        
        Public Property Phone() As String
            Get
                Return Me.phoneField
            End Get
            Set
                Me.phoneField = value
            End Set
        End Property
        
        Public Property Email() As String
            Get
                Return Me.emailField
            End Get
            Set
                Me.emailField = value
            End Set
        End Property
        
        Public Property Address() As Object
            Get
                Return Me.addressField
            End Get
            Set
                Me.addressField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Descriptive metadata for a source, held as plain strings with no checks or parsing.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.225"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.cuahsi.org/waterML/1.0/")>  _
    Public Class MetaDataType
        
        Private topicCategoryField As String
        
        Private titleField As String
        
        Private abstractField As String
        
        Private profileVersionField As String
        
        Private metadataLinkField As String
        
        Public Property TopicCategory() As String
            Get
                Return Me.topicCategoryField
            End Get
            Set
                Me.topicCategoryField = value
            End Set
        End Property
        
        Public Property Title() As String
            Get
                Return Me.titleField
            End Get
            Set
                Me.titleField = value
            End Set
        End Property
        
        Public Property Abstract() As String
            Get
                Return Me.abstractField
            End Get
            Set
                Me.abstractField = value
            End Set
        End Property
        
        Public Property ProfileVersion() As String
            Get
                Return Me.profileVersionField
            End Get
            Set
                Me.profileVersionField = value
            End Set
        End Property
        
        Public Property MetadataLink() As String
            Get
                Return Me.metadataLinkField
            End Get
            Set
                Me.metadataLinkField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' A data source, with its organization, description, metadata, contacts and link. sourceID is
    ''' an integer attribute guarded by a Specified flag.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.225"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.cuahsi.org/waterML/1.0/")>  _
    Public Class SourceType
        
        Private organizationField As String
        
        Private sourceDescriptionField As String
        
        Private metadataField As MetaDataType
        
        ''' <summary>
        ''' Repeated ContactInformation elements, read into an array with no wrapper.
        ''' </summary>
        Private contactInformationField() As ContactInformationType
        
        Private sourceLinkField As String
        
        ''' <summary>
        ''' An Integer here, while ValueSingleVariable.sourceID is a String. Matching a value to its
        ''' source therefore needs a conversion.
        ''' </summary>
        Private sourceIDField As Integer
        
        ''' <summary>
        ''' Tells a sourceID of zero apart from an absent attribute. It must be True for the
        ''' attribute to be written.
        ''' </summary>
        Private sourceIDFieldSpecified As Boolean
        
        Public Property Organization() As String
            Get
                Return Me.organizationField
            End Get
            Set
                Me.organizationField = value
            End Set
        End Property
        
        Public Property SourceDescription() As String
            Get
                Return Me.sourceDescriptionField
            End Get
            Set
                Me.sourceDescriptionField = value
            End Set
        End Property
        
        Public Property Metadata() As MetaDataType
            Get
                Return Me.metadataField
            End Get
            Set
                Me.metadataField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute("ContactInformation")>  _
        Public Property ContactInformation() As ContactInformationType()
            Get
                Return Me.contactInformationField
            End Get
            Set
                Me.contactInformationField = value
            End Set
        End Property
        
        Public Property SourceLink() As String
            Get
                Return Me.sourceLinkField
            End Get
            Set
                Me.sourceLinkField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property sourceID() As Integer
            Get
                Return Me.sourceIDField
            End Get
            Set
                Me.sourceIDField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property sourceIDSpecified() As Boolean
            Get
                Return Me.sourceIDFieldSpecified
            End Get
            Set
                Me.sourceIDFieldSpecified = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Describes a measurement method. methodID is an Integer attribute, whereas
    ''' ValueSingleVariable.methodID is text.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.225"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.cuahsi.org/waterML/1.0/")>  _
    Public Class MethodType
        
        Private methodDescriptionField As String
        
        Private methodLinkField As String
        
        Private methodIDField As Integer
        
        ''' <summary>
        ''' Controls whether methodID is written, and records whether it was present when read.
        ''' </summary>
        Private methodIDFieldSpecified As Boolean
        
        Public Property MethodDescription() As String
            Get
                Return Me.methodDescriptionField
            End Get
            Set
                Me.methodDescriptionField = value
            End Set
        End Property
        
        Public Property MethodLink() As String
            Get
                Return Me.methodLinkField
            End Get
            Set
                Me.methodLinkField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property methodID() As Integer
            Get
                Return Me.methodIDField
            End Get
            Set
                Me.methodIDField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property methodIDSpecified() As Boolean
            Get
                Return Me.methodIDFieldSpecified
            End Get
            Set
                Me.methodIDFieldSpecified = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' One observation. Every qualifier is an XML attribute, and the measured number is the
    ''' element's text content.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.225"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.cuahsi.org/waterML/1.0/")>  _
    Public Class ValueSingleVariable
        
        Private offsetDescriptionField As String
        
        Private offsetTypeIDField As Integer
        
        Private offsetTypeIDFieldSpecified As Boolean
        
        Private offsetUnitsAbbreviationField As String
        
        Private offsetUnitsCodeField As String
        
        ''' <summary>
        ''' Double precision, unlike OffsetType.offsetValue, which is Single.
        ''' </summary>
        Private offsetValueField As Double
        
        ''' <summary>
        ''' Each Specified flag in this class pairs with the value-typed attribute just before it.
        ''' An attribute left out of the XML leaves its flag False and its value at the type
        ''' default.
        ''' </summary>
        Private offsetValueFieldSpecified As Boolean
        
        Private accuracyStdDevField As Double
        
        Private accuracyStdDevFieldSpecified As Boolean
        
        ''' <summary>
        ''' Enum-typed attribute. Text that matches no member makes the whole reply fail to
        ''' deserialize.
        ''' </summary>
        Private censorCodeField As censorCodeEnum
        
        Private censorCodeFieldSpecified As Boolean
        
        Private codedVocabularyField As Boolean
        
        Private codedVocabularyFieldSpecified As Boolean
        
        Private codedVocabularyTermField As String
        
        ''' <summary>
        ''' The timestamp is kept as the raw attribute string. Callers must parse it themselves, and
        ''' its time zone text is kept unchanged.
        ''' </summary>
        Private dateTimeField As String
        
        ''' <summary>
        ''' Text here, while MethodType.methodID is an Integer.
        ''' </summary>
        Private methodIDField As String
        
        Private qualifiersField As String
        
        ''' <summary>
        ''' Enum-typed attribute that counts as present only when qualityControlLevelSpecified is
        ''' True.
        ''' </summary>
        Private qualityControlLevelField As qualityControlLevelEnum
        
        Private qualityControlLevelFieldSpecified As Boolean
        
        Private sampleIDField As String
        
        Private sourceIDField As String
        
        Private metadataDateTimeField As String
        
        Private oidField As String
        
        ''' <summary>
        ''' Decimal keeps the sent digits exactly. For example, text of 0.1 reads as exactly 0.1D,
        ''' with no binary rounding.
        ''' </summary>
        Private valueField As Decimal
        
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property offsetDescription() As String
            Get
                Return Me.offsetDescriptionField
            End Get
            Set
                Me.offsetDescriptionField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property offsetTypeID() As Integer
            Get
                Return Me.offsetTypeIDField
            End Get
            Set
                Me.offsetTypeIDField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property offsetTypeIDSpecified() As Boolean
            Get
                Return Me.offsetTypeIDFieldSpecified
            End Get
            Set
                Me.offsetTypeIDFieldSpecified = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property offsetUnitsAbbreviation() As String
            Get
                Return Me.offsetUnitsAbbreviationField
            End Get
            Set
                Me.offsetUnitsAbbreviationField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property offsetUnitsCode() As String
            Get
                Return Me.offsetUnitsCodeField
            End Get
            Set
                Me.offsetUnitsCodeField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property offsetValue() As Double
            Get
                Return Me.offsetValueField
            End Get
            Set
                Me.offsetValueField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property offsetValueSpecified() As Boolean
            Get
                Return Me.offsetValueFieldSpecified
            End Get
            Set
                Me.offsetValueFieldSpecified = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property accuracyStdDev() As Double
            Get
                Return Me.accuracyStdDevField
            End Get
            Set
                Me.accuracyStdDevField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property accuracyStdDevSpecified() As Boolean
            Get
                Return Me.accuracyStdDevFieldSpecified
            End Get
            Set
                Me.accuracyStdDevFieldSpecified = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property censorCode() As censorCodeEnum
            Get
                Return Me.censorCodeField
            End Get
            Set
                Me.censorCodeField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property censorCodeSpecified() As Boolean
            Get
                Return Me.censorCodeFieldSpecified
            End Get
            Set
                Me.censorCodeFieldSpecified = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property codedVocabulary() As Boolean
            Get
                Return Me.codedVocabularyField
            End Get
            Set
                Me.codedVocabularyField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property codedVocabularySpecified() As Boolean
            Get
                Return Me.codedVocabularyFieldSpecified
            End Get
            Set
                Me.codedVocabularyFieldSpecified = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property codedVocabularyTerm() As String
            Get
                Return Me.codedVocabularyTermField
            End Get
            Set
                Me.codedVocabularyTermField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property dateTime() As String
            Get
                Return Me.dateTimeField
            End Get
            Set
                Me.dateTimeField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property methodID() As String
            Get
                Return Me.methodIDField
            End Get
            Set
                Me.methodIDField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property qualifiers() As String
            Get
                Return Me.qualifiersField
            End Get
            Set
                Me.qualifiersField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property qualityControlLevel() As qualityControlLevelEnum
            Get
                Return Me.qualityControlLevelField
            End Get
            Set
                Me.qualityControlLevelField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property qualityControlLevelSpecified() As Boolean
            Get
                Return Me.qualityControlLevelFieldSpecified
            End Get
            Set
                Me.qualityControlLevelFieldSpecified = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property sampleID() As String
            Get
                Return Me.sampleIDField
            End Get
            Set
                Me.sampleIDField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property sourceID() As String
            Get
                Return Me.sourceIDField
            End Get
            Set
                Me.sourceIDField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property metadataDateTime() As String
            Get
                Return Me.metadataDateTimeField
            End Get
            Set
                Me.metadataDateTimeField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property oid() As String
            Get
                Return Me.oidField
            End Get
            Set
                Me.oidField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Reads the element text as a Decimal. Text that is not a valid xsd:decimal makes the
        ''' serializer throw InvalidOperationException for the whole reply.
        ''' </summary>
        <System.Xml.Serialization.XmlTextAttribute()>  _
        Public Property Value() As Decimal
            Get
                Return Me.valueField
            End Get
            Set
                Me.valueField = value
            End Set
        End Property
    End Class
    
End Namespace
