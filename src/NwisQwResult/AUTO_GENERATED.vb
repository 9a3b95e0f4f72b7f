' Maps one water-quality result record and its nested parts to and from XML through XmlSerializer,
' with every type bound to the WQX-Outbound 2.0 namespace. ResultDataType is the top of the tree:
' it holds a result description, a biological description, attached files, the analytical method,
' lab information and lab preparation steps, and these reuse small shared types for measures,
' times, methods and citations. Each class only stores values in private backing fields behind
' plain properties, and no code here checks or converts them. The one call order that matters is
' setting each *Specified flag together with its paired value; otherwise that value is never
' written.
Imports System.Web.Services.Protocols
Imports System.Diagnostics
Imports System.Xml.Serialization

Namespace NwisQwResult

''' <summary>
''' One lab preparation step for a result; ResultDataType keeps zero or more of these in its
''' LabSamplePreparation array. The XmlType namespace makes XmlSerializer qualify this type's child
''' elements with the WQX-Outbound namespace, so XML using another namespace reads back as empty
''' properties rather than failing. DebuggerStepThrough makes the debugger step over these accessors
''' instead of into them.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.225"),  _
 System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://qwwebservices.usgs.gov/schemas/WQX-Outbound/2_0/"),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Diagnostics.DebuggerStepThroughAttribute()>  _
Public Class LabSamplePreparationDataType
    
    ''' <summary>
    ''' Holds a ReferenceMethodDataType rather than a ResultAnalyticalMethodDataType; when left
    ''' Nothing, the serializer writes no LabSamplePreparationMethod element at all.
    ''' </summary>
    Private labSamplePreparationMethodField As ReferenceMethodDataType
    
    ''' <summary>
    ''' Kept as a String, so any text in the XML is read back unchanged and is never checked as a
    ''' date. PreparationEndDate, by contrast, is parsed into a Date, and malformed end-date text
    ''' makes deserialization throw.
    ''' </summary>
    Private preparationStartDateField As String
    
    ''' <summary>
    ''' Start time travels in its own WQXTimeDataType object, separate from the start date text, and
    ''' is omitted when Nothing.
    ''' </summary>
    Private preparationStartTimeField As WQXTimeDataType
    
    ''' <summary>
    ''' A Date is a value type and can never be Nothing, so whether an end date exists is recorded
    ''' only by preparationEndDateFieldSpecified below.
    ''' </summary>
    Private preparationEndDateField As Date
    
    Private preparationEndDateFieldSpecified As Boolean
    
    Private preparationEndTimeField As WQXTimeDataType
    
    ''' <summary>
    ''' A number kept as text. Deserialization does no numeric check, so code converting it must
    ''' handle text that does not parse.
    ''' </summary>
    Private substanceDilutionFactorNumericField As String
    
    Public Property LabSamplePreparationMethod() As ReferenceMethodDataType
        Get
            Return Me.labSamplePreparationMethodField
        End Get
        Set
            Me.labSamplePreparationMethodField = value
        End Set
    End Property
    
    Public Property PreparationStartDate() As String
        Get
            Return Me.preparationStartDateField
        End Get
        Set
            Me.preparationStartDateField = value
        End Set
    End Property
    
    Public Property PreparationStartTime() As WQXTimeDataType
        Get
            Return Me.preparationStartTimeField
        End Get
        Set
            Me.preparationStartTimeField = value
        End Set
    End Property
    
    ''' <summary>
    ''' DataType "date" makes XmlSerializer write only the calendar part as an xsd:date and drop any
    ''' time of day held in the Date. For that reason the end time has to go in PreparationEndTime.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(DataType:="date")>  _
    Public Property PreparationEndDate() As Date
        Get
            Return Me.preparationEndDateField
        End Get
        Set
            Me.preparationEndDateField = value
        End Set
    End Property
    
    ''' <summary>
    ''' Follows XmlSerializer's XSpecified convention. When False, PreparationEndDate is left out on
    ''' write even if it holds a value; on read, the flag is set True only when the element is
    ''' present. XmlIgnore keeps the flag itself from being written as an element. Example:
    ''' assigning PreparationEndDate but leaving this False produces XML with no end date.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property PreparationEndDateSpecified() As Boolean
        Get
            Return Me.preparationEndDateFieldSpecified
        End Get
        Set
            Me.preparationEndDateFieldSpecified = value
        End Set
    End Property
    
    Public Property PreparationEndTime() As WQXTimeDataType
        Get
            Return Me.preparationEndTimeField
        End Get
        Set
            Me.preparationEndTimeField = value
        End Set
    End Property
    
    Public Property SubstanceDilutionFactorNumeric() As String
        Get
            Return Me.substanceDilutionFactorNumericField
        End Get
        Set
            Me.substanceDilutionFactorNumericField = value
        End Set
    End Property
End Class

''' <summary>
''' Names a method by identifier and context, with an optional name, qualifier and description;
''' LabSamplePreparationDataType uses it for its preparation method. It has the same five string
''' members as ResultAnalyticalMethodDataType but is a distinct type, so an instance of one cannot
''' be assigned to a property of the other, and moving data between them needs a member-by-member
''' copy.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.225"),  _
 System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://qwwebservices.usgs.gov/schemas/WQX-Outbound/2_0/"),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Diagnostics.DebuggerStepThroughAttribute()>  _
Public Class ReferenceMethodDataType
    
    ''' <summary>
    ''' Stored independently of methodIdentifierContextField; nothing here keeps the identifier and
    ''' its context consistent with each other.
    ''' </summary>
    Private methodIdentifierField As String
    
    Private methodIdentifierContextField As String
    
    Private methodNameField As String
    
    ''' <summary>
    ''' Free text with no validation against any list of qualifier names.
    ''' </summary>
    Private methodQualifierTypeNameField As String
    
    Private methodDescriptionTextField As String
    
    Public Property MethodIdentifier() As String
        Get
            Return Me.methodIdentifierField
        End Get
        Set
            Me.methodIdentifierField = value
        End Set
    End Property
    
    Public Property MethodIdentifierContext() As String
        Get
            Return Me.methodIdentifierContextField
        End Get
        Set
            Me.methodIdentifierContextField = value
        End Set
    End Property
    
    Public Property MethodName() As String
        Get
            Return Me.methodNameField
        End Get
        Set
            Me.methodNameField = value
        End Set
    End Property
    
    Public Property MethodQualifierTypeName() As String
        Get
            Return Me.methodQualifierTypeNameField
        End Get
        Set
            Me.methodQualifierTypeNameField = value
        End Set
    End Property
    
    Public Property MethodDescriptionText() As String
        Get
            Return Me.methodDescriptionTextField
        End Get
        Set
            Me.methodDescriptionTextField = value
        End Set
    End Property
End Class

''' <summary>
''' A time of day plus a zone code, shared by the start and end times of both lab preparation and
''' lab analysis.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.225"),  _
 System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://qwwebservices.usgs.gov/schemas/WQX-Outbound/2_0/"),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Diagnostics.DebuggerStepThroughAttribute()>  _
Public Class WQXTimeDataType
    
    ''' <summary>
    ''' Has no Specified companion. Whenever a WQXTimeDataType object is present, its Time element
    ''' is always written, carrying Date's default value if it was never set.
    ''' </summary>
    Private timeField As Date
    
    ''' <summary>
    ''' Only stored next to timeField; no code here adjusts or converts Time based on this code.
    ''' </summary>
    Private timeZoneCodeField As String
    
    ''' <summary>
    ''' DataType "time" makes XmlSerializer write only the time-of-day portion of the Date, so
    ''' whatever date part the value carries has no effect on the XML.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(DataType:="time")>  _
    Public Property Time() As Date
        Get
            Return Me.timeField
        End Get
        Set
            Me.timeField = value
        End Set
    End Property
    
    Public Property TimeZoneCode() As String
        Get
            Return Me.timeZoneCodeField
        End Get
        Set
            Me.timeZoneCodeField = value
        End Set
    End Property
End Class

''' <summary>
''' Pairs a detection or quantitation limit type name with its measure. ResultLabInformationDataType
''' holds any number of these in ResultDetectionQuantitationLimit.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.225"),  _
 System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://qwwebservices.usgs.gov/schemas/WQX-Outbound/2_0/"),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Diagnostics.DebuggerStepThroughAttribute()>  _
Public Class DetectionQuantitationLimitDataType
    
    Private detectionQuantitationLimitTypeNameField As String
    
    ''' <summary>
    ''' The limit's value and unit live in this MeasureCompactDataType, not in this class. If it is
    ''' Nothing, only the type name is written.
    ''' </summary>
    Private detectionQuantitationLimitMeasureField As MeasureCompactDataType
    
    Public Property DetectionQuantitationLimitTypeName() As String
        Get
            Return Me.detectionQuantitationLimitTypeNameField
        End Get
        Set
            Me.detectionQuantitationLimitTypeNameField = value
        End Set
    End Property
    
    Public Property DetectionQuantitationLimitMeasure() As MeasureCompactDataType
        Get
            Return Me.detectionQuantitationLimitMeasureField
        End Get
        Set
            Me.detectionQuantitationLimitMeasureField = value
        End Set
    End Property
End Class

''' <summary>
''' A value and unit code, both as text, reused for detection limits, group summary count or weight,
''' and result depth or height. It differs from MeasureDataType in two ways: it has no qualifier
''' code, and its value element is named MeasureValue rather than ResultMeasureValue, so the two
''' cannot stand in for each other in XML.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.225"),  _
 System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://qwwebservices.usgs.gov/schemas/WQX-Outbound/2_0/"),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Diagnostics.DebuggerStepThroughAttribute()>  _
Public Class MeasureCompactDataType
    
    ''' <summary>
    ''' Text, not a number; the serializer copies the element text as it is. Code parsing it should
    ''' set the culture explicitly: under a culture that uses the comma as its decimal mark,
    ''' Double.Parse reads "1.5" as 15 because the dot is taken as a group separator.
    ''' </summary>
    Private measureValueField As String
    
    ''' <summary>
    ''' The unit is a separate string, and no code here relates it to the value or converts between
    ''' units.
    ''' </summary>
    Private measureUnitCodeField As String
    
    Public Property MeasureValue() As String
        Get
            Return Me.measureValueField
        End Get
        Set
            Me.measureValueField = value
        End Set
    End Property
    
    Public Property MeasureUnitCode() As String
        Get
            Return Me.measureUnitCodeField
        End Get
        Set
            Me.measureUnitCodeField = value
        End Set
    End Property
End Class

''' <summary>
''' Laboratory details for one result: lab name, analysis start and end, lab comments, detection
''' limits, and accreditation of lab and taxonomist. Four of its value-type members have *Specified
''' companions, each of which must be set for that member to appear in the output.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.225"),  _
 System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://qwwebservices.usgs.gov/schemas/WQX-Outbound/2_0/"),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Diagnostics.DebuggerStepThroughAttribute()>  _
Public Class ResultLabInformationDataType
    
    Private laboratoryNameField As String
    
    ''' <summary>
    ''' As a Date it cannot be Nothing, so its presence in XML is decided only by
    ''' analysisStartDateFieldSpecified.
    ''' </summary>
    Private analysisStartDateField As Date
    
    Private analysisStartDateFieldSpecified As Boolean
    
    ''' <summary>
    ''' Start time is a separate object; it can be written even when the start date is not
    ''' specified, and no code ties the two together.
    ''' </summary>
    Private analysisStartTimeField As WQXTimeDataType
    
    Private analysisEndDateField As Date
    
    Private analysisEndDateFieldSpecified As Boolean
    
    Private analysisEndTimeField As WQXTimeDataType
    
    ''' <summary>
    ''' Comment code and comment text are independent strings; either may be set without the other.
    ''' </summary>
    Private resultLaboratoryCommentCodeField As String
    
    Private resultLaboratoryCommentTextField As String
    
    ''' <summary>
    ''' Zero or more limits, written as repeated elements; see the property's attribute below.
    ''' </summary>
    Private resultDetectionQuantitationLimitField() As DetectionQuantitationLimitDataType
    
    ''' <summary>
    ''' Together with laboratoryAccreditationIndicatorFieldSpecified, this gives three states:
    ''' absent, stated True, or stated False.
    ''' </summary>
    Private laboratoryAccreditationIndicatorField As Boolean
    
    Private laboratoryAccreditationIndicatorFieldSpecified As Boolean
    
    ''' <summary>
    ''' Not tied to the indicator; nothing here requires it to be empty when the indicator is False
    ''' or unspecified.
    ''' </summary>
    Private laboratoryAccreditationAuthorityNameField As String
    
    Private taxonomistAccreditationIndicatorField As Boolean
    
    Private taxonomistAccreditationIndicatorFieldSpecified As Boolean
    
    Private taxonomistAccreditationAuthorityNameField As String
    
    Public Property LaboratoryName() As String
        Get
            Return Me.laboratoryNameField
        End Get
        Set
            Me.laboratoryNameField = value
        End Set
    End Property
    
    ''' <summary>
    ''' Written as an xsd:date holding only the calendar part; the time of day goes in
    ''' AnalysisStartTime.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(DataType:="date")>  _
    Public Property AnalysisStartDate() As Date
        Get
            Return Me.analysisStartDateField
        End Get
        Set
            Me.analysisStartDateField = value
        End Set
    End Property
    
    ''' <summary>
    ''' When False, AnalysisStartDate is not written. On read, it becomes True only if the element
    ''' appeared, which is the only way to tell a missing date from Date's default value.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property AnalysisStartDateSpecified() As Boolean
        Get
            Return Me.analysisStartDateFieldSpecified
        End Get
        Set
            Me.analysisStartDateFieldSpecified = value
        End Set
    End Property
    
    Public Property AnalysisStartTime() As WQXTimeDataType
        Get
            Return Me.analysisStartTimeField
        End Get
        Set
            Me.analysisStartTimeField = value
        End Set
    End Property
    
    ''' <summary>
    ''' Written as xsd:date just like AnalysisStartDate, and governed in the same way by
    ''' AnalysisEndDateSpecified.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(DataType:="date")>  _
    Public Property AnalysisEndDate() As Date
        Get
            Return Me.analysisEndDateField
        End Get
        Set
            Me.analysisEndDateField = value
        End Set
    End Property
    
    ''' <summary>
    ''' Must be set True along with AnalysisEndDate, or the end date is dropped on write.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property AnalysisEndDateSpecified() As Boolean
        Get
            Return Me.analysisEndDateFieldSpecified
        End Get
        Set
            Me.analysisEndDateFieldSpecified = value
        End Set
    End Property
    
    Public Property AnalysisEndTime() As WQXTimeDataType
        Get
            Return Me.analysisEndTimeField
        End Get
        Set
            Me.analysisEndTimeField = value
        End Set
    End Property
    
    Public Property ResultLaboratoryCommentCode() As String
        Get
            Return Me.resultLaboratoryCommentCodeField
        End Get
        Set
            Me.resultLaboratoryCommentCodeField = value
        End Set
    End Property
    
    Public Property ResultLaboratoryCommentText() As String
        Get
            Return Me.resultLaboratoryCommentTextField
        End Get
        Set
            Me.resultLaboratoryCommentTextField = value
        End Set
    End Property
    
    ''' <summary>
    ''' Naming the element on an array property makes XmlSerializer write each item as its own
    ''' ResultDetectionQuantitationLimit element directly inside this one, with no wrapping list
    ''' element. Example: an array of two limits yields two sibling elements, and Nothing yields
    ''' none. Readers should treat Nothing as having no limits before looping.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("ResultDetectionQuantitationLimit")>  _
    Public Property ResultDetectionQuantitationLimit() As DetectionQuantitationLimitDataType()
        Get
            ' Returns the stored array itself, so changing an element through the returned
            ' reference changes this object.
            Return Me.resultDetectionQuantitationLimitField
        End Get
        Set
            Me.resultDetectionQuantitationLimitField = value
        End Set
    End Property
    
    Public Property LaboratoryAccreditationIndicator() As Boolean
        Get
            Return Me.laboratoryAccreditationIndicatorField
        End Get
        Set
            Me.laboratoryAccreditationIndicatorField = value
        End Set
    End Property
    
    ''' <summary>
    ''' Example: Indicator True with this flag False writes no indicator element. Reading an element
    ''' with the value false sets this flag True and the indicator False, which distinguishes
    ''' "stated false" from "absent".
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property LaboratoryAccreditationIndicatorSpecified() As Boolean
        Get
            Return Me.laboratoryAccreditationIndicatorFieldSpecified
        End Get
        Set
            Me.laboratoryAccreditationIndicatorFieldSpecified = value
        End Set
    End Property
    
    Public Property LaboratoryAccreditationAuthorityName() As String
        Get
            Return Me.laboratoryAccreditationAuthorityNameField
        End Get
        Set
            Me.laboratoryAccreditationAuthorityNameField = value
        End Set
    End Property
    
    ''' <summary>
    ''' Same three-state pattern as the laboratory indicator, controlled by
    ''' TaxonomistAccreditationIndicatorSpecified.
    ''' </summary>
    Public Property TaxonomistAccreditationIndicator() As Boolean
        Get
            Return Me.taxonomistAccreditationIndicatorField
        End Get
        Set
            Me.taxonomistAccreditationIndicatorField = value
        End Set
    End Property
    
    ''' <summary>
    ''' When False, TaxonomistAccreditationIndicator is omitted on write whatever its value; on
    ''' read, it is set True only when the element exists.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property TaxonomistAccreditationIndicatorSpecified() As Boolean
        Get
            Return Me.taxonomistAccreditationIndicatorFieldSpecified
        End Get
        Set
            Me.taxonomistAccreditationIndicatorFieldSpecified = value
        End Set
    End Property
    
    Public Property TaxonomistAccreditationAuthorityName() As String
        Get
            Return Me.taxonomistAccreditationAuthorityNameField
        End Get
        Set
            Me.taxonomistAccreditationAuthorityNameField = value
        End Set
    End Property
End Class

''' <summary>
''' The method used to analyze a result, held in ResultDataType.ResultAnalyticalMethod. Its members
''' match ReferenceMethodDataType, but being a separate type, its instances cannot be assigned where
''' that type is expected.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.225"),  _
 System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://qwwebservices.usgs.gov/schemas/WQX-Outbound/2_0/"),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Diagnostics.DebuggerStepThroughAttribute()>  _
Public Class ResultAnalyticalMethodDataType
    
    ''' <summary>
    ''' Kept independently of methodIdentifierContextField; the class does not check that the two
    ''' belong together.
    ''' </summary>
    Private methodIdentifierField As String
    
    Private methodIdentifierContextField As String
    
    Private methodNameField As String
    
    Private methodQualifierTypeNameField As String
    
    Private methodDescriptionTextField As String
    
    Public Property MethodIdentifier() As String
        Get
            Return Me.methodIdentifierField
        End Get
        Set
            Me.methodIdentifierField = value
        End Set
    End Property
    
    Public Property MethodIdentifierContext() As String
        Get
            Return Me.methodIdentifierContextField
        End Get
        Set
            Me.methodIdentifierContextField = value
        End Set
    End Property
    
    Public Property MethodName() As String
        Get
            Return Me.methodNameField
        End Get
        Set
            Me.methodNameField = value
        End Set
    End Property
    
    Public Property MethodQualifierTypeName() As String
        Get
            Return Me.methodQualifierTypeNameField
        End Get
        Set
            Me.methodQualifierTypeNameField = value
        End Set
    End Property
    
    Public Property MethodDescriptionText() As String
        Get
            Return Me.methodDescriptionTextField
        End Get
        Set
            Me.methodDescriptionTextField = value
        End Set
    End Property
End Class

''' <summary>
''' One frequency class for a biological result, with a descriptor code, a unit and lower and upper
''' bounds; BiologicalResultDescriptionDataType holds zero or more of these.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.225"),  _
 System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://qwwebservices.usgs.gov/schemas/WQX-Outbound/2_0/"),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Diagnostics.DebuggerStepThroughAttribute()>  _
Public Class FrequencyClassInformationDataType
    
    Private frequencyClassDescriptorCodeField As String
    
    Private frequencyClassDescriptorUnitCodeField As String
    
    ''' <summary>
    ''' The bounds are text. Nothing checks that the lower bound does not exceed the upper, and
    ''' either one may be Nothing on its own.
    ''' </summary>
    Private lowerClassBoundValueField As String
    
    Private upperClassBoundValueField As String
    
    Public Property FrequencyClassDescriptorCode() As String
        Get
            Return Me.frequencyClassDescriptorCodeField
        End Get
        Set
            Me.frequencyClassDescriptorCodeField = value
        End Set
    End Property
    
    Public Property FrequencyClassDescriptorUnitCode() As String
        Get
            Return Me.frequencyClassDescriptorUnitCodeField
        End Get
        Set
            Me.frequencyClassDescriptorUnitCodeField = value
        End Set
    End Property
    
    Public Property LowerClassBoundValue() As String
        Get
            Return Me.lowerClassBoundValueField
        End Get
        Set
            Me.lowerClassBoundValueField = value
        End Set
    End Property
    
    Public Property UpperClassBoundValue() As String
        Get
            Return Me.upperClassBoundValueField
        End Get
        Set
            Me.upperClassBoundValueField = value
        End Set
    End Property
End Class

''' <summary>
''' Descriptive details of a taxon: cell form and shape, habits, voltinism, pollution tolerance with
''' its scale, trophic level, feeding groups and a citation. Two members are string arrays written
''' as repeated elements.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.225"),  _
 System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://qwwebservices.usgs.gov/schemas/WQX-Outbound/2_0/"),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Diagnostics.DebuggerStepThroughAttribute()>  _
Public Class TaxonomicDetailsDataType
    
    Private cellFormNameField As String
    
    Private cellShapeNameField As String
    
    ''' <summary>
    ''' Several habit names per taxon, each written as its own HabitName element.
    ''' </summary>
    Private habitNameField() As String
    
    Private voltinismNameField As String
    
    ''' <summary>
    ''' The tolerance value and its scale text are separate strings, and nothing here links or
    ''' checks them.
    ''' </summary>
    Private taxonomicPollutionToleranceField As String
    
    Private taxonomicPollutionToleranceScaleTextField As String
    
    Private trophicLevelNameField As String
    
    ''' <summary>
    ''' Several feeding group names, each written as its own FunctionalFeedingGroupName element.
    ''' </summary>
    Private functionalFeedingGroupNameField() As String
    
    ''' <summary>
    ''' A nested citation object, omitted when Nothing.
    ''' </summary>
    Private taxonomicDetailsCitationField As BibliographicReferenceDataType
    
    Public Property CellFormName() As String
        Get
            Return Me.cellFormNameField
        End Get
        Set
            Me.cellFormNameField = value
        End Set
    End Property
    
    Public Property CellShapeName() As String
        Get
            Return Me.cellShapeNameField
        End Get
        Set
            Me.cellShapeNameField = value
        End Set
    End Property
    
    ''' <summary>
    ''' With the element name set on the array, two strings produce two sibling HabitName elements
    ''' and Nothing produces none; an empty string still produces an empty element.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("HabitName")>  _
    Public Property HabitName() As String()
        Get
            ' Returns the stored array reference, not a copy.
            Return Me.habitNameField
        End Get
        Set
            Me.habitNameField = value
        End Set
    End Property
    
    Public Property VoltinismName() As String
        Get
            Return Me.voltinismNameField
        End Get
        Set
            Me.voltinismNameField = value
        End Set
    End Property
    
    Public Property TaxonomicPollutionTolerance() As String
        Get
            Return Me.taxonomicPollutionToleranceField
        End Get
        Set
            Me.taxonomicPollutionToleranceField = value
        End Set
    End Property
    
    Public Property TaxonomicPollutionToleranceScaleText() As String
        Get
            Return Me.taxonomicPollutionToleranceScaleTextField
        End Get
        Set
            Me.taxonomicPollutionToleranceScaleTextField = value
        End Set
    End Property
    
    Public Property TrophicLevelName() As String
        Get
            Return Me.trophicLevelNameField
        End Get
        Set
            Me.trophicLevelNameField = value
        End Set
    End Property
    
    ''' <summary>
    ''' Flattened in the same way as HabitName: one FunctionalFeedingGroupName element per array
    ''' entry, with no wrapper.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("FunctionalFeedingGroupName")>  _
    Public Property FunctionalFeedingGroupName() As String()
        Get
            Return Me.functionalFeedingGroupNameField
        End Get
        Set
            Me.functionalFeedingGroupNameField = value
        End Set
    End Property
    
    Public Property TaxonomicDetailsCitation() As BibliographicReferenceDataType
        Get
            Return Me.taxonomicDetailsCitationField
        End Get
        Set
            Me.taxonomicDetailsCitationField = value
        End Set
    End Property
End Class

''' <summary>
''' A citation made of title, creator, subject, publisher, date and identifier. It is used both by
''' TaxonomicDetailsDataType and by ActivityMetricTypeDataType.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.225"),  _
 System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://qwwebservices.usgs.gov/schemas/WQX-Outbound/2_0/"),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Diagnostics.DebuggerStepThroughAttribute()>  _
Public Class BibliographicReferenceDataType
    
    Private resourceTitleNameField As String
    
    Private resourceCreatorNameField As String
    
    Private resourceSubjectTextField As String
    
    Private resourcePublisherNameField As String
    
    ''' <summary>
    ''' Unlike the lab and preparation dates, this Date has no Specified companion. It is therefore
    ''' always written, even if never set, carrying Date's default value, and a reader cannot tell
    ''' "no date" from that default.
    ''' </summary>
    Private resourceDateField As Date
    
    Private resourceIdentifierField As String
    
    Public Property ResourceTitleName() As String
        Get
            Return Me.resourceTitleNameField
        End Get
        Set
            Me.resourceTitleNameField = value
        End Set
    End Property
    
    Public Property ResourceCreatorName() As String
        Get
            Return Me.resourceCreatorNameField
        End Get
        Set
            Me.resourceCreatorNameField = value
        End Set
    End Property
    
    Public Property ResourceSubjectText() As String
        Get
            Return Me.resourceSubjectTextField
        End Get
        Set
            Me.resourceSubjectTextField = value
        End Set
    End Property
    
    Public Property ResourcePublisherName() As String
        Get
            Return Me.resourcePublisherNameField
        End Get
        Set
            Me.resourcePublisherNameField = value
        End Set
    End Property
    
    ''' <summary>
    ''' DataType "date" writes only the calendar part; any time of day in the Date is dropped.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(DataType:="date")>  _
    Public Property ResourceDate() As Date
        Get
            Return Me.resourceDateField
        End Get
        Set
            Me.resourceDateField = value
        End Set
    End Property
    
    Public Property ResourceIdentifier() As String
        Get
            Return Me.resourceIdentifierField
        End Get
        Set
            Me.resourceIdentifierField = value
        End Set
    End Property
End Class

''' <summary>
''' Describes a biological result: intent, individual identifier, taxonomic name, unidentified
''' species identifier, tissue anatomy, group count or weight, taxonomic details and frequency
''' classes. ResultDataType holds it alongside, not instead of, ResultDescription.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.225"),  _
 System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://qwwebservices.usgs.gov/schemas/WQX-Outbound/2_0/"),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Diagnostics.DebuggerStepThroughAttribute()>  _
Public Class BiologicalResultDescriptionDataType
    
    ''' <summary>
    ''' Free text; no code here restricts which values are allowed.
    ''' </summary>
    Private biologicalIntentNameField As String
    
    Private biologicalIndividualIdentifierField As String
    
    Private subjectTaxonomicNameField As String
    
    Private unidentifiedSpeciesIdentifierField As String
    
    Private sampleTissueAnatomyNameField As String
    
    ''' <summary>
    ''' Count or weight as a compact value and unit; both are text, so "count" versus "weight" is
    ''' known only from the unit string.
    ''' </summary>
    Private groupSummaryCountWeightField As MeasureCompactDataType
    
    ''' <summary>
    ''' Nested taxonomic details, omitted from the XML when Nothing.
    ''' </summary>
    Private taxonomicDetailsField As TaxonomicDetailsDataType
    
    ''' <summary>
    ''' Zero or more frequency classes, written as repeated elements.
    ''' </summary>
    Private frequencyClassInformationField() As FrequencyClassInformationDataType
    
    Public Property BiologicalIntentName() As String
        Get
            Return Me.biologicalIntentNameField
        End Get
        Set
            Me.biologicalIntentNameField = value
        End Set
    End Property
    
    Public Property BiologicalIndividualIdentifier() As String
        Get
            Return Me.biologicalIndividualIdentifierField
        End Get
        Set
            Me.biologicalIndividualIdentifierField = value
        End Set
    End Property
    
    Public Property SubjectTaxonomicName() As String
        Get
            Return Me.subjectTaxonomicNameField
        End Get
        Set
            Me.subjectTaxonomicNameField = value
        End Set
    End Property
    
    Public Property UnidentifiedSpeciesIdentifier() As String
        Get
            Return Me.unidentifiedSpeciesIdentifierField
        End Get
        Set
            Me.unidentifiedSpeciesIdentifierField = value
        End Set
    End Property
    
    Public Property SampleTissueAnatomyName() As String
        Get
            Return Me.sampleTissueAnatomyNameField
        End Get
        Set
            Me.sampleTissueAnatomyNameField = value
        End Set
    End Property
    
    Public Property GroupSummaryCountWeight() As MeasureCompactDataType
        Get
            Return Me.groupSummaryCountWeightField
        End Get
        Set
            Me.groupSummaryCountWeightField = value
        End Set
    End Property
    
    Public Property TaxonomicDetails() As TaxonomicDetailsDataType
        Get
            Return Me.taxonomicDetailsField
        End Get
        Set
            Me.taxonomicDetailsField = value
        End Set
    End Property
    
    ''' <summary>
    ''' Each array entry becomes a FrequencyClassInformation element directly under this one;
    ''' Nothing writes none and should be checked before looping.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("FrequencyClassInformation")>  _
    Public Property FrequencyClassInformation() As FrequencyClassInformationDataType()
        Get
            Return Me.frequencyClassInformationField
        End Get
        Set
            Me.frequencyClassInformationField = value
        End Set
    End Property
End Class

''' <summary>
''' Statistical quality figures for a result: precision, bias, confidence interval and confidence
''' limits, all held as text with no parsing.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.225"),  _
 System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://qwwebservices.usgs.gov/schemas/WQX-Outbound/2_0/"),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Diagnostics.DebuggerStepThroughAttribute()>  _
Public Class DataQualityDataType
    
    Private precisionValueField As String
    
    Private biasValueField As String
    
    Private confidenceIntervalValueField As String
    
    ''' <summary>
    ''' The upper and lower limits are separate strings, and nothing checks their order or that they
    ''' agree with confidenceIntervalValueField.
    ''' </summary>
    Private upperConfidenceLimitValueField As String
    
    Private lowerConfidenceLimitValueField As String
    
    Public Property PrecisionValue() As String
        Get
            Return Me.precisionValueField
        End Get
        Set
            Me.precisionValueField = value
        End Set
    End Property
    
    Public Property BiasValue() As String
        Get
            Return Me.biasValueField
        End Get
        Set
            Me.biasValueField = value
        End Set
    End Property
    
    Public Property ConfidenceIntervalValue() As String
        Get
            Return Me.confidenceIntervalValueField
        End Get
        Set
            Me.confidenceIntervalValueField = value
        End Set
    End Property
    
    Public Property UpperConfidenceLimitValue() As String
        Get
            Return Me.upperConfidenceLimitValueField
        End Get
        Set
            Me.upperConfidenceLimitValueField = value
        End Set
    End Property
    
    Public Property LowerConfidenceLimitValue() As String
        Get
            Return Me.lowerConfidenceLimitValueField
        End Get
        Set
            Me.lowerConfidenceLimitValueField = value
        End Set
    End Property
End Class

''' <summary>
''' The measured value of a result with its unit and qualifier code, held in
''' ResultDescriptionDataType.ResultMeasure. Its element names differ from MeasureCompactDataType's,
''' so the two are not interchangeable.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.225"),  _
 System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://qwwebservices.usgs.gov/schemas/WQX-Outbound/2_0/"),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Diagnostics.DebuggerStepThroughAttribute()>  _
Public Class MeasureDataType
    
    ''' <summary>
    ''' Raw text copied from the ResultMeasureValue element; callers converting it to a number must
    ''' handle text that is not numeric and choose the culture explicitly.
    ''' </summary>
    Private resultMeasureValueField As String
    
    Private measureUnitCodeField As String
    
    ''' <summary>
    ''' A qualifier code stored beside the value; nothing here changes the value text based on it.
    ''' </summary>
    Private measureQualifierCodeField As String
    
    Public Property ResultMeasureValue() As String
        Get
            Return Me.resultMeasureValueField
        End Get
        Set
            Me.resultMeasureValueField = value
        End Set
    End Property
    
    Public Property MeasureUnitCode() As String
        Get
            Return Me.measureUnitCodeField
        End Get
        Set
            Me.measureUnitCodeField = value
        End Set
    End Property
    
    Public Property MeasureQualifierCode() As String
        Get
            Return Me.measureQualifierCodeField
        End Get
        Set
            Me.measureQualifierCodeField = value
        End Set
    End Property
End Class

''' <summary>
''' The main description of a result: data logger line, detection condition, characteristic,
''' speciation, sample fraction, measure, status, statistical base, value type,
''' weight/time/temperature/particle-size bases, data quality, comment, depth, and the USGSPCode.
''' Every member is optional in the sense that a Nothing value is simply not written.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.225"),  _
 System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://qwwebservices.usgs.gov/schemas/WQX-Outbound/2_0/"),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Diagnostics.DebuggerStepThroughAttribute()>  _
Public Class ResultDescriptionDataType
    
    Private dataLoggerLineNameField As String
    
    ''' <summary>
    ''' Independent of resultMeasureField, so a record can carry a detection condition with no
    ''' measure at all. Readers of ResultMeasure should check for Nothing.
    ''' </summary>
    Private resultDetectionConditionTextField As String
    
    Private characteristicNameField As String
    
    Private methodSpeciationNameField As String
    
    Private resultSampleFractionTextField As String
    
    ''' <summary>
    ''' A nested measure object; when Nothing, no ResultMeasure element is written.
    ''' </summary>
    Private resultMeasureField As MeasureDataType
    
    Private resultStatusIdentifierField As String
    
    Private statisticalBaseCodeField As String
    
    Private resultValueTypeNameField As String
    
    ''' <summary>
    ''' The weight, time, temperature and particle-size basis texts are stored separately, and none
    ''' of them affects how the measure is stored.
    ''' </summary>
    Private resultWeightBasisTextField As String
    
    Private resultTimeBasisTextField As String
    
    Private resultTemperatureBasisTextField As String
    
    Private resultParticleSizeBasisTextField As String
    
    ''' <summary>
    ''' Nested quality figures, omitted when Nothing.
    ''' </summary>
    Private dataQualityField As DataQualityDataType
    
    Private resultCommentTextField As String
    
    ''' <summary>
    ''' Depth or height as a compact value and unit. The reference point it is measured from is kept
    ''' separately in resultDepthAltitudeReferencePointTextField, and no code links the two.
    ''' </summary>
    Private resultDepthHeightMeasureField As MeasureCompactDataType
    
    Private resultDepthAltitudeReferencePointTextField As String
    
    ''' <summary>
    ''' The backing field for USGSPCode; the serializer reads and writes the public property, so the
    ''' XML element name is USGSPCode, not this field's name.
    ''' </summary>
    Private uSGSPCodeField As String
    
    Public Property DataLoggerLineName() As String
        Get
            Return Me.dataLoggerLineNameField
        End Get
        Set
            Me.dataLoggerLineNameField = value
        End Set
    End Property
    
    Public Property ResultDetectionConditionText() As String
        Get
            Return Me.resultDetectionConditionTextField
        End Get
        Set
            Me.resultDetectionConditionTextField = value
        End Set
    End Property
    
    Public Property CharacteristicName() As String
        Get
            Return Me.characteristicNameField
        End Get
        Set
            Me.characteristicNameField = value
        End Set
    End Property
    
    Public Property MethodSpeciationName() As String
        Get
            Return Me.methodSpeciationNameField
        End Get
        Set
            Me.methodSpeciationNameField = value
        End Set
    End Property
    
    Public Property ResultSampleFractionText() As String
        Get
            Return Me.resultSampleFractionTextField
        End Get
        Set
            Me.resultSampleFractionTextField = value
        End Set
    End Property
    
    Public Property ResultMeasure() As MeasureDataType
        Get
            Return Me.resultMeasureField
        End Get
        Set
            Me.resultMeasureField = value
        End Set
    End Property
    
    Public Property ResultStatusIdentifier() As String
        Get
            Return Me.resultStatusIdentifierField
        End Get
        Set
            Me.resultStatusIdentifierField = value
        End Set
    End Property
    
    Public Property StatisticalBaseCode() As String
        Get
            Return Me.statisticalBaseCodeField
        End Get
        Set
            Me.statisticalBaseCodeField = value
        End Set
    End Property
    
    Public Property ResultValueTypeName() As String
        Get
            Return Me.resultValueTypeNameField
        End Get
        Set
            Me.resultValueTypeNameField = value
        End Set
    End Property
    
    Public Property ResultWeightBasisText() As String
        Get
            Return Me.resultWeightBasisTextField
        End Get
        Set
            Me.resultWeightBasisTextField = value
        End Set
    End Property
    
    Public Property ResultTimeBasisText() As String
        Get
            Return Me.resultTimeBasisTextField
        End Get
        Set
            Me.resultTimeBasisTextField = value
        End Set
    End Property
    
    Public Property ResultTemperatureBasisText() As String
        Get
            Return Me.resultTemperatureBasisTextField
        End Get
        Set
            Me.resultTemperatureBasisTextField = value
        End Set
    End Property
    
    Public Property ResultParticleSizeBasisText() As String
        Get
            Return Me.resultParticleSizeBasisTextField
        End Get
        Set
            Me.resultParticleSizeBasisTextField = value
        End Set
    End Property
    
    Public Property DataQuality() As DataQualityDataType
        Get
            Return Me.dataQualityField
        End Get
        Set
            Me.dataQualityField = value
        End Set
    End Property
    
    Public Property ResultCommentText() As String
        Get
            Return Me.resultCommentTextField
        End Get
        Set
            Me.resultCommentTextField = value
        End Set
    End Property
    
    Public Property ResultDepthHeightMeasure() As MeasureCompactDataType
        Get
            Return Me.resultDepthHeightMeasureField
        End Get
        Set
            Me.resultDepthHeightMeasureField = value
        End Set
    End Property
    
    Public Property ResultDepthAltitudeReferencePointText() As String
        Get
            Return Me.resultDepthAltitudeReferencePointTextField
        End Get
        Set
            Me.resultDepthAltitudeReferencePointTextField = value
        End Set
    End Property
    
    ''' <summary>
    ''' No XmlElement override, so the element name is the property name exactly, USGSPCode, with
    ''' the same capitalization.
    ''' </summary>
    Public Property USGSPCode() As String
        Get
            Return Me.uSGSPCodeField
        End Get
        Set
            Me.uSGSPCodeField = value
        End Set
    End Property
End Class

''' <summary>
''' The root of one result record. It holds a result description, a biological description,
''' attachments, an analytical method, lab information and preparation steps. Nothing here requires
''' or forbids either description, so both, one or neither may be set. Each member left Nothing is
''' omitted from the XML.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.225"),  _
 System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://qwwebservices.usgs.gov/schemas/WQX-Outbound/2_0/"),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Diagnostics.DebuggerStepThroughAttribute()>  _
Public Class ResultDataType
    
    Private resultDescriptionField As ResultDescriptionDataType
    
    Private biologicalResultDescriptionField As BiologicalResultDescriptionDataType
    
    ''' <summary>
    ''' Zero or more attached file references, written as repeated AttachedBinaryObject elements.
    ''' </summary>
    Private attachedBinaryObjectField() As AttachedBinaryObjectDataType
    
    Private resultAnalyticalMethodField As ResultAnalyticalMethodDataType
    
    Private resultLabInformationField As ResultLabInformationDataType
    
    ''' <summary>
    ''' Zero or more preparation steps; array order becomes element order in the written XML.
    ''' </summary>
    Private labSamplePreparationField() As LabSamplePreparationDataType
    
    Public Property ResultDescription() As ResultDescriptionDataType
        Get
            Return Me.resultDescriptionField
        End Get
        Set
            Me.resultDescriptionField = value
        End Set
    End Property
    
    Public Property BiologicalResultDescription() As BiologicalResultDescriptionDataType
        Get
            Return Me.biologicalResultDescriptionField
        End Get
        Set
            Me.biologicalResultDescriptionField = value
        End Set
    End Property
    
    ''' <summary>
    ''' Flattened array: each entry is written directly under the result as an AttachedBinaryObject
    ''' element, and Nothing writes none.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("AttachedBinaryObject")>  _
    Public Property AttachedBinaryObject() As AttachedBinaryObjectDataType()
        Get
            Return Me.attachedBinaryObjectField
        End Get
        Set
            Me.attachedBinaryObjectField = value
        End Set
    End Property
    
    Public Property ResultAnalyticalMethod() As ResultAnalyticalMethodDataType
        Get
            Return Me.resultAnalyticalMethodField
        End Get
        Set
            Me.resultAnalyticalMethodField = value
        End Set
    End Property
    
    Public Property ResultLabInformation() As ResultLabInformationDataType
        Get
            Return Me.resultLabInformationField
        End Get
        Set
            Me.resultLabInformationField = value
        End Set
    End Property
    
    ''' <summary>
    ''' Each preparation step becomes one LabSamplePreparation element directly under the result,
    ''' with no wrapper. On read, callers should treat Nothing as having no steps.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("LabSamplePreparation")>  _
    Public Property LabSamplePreparation() As LabSamplePreparationDataType()
        Get
            ' Returns the stored array instance, so edits through it affect this result.
            Return Me.labSamplePreparationField
        End Get
        Set
            Me.labSamplePreparationField = value
        End Set
    End Property
End Class

''' <summary>
''' Refers to an attached file by name and type code only; no file content is held or written by
''' this class.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.225"),  _
 System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://qwwebservices.usgs.gov/schemas/WQX-Outbound/2_0/"),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Diagnostics.DebuggerStepThroughAttribute()>  _
Public Class AttachedBinaryObjectDataType
    
    Private binaryObjectFileNameField As String
    
    Private binaryObjectFileTypeCodeField As String
    
    Public Property BinaryObjectFileName() As String
        Get
            Return Me.binaryObjectFileNameField
        End Get
        Set
            Me.binaryObjectFileNameField = value
        End Set
    End Property
    
    Public Property BinaryObjectFileTypeCode() As String
        Get
            Return Me.binaryObjectFileTypeCodeField
        End Get
        Set
            Me.binaryObjectFileTypeCodeField = value
        End Set
    End Property
End Class

''' <summary>
''' Describes an activity metric type: an identifier with its context, a name, a citation, scale
''' text and a formula description. The formula is only text, and no code here evaluates it.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.225"),  _
 System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://qwwebservices.usgs.gov/schemas/WQX-Outbound/2_0/"),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Diagnostics.DebuggerStepThroughAttribute()>  _
Public Class ActivityMetricTypeDataType
    
    ''' <summary>
    ''' Kept separately from metricTypeIdentifierContextField, with no check that the pair is
    ''' consistent.
    ''' </summary>
    Private metricTypeIdentifierField As String
    
    Private metricTypeIdentifierContextField As String
    
    Private metricTypeNameField As String
    
    ''' <summary>
    ''' A nested BibliographicReferenceDataType. Because that type's date has no Specified flag, a
    ''' citation present here always writes a ResourceDate element.
    ''' </summary>
    Private metricTypeCitationField As BibliographicReferenceDataType
    
    Private metricTypeScaleTextField As String
    
    Private formulaDescriptionTextField As String
    
    Public Property MetricTypeIdentifier() As String
        Get
            Return Me.metricTypeIdentifierField
        End Get
        Set
            Me.metricTypeIdentifierField = value
        End Set
    End Property
    
    Public Property MetricTypeIdentifierContext() As String
        Get
            Return Me.metricTypeIdentifierContextField
        End Get
        Set
            Me.metricTypeIdentifierContextField = value
        End Set
    End Property
    
    Public Property MetricTypeName() As String
        Get
            Return Me.metricTypeNameField
        End Get
        Set
            Me.metricTypeNameField = value
        End Set
    End Property
    
    Public Property MetricTypeCitation() As BibliographicReferenceDataType
        Get
            Return Me.metricTypeCitationField
        End Get
        Set
            Me.metricTypeCitationField = value
        End Set
    End Property
    
    Public Property MetricTypeScaleText() As String
        Get
            Return Me.metricTypeScaleTextField
        End Get
        Set
            Me.metricTypeScaleTextField = value
        End Set
    End Property
    
    Public Property FormulaDescriptionText() As String
        Get
            Return Me.formulaDescriptionTextField
        End Get
        Set
            Me.formulaDescriptionTextField = value
        End Set
    End Property
End Class


End Namespace
