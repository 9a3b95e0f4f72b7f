Option Strict Off
Option Explicit On

Imports System.Xml.Serialization

Namespace Cuahsi_1_1

    ''' <summary>
    ''' WaterML 1.1 types named by the classes beside this file; their content is not read.
    ''' </summary>
    <System.SerializableAttribute(), System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.cuahsi.org/waterML/1.1/")>  _
    Partial Public Class NoteType
    End Class

    <System.SerializableAttribute(), System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.cuahsi.org/waterML/1.1/")>  _
    Partial Public Class MethodType
    End Class

    <System.SerializableAttribute(), System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.cuahsi.org/waterML/1.1/")>  _
    Partial Public Class PropertyType
    End Class

    <System.SerializableAttribute(), System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.cuahsi.org/waterML/1.1/")>  _
    Partial Public Class SiteInfoType
    End Class

    <System.SerializableAttribute(), System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.cuahsi.org/waterML/1.1/")>  _
    Partial Public Class TimeSeriesType
    End Class

    <System.SerializableAttribute(), System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.cuahsi.org/waterML/1.1/")>  _
    Partial Public Class TimeZoneType
    End Class
End Namespace
