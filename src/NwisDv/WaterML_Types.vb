Option Strict Off
Option Explicit On

Imports System.Xml.Serialization

Namespace NwisDv

    ''' <summary>
    ''' WaterML 1.0 types named by the classes beside this file; their content is not read.
    ''' </summary>
    <System.SerializableAttribute(), System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.cuahsi.org/waterML/1.0/")>  _
    Public Class GeogLocationType
    End Class

    ''' <summary>
    ''' No members: the attribute only maps the name into the WaterML 1.0 namespace, so elements of
    ''' this type deserialize with nothing kept.
    ''' </summary>
    <System.SerializableAttribute(), System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.cuahsi.org/waterML/1.0/")>  _
    Public Class SourceInfoType
    End Class

    ''' <summary>
    ''' Same empty mapping for variable descriptions.
    ''' </summary>
    <System.SerializableAttribute(), System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.cuahsi.org/waterML/1.0/")>  _
    Public Class VariableInfoType
    End Class

    ''' <summary>
    ''' Same for the values type; no data values are captured through it.
    ''' </summary>
    <System.SerializableAttribute(), System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.cuahsi.org/waterML/1.0/")>  _
    Public Class TsValuesSingleVariableType
    End Class
End Namespace
