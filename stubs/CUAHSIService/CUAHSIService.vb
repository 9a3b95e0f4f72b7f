' STAND-IN: the CUAHSI WaterOneFlow 1.1 service base, which is outside code and can't be had here.
' Web services such as WRDB.DataWeb.Cuahsi_1_1.WRDBService inherit their web methods from it.
' GetValues computes its WaterML from stubs/data/cuahsi_series.tsv and cuahsi_values.tsv, found
' by walking up from this assembly's folder to the one holding stubs/data.

''' <summary>
''' Base of a WaterOneFlow 1.1 web service.
''' </summary>
<WebService(Namespace:="http://www.cuahsi.org/his/1.1/ws/")>
Public Class CUAHSIService
    Inherits System.Web.Services.WebService

    ''' <summary>
    ''' The values of one site ("NETWORK:CODE") and variable ("VOCABULARY:CODE") from startDate to
    ''' endDate, as a WaterML 1.1 document in a string.
    ''' </summary>
    <WebMethod(), SoapDocumentMethod("http://www.cuahsi.org/his/1.1/ws/GetValues", RequestNamespace:="http://www.cuahsi.org/his/1.1/ws/", ResponseNamespace:="http://www.cuahsi.org/his/1.1/ws/")>
    Public Overridable Function GetValues(ByVal location As String, ByVal variable As String, ByVal startDate As String, ByVal endDate As String, ByVal authToken As String) As String
        Return WaterML(location, variable, startDate, endDate, "1.1")
    End Function

    ''' <summary>
    ''' WaterML of the given version ("1.0" or "1.1") for a site, variable and dates. A site or
    ''' variable not in the catalog gives the query information only, with no time series.
    ''' </summary>
    Public Shared Function WaterML(ByVal location As String, ByVal variable As String, ByVal startDate As String, ByVal endDate As String, ByVal Version As String) As String
        Dim inv As Globalization.CultureInfo = Globalization.CultureInfo.InvariantCulture
        Dim t1 As Date = If(String.IsNullOrEmpty(startDate), Date.MinValue, Date.Parse(startDate, inv))
        Dim t2 As Date = If(String.IsNullOrEmpty(endDate), Date.MaxValue, Date.Parse(endDate, inv))
        Dim sb As New Text.StringBuilder
        sb.AppendFormat("<timeSeriesResponse xmlns=""http://www.cuahsi.org/waterML/{0}/"">", Version)
        sb.AppendFormat("<queryInfo><creationTime>{0:yyyy-MM-ddTHH:mm:ss}</creationTime><criteria><locationParam>{1}</locationParam><variableParam>{2}</variableParam><timeParam><beginDateTime>{3}</beginDateTime><endDateTime>{4}</endDateTime></timeParam></criteria></queryInfo>",
                        Date.Now, Esc(location), Esc(variable), Esc(startDate), Esc(endDate))
        Dim s As Dictionary(Of String, String) = Rows("cuahsi_series.tsv").FirstOrDefault(Function(r) r("location") = location AndAlso r("VarCode") = variable)
        If s IsNot Nothing Then
            Dim site() As String = location.Split(":"c), var() As String = variable.Split(":"c)
            sb.AppendFormat("<timeSeries><sourceInfo><siteName>{0}</siteName><siteCode network=""{1}"">{2}</siteCode><geoLocation><geogLocation><latitude>{3}</latitude><longitude>{4}</longitude></geogLocation></geoLocation></sourceInfo>",
                            Esc(s("Sitename")), Esc(site(0)), Esc(site(1)), s("latitude"), s("longitude"))
            sb.AppendFormat("<variable><variableCode vocabulary=""{0}"" default=""true"">{1}</variableCode><variableName>{2}</variableName><valueType>{3}</valueType><dataType>{4}</dataType><sampleMedium>{5}</sampleMedium>",
                            Esc(var(0)), Esc(var(1)), Esc(s("VarName")), Esc(s("valuetype")), Esc(s("datatype")), Esc(s("samplemedium")))
            sb.Append(If(Version = "1.0", String.Format("<units unitsAbbreviation=""{0}"">{0}</units>", Esc(s("units"))), String.Format("<unit><unitAbbreviation>{0}</unitAbbreviation></unit>", Esc(s("units")))))
            sb.Append("</variable><values>")
            For Each v In Rows("cuahsi_values.tsv").Where(Function(r) r("location") = location AndAlso r("VarCode") = variable)
                Dim t As Date = Date.Parse(v("dateTime"), inv)
                If t >= t1 AndAlso t <= t2 Then sb.AppendFormat("<value dateTime=""{0}"" censorCode=""{1}"">{2}</value>", v("dateTime"), v("censorCode"), v("value"))
            Next
            sb.Append("</values></timeSeries>")
        End If
        sb.Append("</timeSeriesResponse>")
        Return sb.ToString
    End Function

    ''' <summary>
    ''' Rows of a tab-separated file in stubs/data (header row first; # lines skipped).
    ''' </summary>
    Public Shared Function Rows(ByVal FileName As String) As List(Of Dictionary(Of String, String))
        Dim dir As String = IO.Path.GetDirectoryName(New Uri(GetType(CUAHSIService).Assembly.CodeBase).LocalPath)
        Do Until IO.Directory.Exists(IO.Path.Combine(dir, "stubs", "data"))
            dir = IO.Path.GetDirectoryName(dir)
        Loop
        Dim lines = IO.File.ReadAllLines(IO.Path.Combine(dir, "stubs", "data", FileName)).Where(Function(l) l.Trim <> "" AndAlso Not l.StartsWith("#")).Select(Function(l) l.Split(ControlChars.Tab)).ToList
        Return lines.Skip(1).Select(Function(c) Enumerable.Range(0, lines(0).Length).ToDictionary(Function(i) lines(0)(i), Function(i) If(i < c.Length, c(i), ""), StringComparer.OrdinalIgnoreCase)).ToList
    End Function

    Private Shared Function Esc(ByVal s As String) As String
        Return System.Security.SecurityElement.Escape(s)
    End Function
End Class
