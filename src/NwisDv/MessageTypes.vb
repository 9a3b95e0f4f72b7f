' Defines the XML message classes for the getDV and getIDA SOAP operations, plus the
' event-argument types that their asynchronous calls deliver. XmlSerializer maps each class
' through the attributes on its members. Plain properties become child elements, XmlAttribute
' properties become attributes, and XmlText properties become element text. XmlIgnore flags such
' as ZSpecified decide whether an optional value is written. The caller fills the request objects
' getDV and getIDA, which are serialized as the call body. Replies arrive in getDVResponse or
' getIDAResponse, whose single property holds the time-series response from the shared schema
' namespace. The completed-event-args classes keep the raw result array of an async call, and
' their Result property rethrows any stored error or cancellation before it returns the typed
' value.
Option Strict Off
Option Explicit On

Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace NwisDv
    
    ''' <summary>
    ''' Holds a default zone and a daylight-saving zone side by side. The two properties are
    ''' independent, and nothing here checks that they agree. AnonymousType means the schema defines
    ''' this type inline inside its parent element, so it has no schema type name of its own.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.225"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.cuahsi.org/waterML/1.0/")>  _
    Public Class timeZoneInfo
        
        Private defaultTimeZoneField As timeZoneInfoDefaultTimeZone
        
        Private daylightSavingsTimeZoneField As timeZoneInfoDaylightSavingsTimeZone
        
        ''' <summary>
        ''' IsNullable makes the serializer write a Nothing zone as an element marked xsi:nil
        ''' instead of leaving it out, so the defaultTimeZone element is present in the output
        ''' whether or not a zone was set.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property defaultTimeZone() As timeZoneInfoDefaultTimeZone
            Get
                Return Me.defaultTimeZoneField
            End Get
            Set
                Me.defaultTimeZoneField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property daylightSavingsTimeZone() As timeZoneInfoDaylightSavingsTimeZone
            Get
                Return Me.daylightSavingsTimeZoneField
            End Get
            Set
                Me.daylightSavingsTimeZoneField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Both values stay as raw attribute strings. The offset is neither parsed nor validated here,
    ''' so any code that does arithmetic on it must parse it first. A Nothing value leaves its
    ''' attribute out of the XML.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.225"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.cuahsi.org/waterML/1.0/")>  _
    Public Class timeZoneInfoDefaultTimeZone
        
        Private zoneAbbreviationField As String
        
        Private zoneOffsetField As String
        
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property ZoneAbbreviation() As String
            Get
                Return Me.zoneAbbreviationField
            End Get
            Set
                Me.zoneAbbreviationField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property ZoneOffset() As String
            Get
                Return Me.zoneOffsetField
            End Get
            Set
                Me.zoneOffsetField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Has the same shape as the default-zone class but is a separate type, so a value from one
    ''' cannot be assigned to the other without copying each attribute.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.225"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.cuahsi.org/waterML/1.0/")>  _
    Public Class timeZoneInfoDaylightSavingsTimeZone
        
        Private zoneAbbreviationField As String
        
        Private zoneOffsetField As String
        
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property ZoneAbbreviation() As String
            Get
                Return Me.zoneAbbreviationField
            End Get
            Set
                Me.zoneAbbreviationField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property ZoneOffset() As String
            Get
                Return Me.zoneOffsetField
            End Get
            Set
                Me.zoneOffsetField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Combines one geographic location with any number of local coordinate sets. Each localSiteXY
    ''' array entry is written as a sibling element, with no wrapper element around the group, and a
    ''' Nothing array writes none.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.225"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.cuahsi.org/waterML/1.0/")>  _
    Public Class SiteInfoTypeGeoLocation
        
        Private geogLocationField As GeogLocationType
        
        ''' <summary>
        ''' Order in this array is the order of the localSiteXY elements in the XML, both when
        ''' writing and when reading.
        ''' </summary>
        Private localSiteXYField() As SiteInfoTypeGeoLocationLocalSiteXY
        
        Public Property geogLocation() As GeogLocationType
            Get
                Return Me.geogLocationField
            End Get
            Set
                Me.geogLocationField = value
            End Set
        End Property
        
        ''' <summary>
        ''' On an array element, IsNullable applies to the items: a Nothing entry is written as a
        ''' nil localSiteXY element rather than skipped, so the element count matches the array
        ''' length.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("localSiteXY", IsNullable:=true)>  _
        Public Property localSiteXY() As SiteInfoTypeGeoLocationLocalSiteXY()
            Get
                Return Me.localSiteXYField
            End Get
            Set
                Me.localSiteXYField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' X and Y are non-nullable Doubles with no Specified companion, so they are always written,
    ''' and an unset pair serializes as 0 and 0. Z is optional and depends on ZSpecified.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.225"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.cuahsi.org/waterML/1.0/")>  _
    Public Class SiteInfoTypeGeoLocationLocalSiteXY
        
        Private xField As Double
        
        Private yField As Double
        
        Private zField As Double
        
        ''' <summary>
        ''' Backs ZSpecified. It is separate from zField because a Double cannot itself signal that
        ''' it is absent.
        ''' </summary>
        Private zFieldSpecified As Boolean
        
        Private noteField() As SiteInfoTypeGeoLocationLocalSiteXYNote
        
        Private projectionInformationField As String
        
        Public Property X() As Double
            Get
                Return Me.xField
            End Get
            Set
                Me.xField = value
            End Set
        End Property
        
        Public Property Y() As Double
            Get
                Return Me.yField
            End Get
            Set
                Me.yField = value
            End Set
        End Property
        
        Public Property Z() As Double
            Get
                Return Me.zField
            End Get
            Set
                Me.zField = value
            End Set
        End Property
        
        ''' <summary>
        ''' XmlSerializer finds this flag by its name. When it is False, Z is left out on write even
        ''' if it holds a number, and on read the flag is set True only when a Z element was
        ''' present. For example, setting Z = 12.5 while ZSpecified stays False writes only X and Y,
        ''' so callers that assign Z must also set this flag.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property ZSpecified() As Boolean
            Get
                Return Me.zFieldSpecified
            End Get
            Set
                Me.zFieldSpecified = value
            End Set
        End Property
        
        ''' <summary>
        ''' Notes are written as repeated note elements, and Nothing entries become nil elements
        ''' because of IsNullable.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("note", IsNullable:=true)>  _
        Public Property note() As SiteInfoTypeGeoLocationLocalSiteXYNote()
            Get
                Return Me.noteField
            End Get
            Set
                Me.noteField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Written as an attribute of the coordinate element. A Nothing value omits the attribute.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property projectionInformation() As String
            Get
                Return Me.projectionInformationField
            End Get
            Set
                Me.projectionInformationField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' A link-style note. type, href, show and title become attributes, and Value becomes the
    ''' element's text. A note with only Value set serializes as a bare element holding that text,
    ''' and each Nothing attribute is omitted.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.225"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.cuahsi.org/waterML/1.0/")>  _
    Public Class SiteInfoTypeGeoLocationLocalSiteXYNote
        
        Private typeField As String
        
        Private hrefField As String
        
        Private showField As String
        
        Private titleField As String
        
        Private valueField As String
        
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property type() As String
            Get
                Return Me.typeField
            End Get
            Set
                Me.typeField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property href() As String
            Get
                Return Me.hrefField
            End Get
            Set
                Me.hrefField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property show() As String
            Get
                Return Me.showField
            End Get
            Set
                Me.showField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property title() As String
            Get
                Return Me.titleField
            End Get
            Set
                Me.titleField = value
            End Set
        End Property
        
        ''' <summary>
        ''' XmlText places this string directly inside the element instead of in a child element.
        ''' Only one member of a class can carry it.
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
    ''' Has the same layout as the coordinate note and the standalone note class. The three are
    ''' distinct types, so converting between them means copying each of the five members.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.225"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.cuahsi.org/waterML/1.0/")>  _
    Public Class SiteInfoTypeNote
        
        Private typeField As String
        
        Private hrefField As String
        
        Private showField As String
        
        Private titleField As String
        
        Private valueField As String
        
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property type() As String
            Get
                Return Me.typeField
            End Get
            Set
                Me.typeField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property href() As String
            Get
                Return Me.hrefField
            End Get
            Set
                Me.hrefField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property show() As String
            Get
                Return Me.showField
            End Get
            Set
                Me.showField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property title() As String
            Get
                Return Me.titleField
            End Get
            Set
                Me.titleField = value
            End Set
        End Property
        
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
    ''' Not anonymous, so it maps to a named schema type that other elements can refer to. A series
    ''' holds one source and one variable, but it may carry several values blocks.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.225"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.cuahsi.org/waterML/1.0/")>  _
    Public Class TimeSeriesType
        
        Private sourceInfoField As SourceInfoType
        
        Private variableField As VariableInfoType
        
        ''' <summary>
        ''' One entry per values element. The entries are written in array order with no wrapper
        ''' element.
        ''' </summary>
        Private valuesField() As TsValuesSingleVariableType
        
        Private nameField As String
        
        Public Property sourceInfo() As SourceInfoType
            Get
                Return Me.sourceInfoField
            End Get
            Set
                Me.sourceInfoField = value
            End Set
        End Property
        
        Public Property variable() As VariableInfoType
            Get
                Return Me.variableField
            End Get
            Set
                Me.variableField = value
            End Set
        End Property
        
        ''' <summary>
        ''' This array has no IsNullable setting, so Nothing entries are skipped on write instead of
        ''' being emitted as nil elements, and the written count can be lower than the array length.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("values")>  _
        Public Property values() As TsValuesSingleVariableType()
            Get
                Return Me.valuesField
            End Get
            Set
                Me.valuesField = value
            End Set
        End Property
        
        ''' <summary>
        ''' The series name is written as an attribute. A Nothing name omits it.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property name() As String
            Get
                Return Me.nameField
            End Get
            Set
                Me.nameField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' The wrapper element belongs to the service's own namespace, while its child is placed in the
    ''' shared time-series namespace by the attribute on timeSeriesResponse. A reply whose child
    ''' uses another namespace is ignored by the serializer and leaves the property as Nothing.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.225"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://nwis.usgs.gov/")>  _
    Public Class getDVResponse
        
        Private timeSeriesResponseField As TimeSeriesResponseType
        
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://www.cuahsi.org/waterML/1.0/")>  _
        Public Property timeSeriesResponse() As TimeSeriesResponseType
            Get
                Return Me.timeSeriesResponseField
            End Get
            Set
                Me.timeSeriesResponseField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Request body for the getDV call. Every parameter, including both dates, is a plain string
    ''' that is passed through exactly as written, so formatting and range checks rest with the
    ''' caller or the server. A Nothing property leaves its element out of the request.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.225"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://nwis.usgs.gov/")>  _
    Public Class getDV
        
        Private siteNumField As String
        
        Private parameterCodeField As String
        
        Private statisticCodeField As String
        
        Private startDateField As String
        
        Private endDateField As String
        
        Private agencyCodeField As String
        
        ''' <summary>
        ''' Unqualified form writes each child element without a namespace, while the enclosing
        ''' getDV element keeps the service namespace. The same form is used on all six properties.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property siteNum() As String
            Get
                Return Me.siteNumField
            End Get
            Set
                Me.siteNumField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property parameterCode() As String
            Get
                Return Me.parameterCodeField
            End Get
            Set
                Me.parameterCodeField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property statisticCode() As String
            Get
                Return Me.statisticCodeField
            End Get
            Set
                Me.statisticCodeField = value
            End Set
        End Property
        
        ''' <summary>
        ''' The start date is not parsed here, so a value in the wrong format is only caught, if at
        ''' all, by the server.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property startDate() As String
            Get
                Return Me.startDateField
            End Get
            Set
                Me.startDateField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property endDate() As String
            Get
                Return Me.endDateField
            End Get
            Set
                Me.endDateField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property agencyCode() As String
            Get
                Return Me.agencyCodeField
            End Get
            Set
                Me.agencyCodeField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Data carrier for a single message element. It does not derive from System.Exception, so
    ''' despite its name it cannot be thrown or caught as an exception.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.225"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://nwis.usgs.gov/")>  _
    Public Class ServerException
        
        Private messageField As String
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property message() As String
            Get
                Return Me.messageField
            End Get
            Set
                Me.messageField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Has the same single-message shape as ServerException. Only the type name, and so the XML
    ''' type it maps to, tells the two apart.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.225"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://nwis.usgs.gov/")>  _
    Public Class MissingDataException
        
        Private messageField As String
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property message() As String
            Get
                Return Me.messageField
            End Get
            Set
                Me.messageField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' The same wrapper as getDVResponse, so both operations return the identical time-series
    ''' response type, and code that reads one reply can read the other.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.225"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://nwis.usgs.gov/")>  _
    Public Class getIDAResponse
        
        Private timeSeriesResponseField As TimeSeriesResponseType
        
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://www.cuahsi.org/waterML/1.0/")>  _
        Public Property timeSeriesResponse() As TimeSeriesResponseType
            Get
                Return Me.timeSeriesResponseField
            End Get
            Set
                Me.timeSeriesResponseField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Takes only a site and a date range, unlike getDV, which also takes parameter, statistic and
    ''' agency codes. The dates are again strings that are not checked here.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.225"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://nwis.usgs.gov/")>  _
    Public Class getIDA
        
        Private siteNumField As String
        
        Private startDateField As String
        
        Private endDateField As String
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property siteNum() As String
            Get
                Return Me.siteNumField
            End Get
            Set
                Me.siteNumField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property startDate() As String
            Get
                Return Me.startDateField
            End Get
            Set
                Me.startDateField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property endDate() As String
            Get
                Return Me.endDateField
            End Get
            Set
                Me.endDateField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' A standalone note type with the same attribute-plus-text layout as the two nested note
    ''' classes above.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.225"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.cuahsi.org/waterML/1.0/")>  _
    Public Class note
        
        Private typeField As String
        
        Private hrefField As String
        
        Private showField As String
        
        Private titleField As String
        
        Private valueField As String
        
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property type() As String
            Get
                Return Me.typeField
            End Get
            Set
                Me.typeField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property href() As String
            Get
                Return Me.hrefField
            End Get
            Set
                Me.hrefField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property show() As String
            Get
                Return Me.showField
            End Get
            Set
                Me.showField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property title() As String
            Get
                Return Me.titleField
            End Get
            Set
                Me.titleField = value
            End Set
        End Property
        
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
    ''' Carries the outcome of an asynchronous getDV call to its completion handler. The base class
    ''' stores the error, the cancel flag and the user state, and this class adds the raw results.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class getDVCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Raw object array from the SOAP invoke. Only index 0 is ever read.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Friend means only code in this assembly can create these arguments. The base constructor
        ''' keeps the exception and cancel flag that Result checks later.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As TimeSeriesResponseType
            Get
                ' Throws before the cast when the call failed or was cancelled. A stored error
                ' surfaces wrapped in a TargetInvocationException, and a cancellation surfaces as
                ' an InvalidOperationException. Handlers should therefore check Error or Cancelled
                ' before they read Result.
                Me.RaiseExceptionIfNecessary
                ' Index 0 holds the return value. CType throws InvalidCastException if that slot
                ' holds another type, and it yields Nothing if the slot is Nothing.
                Return CType(Me.results(0),TimeSeriesResponseType)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Identical to the getDV arguments. It differs only in which operation's completion raises it.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class getIDACompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As TimeSeriesResponseType
            Get
                ' Same order as in the getDV arguments: any error or cancellation is rethrown
                ' before results(0) is cast.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),TimeSeriesResponseType)
            End Get
        End Property
    End Class
End Namespace
