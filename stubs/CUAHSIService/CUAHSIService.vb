' STAND-IN: the CUAHSI WaterOneFlow 1.1 service base, which is outside code and can't be had here.
' Web services such as WRDB.DataWeb.Cuahsi_1_1.WRDBService inherit their web methods from it.

''' <summary>
''' Base of a WaterOneFlow 1.1 web service.
''' </summary>
Public Class CUAHSIService
    Inherits System.Web.Services.WebService

End Class
