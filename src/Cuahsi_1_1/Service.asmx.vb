' Publishes the inherited CUAHSIService web methods unchanged under its own XML namespace, and
' makes no WS-I profile conformance claim.
Imports System.Web.Services
Imports System.Web.Services.Protocols

Namespace Cuahsi_1_1
<System.Web.Services.WebService(Namespace:="WRDB.DataWeb.Cuahsi_1_1")> _
<System.Web.Services.WebServiceBinding(ConformsTo:=WsiProfiles.None)> _
Public Class WRDBService
   Inherits CUAHSIService

End Class

End Namespace
