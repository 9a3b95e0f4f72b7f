' Holds the XML data classes and asynchronous completion-argument classes used to exchange
' water-observation catalog, site, variable and value data with a web service through
' XmlSerializer. Attributes on each property decide whether it is written as a child element, an
' XML attribute or text content, and the class-level XmlType places every data type in the same
' XML namespace. Optional value-type members come in pairs with an XmlIgnore Boolean whose name
' ends in Specified. The serializer checks that flag before writing the value and sets it after
' reading the value, so callers must set both. The classes nest into a tree: site holds
' seriesCatalogType entries, which hold seriesCatalogTypeSeries, which reference variable,
' time-interval, method, source and quality-control objects. The EventArgs classes carry the
' outcome of asynchronous calls and rethrow any stored failure when Result is read.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace Cuahsi_1_0
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.225"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.cuahsi.org/waterML/1.0/")>  _
    Partial Public Class OffsetType
        
        ''' <summary>
        ''' Has no Specified partner, so this value is written on every serialization; an instance
        ''' that was never assigned sends 0.
        ''' </summary>
        Private offsetValueField As Single
        
        ''' <summary>
        ''' A Nothing string is left out of the output rather than written as an empty element.
        ''' </summary>
        Private offsetDescriptionField As String
        
        Private unitsField As units
        
        ''' <summary>
        ''' Starts as True to match DefaultValue(true) on offsetIsVertical. The serializer omits the
        ''' element while the value equals that default, and when a document lacks the element the
        ''' field keeps this initial True instead of falling back to False.
        ''' </summary>
        Private offsetIsVerticalField As Boolean = true
        
        Private offsetHorizDirectionDegreesField As Integer
        
        ''' <summary>
        ''' Backs offsetHorizDirectionDegreesSpecified. While it is False the direction is not
        ''' serialized at all, which lets a direction of 0 be told apart from an absent one.
        ''' </summary>
        Private offsetHorizDirectionDegreesFieldSpecified As Boolean
        
        Private offsetTypeIDField As Integer
        
        ''' <summary>
        ''' Backs offsetTypeIDSpecified. The offsetTypeID attribute is written only while this is
        ''' True.
        ''' </summary>
        Private offsetTypeIDFieldSpecified As Boolean
        
        '''<remarks/>
        Public Property offsetValue() As Single
            Get
                Return Me.offsetValueField
            End Get
            Set
                Me.offsetValueField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property offsetDescription() As String
            Get
                Return Me.offsetDescriptionField
            End Get
            Set
                Me.offsetDescriptionField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property units() As units
            Get
                Return Me.unitsField
            End Get
            Set
                Me.unitsField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.ComponentModel.DefaultValueAttribute(true)>  _
        Public Property offsetIsVertical() As Boolean
            Get
                Return Me.offsetIsVerticalField
            End Get
            Set
                ' Setting False makes the element appear in the output, and setting True again
                ' removes it, because only values that differ from the declared default are
                ' written.
                Me.offsetIsVerticalField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property offsetHorizDirectionDegrees() As Integer
            Get
                Return Me.offsetHorizDirectionDegreesField
            End Get
            Set
                ' Assigning a direction does not make it serialize by itself;
                ' offsetHorizDirectionDegreesSpecified must also be set True.
                Me.offsetHorizDirectionDegreesField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property offsetHorizDirectionDegreesSpecified() As Boolean
            Get
                ' XmlSerializer pairs this flag with offsetHorizDirectionDegrees through the
                ' Specified suffix on the property name. Renaming either property breaks the
                ' pairing, and the direction is then written every time.
                Return Me.offsetHorizDirectionDegreesFieldSpecified
            End Get
            Set
                ' The serializer sets this True when the element is present in incoming XML, so
                ' readers should test it before relying on offsetHorizDirectionDegrees.
                Me.offsetHorizDirectionDegreesFieldSpecified = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property offsetTypeID() As Integer
            Get
                ' XmlAttribute makes the ID an attribute on the enclosing offset element rather
                ' than a child element.
                Return Me.offsetTypeIDField
            End Get
            Set
                Me.offsetTypeIDField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property offsetTypeIDSpecified() As Boolean
            Get
                Return Me.offsetTypeIDFieldSpecified
            End Get
            Set
                ' Follows the same pairing rule as offsetHorizDirectionDegreesSpecified, but it
                ' governs the offsetTypeID attribute.
                Me.offsetTypeIDFieldSpecified = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.225"),  _
     System.SerializableAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.cuahsi.org/waterML/1.0/")>  _
    Partial Public Class VariablesResponseType
        
        ''' <summary>
        ''' Reference-typed, so the queryInfo element is left out of the output when this is
        ''' Nothing.
        ''' </summary>
        Private queryInfoField As QueryInfoType
        
        ''' <summary>
        ''' The XmlArrayItem on the property writes this as a variables wrapper element whose
        ''' children are each named variable. With IsNullable false, no nil marker is produced for
        ''' items.
        ''' </summary>
        Private variablesField() As VariableInfoType
        
        '''<remarks/>
        Public Property queryInfo() As QueryInfoType
            Get
                Return Me.queryInfoField
            End Get
            Set
                Me.queryInfoField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlArrayItemAttribute("variable", IsNullable:=false)>  _
        Public Property variables() As VariableInfoType()
            Get
                ' Returns the stored array itself, so changes made to its elements show up in the
                ' next serialization of this object.
                Return Me.variablesField
            End Get
            Set
                Me.variablesField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.225"),  _
     System.SerializableAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.cuahsi.org/waterML/1.0/")>  _
    Partial Public Class QualifiersType
        
        ''' <summary>
        ''' Holds one qualifier object rather than an array.
        ''' </summary>
        Private qualifierField As QualifiersTypeQualifier
        
        '''<remarks/>
        Public Property qualifier() As QualifiersTypeQualifier
            Get
                Return Me.qualifierField
            End Get
            Set
                Me.qualifierField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.225"),  _
     System.SerializableAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.cuahsi.org/waterML/1.0/")>  _
    Partial Public Class QualifiersTypeQualifier
        
        ''' <summary>
        ''' DataType token on the property exchanges this as an xs:token string. The enclosing type
        ''' is marked AnonymousType, so it is defined inline under qualifiers rather than as a named
        ''' schema type.
        ''' </summary>
        Private qualifierCodeField As String
        
        Private qualifierIDField As Integer
        
        ''' <summary>
        ''' Backs qualifierIDSpecified. The qualifierID attribute is emitted only while this is
        ''' True, so an ID of 0 is sent only when set explicitly.
        ''' </summary>
        Private qualifierIDFieldSpecified As Boolean
        
        Private networkField As String
        
        Private vocabularyField As String
        
        ''' <summary>
        ''' The property is bracketed as [default] because Default is a Visual Basic keyword; the
        ''' XML attribute name is still default.
        ''' </summary>
        Private defaultField As Boolean
        
        ''' <summary>
        ''' The default attribute is written only while this flag is True, so both a False and an
        ''' unset value are omitted unless the flag is raised.
        ''' </summary>
        Private defaultFieldSpecified As Boolean
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="token")>  _
        Public Property qualifierCode() As String
            Get
                Return Me.qualifierCodeField
            End Get
            Set
                Me.qualifierCodeField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property qualifierID() As Integer
            Get
                Return Me.qualifierIDField
            End Get
            Set
                Me.qualifierIDField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property qualifierIDSpecified() As Boolean
            Get
                Return Me.qualifierIDFieldSpecified
            End Get
            Set
                Me.qualifierIDFieldSpecified = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property network() As String
            Get
                ' network and vocabulary are plain string attributes, and a Nothing value leaves
                ' the attribute out.
                Return Me.networkField
            End Get
            Set
                Me.networkField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property vocabulary() As String
            Get
                Return Me.vocabularyField
            End Get
            Set
                Me.vocabularyField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property [default]() As Boolean
            Get
                Return Me.defaultField
            End Get
            Set
                Me.defaultField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property defaultSpecified() As Boolean
            Get
                Return Me.defaultFieldSpecified
            End Get
            Set
                Me.defaultFieldSpecified = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.225"),  _
     System.SerializableAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.cuahsi.org/waterML/1.0/")>  _
    Partial Public Class QualityControlLevelType
        
        ''' <summary>
        ''' The ID is an attribute and Value is the text content of the same element. For example,
        ''' ID 1 with Value "Raw data" becomes one element carrying qualityControlLevelID="1" and
        ''' the body Raw data.
        ''' </summary>
        Private qualityControlLevelIDField As Integer
        
        Private qualityControlLevelIDFieldSpecified As Boolean
        
        ''' <summary>
        ''' XmlText on Value sends this string as the element's character content, not as a child
        ''' element.
        ''' </summary>
        Private valueField As String
        
        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property qualityControlLevelID() As Integer
            Get
                Return Me.qualityControlLevelIDField
            End Get
            Set
                Me.qualityControlLevelIDField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property qualityControlLevelIDSpecified() As Boolean
            Get
                Return Me.qualityControlLevelIDFieldSpecified
            End Get
            Set
                ' When False, the ID attribute is dropped but the text in Value is still written.
                Me.qualityControlLevelIDFieldSpecified = value
            End Set
        End Property
        
        '''<remarks/>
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
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.225"),  _
     System.SerializableAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.cuahsi.org/waterML/1.0/")>  _
    Partial Public Class seriesCatalogType
        
        ''' <summary>
        ''' XmlElement("note") on the property writes each item as a repeated note child with no
        ''' wrapper element. A Nothing or empty array writes no note elements.
        ''' </summary>
        Private noteField() As NoteType
        
        ''' <summary>
        ''' Like note, each series item is written directly as a repeated series element under the
        ''' catalog.
        ''' </summary>
        Private seriesField() As seriesCatalogTypeSeries
        
        ''' <summary>
        ''' Typed as Object, so the serializer records the runtime type with xsi:type when writing.
        ''' Content it cannot map to a known type comes back as raw XML nodes.
        ''' </summary>
        Private extensionField As Object
        
        ''' <summary>
        ''' menuGroupName and serviceWsdl are attributes; serviceWsdl is typed as xs:anyURI through
        ''' DataType on its property.
        ''' </summary>
        Private menuGroupNameField As String
        
        Private serviceWsdlField As String
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("note")>  _
        Public Property note() As NoteType()
            Get
                Return Me.noteField
            End Get
            Set
                Me.noteField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("series")>  _
        Public Property series() As seriesCatalogTypeSeries()
            Get
                Return Me.seriesField
            End Get
            Set
                Me.seriesField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property [extension]() As Object
            Get
                Return Me.extensionField
            End Get
            Set
                Me.extensionField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property menuGroupName() As String
            Get
                Return Me.menuGroupNameField
            End Get
            Set
                Me.menuGroupNameField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute(DataType:="anyURI")>  _
        Public Property serviceWsdl() As String
            Get
                Return Me.serviceWsdlField
            End Get
            Set
                Me.serviceWsdlField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.225"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.cuahsi.org/waterML/1.0/")>  _
    Partial Public Class seriesCatalogTypeSeries
        
        ''' <summary>
        ''' Enum values are serialized by member name, or by an XmlEnum name where one is declared
        ''' on the enum.
        ''' </summary>
        Private dataTypeField As dataTypeEnum
        
        ''' <summary>
        ''' Must be set True together with dataType; otherwise the data type never appears in the
        ''' output, whatever its value.
        ''' </summary>
        Private dataTypeFieldSpecified As Boolean
        
        Private variableField As VariableInfoType
        
        ''' <summary>
        ''' Points to an element whose text is the count and whose attribute says whether that count
        ''' is estimated.
        ''' </summary>
        Private valueCountField As seriesCatalogTypeSeriesValueCount
        
        ''' <summary>
        ''' Declared as the base TimePeriodType, so an instance of TimeIntervalType, TimeSingleType
        ''' or TimePeriodRealTimeType is written with an xsi:type naming the subclass. This works
        ''' only because the base lists those classes with XmlInclude.
        ''' </summary>
        Private variableTimeIntervalField As TimePeriodType
        
        ''' <summary>
        ''' valueType, generalCategory and sampleMedium each have their own Specified flag, and each
        ''' flag must be raised for its value to be written.
        ''' </summary>
        Private valueTypeField As valueTypeEnum
        
        Private valueTypeFieldSpecified As Boolean
        
        Private generalCategoryField As generalCategoryEnum
        
        Private generalCategoryFieldSpecified As Boolean
        
        ''' <summary>
        ''' Holds the enum value for the sampleMedium element; it is emitted only while
        ''' sampleMediumFieldSpecified is True.
        ''' </summary>
        Private sampleMediumField As SampleMediumEnum
        
        Private sampleMediumFieldSpecified As Boolean
        
        ''' <summary>
        ''' The properties Method, Source and QualityControlLevel begin with capitals and become
        ''' element names exactly as spelled. XML names are case-sensitive, so changing their case
        ''' changes what is read and written.
        ''' </summary>
        Private methodField As MethodType
        
        Private sourceField As SourceType
        
        Private qualityControlLevelField As QualityControlLevelType
        
        ''' <summary>
        ''' Works like the catalog's extension: runtime type via xsi:type on write, raw nodes on
        ''' read for unknown content.
        ''' </summary>
        Private extensionField As Object
        
        '''<remarks/>
        Public Property dataType() As dataTypeEnum
            Get
                Return Me.dataTypeField
            End Get
            Set
                Me.dataTypeField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property dataTypeSpecified() As Boolean
            Get
                Return Me.dataTypeFieldSpecified
            End Get
            Set
                ' The serializer sets this True on read when a dataType element was present; a
                ' False value means the element was absent, not that dataType holds a meaningful
                ' default.
                Me.dataTypeFieldSpecified = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property variable() As VariableInfoType
            Get
                Return Me.variableField
            End Get
            Set
                ' Stores the reference as given; the same VariableInfoType object can therefore be
                ' shared by several series.
                Me.variableField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property valueCount() As seriesCatalogTypeSeriesValueCount
            Get
                Return Me.valueCountField
            End Get
            Set
                Me.valueCountField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property variableTimeInterval() As TimePeriodType
            Get
                Return Me.variableTimeIntervalField
            End Get
            Set
                ' Accepts any TimePeriodType subclass; a subclass not listed in the base's
                ' XmlInclude set makes serialization fail with InvalidOperationException.
                Me.variableTimeIntervalField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property valueType() As valueTypeEnum
            Get
                Return Me.valueTypeField
            End Get
            Set
                Me.valueTypeField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property valueTypeSpecified() As Boolean
            Get
                Return Me.valueTypeFieldSpecified
            End Get
            Set
                Me.valueTypeFieldSpecified = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property generalCategory() As generalCategoryEnum
            Get
                Return Me.generalCategoryField
            End Get
            Set
                Me.generalCategoryField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property generalCategorySpecified() As Boolean
            Get
                Return Me.generalCategoryFieldSpecified
            End Get
            Set
                ' Set by the serializer when generalCategory was present in the input; clear it to
                ' stop the value from being written.
                Me.generalCategoryFieldSpecified = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property sampleMedium() As SampleMediumEnum
            Get
                Return Me.sampleMediumField
            End Get
            Set
                Me.sampleMediumField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property sampleMediumSpecified() As Boolean
            Get
                Return Me.sampleMediumFieldSpecified
            End Get
            Set
                ' Without this flag set, sampleMedium is skipped on output even after an
                ' assignment.
                Me.sampleMediumFieldSpecified = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Method() As MethodType
            Get
                Return Me.methodField
            End Get
            Set
                Me.methodField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Source() As SourceType
            Get
                Return Me.sourceField
            End Get
            Set
                Me.sourceField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property QualityControlLevel() As QualityControlLevelType
            Get
                Return Me.qualityControlLevelField
            End Get
            Set
                Me.qualityControlLevelField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property [extension]() As Object
            Get
                Return Me.extensionField
            End Get
            Set
                Me.extensionField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.225"),  _
     System.SerializableAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.cuahsi.org/waterML/1.0/")>  _
    Partial Public Class seriesCatalogTypeSeriesValueCount
        
        ''' <summary>
        ''' Sent as an attribute on valueCount, and only when countIsEstimatedSpecified is True.
        ''' </summary>
        Private countIsEstimatedField As Boolean
        
        Private countIsEstimatedFieldSpecified As Boolean
        
        ''' <summary>
        ''' Sent as the element's text. For example, Value 250 with countIsEstimated True and its
        ''' flag True gives a valueCount element with countIsEstimated="true" and body 250; with the
        ''' flag False, only the text 250 is written.
        ''' </summary>
        Private valueField As Integer
        
        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property countIsEstimated() As Boolean
            Get
                Return Me.countIsEstimatedField
            End Get
            Set
                Me.countIsEstimatedField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property countIsEstimatedSpecified() As Boolean
            Get
                Return Me.countIsEstimatedFieldSpecified
            End Get
            Set
                Me.countIsEstimatedFieldSpecified = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlTextAttribute()>  _
        Public Property Value() As Integer
            Get
                Return Me.valueField
            End Get
            Set
                Me.valueField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.225"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.cuahsi.org/waterML/1.0/"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(TimePeriodRealTimeType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(TimeIntervalType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(TimeSingleType))>  _
    Partial Public Class TimePeriodType
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.225"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.cuahsi.org/waterML/1.0/")>  _
    Partial Public Class TimePeriodRealTimeType
        Inherits TimePeriodType
        
        ''' <summary>
        ''' DataType duration exchanges this as an xs:duration string, which stays unparsed in a
        ''' String.
        ''' </summary>
        Private realTimeDataPeriodField As String
        
        ''' <summary>
        ''' The dates have no Specified partner, so both are always written; unset values go out as
        ''' Date.MinValue.
        ''' </summary>
        Private beginDateTimeField As Date
        
        Private endDateTimeField As Date
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="duration")>  _
        Public Property realTimeDataPeriod() As String
            Get
                Return Me.realTimeDataPeriodField
            End Get
            Set
                Me.realTimeDataPeriodField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property beginDateTime() As Date
            Get
                Return Me.beginDateTimeField
            End Get
            Set
                Me.beginDateTimeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property endDateTime() As Date
            Get
                Return Me.endDateTimeField
            End Get
            Set
                Me.endDateTimeField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.225"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.cuahsi.org/waterML/1.0/")>  _
    Partial Public Class TimeSingleType
        Inherits TimePeriodType
        
        ''' <summary>
        ''' Keeps its own single instant plus a begin and end pair. These fields are separate from
        ''' those in the sibling subclasses because the base class declares none.
        ''' </summary>
        Private timeSingleField As Date
        
        ''' <summary>
        ''' Like timeSingle, this and endDateTime are always emitted, so an unset value appears as
        ''' Date.MinValue in the output.
        ''' </summary>
        Private beginDateTimeField As Date
        
        Private endDateTimeField As Date
        
        '''<remarks/>
        Public Property timeSingle() As Date
            Get
                Return Me.timeSingleField
            End Get
            Set
                Me.timeSingleField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property beginDateTime() As Date
            Get
                Return Me.beginDateTimeField
            End Get
            Set
                Me.beginDateTimeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property endDateTime() As Date
            Get
                Return Me.endDateTimeField
            End Get
            Set
                Me.endDateTimeField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.225"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.cuahsi.org/waterML/1.0/")>  _
    Partial Public Class TimeIntervalType
        Inherits TimePeriodType
        
        ''' <summary>
        ''' TimeIntervalType adds only the begin and end pair to the empty base; both are always
        ''' written, so unset values appear as Date.MinValue.
        ''' </summary>
        Private beginDateTimeField As Date
        
        Private endDateTimeField As Date
        
        '''<remarks/>
        Public Property beginDateTime() As Date
            Get
                Return Me.beginDateTimeField
            End Get
            Set
                Me.beginDateTimeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property endDateTime() As Date
            Get
                Return Me.endDateTimeField
            End Get
            Set
                Me.endDateTimeField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.225"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.cuahsi.org/waterML/1.0/")>  _
    Partial Public Class DocumentationType
        
        ''' <summary>
        ''' type, href, title and show are each written as string attributes on the documentation
        ''' element, and any left as Nothing are omitted.
        ''' </summary>
        Private typeField As String
        
        Private hrefField As String
        
        Private titleField As String
        
        Private showField As String
        
        ''' <summary>
        ''' XmlText on a String array collects the element's text nodes into the array in document
        ''' order; on output the entries are written back to back as content.
        ''' </summary>
        Private textField() As String
        
        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property type() As String
            Get
                Return Me.typeField
            End Get
            Set
                Me.typeField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property href() As String
            Get
                Return Me.hrefField
            End Get
            Set
                Me.hrefField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property title() As String
            Get
                Return Me.titleField
            End Get
            Set
                Me.titleField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property show() As String
            Get
                Return Me.showField
            End Get
            Set
                Me.showField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlTextAttribute()>  _
        Public Property Text() As String()
            Get
                Return Me.textField
            End Get
            Set
                Me.textField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.225"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.cuahsi.org/waterML/1.0/")>  _
    Partial Public Class site
        
        ''' <summary>
        ''' The site type is anonymous like the qualifier type, so it is defined inline in the
        ''' schema rather than as a named type.
        ''' </summary>
        Private siteInfoField As SiteInfoType
        
        ''' <summary>
        ''' Each entry is written as a repeated seriesCatalog child directly under site, with no
        ''' wrapper element.
        ''' </summary>
        Private seriesCatalogField() As seriesCatalogType
        
        ''' <summary>
        ''' Accepts any object; its runtime type is recorded with xsi:type on output.
        ''' </summary>
        Private extensionField As Object
        
        '''<remarks/>
        Public Property siteInfo() As SiteInfoType
            Get
                Return Me.siteInfoField
            End Get
            Set
                Me.siteInfoField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("seriesCatalog")>  _
        Public Property seriesCatalog() As seriesCatalogType()
            Get
                Return Me.seriesCatalogField
            End Get
            Set
                Me.seriesCatalogField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property [extension]() As Object
            Get
                Return Me.extensionField
            End Get
            Set
                Me.extensionField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class GetSitesXmlCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Holds the values returned by the asynchronous call. Result reads only index 0, so after
        ''' a successful call the array must have at least one entry.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Friend limits construction to this assembly. exception, cancelled and userState go to
        ''' AsyncCompletedEventArgs, which exposes them as Error, Cancelled and UserState.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' Keeps the caller's array reference; nothing is copied.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As String
            Get
                ' RaiseExceptionIfNecessary throws InvalidOperationException when the call was
                ' cancelled, and a TargetInvocationException wrapping Error when it failed, so a
                ' failed call's error surfaces here.
                Me.RaiseExceptionIfNecessary
                ' CType from Object to String calls the runtime string conversion, so a boxed
                ' number would become its text, while Nothing stays Nothing.
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class GetSiteInfoCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        ''' <summary>
        ''' Uses the same pattern as GetSitesXmlCompletedEventArgs: the status goes to the base
        ''' class, and results is stored for Result to read.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As String
            Get
                ' Throws when the call was cancelled or failed, before index 0 is touched.
                Me.RaiseExceptionIfNecessary
                ' Returns the first returned value converted to String; an empty results array
                ' throws IndexOutOfRangeException.
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class GetVariableInfoCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        ''' <summary>
        ''' Forwards the completion status to AsyncCompletedEventArgs and keeps the returned values
        ''' for Result.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As String
            Get
                ' Reading Result after a failed call rethrows the failure wrapped in
                ' TargetInvocationException rather than returning Nothing.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class GetSitesCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        ''' <summary>
        ''' Stores the returned values; Result unwraps the first one as a SiteInfoResponseType.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As SiteInfoResponseType
            Get
                ' Any cancellation or stored Error is raised before the cast below runs.
                Me.RaiseExceptionIfNecessary
                ' CType to a class type is a reference cast: Nothing passes through, and an object
                ' of any other type throws InvalidCastException.
                Return CType(Me.results(0),SiteInfoResponseType)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class GetSiteInfoObjectCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' Same construction as the other completion classes; only the type that Result casts
            ' to differs.
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As SiteInfoResponseType
            Get
                Me.RaiseExceptionIfNecessary
                ' Returns the first result as a SiteInfoResponseType, the same type
                ' GetSitesCompletedEventArgs yields.
                Return CType(Me.results(0),SiteInfoResponseType)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class GetVariableInfoObjectCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' Passes the status to the base class and keeps the returned values for Result to
            ' read.
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As VariablesResponseType
            Get
                ' Raises any stored cancellation or error before the value is read.
                Me.RaiseExceptionIfNecessary
                ' Casts the first returned value to VariablesResponseType, whose variables array
                ' comes from the wrapped variable elements.
                Return CType(Me.results(0),VariablesResponseType)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class GetValuesCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' Stores the completion status and returned values; Result yields a String here, not a
            ' typed object.
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As String
            Get
                ' A cancelled call throws InvalidOperationException from this line instead of
                ' returning a partial result.
                Me.RaiseExceptionIfNecessary
                ' The string conversion accepts any convertible first value; Nothing yields
                ' Nothing.
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class GetValuesObjectCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' Forwards the status to AsyncCompletedEventArgs; the first entry of results is
            ' expected to be a TimeSeriesResponseType.
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As TimeSeriesResponseType
            Get
                ' Surfaces a failed or cancelled call as an exception when Result is read.
                Me.RaiseExceptionIfNecessary
                ' Casts index 0 to TimeSeriesResponseType; a value of another type throws
                ' InvalidCastException, and Nothing is returned unchanged.
                Return CType(Me.results(0),TimeSeriesResponseType)
            End Get
        End Property
    End Class
End Namespace
