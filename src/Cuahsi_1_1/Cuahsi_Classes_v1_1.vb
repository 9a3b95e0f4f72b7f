' Defines the object model that System.Xml.Serialization's XmlSerializer maps to and from a
' site-information response and time-series value documents, all in the namespace named on each
' class's XmlType attribute. Each class holds private fields behind plain get/set properties, and
' the attributes on those properties decide whether a member becomes a child element, an XML
' attribute or element text. SiteInfoResponseType carries query details and sites, while
' TsValuesSingleVariableType holds ValueSingleVariable readings next to arrays of units,
' qualifiers, quality levels, methods, sources, offsets, samples and censor codes. A value-type
' member paired with a Boolean ...Specified property is written only when that flag is True, so
' callers must set both. No setter checks its input, so formats, ranges and links between
' identifiers are left to the code that fills these objects.
Imports System.Xml.Serialization

Namespace Cuahsi_1_1
    ''' <summary>
    ''' Holds a site-information response: a queryInfo child element followed by zero or more site
    ''' elements. Serializable lets the private fields also pass through runtime serialization,
    ''' DebuggerStepThrough makes the debugger step over these one-line accessors, and
    ''' DesignerCategory("code") stops the designer from treating the class as a visual component.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.225"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.cuahsi.org/waterML/1.1/")> _
    Public Class SiteInfoResponseType

        ''' <summary>
        ''' A reference member, so when it is Nothing the serializer writes no queryInfo element; on
        ''' reading it stays Nothing if the element is absent.
        ''' </summary>
        Private queryInfoField As QueryInfoType

        ''' <summary>
        ''' Array backing the repeated site elements; Nothing and an empty array both produce no
        ''' site output.
        ''' </summary>
        Private siteField() As SiteInfoResponseTypeSite

        Public Property queryInfo() As QueryInfoType
            Get
                Return Me.queryInfoField
            End Get
            Set(ByVal value As QueryInfoType)
                Me.queryInfoField = value
            End Set
        End Property

        ''' <summary>
        ''' XmlElement on an array property makes the items flat sibling elements with no wrapper;
        ''' for example, three sites serialize as three consecutive site elements directly inside
        ''' the response element.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("site")> _
        Public Property site() As SiteInfoResponseTypeSite()
            Get
                Return Me.siteField
            End Get
            Set(ByVal value As SiteInfoResponseTypeSite())
                Me.siteField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Describes the query that produced a response: when it ran, the request URL, the criteria
    ''' used, notes and an open extension slot. Members are written as child elements in declaration
    ''' order, so moving a property changes the element order in the output.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.225"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.cuahsi.org/waterML/1.1/")> _
    Public Class QueryInfoType

        ''' <summary>
        ''' Date is a value type and cannot be Nothing, so the serializer relies on
        ''' creationTimeFieldSpecified to know whether this value was ever meant to be sent.
        ''' </summary>
        Private creationTimeField As Date

        ''' <summary>
        ''' False by default, which keeps creationTime out of the output until a caller sets the
        ''' flag; the serializer sets it to True when a creationTime element is read.
        ''' </summary>
        Private creationTimeFieldSpecified As Boolean

        ''' <summary>
        ''' Plain string with no DataType, so it is written as an ordinary text element and omitted
        ''' when Nothing.
        ''' </summary>
        Private queryURLField As String

        Private criteriaField As QueryInfoTypeCriteria

        Private noteField() As NoteType

        ''' <summary>
        ''' Typed as Object so any content can be carried; to write it, the object's runtime type
        ''' must be one the serializer can map, otherwise serialization fails.
        ''' </summary>
        Private extensionField As Object

        Public Property creationTime() As Date
            Get
                Return Me.creationTimeField
            End Get
            Set(ByVal value As Date)
                Me.creationTimeField = value
            End Set
        End Property

        ''' <summary>
        ''' XmlIgnore hides the flag itself from the XML, while the serializer still reads it by its
        ''' name pattern. Setting creationTime alone leaves the element unwritten; set
        ''' creationTimeSpecified = True as well. Setting only the flag writes the default Date,
        ''' 0001-01-01T00:00:00.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property creationTimeSpecified() As Boolean
            Get
                Return Me.creationTimeFieldSpecified
            End Get
            Set(ByVal value As Boolean)
                Me.creationTimeFieldSpecified = value
            End Set
        End Property

        Public Property queryURL() As String
            Get
                Return Me.queryURLField
            End Get
            Set(ByVal value As String)
                Me.queryURLField = value
            End Set
        End Property

        Public Property criteria() As QueryInfoTypeCriteria
            Get
                Return Me.criteriaField
            End Get
            Set(ByVal value As QueryInfoTypeCriteria)
                Me.criteriaField = value
            End Set
        End Property

        ''' <summary>
        ''' Repeated note elements with no wrapper, in the same array order used when writing.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("note")> _
        Public Property note() As NoteType()
            Get
                Return Me.noteField
            End Get
            Set(ByVal value As NoteType())
                Me.noteField = value
            End Set
        End Property

        ''' <summary>
        ''' Whatever is assigned here is written as the extension element; Nothing writes no
        ''' element.
        ''' </summary>
        Public Property extension() As Object
            Get
                Return Me.extensionField
            End Get
            Set(ByVal value As Object)
                Me.extensionField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Criteria echoed back from the query. AnonymousType:=True means the schema type has no name
    ''' of its own and is defined inline under its parent criteria element, so it is used only
    ''' through QueryInfoType.criteria.
    ''' </summary>
    <System.Serializable(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.225"), _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://www.cuahsi.org/waterML/1.1/")> _
    Public Class QueryInfoTypeCriteria

        ''' <summary>
        ''' Location and variable filters are kept as free text; nothing here parses or checks them.
        ''' </summary>
        Private locationParamField As String

        Private variableParamField As String

        ''' <summary>
        ''' Nested begin/end pair; Nothing omits the timeParam element entirely.
        ''' </summary>
        Private timeParamField As QueryInfoTypeCriteriaTimeParam

        Private parameterField() As QueryInfoTypeCriteriaParameter

        Private methodCalledField As String

        Public Property locationParam() As String
            Get
                Return Me.locationParamField
            End Get
            Set(ByVal value As String)
                Me.locationParamField = value
            End Set
        End Property

        Public Property variableParam() As String
            Get
                Return Me.variableParamField
            End Get
            Set(ByVal value As String)
                Me.variableParamField = value
            End Set
        End Property

        Public Property timeParam() As QueryInfoTypeCriteriaTimeParam
            Get
                Return Me.timeParamField
            End Get
            Set(ByVal value As QueryInfoTypeCriteriaTimeParam)
                Me.timeParamField = value
            End Set
        End Property

        ''' <summary>
        ''' Each array entry becomes a separate parameter element under criteria, in array order.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("parameter")> _
        Public Property parameter() As QueryInfoTypeCriteriaParameter()
            Get
                Return Me.parameterField
            End Get
            Set(ByVal value As QueryInfoTypeCriteriaParameter())
                Me.parameterField = value
            End Set
        End Property

        ''' <summary>
        ''' Written as an XML attribute on the criteria element rather than as a child. The XML name
        ''' is taken from the property, so it is "MethodCalled" with a capital M, and XML names are
        ''' case-sensitive when read back. The normalizedString DataType names the schema type; the
        ''' setter stores the string as given.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute(DataType:="normalizedString")> _
        Public Property MethodCalled() As String
            Get
                Return Me.methodCalledField
            End Get
            Set(ByVal value As String)
                Me.methodCalledField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Start and end of the requested time range, also anonymous and defined inline under
    ''' timeParam.
    ''' </summary>
    <System.Serializable(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.225"), _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://www.cuahsi.org/waterML/1.1/")> _
    Public Class QueryInfoTypeCriteriaTimeParam

        ''' <summary>
        ''' Kept as String rather than Date, so the text is written exactly as supplied and read
        ''' back without date parsing; a caller comparing ranges must parse it first.
        ''' </summary>
        Private beginDateTimeField As String

        ''' <summary>
        ''' Same as beginDateTime: the value is unchecked text, and no rule here requires it to come
        ''' after the begin value.
        ''' </summary>
        Private endDateTimeField As String

        Public Property beginDateTime() As String
            Get
                Return Me.beginDateTimeField
            End Get
            Set(ByVal value As String)
                Me.beginDateTimeField = value
            End Set
        End Property

        Public Property endDateTime() As String
            Get
                Return Me.endDateTimeField
            End Get
            Set(ByVal value As String)
                Me.endDateTimeField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Describes one censor code: its code, a description and an optional numeric ID carried as an
    ''' attribute. Instances are listed in TsValuesSingleVariableType.censorCode, while each reading
    ''' names its code in ValueSingleVariable.censorCode as a string.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.225"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.cuahsi.org/waterML/1.1/")> _
    Public Class CensorCodeType

        Private censorCodeField As String

        Private censorCodeDescriptionField As String

        ''' <summary>
        ''' Integer default is 0, so a real ID of 0 is told apart from "not set" only by
        ''' censorCodeIDFieldSpecified.
        ''' </summary>
        Private censorCodeIDField As Integer

        Private censorCodeIDFieldSpecified As Boolean

        Public Property censorCode() As String
            Get
                Return Me.censorCodeField
            End Get
            Set(ByVal value As String)
                Me.censorCodeField = value
            End Set
        End Property

        Public Property censorCodeDescription() As String
            Get
                Return Me.censorCodeDescriptionField
            End Get
            Set(ByVal value As String)
                Me.censorCodeDescriptionField = value
            End Set
        End Property

        ''' <summary>
        ''' Written as a censorCodeID attribute on the censorCode element, and only when
        ''' censorCodeIDSpecified is True.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute()> _
        Public Property censorCodeID() As Integer
            Get
                Return Me.censorCodeIDField
            End Get
            Set(ByVal value As Integer)
                Me.censorCodeIDField = value
            End Set
        End Property

        ''' <summary>
        ''' Example: censorCodeID = 5 with the flag False writes no attribute; with the flag True it
        ''' writes censorCodeID="5"; with ID 0 and the flag True it writes censorCodeID="0".
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property censorCodeIDSpecified() As Boolean
            Get
                Return Me.censorCodeIDFieldSpecified
            End Get
            Set(ByVal value As Boolean)
                Me.censorCodeIDFieldSpecified = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Describes a laboratory method: the lab's code, name and organization, the method's name,
    ''' description and link, the lab's source details, and an optional numeric ID.
    ''' SampleType.labMethod refers to it.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.225"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.cuahsi.org/waterML/1.1/")> _
    Public Class LabMethodType

        Private labCodeField As String

        Private labNameField As String

        Private labOrganizationField As String

        Private labMethodNameField As String

        Private labMethodDescriptionField As String

        Private labMethodLinkField As String

        ''' <summary>
        ''' Reuses SourceType, so the lab's details serialize with the same child elements and
        ''' sourceID attribute as a top-level source entry.
        ''' </summary>
        Private labSourceDetailsField As SourceType

        Private labMethodIDField As Integer

        Private labMethodIDFieldSpecified As Boolean

        ''' <summary>
        ''' The token DataType marks the schema type for labCode; the property still holds and
        ''' returns any String it is given.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="token")> _
        Public Property labCode() As String
            Get
                Return Me.labCodeField
            End Get
            Set(ByVal value As String)
                Me.labCodeField = value
            End Set
        End Property

        Public Property labName() As String
            Get
                Return Me.labNameField
            End Get
            Set(ByVal value As String)
                Me.labNameField = value
            End Set
        End Property

        Public Property labOrganization() As String
            Get
                Return Me.labOrganizationField
            End Get
            Set(ByVal value As String)
                Me.labOrganizationField = value
            End Set
        End Property

        Public Property labMethodName() As String
            Get
                Return Me.labMethodNameField
            End Get
            Set(ByVal value As String)
                Me.labMethodNameField = value
            End Set
        End Property

        Public Property labMethodDescription() As String
            Get
                Return Me.labMethodDescriptionField
            End Get
            Set(ByVal value As String)
                Me.labMethodDescriptionField = value
            End Set
        End Property

        ''' <summary>
        ''' Held as String without an anyURI DataType, so it is written as plain text.
        ''' </summary>
        Public Property labMethodLink() As String
            Get
                Return Me.labMethodLinkField
            End Get
            Set(ByVal value As String)
                Me.labMethodLinkField = value
            End Set
        End Property

        Public Property labSourceDetails() As SourceType
            Get
                Return Me.labSourceDetailsField
            End Get
            Set(ByVal value As SourceType)
                Me.labSourceDetailsField = value
            End Set
        End Property

        ''' <summary>
        ''' Optional attribute on the labMethod element; output depends on labMethodIDSpecified as
        ''' with the other ID members.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute()> _
        Public Property labMethodID() As Integer
            Get
                Return Me.labMethodIDField
            End Get
            Set(ByVal value As Integer)
                Me.labMethodIDField = value
            End Set
        End Property

        ''' <summary>
        ''' Must be set True together with labMethodID for the ID to appear; reading a document with
        ''' a labMethodID attribute sets it True.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property labMethodIDSpecified() As Boolean
            Get
                Return Me.labMethodIDFieldSpecified
            End Get
            Set(ByVal value As Boolean)
                Me.labMethodIDFieldSpecified = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Describes a data source: code, organization, description, metadata, contacts, links,
    ''' citation and an optional numeric ID attribute. It is used for
    ''' TsValuesSingleVariableType.source entries and for LabMethodType.labSourceDetails.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.225"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.cuahsi.org/waterML/1.1/")> _
    Public Class SourceType

        Private sourceCodeField As String

        Private organizationField As String

        Private sourceDescriptionField As String

        Private metadataField As MetaDataType

        ''' <summary>
        ''' Array of contact records; each entry becomes its own contactInformation element.
        ''' </summary>
        Private contactInformationField() As ContactInformationType

        ''' <summary>
        ''' Array of link strings written as repeated sourceLink elements.
        ''' </summary>
        Private sourceLinkField() As String

        Private citationField As String

        Private sourceIDField As Integer

        Private sourceIDFieldSpecified As Boolean

        ''' <summary>
        ''' The token DataType names the schema type; a sourceCode held in
        ''' ValueSingleVariable.sourceCode uses the same token type, which makes string comparison
        ''' between the two straightforward.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="token")> _
        Public Property sourceCode() As String
            Get
                Return Me.sourceCodeField
            End Get
            Set(ByVal value As String)
                Me.sourceCodeField = value
            End Set
        End Property

        Public Property organization() As String
            Get
                Return Me.organizationField
            End Get
            Set(ByVal value As String)
                Me.organizationField = value
            End Set
        End Property

        Public Property sourceDescription() As String
            Get
                Return Me.sourceDescriptionField
            End Get
            Set(ByVal value As String)
                Me.sourceDescriptionField = value
            End Set
        End Property

        Public Property metadata() As MetaDataType
            Get
                Return Me.metadataField
            End Get
            Set(ByVal value As MetaDataType)
                Me.metadataField = value
            End Set
        End Property

        ''' <summary>
        ''' No wrapper element: two contacts produce two adjacent contactInformation elements inside
        ''' the source.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("contactInformation")> _
        Public Property contactInformation() As ContactInformationType()
            Get
                Return Me.contactInformationField
            End Get
            Set(ByVal value As ContactInformationType())
                Me.contactInformationField = value
            End Set
        End Property

        ''' <summary>
        ''' Each string is written as its own sourceLink element typed anyURI; the setter does not
        ''' check that the text is a valid URI.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("sourceLink", DataType:="anyURI")> _
        Public Property sourceLink() As String()
            Get
                Return Me.sourceLinkField
            End Get
            Set(ByVal value As String())
                Me.sourceLinkField = value
            End Set
        End Property

        Public Property citation() As String
            Get
                Return Me.citationField
            End Get
            Set(ByVal value As String)
                Me.citationField = value
            End Set
        End Property

        ''' <summary>
        ''' Integer attribute on the source element; ValueSingleVariable.sourceID holds the same
        ''' kind of number as String, so matching a reading to this entry requires a conversion, for
        ''' example the text "7" parsed to 7.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute()> _
        Public Property sourceID() As Integer
            Get
                Return Me.sourceIDField
            End Get
            Set(ByVal value As Integer)
                Me.sourceIDField = value
            End Set
        End Property

        ''' <summary>
        ''' Pairs with sourceID exactly as other ...Specified flags do: False leaves the attribute
        ''' out whatever sourceID holds.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property sourceIDSpecified() As Boolean
            Get
                Return Me.sourceIDFieldSpecified
            End Get
            Set(ByVal value As Boolean)
                Me.sourceIDFieldSpecified = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Descriptive metadata attached to a source through SourceType.metadata. All members are
    ''' strings, so there are no ...Specified flags: any member left as Nothing is simply not
    ''' written.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.225"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.cuahsi.org/waterML/1.1/")> _
    Public Class MetaDataType

        Private topicCategoryField As String

        Private titleField As String

        Private abstractField As String

        Private profileVersionField As String

        Private metadataLinkField As String

        Public Property topicCategory() As String
            Get
                Return Me.topicCategoryField
            End Get
            Set(ByVal value As String)
                Me.topicCategoryField = value
            End Set
        End Property

        Public Property title() As String
            Get
                Return Me.titleField
            End Get
            Set(ByVal value As String)
                Me.titleField = value
            End Set
        End Property

        ''' <summary>
        ''' Named abstract in XML; VB accepts the name without brackets here because it is not a
        ''' reserved word in this position.
        ''' </summary>
        Public Property abstract() As String
            Get
                Return Me.abstractField
            End Get
            Set(ByVal value As String)
                Me.abstractField = value
            End Set
        End Property

        Public Property profileVersion() As String
            Get
                Return Me.profileVersionField
            End Get
            Set(ByVal value As String)
                Me.profileVersionField = value
            End Set
        End Property

        ''' <summary>
        ''' The anyURI DataType names the schema type for the link; the String itself is stored
        ''' unchanged.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="anyURI")> _
        Public Property metadataLink() As String
            Get
                Return Me.metadataLinkField
            End Get
            Set(ByVal value As String)
                Me.metadataLinkField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' A contact for a source: name, contact type, and any number of email addresses, phone numbers
    ''' and address entries.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.225"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.cuahsi.org/waterML/1.1/")> _
    Public Class ContactInformationType

        Private contactNameField As String

        Private typeOfContactField As String

        ''' <summary>
        ''' Each entry becomes its own email element; Nothing writes none.
        ''' </summary>
        Private emailField() As String

        Private phoneField() As String

        ''' <summary>
        ''' Typed Object, so entries can hold differing content; writing requires every entry's
        ''' runtime type to be one the serializer can map.
        ''' </summary>
        Private addressField() As Object

        Public Property contactName() As String
            Get
                Return Me.contactNameField
            End Get
            Set(ByVal value As String)
                Me.contactNameField = value
            End Set
        End Property

        ''' <summary>
        ''' The normalizedString DataType marks the schema type; the value is not altered by the
        ''' setter.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="normalizedString")> _
        Public Property typeOfContact() As String
            Get
                Return Me.typeOfContactField
            End Get
            Set(ByVal value As String)
                Me.typeOfContactField = value
            End Set
        End Property

        ''' <summary>
        ''' Repeated email elements typed normalizedString, written in array order.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("email", DataType:="normalizedString")> _
        Public Property email() As String()
            Get
                Return Me.emailField
            End Get
            Set(ByVal value As String())
                Me.emailField = value
            End Set
        End Property

        ''' <summary>
        ''' Repeated phone elements with no DataType, so each is plain text.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("phone")> _
        Public Property phone() As String()
            Get
                Return Me.phoneField
            End Get
            Set(ByVal value As String())
                Me.phoneField = value
            End Set
        End Property

        ''' <summary>
        ''' Each Object entry becomes an address element; what goes inside depends on the runtime
        ''' type of that entry.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("address")> _
        Public Property address() As Object()
            Get
                Return Me.addressField
            End Get
            Set(ByVal value As Object())
                Me.addressField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Describes a physical sample: lab sample code, sample type, the lab method applied and an
    ''' optional numeric ID. ValueSingleVariable links to a sample only by text through its sampleID
    ''' and labSampleCode attributes.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.225"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.cuahsi.org/waterML/1.1/")> _
    Public Class SampleType

        Private labSampleCodeField As String

        Private sampleTypeField As String

        ''' <summary>
        ''' Nested LabMethodType, written as a labMethod element when not Nothing.
        ''' </summary>
        Private labMethodField As LabMethodType

        Private sampleIDField As Integer

        Private sampleIDFieldSpecified As Boolean

        ''' <summary>
        ''' The normalizedString DataType applies here, while ValueSingleVariable.labSampleCode uses
        ''' token, so the same code may be typed differently in the two places.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="normalizedString")> _
        Public Property labSampleCode() As String
            Get
                Return Me.labSampleCodeField
            End Get
            Set(ByVal value As String)
                Me.labSampleCodeField = value
            End Set
        End Property

        Public Property sampleType() As String
            Get
                Return Me.sampleTypeField
            End Get
            Set(ByVal value As String)
                Me.sampleTypeField = value
            End Set
        End Property

        Public Property labMethod() As LabMethodType
            Get
                Return Me.labMethodField
            End Get
            Set(ByVal value As LabMethodType)
                Me.labMethodField = value
            End Set
        End Property

        ''' <summary>
        ''' Optional integer attribute on the sample element; ValueSingleVariable.sampleID holds it
        ''' as String, so linking the two needs a conversion.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute()> _
        Public Property sampleID() As Integer
            Get
                Return Me.sampleIDField
            End Get
            Set(ByVal value As Integer)
                Me.sampleIDField = value
            End Set
        End Property

        ''' <summary>
        ''' The ID attribute is written only when this flag is True.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property sampleIDSpecified() As Boolean
            Get
                Return Me.sampleIDFieldSpecified
            End Get
            Set(ByVal value As Boolean)
                Me.sampleIDFieldSpecified = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Describes an offset type: code, optional numeric value, description, unit, whether it is
    ''' vertical, an optional azimuth, and an optional ID attribute. Each numeric value-type member
    ''' except offsetIsVertical has its own ...Specified flag.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.225"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.cuahsi.org/waterML/1.1/")> _
    Public Class OffsetType

        Private offsetTypeCodeField As String

        ''' <summary>
        ''' Single precision, while ValueSingleVariable.offsetValue is Double; assigning the Double
        ''' to this member narrows it, so a value such as 1.23456789012 keeps only about seven
        ''' significant digits.
        ''' </summary>
        Private offsetValueField As Single

        Private offsetValueFieldSpecified As Boolean

        Private offsetDescriptionField As String

        ''' <summary>
        ''' Nested UnitsType written as a unit element; Nothing leaves it out.
        ''' </summary>
        Private unitField As UnitsType

        ''' <summary>
        ''' No ...Specified companion, so offsetIsVertical is written on every serialization, as
        ''' false when never set.
        ''' </summary>
        Private offsetIsVerticalField As Boolean

        ''' <summary>
        ''' Integer azimuth in degrees; the setter accepts any Integer, including negatives or
        ''' values above 360.
        ''' </summary>
        Private offsetAzimuthDegreesField As Integer

        Private offsetAzimuthDegreesFieldSpecified As Boolean

        Private offsetTypeIDField As Integer

        Private offsetTypeIDFieldSpecified As Boolean

        <System.Xml.Serialization.XmlElementAttribute(DataType:="token")> _
        Public Property offsetTypeCode() As String
            Get
                Return Me.offsetTypeCodeField
            End Get
            Set(ByVal value As String)
                Me.offsetTypeCodeField = value
            End Set
        End Property

        ''' <summary>
        ''' Written as an element only when offsetValueSpecified is True.
        ''' </summary>
        Public Property offsetValue() As Single
            Get
                Return Me.offsetValueField
            End Get
            Set(ByVal value As Single)
                Me.offsetValueField = value
            End Set
        End Property

        ''' <summary>
        ''' Flag for offsetValue; left False, an offsetValue of 0 and an unset value both produce no
        ''' element.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property offsetValueSpecified() As Boolean
            Get
                Return Me.offsetValueFieldSpecified
            End Get
            Set(ByVal value As Boolean)
                Me.offsetValueFieldSpecified = value
            End Set
        End Property

        Public Property offsetDescription() As String
            Get
                Return Me.offsetDescriptionField
            End Get
            Set(ByVal value As String)
                Me.offsetDescriptionField = value
            End Set
        End Property

        Public Property unit() As UnitsType
            Get
                Return Me.unitField
            End Get
            Set(ByVal value As UnitsType)
                Me.unitField = value
            End Set
        End Property

        Public Property offsetIsVertical() As Boolean
            Get
                Return Me.offsetIsVerticalField
            End Get
            Set(ByVal value As Boolean)
                Me.offsetIsVerticalField = value
            End Set
        End Property

        Public Property offsetAzimuthDegrees() As Integer
            Get
                Return Me.offsetAzimuthDegreesField
            End Get
            Set(ByVal value As Integer)
                Me.offsetAzimuthDegreesField = value
            End Set
        End Property

        ''' <summary>
        ''' Flag for offsetAzimuthDegrees; the azimuth appears only when this is True.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property offsetAzimuthDegreesSpecified() As Boolean
            Get
                Return Me.offsetAzimuthDegreesFieldSpecified
            End Get
            Set(ByVal value As Boolean)
                Me.offsetAzimuthDegreesFieldSpecified = value
            End Set
        End Property

        ''' <summary>
        ''' Optional offsetTypeID attribute; ValueSingleVariable.offsetTypeID holds this number as
        ''' String.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute()> _
        Public Property offsetTypeID() As Integer
            Get
                Return Me.offsetTypeIDField
            End Get
            Set(ByVal value As Integer)
                Me.offsetTypeIDField = value
            End Set
        End Property

        ''' <summary>
        ''' Set True together with offsetTypeID for the attribute to be written.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property offsetTypeIDSpecified() As Boolean
            Get
                Return Me.offsetTypeIDFieldSpecified
            End Get
            Set(ByVal value As Boolean)
                Me.offsetTypeIDFieldSpecified = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Describes a unit of measure: name, description, type, abbreviation, code and an optional ID
    ''' attribute. It appears as TsValuesSingleVariableType.units and as OffsetType.unit.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.225"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.cuahsi.org/waterML/1.1/")> _
    Public Class UnitsType

        Private unitNameField As String

        Private unitDescriptionField As String

        Private unitTypeField As String

        Private unitAbbreviationField As String

        ''' <summary>
        ''' Unit code kept as a token-typed string element.
        ''' </summary>
        Private unitCodeField As String

        Private unitIDField As Integer

        Private unitIDFieldSpecified As Boolean

        Public Property unitName() As String
            Get
                Return Me.unitNameField
            End Get
            Set(ByVal value As String)
                Me.unitNameField = value
            End Set
        End Property

        Public Property unitDescription() As String
            Get
                Return Me.unitDescriptionField
            End Get
            Set(ByVal value As String)
                Me.unitDescriptionField = value
            End Set
        End Property

        Public Property unitType() As String
            Get
                Return Me.unitTypeField
            End Get
            Set(ByVal value As String)
                Me.unitTypeField = value
            End Set
        End Property

        Public Property unitAbbreviation() As String
            Get
                Return Me.unitAbbreviationField
            End Get
            Set(ByVal value As String)
                Me.unitAbbreviationField = value
            End Set
        End Property

        ''' <summary>
        ''' The token DataType names the schema type; the setter stores the String unchanged.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="token")> _
        Public Property unitCode() As String
            Get
                Return Me.unitCodeField
            End Get
            Set(ByVal value As String)
                Me.unitCodeField = value
            End Set
        End Property

        ''' <summary>
        ''' Integer attribute written on the unit element only when unitIDSpecified is True.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute()> _
        Public Property unitID() As Integer
            Get
                Return Me.unitIDField
            End Get
            Set(ByVal value As Integer)
                Me.unitIDField = value
            End Set
        End Property

        ''' <summary>
        ''' Without this flag set, a unitID assigned in code is silently left out of the output.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property unitIDSpecified() As Boolean
            Get
                Return Me.unitIDFieldSpecified
            End Get
            Set(ByVal value As Boolean)
                Me.unitIDFieldSpecified = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Describes a data qualifier: code, description, an optional ID, plus network, vocabulary and
    ''' default attributes. Readings reference qualifiers by code through the space-separated
    ''' ValueSingleVariable.qualifiers string.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.225"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.cuahsi.org/waterML/1.1/")> _
    Public Class QualifierType

        Private qualifierCodeField As String

        Private qualifierDescriptionField As String

        Private qualifierIDField As Integer

        Private qualifierIDFieldSpecified As Boolean

        ''' <summary>
        ''' Qualified NMTOKEN attribute; stored as given, and an NMTOKEN cannot contain spaces, so a
        ''' value with spaces does not match the schema type.
        ''' </summary>
        Private networkField As String

        Private vocabularyField As String

        ''' <summary>
        ''' Boolean default False; defaultFieldSpecified decides whether the attribute appears.
        ''' </summary>
        Private defaultField As Boolean

        Private defaultFieldSpecified As Boolean

        <System.Xml.Serialization.XmlElementAttribute(DataType:="token")> _
        Public Property qualifierCode() As String
            Get
                Return Me.qualifierCodeField
            End Get
            Set(ByVal value As String)
                Me.qualifierCodeField = value
            End Set
        End Property

        Public Property qualifierDescription() As String
            Get
                Return Me.qualifierDescriptionField
            End Get
            Set(ByVal value As String)
                Me.qualifierDescriptionField = value
            End Set
        End Property

        ''' <summary>
        ''' Optional ID attribute with the usual ...Specified pairing.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute()> _
        Public Property qualifierID() As Integer
            Get
                Return Me.qualifierIDField
            End Get
            Set(ByVal value As Integer)
                Me.qualifierIDField = value
            End Set
        End Property

        ''' <summary>
        ''' Set True alongside qualifierID for the attribute to be written.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property qualifierIDSpecified() As Boolean
            Get
                Return Me.qualifierIDFieldSpecified
            End Get
            Set(ByVal value As Boolean)
                Me.qualifierIDFieldSpecified = value
            End Set
        End Property

        ''' <summary>
        ''' Form:=Qualified puts the attribute in a namespace, so it is written with a namespace
        ''' prefix; an unprefixed network attribute in an incoming document does not bind to this
        ''' property.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="NMTOKEN")> _
        Public Property network() As String
            Get
                Return Me.networkField
            End Get
            Set(ByVal value As String)
                Me.networkField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlAttributeAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="NMTOKEN")> _
        Public Property vocabulary() As String
            Get
                Return Me.vocabularyField
            End Get
            Set(ByVal value As String)
                Me.vocabularyField = value
            End Set
        End Property

        ''' <summary>
        ''' Brackets escape the VB keyword Default; the XML attribute name is still default,
        ''' qualified like network and vocabulary.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Qualified)> _
        Public Property [default]() As Boolean
            Get
                Return Me.defaultField
            End Get
            Set(ByVal value As Boolean)
                Me.defaultField = value
            End Set
        End Property

        ''' <summary>
        ''' Controls whether default is written; False omits it even when [default] is True.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property defaultSpecified() As Boolean
            Get
                Return Me.defaultFieldSpecified
            End Get
            Set(ByVal value As Boolean)
                Me.defaultFieldSpecified = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' One reading in a time series. The reading itself is the element's text (Value), and every
    ''' other member is an attribute on the same value element: timestamps, references to
    ''' qualifiers, censor codes, methods, sources, samples, offsets and quality levels, and
    ''' optional accuracy and vocabulary details.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.225"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.cuahsi.org/waterML/1.1/")> _
    Public Class ValueSingleVariable

        Private qualifiersField As String

        Private censorCodeField As String

        ''' <summary>
        ''' Has no ...Specified companion, so dateTime is written on every serialization; left
        ''' unset, it comes out as 0001-01-01T00:00:00.
        ''' </summary>
        Private dateTimeField As Date

        Private timeOffsetField As String

        ''' <summary>
        ''' Paired with dateTimeUTCFieldSpecified; the Date's Kind affects the written text, with
        ''' Utc values getting a trailing Z.
        ''' </summary>
        Private dateTimeUTCField As Date

        Private dateTimeUTCFieldSpecified As Boolean

        Private methodIDField As String

        Private sourceIDField As String

        ''' <summary>
        ''' Double with its own flag; an accuracy of 0 is written only when
        ''' accuracyStdDevFieldSpecified is True.
        ''' </summary>
        Private accuracyStdDevField As Double

        Private accuracyStdDevFieldSpecified As Boolean

        Private sampleIDField As String

        Private methodCodeField As String

        Private sourceCodeField As String

        Private labSampleCodeField As String

        ''' <summary>
        ''' Double here, whereas OffsetType.offsetValue is Single.
        ''' </summary>
        Private offsetValueField As Double

        Private offsetValueFieldSpecified As Boolean

        Private offsetTypeIDField As String

        Private offsetTypeCodeField As String

        Private codedVocabularyField As Boolean

        Private codedVocabularyFieldSpecified As Boolean

        Private codedVocabularyTermField As String

        Private qualityControlLevelCodeField As String

        Private metadataTimeField As Date

        Private metadataTimeFieldSpecified As Boolean

        ''' <summary>
        ''' Qualified normalizedString attribute kept as free text.
        ''' </summary>
        Private oidField As String

        ''' <summary>
        ''' Decimal keeps the reading in base ten, so text such as 0.1 is held exactly, which Double
        ''' could not do.
        ''' </summary>
        Private valueField As Decimal

        ''' <summary>
        ''' NMTOKENS keeps a whitespace-separated list in one String; for example "A P" carries two
        ''' codes, and splitting it is up to the caller.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute(DataType:="NMTOKENS")> _
        Public Property qualifiers() As String
            Get
                Return Me.qualifiersField
            End Get
            Set(ByVal value As String)
                Me.qualifiersField = value
            End Set
        End Property

        ''' <summary>
        ''' Held as a String code; a matching CensorCodeType entry is found by comparing this text
        ''' with CensorCodeType.censorCode.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute()> _
        Public Property censorCode() As String
            Get
                Return Me.censorCodeField
            End Get
            Set(ByVal value As String)
                Me.censorCodeField = value
            End Set
        End Property

        ''' <summary>
        ''' Written as an attribute on each value element with the Date formatted by the serializer.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute()> _
        Public Property dateTime() As Date
            Get
                Return Me.dateTimeField
            End Get
            Set(ByVal value As Date)
                Me.dateTimeField = value
            End Set
        End Property

        ''' <summary>
        ''' Free-text offset; nothing here checks it against the gap between dateTime and
        ''' dateTimeUTC.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute(DataType:="normalizedString")> _
        Public Property timeOffset() As String
            Get
                Return Me.timeOffsetField
            End Get
            Set(ByVal value As String)
                Me.timeOffsetField = value
            End Set
        End Property

        ''' <summary>
        ''' Attribute written only when dateTimeUTCSpecified is True.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute()> _
        Public Property dateTimeUTC() As Date
            Get
                Return Me.dateTimeUTCField
            End Get
            Set(ByVal value As Date)
                Me.dateTimeUTCField = value
            End Set
        End Property

        ''' <summary>
        ''' Flag for dateTimeUTC; False omits the attribute even if a date is assigned.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property dateTimeUTCSpecified() As Boolean
            Get
                Return Me.dateTimeUTCFieldSpecified
            End Get
            Set(ByVal value As Boolean)
                Me.dateTimeUTCFieldSpecified = value
            End Set
        End Property

        ''' <summary>
        ''' nonNegativeInteger maps to String, so the number is kept as text; converting it to
        ''' compare with an Integer ID is left to the caller, and a value such as "-3" is not
        ''' rejected here.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute(DataType:="nonNegativeInteger")> _
        Public Property methodID() As String
            Get
                Return Me.methodIDField
            End Get
            Set(ByVal value As String)
                Me.methodIDField = value
            End Set
        End Property

        ''' <summary>
        ''' Same text form as methodID; compare with SourceType.sourceID only after parsing.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute(DataType:="nonNegativeInteger")> _
        Public Property sourceID() As String
            Get
                Return Me.sourceIDField
            End Get
            Set(ByVal value As String)
                Me.sourceIDField = value
            End Set
        End Property

        ''' <summary>
        ''' Written only when accuracyStdDevSpecified is True.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute()> _
        Public Property accuracyStdDev() As Double
            Get
                Return Me.accuracyStdDevField
            End Get
            Set(ByVal value As Double)
                Me.accuracyStdDevField = value
            End Set
        End Property

        ''' <summary>
        ''' Flag for accuracyStdDev; left False, the attribute is not written whatever the Double
        ''' holds.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property accuracyStdDevSpecified() As Boolean
            Get
                Return Me.accuracyStdDevFieldSpecified
            End Get
            Set(ByVal value As Boolean)
                Me.accuracyStdDevFieldSpecified = value
            End Set
        End Property

        ''' <summary>
        ''' Text form of a sample ID; SampleType.sampleID holds the same kind of number as Integer.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute(DataType:="nonNegativeInteger")> _
        Public Property sampleID() As String
            Get
                Return Me.sampleIDField
            End Get
            Set(ByVal value As String)
                Me.sampleIDField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlAttributeAttribute(DataType:="token")> _
        Public Property methodCode() As String
            Get
                Return Me.methodCodeField
            End Get
            Set(ByVal value As String)
                Me.methodCodeField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlAttributeAttribute(DataType:="token")> _
        Public Property sourceCode() As String
            Get
                Return Me.sourceCodeField
            End Get
            Set(ByVal value As String)
                Me.sourceCodeField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlAttributeAttribute(DataType:="token")> _
        Public Property labSampleCode() As String
            Get
                Return Me.labSampleCodeField
            End Get
            Set(ByVal value As String)
                Me.labSampleCodeField = value
            End Set
        End Property

        ''' <summary>
        ''' Attribute written only when offsetValueSpecified is True; copying it into
        ''' OffsetType.offsetValue narrows Double to Single.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute()> _
        Public Property offsetValue() As Double
            Get
                Return Me.offsetValueField
            End Get
            Set(ByVal value As Double)
                Me.offsetValueField = value
            End Set
        End Property

        ''' <summary>
        ''' Flag for offsetValue; left False, the attribute is not written.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property offsetValueSpecified() As Boolean
            Get
                Return Me.offsetValueFieldSpecified
            End Get
            Set(ByVal value As Boolean)
                Me.offsetValueFieldSpecified = value
            End Set
        End Property

        ''' <summary>
        ''' Text form of an offset type ID, matching OffsetType.offsetTypeID only after conversion.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute(DataType:="nonNegativeInteger")> _
        Public Property offsetTypeID() As String
            Get
                Return Me.offsetTypeIDField
            End Get
            Set(ByVal value As String)
                Me.offsetTypeIDField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlAttributeAttribute(DataType:="token")> _
        Public Property offsetTypeCode() As String
            Get
                Return Me.offsetTypeCodeField
            End Get
            Set(ByVal value As String)
                Me.offsetTypeCodeField = value
            End Set
        End Property

        ''' <summary>
        ''' Optional Boolean attribute; written only when codedVocabularySpecified is True.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute()> _
        Public Property codedVocabulary() As Boolean
            Get
                Return Me.codedVocabularyField
            End Get
            Set(ByVal value As Boolean)
                Me.codedVocabularyField = value
            End Set
        End Property

        ''' <summary>
        ''' Flag for codedVocabulary; left False, a True value is still not written.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property codedVocabularySpecified() As Boolean
            Get
                Return Me.codedVocabularyFieldSpecified
            End Get
            Set(ByVal value As Boolean)
                Me.codedVocabularyFieldSpecified = value
            End Set
        End Property

        <System.Xml.Serialization.XmlAttributeAttribute(DataType:="normalizedString")> _
        Public Property codedVocabularyTerm() As String
            Get
                Return Me.codedVocabularyTermField
            End Get
            Set(ByVal value As String)
                Me.codedVocabularyTermField = value
            End Set
        End Property

        ''' <summary>
        ''' Token-typed code compared by text with QualityControlLevelType.qualityControlLevelCode.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute(DataType:="token")> _
        Public Property qualityControlLevelCode() As String
            Get
                Return Me.qualityControlLevelCodeField
            End Get
            Set(ByVal value As String)
                Me.qualityControlLevelCodeField = value
            End Set
        End Property

        ''' <summary>
        ''' Qualified, so it is written with a namespace prefix like the other qualified attributes
        ''' in this file.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Qualified)> _
        Public Property metadataTime() As Date
            Get
                Return Me.metadataTimeField
            End Get
            Set(ByVal value As Date)
                Me.metadataTimeField = value
            End Set
        End Property

        ''' <summary>
        ''' Flag for metadataTime; left False, the attribute is not written.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property metadataTimeSpecified() As Boolean
            Get
                Return Me.metadataTimeFieldSpecified
            End Get
            Set(ByVal value As Boolean)
                Me.metadataTimeFieldSpecified = value
            End Set
        End Property

        ''' <summary>
        ''' Qualified normalizedString attribute; omitted when Nothing.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="normalizedString")> _
        Public Property oid() As String
            Get
                Return Me.oidField
            End Get
            Set(ByVal value As String)
                Me.oidField = value
            End Set
        End Property

        ''' <summary>
        ''' XmlText makes this the value element's own text rather than a child or attribute, so a
        ''' reading written as &lt;value ...&gt;12.5&lt;/value&gt; loads 12.5 here. Decimal has no
        ''' ...Specified flag, so an unset reading is written as 0.
        ''' </summary>
        <System.Xml.Serialization.XmlTextAttribute()> _
        Public Property Value() As Decimal
            Get
                Return Me.valueField
            End Get
            Set(ByVal value As Decimal)
                Me.valueField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Time series container: the readings in value plus arrays describing them (qualifiers,
    ''' quality levels, methods, sources, offsets, samples, censor codes) and a single units entry.
    ''' Readings point into these arrays only through codes and IDs held as attributes, and nothing
    ''' here enforces that every referenced code or ID has a matching entry.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.225"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.cuahsi.org/waterML/1.1/")> _
    Public Class TsValuesSingleVariableType

        ''' <summary>
        ''' Readings in array order; the serializer writes them in this same order.
        ''' </summary>
        Private valueField() As ValueSingleVariable

        ''' <summary>
        ''' Single unit shared by the whole series, unlike the other describing members, which are
        ''' arrays.
        ''' </summary>
        Private unitsField As UnitsType

        Private qualifierField() As QualifierType

        Private qualityControlLevelField() As QualityControlLevelType

        Private methodField() As MethodType

        Private sourceField() As SourceType

        Private offsetField() As OffsetType

        Private sampleField() As SampleType

        Private censorCodeField() As CensorCodeType

        ''' <summary>
        ''' Each ValueSingleVariable becomes a value element with its attributes and text; Nothing
        ''' writes no readings.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("value")> _
        Public Property value() As ValueSingleVariable()
            Get
                Return Me.valueField
            End Get
            Set(ByVal value As ValueSingleVariable())
                Me.valueField = value
            End Set
        End Property

        ''' <summary>
        ''' Written as a units element when not Nothing.
        ''' </summary>
        Public Property units() As UnitsType
            Get
                Return Me.unitsField
            End Get
            Set(ByVal value As UnitsType)
                Me.unitsField = value
            End Set
        End Property

        ''' <summary>
        ''' Repeated qualifier elements, one per QualifierType.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("qualifier")> _
        Public Property qualifier() As QualifierType()
            Get
                Return Me.qualifierField
            End Get
            Set(ByVal value As QualifierType())
                Me.qualifierField = value
            End Set
        End Property

        ''' <summary>
        ''' Repeated qualityControlLevel elements, one per entry.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("qualityControlLevel")> _
        Public Property qualityControlLevel() As QualityControlLevelType()
            Get
                Return Me.qualityControlLevelField
            End Get
            Set(ByVal value As QualityControlLevelType())
                Me.qualityControlLevelField = value
            End Set
        End Property

        ''' <summary>
        ''' Repeated method elements, one per entry.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("method")> _
        Public Property method() As MethodType()
            Get
                Return Me.methodField
            End Get
            Set(ByVal value As MethodType())
                Me.methodField = value
            End Set
        End Property

        ''' <summary>
        ''' Repeated source elements, one per SourceType, each with its optional sourceID attribute.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("source")> _
        Public Property source() As SourceType()
            Get
                Return Me.sourceField
            End Get
            Set(ByVal value As SourceType())
                Me.sourceField = value
            End Set
        End Property

        ''' <summary>
        ''' Repeated offset elements, one per OffsetType.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("offset")> _
        Public Property offset() As OffsetType()
            Get
                Return Me.offsetField
            End Get
            Set(ByVal value As OffsetType())
                Me.offsetField = value
            End Set
        End Property

        ''' <summary>
        ''' Repeated sample elements, one per SampleType.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("sample")> _
        Public Property sample() As SampleType()
            Get
                Return Me.sampleField
            End Get
            Set(ByVal value As SampleType())
                Me.sampleField = value
            End Set
        End Property

        ''' <summary>
        ''' Repeated censorCode elements; each reading's censorCode string points at one of these by
        ''' its code text.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("censorCode")> _
        Public Property censorCode() As CensorCodeType()
            Get
                Return Me.censorCodeField
            End Get
            Set(ByVal value As CensorCodeType())
                Me.censorCodeField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Describes a quality-control level: code, definition, explanation and an optional ID
    ''' attribute. Readings point to it through the token-typed
    ''' ValueSingleVariable.qualityControlLevelCode.
    ''' </summary>
    <System.Serializable(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.225"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.cuahsi.org/waterML/1.1/")> _
    Public Class QualityControlLevelType

        Private qualityControlLevelCodeField As String

        Private definitionField As String

        Private explanationField As String

        Private qualityControlLevelIDField As Integer

        Private qualityControlLevelIDFieldSpecified As Boolean

        ''' <summary>
        ''' The token DataType marks the schema type; the setter stores the String unchanged.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="token")> _
        Public Property qualityControlLevelCode() As String
            Get
                Return Me.qualityControlLevelCodeField
            End Get
            Set(ByVal value As String)
                Me.qualityControlLevelCodeField = value
            End Set
        End Property

        Public Property definition() As String
            Get
                Return Me.definitionField
            End Get
            Set(ByVal value As String)
                Me.definitionField = value
            End Set
        End Property

        Public Property explanation() As String
            Get
                Return Me.explanationField
            End Get
            Set(ByVal value As String)
                Me.explanationField = value
            End Set
        End Property

        ''' <summary>
        ''' Integer attribute, written only when qualityControlLevelIDSpecified is True.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute()> _
        Public Property qualityControlLevelID() As Integer
            Get
                Return Me.qualityControlLevelIDField
            End Get
            Set(ByVal value As Integer)
                Me.qualityControlLevelIDField = value
            End Set
        End Property

        ''' <summary>
        ''' Set True with qualityControlLevelID for the attribute to appear; an ID of 0 with this
        ''' flag False is indistinguishable from no ID.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property qualityControlLevelIDSpecified() As Boolean
            Get
                Return Me.qualityControlLevelIDFieldSpecified
            End Get
            Set(ByVal value As Boolean)
                Me.qualityControlLevelIDFieldSpecified = value
            End Set
        End Property
    End Class

End Namespace
