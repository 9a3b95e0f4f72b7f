' A SOAP client for the QWResultService service, with the request and result data classes that it
' exchanges. A caller fills a getResults object with filter arrays and optional coordinates. The
' caller then either calls QWResultService.getResults, which blocks and returns an array of
' organization records, or calls getResultsAsync, after which the getResultsCompleted event
' reports the outcome. The client reads its endpoint from application settings when it is
' constructed. Its Url and UseDefaultCredentials properties share a flag, so default credentials
' switched on for a local endpoint are switched off again when the URL moves to another host,
' unless the caller set them explicitly.
Option Strict Off
Option Explicit On

Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace NwisQwResult
    
    ''' <summary>
    ''' A named schema type. Three single-valued strings are written as child elements, and
    ''' ActivityIdentifier is written as one repeated element per array entry with no wrapper.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.225"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://qwwebservices.usgs.gov/schemas/WQX-Outbound/2_0/")>  _
    Public Class ActivityGroupDataType
        
        Private activityGroupIdentifierField As String
        
        Private activityGroupNameField As String
        
        Private activityGroupTypeCodeField As String
        
        Private activityIdentifierField() As String
        
        Public Property ActivityGroupIdentifier() As String
            Get
                Return Me.activityGroupIdentifierField
            End Get
            Set
                Me.activityGroupIdentifierField = value
            End Set
        End Property
        
        Public Property ActivityGroupName() As String
            Get
                Return Me.activityGroupNameField
            End Get
            Set
                Me.activityGroupNameField = value
            End Set
        End Property
        
        Public Property ActivityGroupTypeCode() As String
            Get
                Return Me.activityGroupTypeCodeField
            End Get
            Set
                Me.activityGroupTypeCodeField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute("ActivityIdentifier")>  _
        Public Property ActivityIdentifier() As String()
            Get
                Return Me.activityIdentifierField
            End Get
            Set
                Me.activityIdentifierField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' A proxy built on SoapHttpClientProtocol. Each instance keeps its own URL, credential setting
    ''' and completion delegate.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="QWResultServiceBinding", [Namespace]:="http://usgs.gov/QWResultService")>  _
    Public Class QWResultService
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Created on the first async call and reused afterwards, so repeated calls do not allocate
        ''' a new delegate.
        ''' </summary>
        Private getResultsOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' True once the caller has chosen a credential setting, or when the starting URL is not
        ''' local. While it is False, the Url setter may switch default credentials off again.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        Public Sub New()
            MyBase.New
            ' The endpoint comes from application settings, so changing the setting redirects
            ' every instance constructed afterwards.
            Me.Url = My.MySettings.Default.WRDBWebData_gov_usgs_qwwebservices_QWResultService
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                Me.UseDefaultCredentials = true
                ' This reset must follow the line above, because the shadowing setter has just
                ' marked the choice as explicit. Left True, the flag would stop the Url setter
                ' from later turning these credentials off.
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' For a non-local starting URL, the flag is set so that the Url setter never
                ' changes credentials on its own.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' Drops default credentials only when moving from a local URL to a non-local one,
                ' and only if the caller never set them. For example, a localhost URL on port 8080
                ' chosen at construction and then replaced by a remote URL turns credentials off.
                ' An explicit UseDefaultCredentials = True survives the same change. The check
                ' reads the old base URL, so it must run before the assignment below.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' Writes the base property directly, bypassing the shadowing setter, so the
                    ' explicit flag stays False.
                    MyBase.UseDefaultCredentials = false
                End If
                MyBase.Url = value
            End Set
        End Property
        
        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                MyBase.UseDefaultCredentials = value
                ' Any assignment counts as explicit, even one that repeats the current value, and
                ' it disables the automatic reset in the Url setter for the rest of the instance's
                ' life.
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        Public Event getResultsCompleted As getResultsCompletedEventHandler
        
        ''' <summary>
        ''' Document/literal style with bare parameters. The request object itself becomes the
        ''' getResults body element, and the reply is read as a WQX element whose Organization
        ''' children fill the returned array.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function getResults(<System.Xml.Serialization.XmlElementAttribute("getResults", [Namespace]:="http://usgs.gov/QWResultService")> ByVal getResults1 As getResults) As <System.Xml.Serialization.XmlArrayAttribute("WQX", [Namespace]:="http://qwwebservices.usgs.gov/schemas/WQX-Outbound/2_0/"), System.Xml.Serialization.XmlArrayItemAttribute("Organization", IsNullable:=false)> OrganizationDataType()
            ' Invoke blocks until the reply arrives and throws on a SOAP fault or transport error.
            ' Index 0 of its results holds the return value.
            Dim results() As Object = Me.Invoke("getResults", New Object() {getResults1})
            Return CType(results(0),OrganizationDataType())
        End Function
        
        Public Overloads Sub getResultsAsync(ByVal getResults1 As getResults)
            Me.getResultsAsync(getResults1, Nothing)
        End Sub
        
        Public Overloads Sub getResultsAsync(ByVal getResults1 As getResults, ByVal userState As Object)
            If (Me.getResultsOperationCompleted Is Nothing) Then
                Me.getResultsOperationCompleted = AddressOf Me.OngetResultsOperationCompleted
            End If
            ' Returns at once. The completion callback is posted through the synchronization
            ' context captured at call time, so in a UI application the event is raised on the
            ' calling thread.
            Me.InvokeAsync("getResults", New Object() {getResults1}, Me.getResultsOperationCompleted, userState)
        End Sub
        
        Private Sub OngetResultsOperationCompleted(ByVal arg As Object)
            ' With no handler attached, the outcome, including any error, is discarded.
            If (Not (Me.getResultsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Copies the results, error, cancel flag and user state of the finished call into
                ' the typed event arguments, then raises the event with this client as the sender.
                RaiseEvent getResultsCompleted(Me, New getResultsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Cancels the pending call that was started with this same userState object. A different
        ''' object matches no call.
        ''' </summary>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub
        
        ''' <summary>
        ''' Returns True only for the host localhost, compared without regard to case, on port 1024
        ''' or above. A localhost URL on port 8080 is local, the same host on port 80 is not, and
        ''' any other host name is never local.
        ''' </summary>
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            ' A string that is not an absolute URI makes this constructor throw, and the exception
            ' reaches the constructor or Url setter that made the check.
            Dim wsUri As System.Uri = New System.Uri(url)
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class
    
    ''' <summary>
    ''' Query filter sent as the getResults body. Each array property is written as repeated
    ''' elements named in its attribute, one per entry. A Nothing array writes nothing, so unset
    ''' filters are simply absent from the request.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.225"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://usgs.gov/QWResultService")>  _
    Public Class getResults
        
        Private organizationField() As String
        
        Private bBoxField() As String
        
        ''' <summary>
        ''' Within, Lat and Long are value types, so each is paired with a Specified flag that
        ''' decides whether it is sent at all.
        ''' </summary>
        Private withinField As Single
        
        Private withinFieldSpecified As Boolean
        
        Private latField As Decimal
        
        Private latFieldSpecified As Boolean
        
        Private longField As Decimal
        
        Private longFieldSpecified As Boolean
        
        Private statecodeField() As String
        
        Private countycodeField() As String
        
        Private siteTypeField() As String
        
        Private siteidField() As String
        
        Private hucField() As String
        
        Private sampleMediaField() As String
        
        Private characteristicTypeField() As String
        
        Private characteristicNameField() As String
        
        Private pCodeField() As String
        
        Private activityIdField() As String
        
        Private startDateLoField As String
        
        Private startDateHiField As String
        
        <System.Xml.Serialization.XmlElementAttribute("Organization")>  _
        Public Property Organization() As String()
            Get
                Return Me.organizationField
            End Get
            Set
                Me.organizationField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute("BBox")>  _
        Public Property BBox() As String()
            Get
                Return Me.bBoxField
            End Get
            Set
                Me.bBoxField = value
            End Set
        End Property
        
        Public Property Within() As Single
            Get
                Return Me.withinField
            End Get
            Set
                Me.withinField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Within is written only when WithinSpecified is True, so setting Within alone leaves it
        ''' out of the request. The same rule pairs Lat with LatSpecified and Long with
        ''' LongSpecified.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property WithinSpecified() As Boolean
            Get
                Return Me.withinFieldSpecified
            End Get
            Set
                Me.withinFieldSpecified = value
            End Set
        End Property
        
        ''' <summary>
        ''' Decimal keeps coordinate digits exactly as given instead of rounding them through binary
        ''' floating point.
        ''' </summary>
        Public Property Lat() As Decimal
            Get
                Return Me.latField
            End Get
            Set
                Me.latField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property LatSpecified() As Boolean
            Get
                Return Me.latFieldSpecified
            End Get
            Set
                Me.latFieldSpecified = value
            End Set
        End Property
        
        ''' <summary>
        ''' The brackets escape the Long keyword. The element and property are still named Long.
        ''' </summary>
        Public Property [Long]() As Decimal
            Get
                Return Me.longField
            End Get
            Set
                Me.longField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property LongSpecified() As Boolean
            Get
                Return Me.longFieldSpecified
            End Get
            Set
                Me.longFieldSpecified = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute("Statecode")>  _
        Public Property Statecode() As String()
            Get
                Return Me.statecodeField
            End Get
            Set
                Me.statecodeField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute("Countycode")>  _
        Public Property Countycode() As String()
            Get
                Return Me.countycodeField
            End Get
            Set
                Me.countycodeField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute("SiteType")>  _
        Public Property SiteType() As String()
            Get
                Return Me.siteTypeField
            End Get
            Set
                Me.siteTypeField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute("Siteid")>  _
        Public Property Siteid() As String()
            Get
                Return Me.siteidField
            End Get
            Set
                Me.siteidField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute("Huc")>  _
        Public Property Huc() As String()
            Get
                Return Me.hucField
            End Get
            Set
                Me.hucField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute("SampleMedia")>  _
        Public Property SampleMedia() As String()
            Get
                Return Me.sampleMediaField
            End Get
            Set
                Me.sampleMediaField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute("CharacteristicType")>  _
        Public Property CharacteristicType() As String()
            Get
                Return Me.characteristicTypeField
            End Get
            Set
                Me.characteristicTypeField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute("CharacteristicName")>  _
        Public Property CharacteristicName() As String()
            Get
                Return Me.characteristicNameField
            End Get
            Set
                Me.characteristicNameField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute("PCode")>  _
        Public Property PCode() As String()
            Get
                Return Me.pCodeField
            End Get
            Set
                Me.pCodeField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute("ActivityId")>  _
        Public Property ActivityId() As String()
            Get
                Return Me.activityIdField
            End Get
            Set
                Me.activityIdField = value
            End Set
        End Property
        
        ''' <summary>
        ''' The date bounds are strings and are not parsed here, so their format is whatever the
        ''' caller supplies and the service accepts.
        ''' </summary>
        Public Property StartDateLo() As String
            Get
                Return Me.startDateLoField
            End Get
            Set
                Me.startDateLoField = value
            End Set
        End Property
        
        Public Property StartDateHi() As String
            Get
                Return Me.startDateHiField
            End Get
            Set
                Me.startDateHiField = value
            End Set
        End Property
    End Class
End Namespace
