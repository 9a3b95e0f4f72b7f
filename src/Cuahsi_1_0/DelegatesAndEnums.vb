' Declares the handler signatures for the completed events of eight asynchronous web service
' calls, and three enumerations that the XML serializer reads and writes as text in the namespace
' given on each. The delegates hold no logic. Each one fixes the sender-plus-arguments shape that
' a subscriber's handler must match. Enum members with an XmlEnum attribute travel as the quoted
' phrase, spaces included. The other members travel as their bare member names.
Option Strict Off
Option Explicit On

Imports System
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace Cuahsi_1_0
    
    ''' <summary>
    ''' Each delegate is the handler shape for one asynchronous call's completed event: the sender
    ''' is the object that raised the event, and the second argument is the matching completed-args
    ''' type that carries that call's outcome.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub GetSiteInfoCompletedEventHandler(ByVal sender As Object, ByVal e As GetSiteInfoCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub GetSiteInfoObjectCompletedEventHandler(ByVal sender As Object, ByVal e As GetSiteInfoObjectCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub GetSitesCompletedEventHandler(ByVal sender As Object, ByVal e As GetSitesCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub GetSitesXmlCompletedEventHandler(ByVal sender As Object, ByVal e As GetSitesXmlCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub GetValuesCompletedEventHandler(ByVal sender As Object, ByVal e As GetValuesCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub GetValuesObjectCompletedEventHandler(ByVal sender As Object, ByVal e As GetValuesObjectCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub GetVariableInfoCompletedEventHandler(ByVal sender As Object, ByVal e As GetVariableInfoCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub GetVariableInfoObjectCompletedEventHandler(ByVal sender As Object, ByVal e As GetVariableInfoObjectCompletedEventArgs)
    
    ''' <summary>
    ''' No censor code carries an XmlEnum attribute, so each one is serialized under its own member
    ''' name, and XML text that matches no member fails deserialization.
    ''' </summary>
    <System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.cuahsi.org/waterML/1.0/"),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.225")>  _
    Public Enum CensorCodeEnum
        
        lt
        
        gt
        
        nc
        
        nd
        
        pnq
    End Enum
    
    ''' <summary>
    ''' Levels that carry an XmlEnum attribute are written and read as the quoted phrase, so their
    ''' member names never appear in the XML.
    ''' </summary>
    <System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.cuahsi.org/waterML/1.0/"),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.225")>  _
    Public Enum QualityControlLevelEnum
        
        <System.Xml.Serialization.XmlEnumAttribute("Raw data")>  _
        Rawdata
        
        <System.Xml.Serialization.XmlEnumAttribute("Quality controlled data")>  _
        Qualitycontrolleddata
        
        <System.Xml.Serialization.XmlEnumAttribute("Derived products")>  _
        Derivedproducts
        
        <System.Xml.Serialization.XmlEnumAttribute("Interpreted products")>  _
        Interpretedproducts
        
        <System.Xml.Serialization.XmlEnumAttribute("Knowledge products")>  _
        Knowledgeproducts
        
        ''' <summary>
        ''' Unknown has no attribute, so it travels as the literal text Unknown.
        ''' </summary>
        Unknown
    End Enum
    
    ''' <summary>
    ''' Sample media mix both forms: the three attributed members travel as their quoted phrases and
    ''' the rest as their bare member names.
    ''' </summary>
    <System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.cuahsi.org/waterML/1.0/"),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.225")>  _
    Public Enum SampleMediumEnum
        
        <System.Xml.Serialization.XmlEnumAttribute("Surface Water")>  _
        SurfaceWater
        
        <System.Xml.Serialization.XmlEnumAttribute("Ground Water")>  _
        GroundWater
        
        Sediment
        
        Soil
        
        Air
        
        Tissue
        
        Precipitation
        
        Unknown
        
        Other
        
        Snow
        
        ''' <summary>
        ''' The XML text has a space that the member name drops, so renaming either side breaks
        ''' round-tripping with documents already written.
        ''' </summary>
        <System.Xml.Serialization.XmlEnumAttribute("Not Relevant")>  _
        NotRelevant
    End Enum
End Namespace
