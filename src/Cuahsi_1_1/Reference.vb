' Holds the object model that System.Xml.Serialization.XmlSerializer maps to and from XML in the
' namespace declared on each type, plus completion-event argument classes for asynchronous service
' calls. Response types such as VariablesResponseType and TimeSeriesResponseType hold arrays of
' nested objects, and a series catalog nests series that each point back to a VariableInfoType and
' a TimePeriodType. Every property only reads or writes one private field, with no checks, so all
' validation is left to the serializer and to callers. Optional value-type members are paired with
' an XmlIgnore'd ...Specified flag. The serializer reads that flag before writing the member and
' sets it after reading one. The event-args classes keep the result array of a finished call and
' rethrow its error when Result is read.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace Cuahsi_1_1
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.225"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.cuahsi.org/waterML/1.1/")>  _
    Partial Public Class VariableInfoType
        
        ''' <summary>
        ''' Written as repeated variableCode child elements directly under the variable element,
        ''' with no wrapping element around them; a Nothing array writes none of them.
        ''' </summary>
        Private variableCodeField() As VariableInfoTypeVariableCode
        
        ''' <summary>
        ''' String members with no XML attribute become child elements named after their property,
        ''' in the order they are declared. A Nothing string writes no element at all.
        ''' </summary>
        Private variableNameField As String
        
        Private variableDescriptionField As String
        
        Private valueTypeField As String
        
        Private dataTypeField As String
        
        Private generalCategoryField As String
        
        Private sampleMediumField As String
        
        ''' <summary>
        ''' Written as a unit child element when set and left out when Nothing; its own members come
        ''' from the UnitsType class.
        ''' </summary>
        Private unitField As UnitsType
        
        ''' <summary>
        ''' Unlike variableCode and note, this array is written inside a single options wrapper
        ''' element with one option child per entry, as the XmlArrayItem attribute on the property
        ''' sets. Because that attribute has IsNullable False, Nothing entries are not written as
        ''' nil elements.
        ''' </summary>
        Private optionsField() As ArrayOfOptionOption
        
        ''' <summary>
        ''' Repeated note elements with no wrapper, the same shape as variableCode.
        ''' </summary>
        Private noteField() As NoteType
        
        ''' <summary>
        ''' A single optional related element holding the parentCode and relatedCode lists. A
        ''' Nothing value writes no related element.
        ''' </summary>
        Private relatedField As VariableInfoTypeRelated
        
        ''' <summary>
        ''' Declared as Object, so what it holds after a read depends on how the serializer maps
        ''' untyped content. Callers must check its runtime type before casting it.
        ''' </summary>
        Private extensionField As Object
        
        ''' <summary>
        ''' A Double cannot be Nothing, so whether noDataValue is present is carried by
        ''' noDataValueFieldSpecified. While that flag is False the serializer skips noDataValue,
        ''' even when this field holds 0 or any other number.
        ''' </summary>
        Private noDataValueField As Double
        
        ''' <summary>
        ''' The serializer sets this to True when it reads a noDataValue element. Code that fills
        ''' this object by hand must set it to True itself, or the number is silently left out of
        ''' the XML.
        ''' </summary>
        Private noDataValueFieldSpecified As Boolean
        
        ''' <summary>
        ''' Unlike the other reference members, a Nothing here is still written, as an empty
        ''' timeScale element marked xsi:nil, because the property is declared IsNullable.
        ''' </summary>
        Private timeScaleField As VariableInfoTypeTimeScale
        
        Private speciationField As String
        
        ''' <summary>
        ''' Written as one categories wrapper element with a category child per entry, the same
        ''' pattern as options.
        ''' </summary>
        Private categoriesField() As ArrayOfVariableInfoTypeCategoryCategory
        
        ''' <summary>
        ''' Repeated variableProperty elements with no wrapper, written after categories because the
        ''' serializer follows declaration order.
        ''' </summary>
        Private variablePropertyField() As PropertyType
        
        ''' <summary>
        ''' Written as a namespace-qualified attribute on the variable element rather than as a
        ''' child element. Its text is treated as an XSD normalizedString.
        ''' </summary>
        Private oidField As String
        
        ''' <summary>
        ''' A Date field starts at Date.MinValue, so a new object would carry that minimum date. It
        ''' is kept out of the XML only by metadataTimeFieldSpecified, which stays False until set.
        ''' </summary>
        Private metadataTimeField As Date
        
        ''' <summary>
        ''' Governs whether the metadataTime attribute appears at all. It is False by default, and
        ''' the serializer sets it to True when the attribute was present on read.
        ''' </summary>
        Private metadataTimeFieldSpecified As Boolean
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("variableCode")>  _
        Public Property variableCode() As VariableInfoTypeVariableCode()
            Get
                ' Returns the stored array reference itself, not a copy, so a caller that changes
                ' its elements changes this object too.
                Return Me.variableCodeField
            End Get
            Set
                ' Stores the caller's array reference as given, with no copy and no null check.
                Me.variableCodeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property variableName() As String
            Get
                Return Me.variableNameField
            End Get
            Set
                Me.variableNameField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property variableDescription() As String
            Get
                Return Me.variableDescriptionField
            End Get
            Set
                Me.variableDescriptionField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property valueType() As String
            Get
                Return Me.valueTypeField
            End Get
            Set
                Me.valueTypeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property dataType() As String
            Get
                Return Me.dataTypeField
            End Get
            Set
                Me.dataTypeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property generalCategory() As String
            Get
                Return Me.generalCategoryField
            End Get
            Set
                Me.generalCategoryField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property sampleMedium() As String
            Get
                Return Me.sampleMediumField
            End Get
            Set
                Me.sampleMediumField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property unit() As UnitsType
            Get
                Return Me.unitField
            End Get
            Set
                Me.unitField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlArrayItemAttribute("option", IsNullable:=false)>  _
        Public Property options() As ArrayOfOptionOption()
            Get
                Return Me.optionsField
            End Get
            Set
                Me.optionsField = value
            End Set
        End Property
        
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
        Public Property related() As VariableInfoTypeRelated
            Get
                Return Me.relatedField
            End Get
            Set
                Me.relatedField = value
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
        Public Property noDataValue() As Double
            Get
                ' Returns the stored number even when noDataValueSpecified is False, so a reader
                ' should check that flag before trusting the value.
                Return Me.noDataValueField
            End Get
            Set
                ' Assigning a number here does not touch noDataValueSpecified. Both must be set
                ' for the number to be written; for example, setting noDataValue to -9999 alone
                ' writes nothing.
                Me.noDataValueField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property noDataValueSpecified() As Boolean
            Get
                Return Me.noDataValueFieldSpecified
            End Get
            Set
                Me.noDataValueFieldSpecified = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property timeScale() As VariableInfoTypeTimeScale
            Get
                Return Me.timeScaleField
            End Get
            Set
                Me.timeScaleField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property speciation() As String
            Get
                Return Me.speciationField
            End Get
            Set
                Me.speciationField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlArrayItemAttribute("category", IsNullable:=false)>  _
        Public Property categories() As ArrayOfVariableInfoTypeCategoryCategory()
            Get
                Return Me.categoriesField
            End Get
            Set
                Me.categoriesField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("variableProperty")>  _
        Public Property variableProperty() As PropertyType()
            Get
                Return Me.variablePropertyField
            End Get
            Set
                Me.variablePropertyField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="normalizedString")>  _
        Public Property oid() As String
            Get
                Return Me.oidField
            End Get
            Set
                Me.oidField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Qualified)>  _
        Public Property metadataTime() As Date
            Get
                ' For a variable read without a metadataTime attribute, this returns Date.MinValue
                ' and metadataTimeSpecified stays False.
                Return Me.metadataTimeField
            End Get
            Set
                Me.metadataTimeField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property metadataTimeSpecified() As Boolean
            Get
                Return Me.metadataTimeFieldSpecified
            End Get
            Set
                Me.metadataTimeFieldSpecified = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.225"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, Namespace:="http://www.cuahsi.org/waterML/1.1/")>  _
    Partial Public Class VariableInfoTypeVariableCode
        
        ''' <summary>
        ''' Written as an attribute next to the element's text code and typed as an XSD token, so
        ''' the serializer treats surrounding and repeated whitespace as not significant.
        ''' </summary>
        Private networkField As String
        
        Private vocabularyField As String
        
        ''' <summary>
        ''' While defaultFieldSpecified is False the default attribute is omitted entirely. So a
        ''' False stored here and an attribute that is missing can only be told apart through that
        ''' flag.
        ''' </summary>
        Private defaultField As Boolean
        
        Private defaultFieldSpecified As Boolean
        
        ''' <summary>
        ''' Has its own Specified flag. With variableID 0 and the flag True, variableID="0" is
        ''' written; with the flag False, no attribute is written at all, whatever this field holds.
        ''' </summary>
        Private variableIDField As Integer
        
        Private variableIDFieldSpecified As Boolean
        
        ''' <summary>
        ''' Carried as the element's text content rather than as an attribute or child element,
        ''' through the XmlText attribute on Value.
        ''' </summary>
        Private valueField As String
        
        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute(DataType:="token")>  _
        Public Property network() As String
            Get
                Return Me.networkField
            End Get
            Set
                Me.networkField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute(DataType:="token")>  _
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
        
        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property variableID() As Integer
            Get
                Return Me.variableIDField
            End Get
            Set
                Me.variableIDField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property variableIDSpecified() As Boolean
            Get
                Return Me.variableIDFieldSpecified
            End Get
            Set
                Me.variableIDFieldSpecified = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlTextAttribute(DataType:="token")>  _
        Public Property Value() As String
            Get
                Return Me.valueField
            End Get
            Set
                ' Inside this setter the name value refers to the setter's implicit parameter, not
                ' the Value property. Visual Basic names ignore case, and the parameter is the
                ' innermost scope.
                Me.valueField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.225"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, Namespace:="http://www.cuahsi.org/waterML/1.1/")>  _
    Partial Public Class ArrayOfOptionOption
        
        ''' <summary>
        ''' Written as a normalizedString attribute on each option element.
        ''' </summary>
        Private nameField As String
        
        ''' <summary>
        ''' Kept as a String while the attribute is declared as an XSD integer, so integers beyond
        ''' the range of Integer or Long fit without overflow. This class does no parsing of it.
        ''' </summary>
        Private optionIDField As String
        
        ''' <summary>
        ''' Token-typed attribute written next to name and optionID on the same option element.
        ''' </summary>
        Private optionCodeField As String
        
        ''' <summary>
        ''' The option element's text content, written after its attributes.
        ''' </summary>
        Private valueField As String
        
        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute(DataType:="normalizedString")>  _
        Public Property name() As String
            Get
                Return Me.nameField
            End Get
            Set
                Me.nameField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute(DataType:="integer")>  _
        Public Property optionID() As String
            Get
                Return Me.optionIDField
            End Get
            Set
                Me.optionIDField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute(DataType:="token")>  _
        Public Property optionCode() As String
            Get
                Return Me.optionCodeField
            End Get
            Set
                Me.optionCodeField = value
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
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.225"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, Namespace:="http://www.cuahsi.org/waterML/1.1/")>  _
    Partial Public Class VariableInfoTypeRelated
        
        ''' <summary>
        ''' Repeated parentCode elements with no wrapper. The serializer writes them before any
        ''' relatedCode element because it follows declaration order.
        ''' </summary>
        Private parentCodeField() As VariableInfoTypeRelatedParentCode
        
        ''' <summary>
        ''' Repeated relatedCode elements. A Nothing array here, as with parentCode, writes none, so
        ''' an empty related element can result when both are Nothing.
        ''' </summary>
        Private relatedCodeField() As VariableInfoTypeRelatedRelatedCode
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("parentCode")>  _
        Public Property parentCode() As VariableInfoTypeRelatedParentCode()
            Get
                Return Me.parentCodeField
            End Get
            Set
                Me.parentCodeField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("relatedCode")>  _
        Public Property relatedCode() As VariableInfoTypeRelatedRelatedCode()
            Get
                Return Me.relatedCodeField
            End Get
            Set
                Me.relatedCodeField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.225"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, Namespace:="http://www.cuahsi.org/waterML/1.1/")>  _
    Partial Public Class VariableInfoTypeRelatedParentCode
        
        ''' <summary>
        ''' Token-typed attribute on the parentCode element, written next to its text content.
        ''' </summary>
        Private networkField As String
        
        Private vocabularyField As String
        
        ''' <summary>
        ''' Omitted from the XML unless defaultFieldSpecified is True, in the same way as the
        ''' default flag on VariableInfoTypeVariableCode.
        ''' </summary>
        Private defaultField As Boolean
        
        Private defaultFieldSpecified As Boolean
        
        ''' <summary>
        ''' Text of the parentCode element. Unlike the variableCode text, it has no token DataType,
        ''' so its whitespace is kept as written.
        ''' </summary>
        Private valueField As String
        
        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute(DataType:="token")>  _
        Public Property network() As String
            Get
                Return Me.networkField
            End Get
            Set
                Me.networkField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute(DataType:="token")>  _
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
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.225"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, Namespace:="http://www.cuahsi.org/waterML/1.1/")>  _
    Partial Public Class VariableInfoTypeRelatedRelatedCode
        
        ''' <summary>
        ''' Same attribute-and-text layout as VariableInfoTypeRelatedParentCode, but a separate
        ''' type, so changing one leaves the other's XML unchanged.
        ''' </summary>
        Private networkField As String
        
        Private vocabularyField As String
        
        ''' <summary>
        ''' Written only when defaultFieldSpecified is True. Setting [default] alone leaves the
        ''' attribute out.
        ''' </summary>
        Private defaultField As Boolean
        
        Private defaultFieldSpecified As Boolean
        
        ''' <summary>
        ''' Text content of the relatedCode element, with no DataType restriction.
        ''' </summary>
        Private valueField As String
        
        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute(DataType:="token")>  _
        Public Property network() As String
            Get
                Return Me.networkField
            End Get
            Set
                Me.networkField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute(DataType:="token")>  _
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
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.225"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, Namespace:="http://www.cuahsi.org/waterML/1.1/")>  _
    Partial Public Class VariableInfoTypeTimeScale
        
        ''' <summary>
        ''' Optional unit child element of timeScale. Nothing writes no element.
        ''' </summary>
        Private unitField As UnitsType
        
        ''' <summary>
        ''' A Single with no null state. It is written as a timeSpacing element only while
        ''' timeSpacingFieldSpecified is True.
        ''' </summary>
        Private timeSpacingField As Single
        
        Private timeSpacingFieldSpecified As Boolean
        
        ''' <summary>
        ''' Paired with timeSupportFieldSpecified in the same way. For example, timeSupport 0 with
        ''' the flag True writes a timeSupport element holding 0, while the flag False writes
        ''' nothing.
        ''' </summary>
        Private timeSupportField As Single
        
        Private timeSupportFieldSpecified As Boolean
        
        ''' <summary>
        ''' Backs the isRegular attribute. Its starting value is set in the constructor so that it
        ''' matches the declared default.
        ''' </summary>
        Private isRegularField As Boolean
        
        Public Sub New()
            MyBase.New
            ' Starts at False to match DefaultValue(false) on isRegular. The serializer omits the
            ' attribute whenever the value equals that default, so an object left as constructed
            ' writes no isRegular attribute, and one read without it keeps False.
            Me.isRegularField = false
        End Sub
        
        '''<remarks/>
        Public Property unit() As UnitsType
            Get
                Return Me.unitField
            End Get
            Set
                Me.unitField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property timeSpacing() As Single
            Get
                Return Me.timeSpacingField
            End Get
            Set
                Me.timeSpacingField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property timeSpacingSpecified() As Boolean
            Get
                Return Me.timeSpacingFieldSpecified
            End Get
            Set
                Me.timeSpacingFieldSpecified = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property timeSupport() As Single
            Get
                Return Me.timeSupportField
            End Get
            Set
                Me.timeSupportField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property timeSupportSpecified() As Boolean
            Get
                Return Me.timeSupportFieldSpecified
            End Get
            Set
                Me.timeSupportFieldSpecified = value
            End Set
        End Property
        
        '''<remarks/>
        <System.ComponentModel.DefaultValueAttribute(false),  _
         System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property isRegular() As Boolean
            Get
                Return Me.isRegularField
            End Get
            Set
                ' Setting True makes isRegular="true" appear. Setting False again removes the
                ' attribute from the output, because False equals the declared default.
                Me.isRegularField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.225"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, Namespace:="http://www.cuahsi.org/waterML/1.1/")>  _
    Partial Public Class ArrayOfVariableInfoTypeCategoryCategory
        
        ''' <summary>
        ''' Has no Specified companion, so it is always written. A category whose dataValue was
        ''' never assigned sends a dataValue element holding 0.
        ''' </summary>
        Private dataValueField As Decimal
        
        ''' <summary>
        ''' Child element, omitted when Nothing.
        ''' </summary>
        Private descriptionField As String
        
        ''' <summary>
        ''' Written as a categoryID attribute only while categoryIDFieldSpecified is True. An unset
        ''' flag hides even a nonzero ID.
        ''' </summary>
        Private categoryIDField As Integer
        
        Private categoryIDFieldSpecified As Boolean
        
        '''<remarks/>
        Public Property dataValue() As Decimal
            Get
                Return Me.dataValueField
            End Get
            Set
                Me.dataValueField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property description() As String
            Get
                Return Me.descriptionField
            End Get
            Set
                Me.descriptionField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property categoryID() As Integer
            Get
                Return Me.categoryIDField
            End Get
            Set
                Me.categoryIDField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property categoryIDSpecified() As Boolean
            Get
                Return Me.categoryIDFieldSpecified
            End Get
            Set
                Me.categoryIDFieldSpecified = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.225"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.cuahsi.org/waterML/1.1/")>  _
    Partial Public Class TimeSeriesResponseType
        
        ''' <summary>
        ''' Single queryInfo child element, written before the timeSeries elements.
        ''' </summary>
        Private queryInfoField As QueryInfoType
        
        ''' <summary>
        ''' Repeated timeSeries elements with no wrapper. The number of elements read decides the
        ''' array length.
        ''' </summary>
        Private timeSeriesField() As TimeSeriesType
        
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
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.225"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.cuahsi.org/waterML/1.1/")>  _
    Partial Public Class VariablesResponseType
        
        ''' <summary>
        ''' The queryInfo child of a variables response, written first.
        ''' </summary>
        Private queryInfoField As QueryInfoType
        
        ''' <summary>
        ''' Written inside one variables wrapper element with a variable child per entry. This
        ''' differs from timeSeries above, which has no wrapper.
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
                Return Me.variablesField
            End Get
            Set
                Me.variablesField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.225"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.cuahsi.org/waterML/1.1/"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(TimeSingleType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(TimePeriodRealTimeType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(TimeIntervalType))>  _
    Partial Public Class TimePeriodType
        
        ''' <summary>
        ''' beginDateTime and endDateTime have no Specified flag, so both are always written, and an
        ''' object never assigned sends Date.MinValue for each. XmlInclude on this class lets a
        ''' property typed TimePeriodType hold any of its three subclasses, written with an xsi:type
        ''' that names the subclass.
        ''' </summary>
        Private beginDateTimeField As Date
        
        Private endDateTimeField As Date
        
        ''' <summary>
        ''' Optional UTC start. It is written only when beginDateTimeUTCFieldSpecified is True,
        ''' unlike the required local beginDateTime.
        ''' </summary>
        Private beginDateTimeUTCField As Date
        
        Private beginDateTimeUTCFieldSpecified As Boolean
        
        ''' <summary>
        ''' Optional UTC end. It is governed by endDateTimeUTCFieldSpecified, independently of the
        ''' start flag, so either one can appear alone.
        ''' </summary>
        Private endDateTimeUTCField As Date
        
        Private endDateTimeUTCFieldSpecified As Boolean
        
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
        
        '''<remarks/>
        Public Property beginDateTimeUTC() As Date
            Get
                Return Me.beginDateTimeUTCField
            End Get
            Set
                Me.beginDateTimeUTCField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property beginDateTimeUTCSpecified() As Boolean
            Get
                Return Me.beginDateTimeUTCFieldSpecified
            End Get
            Set
                Me.beginDateTimeUTCFieldSpecified = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property endDateTimeUTC() As Date
            Get
                Return Me.endDateTimeUTCField
            End Get
            Set
                Me.endDateTimeUTCField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property endDateTimeUTCSpecified() As Boolean
            Get
                Return Me.endDateTimeUTCFieldSpecified
            End Get
            Set
                Me.endDateTimeUTCFieldSpecified = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.225"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.cuahsi.org/waterML/1.1/")>  _
    Partial Public Class TimePeriodRealTimeType
        Inherits TimePeriodType
        
        ''' <summary>
        ''' Holds XSD duration text, for example P1D, as a plain String. Nothing here parses it into
        ''' a TimeSpan or checks its form, and it is written after the inherited TimePeriodType
        ''' members.
        ''' </summary>
        Private realTimeDataPeriodField As String
        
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
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.225"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.cuahsi.org/waterML/1.1/")>  _
    Partial Public Class TimeSingleType
        Inherits TimePeriodType
        
        ''' <summary>
        ''' Always written, because it has no Specified flag. It sits alongside the inherited begin
        ''' and end dates, which are also always written.
        ''' </summary>
        Private timeSingleField As Date
        
        '''<remarks/>
        Public Property timeSingle() As Date
            Get
                Return Me.timeSingleField
            End Get
            Set
                Me.timeSingleField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.225"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.cuahsi.org/waterML/1.1/")>  _
    Partial Public Class TimeIntervalType
        Inherits TimePeriodType
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.225"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.cuahsi.org/waterML/1.1/")>  _
    Partial Public Class seriesCatalogType
        
        ''' <summary>
        ''' Repeated note elements at the top of a series catalog.
        ''' </summary>
        Private noteField() As NoteType
        
        ''' <summary>
        ''' Repeated series elements, each a seriesCatalogTypeSeries, with no wrapper.
        ''' </summary>
        Private seriesField() As seriesCatalogTypeSeries
        
        Private seriesCatalogPropertyField() As PropertyType
        
        ''' <summary>
        ''' Single untyped extension element. As with VariableInfoType, its runtime type must be
        ''' checked before casting.
        ''' </summary>
        Private extensionField As Object
        
        ''' <summary>
        ''' Written as a normalizedString attribute on the seriesCatalog element.
        ''' </summary>
        Private menuGroupNameField As String
        
        ''' <summary>
        ''' Written as an anyURI attribute but held as a plain String. This class does not check
        ''' that it forms a valid URI.
        ''' </summary>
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
        <System.Xml.Serialization.XmlElementAttribute("seriesCatalogProperty")>  _
        Public Property seriesCatalogProperty() As PropertyType()
            Get
                Return Me.seriesCatalogPropertyField
            End Get
            Set
                Me.seriesCatalogPropertyField = value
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
        <System.Xml.Serialization.XmlAttributeAttribute(DataType:="normalizedString")>  _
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
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.225"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, Namespace:="http://www.cuahsi.org/waterML/1.1/")>  _
    Partial Public Class seriesCatalogTypeSeries
        
        Private dataTypeField As String
        
        ''' <summary>
        ''' A full VariableInfoType nested in each series, so everything said for that class,
        ''' including its Specified flags, applies here too.
        ''' </summary>
        Private variableField As VariableInfoType
        
        ''' <summary>
        ''' Count element whose number is its text and whose estimate flag is an attribute.
        ''' </summary>
        Private valueCountField As seriesCatalogTypeSeriesValueCount
        
        ''' <summary>
        ''' Declared as the base TimePeriodType but may hold a TimeSingleType,
        ''' TimePeriodRealTimeType or TimeIntervalType, chosen on read by xsi:type. A TypeOf check
        ''' is needed before casting.
        ''' </summary>
        Private variableTimeIntervalField As TimePeriodType
        
        Private valueTypeField As String
        
        Private generalCategoryField As String
        
        Private sampleMediumField As String
        
        ''' <summary>
        ''' Nested method child element, omitted when Nothing, like source and qualityControlLevel
        ''' after it.
        ''' </summary>
        Private methodField As MethodType
        
        Private sourceField As SourceType
        
        Private qualityControlLevelField As QualityControlLevelType
        
        ''' <summary>
        ''' Repeated seriesProperty elements, written last in each series.
        ''' </summary>
        Private seriesPropertyField() As PropertyType
        
        '''<remarks/>
        Public Property dataType() As String
            Get
                Return Me.dataTypeField
            End Get
            Set
                Me.dataTypeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property variable() As VariableInfoType
            Get
                Return Me.variableField
            End Get
            Set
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
                Me.variableTimeIntervalField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property valueType() As String
            Get
                Return Me.valueTypeField
            End Get
            Set
                Me.valueTypeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property generalCategory() As String
            Get
                Return Me.generalCategoryField
            End Get
            Set
                Me.generalCategoryField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property sampleMedium() As String
            Get
                Return Me.sampleMediumField
            End Get
            Set
                Me.sampleMediumField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property method() As MethodType
            Get
                Return Me.methodField
            End Get
            Set
                Me.methodField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property source() As SourceType
            Get
                Return Me.sourceField
            End Get
            Set
                Me.sourceField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property qualityControlLevel() As QualityControlLevelType
            Get
                Return Me.qualityControlLevelField
            End Get
            Set
                Me.qualityControlLevelField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("seriesProperty")>  _
        Public Property seriesProperty() As PropertyType()
            Get
                Return Me.seriesPropertyField
            End Get
            Set
                Me.seriesPropertyField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.225"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, Namespace:="http://www.cuahsi.org/waterML/1.1/")>  _
    Partial Public Class seriesCatalogTypeSeriesValueCount
        
        ''' <summary>
        ''' Written as an attribute only while countIsEstimatedFieldSpecified is True.
        ''' </summary>
        Private countIsEstimatedField As Boolean
        
        Private countIsEstimatedFieldSpecified As Boolean
        
        ''' <summary>
        ''' Element text. For a count of 250 with countIsEstimated and its flag both True, the
        ''' element reads countIsEstimated="true" with text 250. With the flag False, the attribute
        ''' is dropped and only 250 remains.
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
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.225"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, Namespace:="http://www.cuahsi.org/waterML/1.1/")>  _
    Partial Public Class QueryInfoTypeCriteriaParameter
        
        ''' <summary>
        ''' Token-typed name attribute of a criteria parameter.
        ''' </summary>
        Private nameField As String
        
        ''' <summary>
        ''' Written as a second attribute, value, not as text content. Both name and value therefore
        ''' sit on the same empty element.
        ''' </summary>
        Private valueField As String
        
        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute(DataType:="token")>  _
        Public Property name() As String
            Get
                Return Me.nameField
            End Get
            Set
                Me.nameField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property value() As String
            Get
                Return Me.valueField
            End Get
            Set
                ' Here value names the setter's parameter, which shadows the property called value
                ' in this scope, so the assignment stores the incoming argument.
                Me.valueField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.225"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, Namespace:="http://www.cuahsi.org/waterML/1.1/")>  _
    Partial Public Class SiteInfoResponseTypeSite
        
        ''' <summary>
        ''' Single siteInfo child element describing the site.
        ''' </summary>
        Private siteInfoField As SiteInfoType
        
        ''' <summary>
        ''' Repeated seriesCatalog elements with no wrapper, written after siteInfo.
        ''' </summary>
        Private seriesCatalogField() As seriesCatalogType
        
        ''' <summary>
        ''' Unlike the single-object extension members elsewhere, this is an array, so each entry
        ''' becomes its own extension element.
        ''' </summary>
        Private extensionField() As Object
        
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
        <System.Xml.Serialization.XmlElementAttribute("extension")>  _
        Public Property [extension]() As Object()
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
    Partial Public Class GetSitesCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Holds the return values of the finished call as passed to the constructor. Only index 0
        ''' is ever read.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Friend, so only code in this assembly can create it. The exception, cancelled and
        ''' userState arguments go to the base class, which exposes them as Error, Cancelled and
        ''' UserState.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' Stores the array reference without copying. A Nothing array only fails later, when
            ' Result is read for a call that had no error.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As String
            Get
                ' Throws before the result is touched: a TargetInvocationException wrapping Error
                ' when the call failed, or an InvalidOperationException when it was cancelled.
                Me.RaiseExceptionIfNecessary
                ' Takes the first return value as the string result. CType on an Object converts
                ' at run time, so an Integer 5 would come back as "5", Nothing stays Nothing, and
                ' an empty array throws IndexOutOfRangeException.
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
        
        ''' <summary>
        ''' Return values of a completed GetSiteInfo call, as handed over by the caller.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' Keeps the caller's array itself, so later changes to that array are seen by Result.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As String
            Get
                ' Rethrows the call's failure or cancellation here, so handlers must test Error or
                ' Cancelled first if they do not want an exception.
                Me.RaiseExceptionIfNecessary
                ' Element 0 is treated as the string result, converted at run time, in the same
                ' way as in GetSitesCompletedEventArgs.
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
        
        ''' <summary>
        ''' First element holds the GetVariableInfo result string.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As String
            Get
                ' Guard step. Reading Result after a failed call raises the wrapped error instead
                ' of returning a partial value.
                Me.RaiseExceptionIfNecessary
                ' An array with no elements throws IndexOutOfRangeException here rather than
                ' returning Nothing.
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class GetSitesObjectCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' First element holds a SiteInfoResponseType object rather than a string.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' Keeps the caller's array reference unchanged.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As SiteInfoResponseType
            Get
                ' Raises the stored error, or the cancellation, before any cast is tried.
                Me.RaiseExceptionIfNecessary
                ' A reference-type CType. It returns the element when it is a SiteInfoResponseType
                ' or Nothing, and throws InvalidCastException for any other type, since no string
                ' conversion applies.
                Return CType(Me.results(0),SiteInfoResponseType)
            End Get
        End Property
    End Class
End Namespace
