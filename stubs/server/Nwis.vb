' STAND-IN: USGS NWIS daily values, instantaneous values, site file and parameter codes, answered from stubs/data.
'   interim.waterservices.usgs.gov/SiteFile/getSites   sites in the bbox (SiteCode=rtm: real-time only), WaterML
'   nwis.waterdata.usgs.gov/nwis/pmcodes/pmcodes         parameter codes of pm_group, RDB text with the show= columns
'   waterservices.usgs.gov/NWISQuery/GetDV1              daily mean (00003) or sum (00006) of each day's readings, WaterML
'   waterservices.usgs.gov/nwis/iv                       readings dated by their age in days before today, WaterML
' Data: nwis_sites.tsv, nwis_pmcodes.tsv, nwis_dv.tsv, nwis_iv.tsv.

Public Module NwisHosts
    Private ReadOnly Inv As Globalization.CultureInfo = Globalization.CultureInfo.InvariantCulture

    Public Function Handle(ByVal req As StubRequest) As StubResponse
        Select Case req.Host & req.Path.ToLower.TrimEnd("/"c)
            Case "interim.waterservices.usgs.gov/sitefile/getsites" : Return GetSites(req)
            Case "nwis.waterdata.usgs.gov/nwis/pmcodes/pmcodes" : Return PmCodes(req)
            Case "waterservices.usgs.gov/nwisquery/getdv1"
                Return Series(req, "nwis_dv.tsv", req.Query("SiteNum"), req.Query("ParameterCode"), req.Query("StartDate"), req.Query("EndDate"), req.Query("StatisticCode"))
            Case "waterservices.usgs.gov/nwis/iv"
                Return Series(req, "nwis_iv.tsv", req.Query("sites"), req.Query("parameterCd"), req.Query("startDT"), req.Query("endDT"), "")
        End Select
        Return Nothing
    End Function

    Private Function GetSites(ByVal req As StubRequest) As StubResponse
        Dim types() As String = If(req.Query("SiteType"), "").ToLower.Split(","c)
        Dim rtm As Boolean = String.Equals(req.Query("SiteCode"), "rtm", StringComparison.OrdinalIgnoreCase)
        Dim xml As New Text.StringBuilder
        For Each s In StubData.Rows("nwis_sites.tsv")
            If Not StubData.InBox(req.Query("bbox"), Num(s("latitude")), Num(s("longitude"))) Then Continue For
            If req.Query("SiteType") IsNot Nothing AndAlso Not types.Contains(s("type")) Then Continue For
            If rtm AndAlso s("realtime") <> "Y" Then Continue For
            xml.AppendFormat("<site><siteInfo><siteName>{0}</siteName><siteCode network=""NWIS"" agencyCode=""{1}"">{2}</siteCode>" &
                "<geoLocation><geogLocation srs=""EPSG:4326""><latitude>{3}</latitude><longitude>{4}</longitude></geogLocation></geoLocation></siteInfo></site>",
                Esc(s("name")), s("agency"), s("site"), s("latitude"), s("longitude"))
        Next
        If xml.Length = 0 Then Return New StubResponse(404, "text/plain", "No sites found matching all criteria")
        Return StubResponse.Xml(WaterML("sitesResponse", xml.ToString))
    End Function

    Private Function PmCodes(ByVal req As StubRequest) As StubResponse
        Dim cols As New List(Of String) From {"parameter_cd"}
        If req.Query.GetValues("show") IsNot Nothing Then cols.AddRange(req.Query.GetValues("show"))
        Dim group As String = req.Query("pm_group")
        Dim rdb As New Text.StringBuilder("# U.S. Geological Survey parameter codes" & vbLf & "# group: " & group & vbLf)
        rdb.Append(String.Join(vbTab, cols) & vbLf)
        rdb.Append(String.Join(vbTab, cols.Select(Function(c) If(c = "parameter_cd", "5s", "64s"))) & vbLf)
        For Each p In StubData.Rows("nwis_pmcodes.tsv")
            If group Is Nothing OrElse String.Equals(p("parameter_group_nm"), group, StringComparison.OrdinalIgnoreCase) Then
                rdb.Append(String.Join(vbTab, cols.Select(Function(c) If(p.ContainsKey(c), p(c), ""))) & vbLf)
            End If
        Next
        Return StubResponse.Text(rdb.ToString)
    End Function

    ''' <summary>
    ''' One timeSeries per site and parameter that has values between the dates. Daily rows hold
    ''' the day's readings, reduced by the statistic; instantaneous rows hold their age in days.
    ''' </summary>
    Private Function Series(ByVal req As StubRequest, ByVal FileName As String, ByVal SiteList As String, ByVal CodeList As String,
                            ByVal StartDT As String, ByVal EndDT As String, ByVal Statistic As String) As StubResponse
        ' Both dates are required here: a missing startDT or endDT makes Date.Parse throw and the
        ' server answer 500, whereas the real instantaneous-values service returns the latest
        ' reading when no period is given.
        Dim first As Date = Date.Parse(StartDT, Inv), last As Date = Date.Parse(EndDT, Inv).AddDays(1)
        Dim wanted() As String = SiteList.Split(","c)
        Dim codes() As String = If(CodeList, "").Split(","c)
        Dim sites = StubData.Rows("nwis_sites.tsv").ToDictionary(Function(s) s("site"))
        Dim pm = StubData.Rows("nwis_pmcodes.tsv").ToDictionary(Function(p) p("parameter_cd"))
        Dim values As New Dictionary(Of String, Text.StringBuilder)
        For Each r In StubData.Rows(FileName)
            If Not wanted.Contains(r("site")) OrElse (CodeList IsNot Nothing AndAlso Not codes.Contains(r("parameter"))) Then Continue For
            Dim dt As Date = If(r.ContainsKey("age"), Date.Today.AddDays(-CInt(r("age"))).Add(TimeSpan.Parse(r("time"))), Date.Parse(r("date"), Inv))
            If dt < first OrElse dt >= last Then Continue For
            Dim value As String
            If Not r.ContainsKey("readings") Then
                value = r("value")
            Else
                Dim readings() As String = r("readings").Split(" "c)
                If r("censor") <> "" Then
                    value = readings(0)
                ElseIf Statistic = "00003" Then
                    value = readings.Average(Function(v) Num(v)).ToString("0.###", Inv)
                ElseIf Statistic = "00006" Then
                    value = readings.Sum(Function(v) Num(v)).ToString("0.###", Inv)
                Else
                    ' Statistic codes other than mean and sum skip every uncensored day here,
                    ' whereas the real daily-values service also serves other statistics such as
                    ' maximum and minimum.
                    Continue For
                End If
            End If
            Dim key As String = r("site") & vbTab & r("parameter")
            If Not values.ContainsKey(key) Then values(key) = New Text.StringBuilder
            values(key).AppendFormat("<value dateTime=""{0:yyyy-MM-ddTHH:mm:ss}"" qualifiers=""{1}""{2}>{3}</value>",
                dt, r("qualifiers"), If(r("censor") = "", "", " censorCode=""" & r("censor") & """"), Esc(value))
        Next
        Dim xml As New Text.StringBuilder
        For Each key In values.Keys
            Dim s = sites(key.Split(vbTab)(0)), p = pm(key.Split(vbTab)(1))
            xml.AppendFormat("<timeSeries><sourceInfo><siteName>{0}</siteName><siteCode network=""NWIS"" agencyCode=""{1}"">{2}</siteCode></sourceInfo>" &
                "<variable><variableCode network=""NWIS"" vocabulary=""NWIS:{3}"">{4}</variableCode><variableName>{5}</variableName>" &
                "<units unitsAbbreviation=""{6}"">{6}</units></variable><values>{7}</values></timeSeries>",
                Esc(s("name")), s("agency"), s("site"), If(Statistic = "", "UnitValues", "DailyValues"), p("parameter_cd"), Esc(p("parameter_nm")),
                Esc(p("parameter_units")), values(key))
        Next
        ' No values: a response with no series at all.
        Return StubResponse.Xml(WaterML("timeSeriesResponse", xml.ToString))
    End Function

    Private Function WaterML(ByVal Root As String, ByVal Inner As String) As String
        Return String.Format("<?xml version=""1.0"" encoding=""utf-8""?><{0} xmlns=""http://www.cuahsi.org/waterML/1.0/"">{1}</{0}>", Root, Inner)
    End Function

    Private Function Num(ByVal s As String) As Double
        Return Double.Parse(s, Inv)
    End Function
End Module
