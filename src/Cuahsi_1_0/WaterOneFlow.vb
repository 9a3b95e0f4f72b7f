Option Strict Off
Option Explicit On

Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace Cuahsi_1_0

    ''' <summary>
    ''' SOAP client for the WaterOneFlow 1.0 binding; only GetValues, which returns the WaterML
    ''' document as a string, is called.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="WaterOneFlow", [Namespace]:="http://www.cuahsi.org/his/1.0/ws/")>  _
    Public Class WaterOneFlow
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol

        ''' <summary>
        ''' The endpoint comes from application settings each time a client is made; set Url
        ''' afterwards to target another server.
        ''' </summary>
        Public Sub New()
            ' The base constructor prepares the SOAP HTTP client before Url is assigned.
            MyBase.New
            Me.Url = Global.WRDB.DataWeb.My.MySettings.Default.WRDBWebData_edu_sdsc_river_WaterOneFlow
        End Sub

        ''' <summary>
        ''' Document/literal, wrapped: the five arguments become child elements of one GetValues
        ''' element in the 1.0 namespace, no SOAP encoding types are written, and the first string
        ''' is sent as the SOAPAction.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.cuahsi.org/his/1.0/ws/GetValues", RequestNamespace:="http://www.cuahsi.org/his/1.0/ws/", ResponseNamespace:="http://www.cuahsi.org/his/1.0/ws/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetValues(ByVal location As String, ByVal variable As String, ByVal startDate As String, ByVal endDate As String, ByVal authToken As String) As String
            ' Invoke serializes the arguments in this order and blocks until the reply arrives.
            ' SOAP faults and HTTP errors surface as exceptions here, not as a return value.
            Dim results() As Object = Me.Invoke("GetValues", New Object() {location, variable, startDate, endDate, authToken})
            ' The one return part is the WaterML text, returned unparsed, so any XML reading is
            ' left to the caller.
            Return CType(results(0),String)
        End Function
    End Class

    ''' <summary>
    ''' WaterML 1.0 types named by the classes beside this file; their content is not read.
    ''' </summary>
    <System.SerializableAttribute(), System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.cuahsi.org/waterML/1.0/")>  _
    Partial Public Class SiteInfoResponseType
    End Class

    <System.SerializableAttribute(), System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.cuahsi.org/waterML/1.0/")>  _
    Partial Public Class TimeSeriesResponseType
    End Class

    <System.SerializableAttribute(), System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.cuahsi.org/waterML/1.0/")>  _
    Partial Public Class QueryInfoType
    End Class

    <System.SerializableAttribute(), System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.cuahsi.org/waterML/1.0/")>  _
    Partial Public Class VariableInfoType
    End Class

    <System.SerializableAttribute(), System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.cuahsi.org/waterML/1.0/")>  _
    Partial Public Class units
    End Class

    <System.SerializableAttribute(), System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.cuahsi.org/waterML/1.0/")>  _
    Partial Public Class NoteType
    End Class

    <System.SerializableAttribute(), System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.cuahsi.org/waterML/1.0/")>  _
    Partial Public Class MethodType
    End Class

    <System.SerializableAttribute(), System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.cuahsi.org/waterML/1.0/")>  _
    Partial Public Class SourceType
    End Class

    <System.SerializableAttribute(), System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.cuahsi.org/waterML/1.0/")>  _
    Partial Public Class SiteInfoType
    End Class
End Namespace
