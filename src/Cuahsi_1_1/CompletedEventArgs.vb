' Each class carries the outcome of one asynchronous web-service call to its completion handlers.
' The outcome is the results array together with the error, cancellation flag and caller state,
' and the last three go to the base AsyncCompletedEventArgs. The constructors are Friend, so only
' code in this assembly builds these objects. Reading Result first lets the base class throw on
' failure or cancellation, and only then casts the first array element to the call's return type.
' The nine classes differ only in that type: a plain string, or a time-series, site-info or
' variables response.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Xml.Serialization
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Diagnostics
Imports System.CodeDom.Compiler

Namespace Cuahsi_1_1
''' <summary>
''' The debugger step-through attribute makes the debugger step over these members rather than into
''' them.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class GetValuesCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    ''' <summary>
    ''' Holds the array reference as passed in. Only element 0 is ever read, so an empty array would
    ''' throw IndexOutOfRangeException when Result is read.
    ''' </summary>
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        ' The base class keeps the error, the cancellation flag and the user state, and exposes
        ' them as Error, Cancelled and UserState for the checks in Result.
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    Public ReadOnly Property Result() As String
        Get
            ' If Error is set, this throws a TargetInvocationException wrapping it. If Cancelled
            ' is true, it throws InvalidOperationException. Either way, results is not read after
            ' a failed or cancelled call.
            Me.RaiseExceptionIfNecessary
            ' Under Option Strict Off, a Nothing element gives Nothing. An element of another type
            ' throws InvalidCastException.
            Return CType(Me.results(0),String)
        End Get
    End Property
End Class

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class GetValuesObjectCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    ''' <summary>
    ''' Same layout as the string variant. Element 0 is expected to hold a TimeSeriesResponseType.
    ''' </summary>
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    Public ReadOnly Property Result() As TimeSeriesResponseType
        Get
            Me.RaiseExceptionIfNecessary
            ' The cast only reinterprets the reference. The handler receives the same response
            ' object that was put into the array.
            Return CType(Me.results(0),TimeSeriesResponseType)
        End Get
    End Property
End Class

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class GetSiteInfoObjectCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    ''' <summary>
    ''' The site-info variants are three separate classes that share the same Result type, so each
    ''' call's handler is typed to its own class.
    ''' </summary>
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    Public ReadOnly Property Result() As SiteInfoResponseType
        Get
            ' The check runs on every read of Result, so reading it again after a failure throws
            ' again.
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(0),SiteInfoResponseType)
        End Get
    End Property
End Class

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class GetSiteInfoMultpleObjectCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    ''' <summary>
    ''' Returns the same response type as GetSiteInfoObject. Only the class identity differs between
    ''' the two.
    ''' </summary>
    Public ReadOnly Property Result() As SiteInfoResponseType
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(0),SiteInfoResponseType)
        End Get
    End Property
End Class

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class GetVariablesCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    ''' <summary>
    ''' Holds the raw results array for the string-returning variables call.
    ''' </summary>
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    Public ReadOnly Property Result() As String
        Get
            Me.RaiseExceptionIfNecessary
            ' Returns the string unparsed, unlike the Object variant, which yields a
            ' VariablesResponseType.
            Return CType(Me.results(0),String)
        End Get
    End Property
End Class

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class GetVariablesObjectCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    ''' <summary>
    ''' Element 0 is expected to be a VariablesResponseType.
    ''' </summary>
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    Public ReadOnly Property Result() As VariablesResponseType
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(0),VariablesResponseType)
        End Get
    End Property
End Class

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class GetVariableInfoObjectCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    ''' <summary>
    ''' Shares VariablesResponseType with GetVariablesObject, so handlers for both calls can process
    ''' the result the same way.
    ''' </summary>
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    Public ReadOnly Property Result() As VariablesResponseType
        Get
            ' Accessing Result on a cancelled call throws before the cast, even if an element is
            ' present.
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(0),VariablesResponseType)
        End Get
    End Property
End Class

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class GetSitesByBoxObjectCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    ''' <summary>
    ''' Element 0 is expected to be a SiteInfoResponseType.
    ''' </summary>
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    Public ReadOnly Property Result() As SiteInfoResponseType
        Get
            Me.RaiseExceptionIfNecessary
            ' An array of the wrong element type fails here at cast time, not when the object is
            ' constructed.
            Return CType(Me.results(0),SiteInfoResponseType)
        End Get
    End Property
End Class

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class GetValuesForASiteObjectCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    ''' <summary>
    ''' Element 0 is expected to be a TimeSeriesResponseType, as in GetValuesObject.
    ''' </summary>
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    Public ReadOnly Property Result() As TimeSeriesResponseType
        Get
            Me.RaiseExceptionIfNecessary
            ' The cast is the last step in reading Result. Nothing is cached, so each read repeats
            ' both the check and the cast.
            Return CType(Me.results(0),TimeSeriesResponseType)
        End Get
    End Property
End Class

End Namespace
