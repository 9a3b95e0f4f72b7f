Option Strict Off
Option Explicit On

Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace StoretStation

    ''' <summary>
    ''' Client proxy for the station SOAP service; getStationsForMap returns the WQX stations inside a box.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="StationServiceBinding", [Namespace]:="http://gov.epa.storet.stationservice/StationService.wsdl")>  _
    Public Class StationService
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol

        ''' <summary>
        ''' Reads the StationService endpoint from My.MySettings when each proxy is built. Changing
        ''' that setting, or Url on an instance, redirects getStationsForMap.
        ''' </summary>
        Public Sub New()
            MyBase.New
            Me.Url = Global.WRDB.DataWeb.My.MySettings.Default.WRDBWebData_gov_epa_iaspub_StationService
        End Sub
        ''' <summary>
        ''' This is a blocking RPC call for the stations inside a latitude/longitude box. The four
        ''' bounds are strings passed on unparsed, and nothing here checks that each minimum is
        ''' below its maximum, so swapped bounds reach the server as they are. For example,
        ''' latitudes 33.5 to 34.0 and longitudes -84.5 to -84.0 are sent as "33.5", "34.0",
        ''' "-84.5", "-84.0".
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("urn:gov-epa-storet-stationservice-StationService/getStationsForMap", RequestNamespace:="urn:gov-epa-storet-stationservice-StationService", ResponseNamespace:="urn:gov-epa-storet-stationservice-StationService")>  _
        Public Function getStationsForMap(ByVal minLatitude As String, ByVal maxLatitude As String, ByVal minLongitude As String, ByVal maxLongitude As String) As <System.Xml.Serialization.SoapElementAttribute("return")> Object
            ' The array keeps parameter order: min latitude, max latitude, min longitude, max
            ' longitude. A caller that formats a bound with CStr or ToString under a culture with
            ' a decimal comma sends "33,5" instead of "33.5", because nothing here fixes the
            ' culture.
            Dim results() As Object = Me.Invoke("getStationsForMap", New Object() {minLatitude, maxLatitude, minLongitude, maxLongitude})
            ' Element 0 is the station data as the deserializer built it, passed on untyped. A
            ' server fault surfaces as a SoapException from Invoke before this line.
            Return CType(results(0),Object)
        End Function
    End Class

    ''' <summary>
    ''' Event data for an asynchronous station-catalog call. Like the other classes here, it stores
    ''' the raw return array and exposes element 0 through Result.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class getWebServiceCatalogCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        ''' <summary>
        ''' Friend constructor, so only code in this assembly can create these; the array reference
        ''' is kept as given, not copied.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As Object
            Get
                ' Throws a TargetInvocationException wrapping the stored error, or
                ' InvalidOperationException when the call was cancelled, before any result is
                ' read.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Object)
            End Get
        End Property
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class getStationCharacteristicsForMapCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        ''' <summary>
        ''' The result is handed over unconverted, so a Nothing in element 0 reaches the caller as
        ''' Nothing.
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
    Public Class getStationInfoCompletedEventArgs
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

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class getStationsForMapCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        ''' <summary>
        ''' Result gives element 0 unchanged, as Object, after the same failure check.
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
    Public Class getStationCountCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As Integer
            Get
                Me.RaiseExceptionIfNecessary
                ' This is the only Integer result in this file. Option Strict Off rules apply, so
                ' "7" or a boxed 7 gives 7, Nothing gives 0 and other text throws
                ' InvalidCastException.
                Return CType(Me.results(0),Integer)
            End Get
        End Property
    End Class
End Namespace
