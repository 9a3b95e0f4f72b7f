Option Strict Off
Option Explicit On

Imports System.ComponentModel
Imports System.Xml.Serialization

Namespace NwisQwResult

    ''' <summary>
    ''' One WQX Organization of the getResults reply, with its sampling activities.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.225"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://qwwebservices.usgs.gov/schemas/WQX-Outbound/2_0/")>  _
    Public Class OrganizationDataType

        ''' <summary>
        ''' Stays Nothing, not an empty array, when the Organization has no Activity children, so
        ''' callers must check before looping.
        ''' </summary>
        Private activityField() As ActivityDataType

        ''' <summary>
        ''' XmlElement rather than XmlArray: each Activity is a repeated direct child of
        ''' Organization, with no wrapper element.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("Activity")>  _
        Public Property Activity() As ActivityDataType()
            Get
                Return Me.activityField
            End Get
            Set
                Me.activityField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' One sampling activity: its description and the results measured in it.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.225"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://qwwebservices.usgs.gov/schemas/WQX-Outbound/2_0/")>  _
    Public Class ActivityDataType

        ''' <summary>
        ''' The description carries date, time and depth; the results are a sibling array.
        ''' </summary>
        Private activityDescriptionField As ActivityDescriptionDataType

        ''' <summary>
        ''' Nothing when an activity carries no Result elements.
        ''' </summary>
        Private resultField() As ResultDataType

        Public Property ActivityDescription() As ActivityDescriptionDataType
            Get
                Return Me.activityDescriptionField
            End Get
            Set
                Me.activityDescriptionField = value
            End Set
        End Property

        ''' <summary>
        ''' Same flat mapping: Result elements sit directly inside Activity.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("Result")>  _
        Public Property Result() As ResultDataType()
            Get
                Return Me.resultField
            End Get
            Set
                Me.resultField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' When and at what depth an activity took place.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.225"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://qwwebservices.usgs.gov/schemas/WQX-Outbound/2_0/")>  _
    Public Class ActivityDescriptionDataType

        ''' <summary>
        ''' Kept as text rather than Date, so the caller parses it.
        ''' </summary>
        Private activityStartDateField As String

        ''' <summary>
        ''' The time of day is a separate element, so a full timestamp needs both this and the start
        ''' date; either may be absent.
        ''' </summary>
        Private activityStartTimeField As WQXTimeDataType

        ''' <summary>
        ''' Nothing when the activity gives no depth or height.
        ''' </summary>
        Private activityDepthHeightMeasureField As MeasureCompactDataType

        Public Property ActivityStartDate() As String
            Get
                Return Me.activityStartDateField
            End Get
            Set
                Me.activityStartDateField = value
            End Set
        End Property

        Public Property ActivityStartTime() As WQXTimeDataType
            Get
                Return Me.activityStartTimeField
            End Get
            Set
                Me.activityStartTimeField = value
            End Set
        End Property

        Public Property ActivityDepthHeightMeasure() As MeasureCompactDataType
            Get
                Return Me.activityDepthHeightMeasureField
            End Get
            Set
                Me.activityDepthHeightMeasureField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Completion arguments for the event-based asynchronous pattern of a getResults call.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class getResultsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        ''' <summary>
        ''' Raw parts returned by Invoke, held until Result is read.
        ''' </summary>
        Private results() As Object

        ''' <summary>
        ''' Friend, so only code in this assembly builds it from those parts.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As OrganizationDataType()
            Get
                ' Throws InvalidOperationException if the call was cancelled, or a
                ' TargetInvocationException wrapping the error if it failed, before any result is
                ' read.
                Me.RaiseExceptionIfNecessary
                ' Part 0 is the deserialized array of Organizations.
                Return CType(Me.results(0),OrganizationDataType())
            End Get
        End Property
    End Class
End Namespace
