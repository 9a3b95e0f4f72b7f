Option Strict Off
Option Explicit On

Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace NwisQwStation

    ''' <summary>
    ''' Client for the water-quality station service; getStations returns the WQX Organization
    ''' elements with their monitoring locations.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="QWStationServiceBinding", [Namespace]:="http://usgs.gov/QWStationService")>  _
    Public Class QWStationService
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol

        ''' <summary>
        ''' As with the other clients, the endpoint URL is read from application settings each time
        ''' a client is made.
        ''' </summary>
        Public Sub New()
            ' The base constructor sets up the HTTP client before Url is assigned.
            MyBase.New
            Me.Url = My.MySettings.Default.WRDBWebData_gov_usgs_qwwebservices_QWStationService
        End Sub

        ''' <summary>
        ''' Empty SOAPAction and Bare style: the getStations object alone is the body, written as
        ''' one getStations element in the QWStationService namespace, not wrapped in an operation
        ''' element.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function getStations(<System.Xml.Serialization.XmlElementAttribute("getStations", [Namespace]:="http://usgs.gov/QWStationService")> ByVal getStations1 As getStations) As <System.Xml.Serialization.XmlArrayAttribute("WQX", [Namespace]:="http://qwwebservices.usgs.gov/schemas/WQX-Outbound/2_0/"), System.Xml.Serialization.XmlArrayItemAttribute("Organization", IsNullable:=false)> OrganizationDataType()
            ' Per the return attributes, the reply is read as a WQX element whose Organization
            ' children fill the array; faults come back as exceptions from Invoke.
            Dim results() As Object = Me.Invoke("getStations", New Object() {getStations1})
            ' Only the first result part is used; it is that Organization array.
            Return CType(results(0),OrganizationDataType())
        End Function
    End Class

    ''' <summary>
    ''' Request filter for getStations; each BBox entry is "west,south,east,north".
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.225"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://usgs.gov/QWStationService")>  _
    Public Class getStations

        ''' <summary>
        ''' One string per box; several boxes in one request go out as separate BBox elements.
        ''' </summary>
        Private bBoxField() As String

        ''' <summary>
        ''' Flat repeated elements with no wrapper: {"-85,33,-84,34"} is sent as a single BBox
        ''' element holding that text.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("BBox")>  _
        Public Property BBox() As String()
            Get
                Return Me.bBoxField
            End Get
            Set
                Me.bBoxField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Shares its name with the results-side type but is a separate class in this namespace,
    ''' holding a description and locations instead of activities.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.225"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://qwwebservices.usgs.gov/schemas/WQX-Outbound/2_0/")>  _
    Public Class OrganizationDataType

        ''' <summary>
        ''' Who owns the locations below: identifier and formal name.
        ''' </summary>
        Private organizationDescriptionField As OrganizationDescriptionDataType

        ''' <summary>
        ''' Nothing when an organization lists no MonitoringLocation children, not an empty array.
        ''' </summary>
        Private monitoringLocationField() As MonitoringLocationDataType

        Public Property OrganizationDescription() As OrganizationDescriptionDataType
            Get
                Return Me.organizationDescriptionField
            End Get
            Set
                Me.organizationDescriptionField = value
            End Set
        End Property

        ''' <summary>
        ''' Each MonitoringLocation is a direct child of Organization, with no wrapper element.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("MonitoringLocation")>  _
        Public Property MonitoringLocation() As MonitoringLocationDataType()
            Get
                Return Me.monitoringLocationField
            End Get
            Set
                Me.monitoringLocationField = value
            End Set
        End Property
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.225"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://qwwebservices.usgs.gov/schemas/WQX-Outbound/2_0/")>  _
    Public Class OrganizationDescriptionDataType

        ''' <summary>
        ''' The organization's identifier text as sent by the service.
        ''' </summary>
        Private organizationIdentifierField As String

        Private organizationFormalNameField As String

        Public Property OrganizationIdentifier() As String
            Get
                Return Me.organizationIdentifierField
            End Get
            Set
                Me.organizationIdentifierField = value
            End Set
        End Property

        Public Property OrganizationFormalName() As String
            Get
                Return Me.organizationFormalNameField
            End Get
            Set
                Me.organizationFormalNameField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' One site, with identity and position held as separate child elements.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.225"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://qwwebservices.usgs.gov/schemas/WQX-Outbound/2_0/")>  _
    Public Class MonitoringLocationDataType

        ''' <summary>
        ''' Name, type and codes of the site; Nothing if the element is missing.
        ''' </summary>
        Private monitoringLocationIdentityField As MonitoringLocationIdentityDataType

        ''' <summary>
        ''' Coordinates; Nothing if the element is missing, so check it before reading latitude or
        ''' longitude.
        ''' </summary>
        Private monitoringLocationGeospatialField As MonitoringLocationGeospatialDataType

        Public Property MonitoringLocationIdentity() As MonitoringLocationIdentityDataType
            Get
                Return Me.monitoringLocationIdentityField
            End Get
            Set
                Me.monitoringLocationIdentityField = value
            End Set
        End Property

        Public Property MonitoringLocationGeospatial() As MonitoringLocationGeospatialDataType
            Get
                Return Me.monitoringLocationGeospatialField
            End Get
            Set
                Me.monitoringLocationGeospatialField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' All four identity fields are text, with no parsing of type or code.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.225"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://qwwebservices.usgs.gov/schemas/WQX-Outbound/2_0/")>  _
    Public Class MonitoringLocationIdentityDataType

        ''' <summary>
        ''' The location's identifier, kept exactly as sent.
        ''' </summary>
        Private monitoringLocationIdentifierField As String

        Private monitoringLocationNameField As String

        ''' <summary>
        ''' The site type as a descriptive name rather than a code.
        ''' </summary>
        Private monitoringLocationTypeNameField As String

        ''' <summary>
        ''' The twelve-digit hydrologic unit code is kept as a string so leading zeros survive.
        ''' </summary>
        Private hUCTwelveDigitCodeField As String

        Public Property MonitoringLocationIdentifier() As String
            Get
                Return Me.monitoringLocationIdentifierField
            End Get
            Set
                Me.monitoringLocationIdentifierField = value
            End Set
        End Property

        Public Property MonitoringLocationName() As String
            Get
                Return Me.monitoringLocationNameField
            End Get
            Set
                Me.monitoringLocationNameField = value
            End Set
        End Property

        Public Property MonitoringLocationTypeName() As String
            Get
                Return Me.monitoringLocationTypeNameField
            End Get
            Set
                Me.monitoringLocationTypeNameField = value
            End Set
        End Property

        Public Property HUCTwelveDigitCode() As String
            Get
                Return Me.hUCTwelveDigitCodeField
            End Get
            Set
                Me.hUCTwelveDigitCodeField = value
            End Set
        End Property
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.225"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://qwwebservices.usgs.gov/schemas/WQX-Outbound/2_0/")>  _
    Public Class MonitoringLocationGeospatialDataType

        ''' <summary>
        ''' Decimal keeps the sent digits without binary rounding; as a value type it reads 0 when
        ''' the element is absent, which looks the same as a real 0.
        ''' </summary>
        Private latitudeMeasureField As Decimal

        ''' <summary>
        ''' As for latitude: Decimal, and 0 when absent.
        ''' </summary>
        Private longitudeMeasureField As Decimal

        Public Property LatitudeMeasure() As Decimal
            Get
                Return Me.latitudeMeasureField
            End Get
            Set
                Me.latitudeMeasureField = value
            End Set
        End Property

        Public Property LongitudeMeasure() As Decimal
            Get
                Return Me.longitudeMeasureField
            End Get
            Set
                Me.longitudeMeasureField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Completion arguments for an asynchronous getStations call, built like those for getResults.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class getStationsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        ''' <summary>
        ''' Raw parts from Invoke, held until Result is read.
        ''' </summary>
        Private results() As Object

        ''' <summary>
        ''' Friend, so only this assembly creates it.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As OrganizationDataType()
            Get
                ' Throws InvalidOperationException on cancellation, or TargetInvocationException
                ' wrapping the error on failure, before any part is read.
                Me.RaiseExceptionIfNecessary
                ' Part 0 is the Organization array, as in getStations.
                Return CType(Me.results(0),OrganizationDataType())
            End Get
        End Property
    End Class
End Namespace
