' STAND-IN: USGS NWIS water-quality web services (URL and SOAP), answered from stubs/data.
' Host qwwebservices.usgs.gov: /Codes/CharacteristicType (the characteristic types found in
' nwisqw_results.tsv), /Station/search and /Result/search (WQX XML), and the SOAP services
' /NWISQWWebServices/Station (getStations by BBox) and /NWISQWWebServices/Result (getResults by
' Siteid, several sites joined by ";"; an empty body when none has results). Sites come from
' nwisqw_stations.tsv.

Public Module NwisQwHosts
    Private ReadOnly Inv As Globalization.CultureInfo = Globalization.CultureInfo.InvariantCulture

    Public Function Handle(ByVal req As StubRequest) As StubResponse
        If req.Host <> "qwwebservices.usgs.gov" Then Return Nothing
        Dim results As List(Of Dictionary(Of String, String)) = StubData.Rows("nwisqw_results.tsv")
        Select Case req.Path.ToLower
            Case "/codes/characteristictype"
                Dim types = results.Select(Function(r) r("type")).Distinct.OrderBy(Function(t) t)
                Return StubResponse.Xml("<Codes>" & String.Concat(types.Select(Function(t) "<Code value=""" & Esc(t) & """ />")) & "</Codes>")
            Case "/station/search"
                Dim type As String = req.Query("characteristicType")
                Return StubResponse.Xml(Wqx(Stations(req.Query("bBox"), results.Where(Function(r) type Is Nothing OrElse r("type") = type))))
            Case "/result/search"
                Dim type As String = req.Query("characteristicType")
                Dim lo As Date = Date.ParseExact(req.Query("startDateLo"), "MM-dd-yyyy", Inv)
                Dim hi As Date = Date.ParseExact(req.Query("startDateHi"), "MM-dd-yyyy", Inv)
                Return StubResponse.Xml(Wqx(Activities(results.Where(Function(r) r("site") = req.Query("siteid") AndAlso (type Is Nothing OrElse r("type") = type) AndAlso
                                                                       Date.Parse(r("date"), Inv) >= lo AndAlso Date.Parse(r("date"), Inv) <= hi))))
            Case "/nwisqwwebservices/station"
                Return Soap.Envelope(Wqx(Stations(Soap.Arg(Soap.Operation(req), "BBox"), results)))
            Case "/nwisqwwebservices/result"
                ' Each Siteid argument may join several sites with ";", and all of them go into
                ' one set, so a site named twice counts once.
                Dim ids As New HashSet(Of String)(Soap.Args(Soap.Operation(req), "Siteid").SelectMany(Function(s) s.Split(";"c)))
                Dim sel = results.Where(Function(r) ids.Contains(r("site"))).ToList
                ' Sites without results get a reply that holds nothing.
                Return Soap.Envelope(If(sel.Count = 0, "", Wqx(Activities(sel))))
        End Select
        Return Nothing
    End Function

    Private Function Wqx(ByVal Organizations As String) As String
        Return "<WQX xmlns=""http://qwwebservices.usgs.gov/schemas/WQX-Outbound/2_0/"">" & Organizations & "</WQX>"
    End Function

    Private Function El(ByVal Name As String, ByVal Value As String) As String
        ' An empty value gives no element at all, so optional fields such as depth or county are
        ' left out rather than sent empty.
        Return If(Value = "", "", "<" & Name & ">" & Esc(Value) & "</" & Name & ">")
    End Function

    Private Function OrgDescription(ByVal s As Dictionary(Of String, String)) As String
        Return "<OrganizationDescription>" & El("OrganizationIdentifier", s("org")) & El("OrganizationFormalName", s("orgname")) & "</OrganizationDescription>"
    End Function

    ''' <summary>
    ''' Sites in the box that hold any of the given results, grouped by organization.
    ''' </summary>
    Private Function Stations(ByVal Box As String, ByVal results As IEnumerable(Of Dictionary(Of String, String))) As String
        Dim sites As New HashSet(Of String)(results.Select(Function(r) r("site")))
        Dim rows = StubData.Rows("nwisqw_stations.tsv").Where(Function(s) sites.Contains(s("site")) AndAlso StubData.InBox(Box, Double.Parse(s("lat"), Inv), Double.Parse(s("lon"), Inv)))
        Dim sb As New Text.StringBuilder
        For Each org In rows.GroupBy(Function(s) s("org"))
            sb.Append("<Organization>" & OrgDescription(org.First))
            For Each s In org
                sb.Append("<MonitoringLocation><MonitoringLocationIdentity>" & El("MonitoringLocationIdentifier", s("site")) & El("MonitoringLocationName", s("name")) &
                          El("MonitoringLocationTypeName", s("sitetype")) & El("HUCEightDigitCode", Left(s("huc"), 8)) & El("HUCTwelveDigitCode", s("huc")) &
                          "</MonitoringLocationIdentity><MonitoringLocationGeospatial>" & El("LatitudeMeasure", s("lat")) & El("LongitudeMeasure", s("lon")) &
                          "<VerticalMeasure>" & El("MeasureValue", s("elev")) & "<MeasureUnitCode>feet</MeasureUnitCode></VerticalMeasure>" &
                          El("CountryCode", "US") & El("StateCode", s("state")) & El("CountyCode", s("county")) & "</MonitoringLocationGeospatial></MonitoringLocation>")
            Next
            sb.Append("</Organization>")
        Next
        Return sb.ToString
    End Function

    ''' <summary>
    ''' The results grouped by organization and then by activity (site, date, time and depth).
    ''' </summary>
    Private Function Activities(ByVal results As IEnumerable(Of Dictionary(Of String, String))) As String
        Dim sites As Dictionary(Of String, Dictionary(Of String, String)) = StubData.Rows("nwisqw_stations.tsv").ToDictionary(Function(s) s("site"))
        Dim sb As New Text.StringBuilder
        ' Each result's organization comes from its site's row in nwisqw_stations.tsv, so every
        ' result's site must be listed there.
        For Each org In results.GroupBy(Function(r) sites(r("site"))("org"))
            sb.Append("<Organization>" & OrgDescription(sites(org.First()("site"))))
            ' The activity key joins site, date, time and depth with "|", and an empty depth
            ' leaves a trailing "|". The same key is sent as the ActivityIdentifier.
            For Each act In org.GroupBy(Function(r) String.Join("|", r("site"), r("date"), r("time"), r("depth")))
                Dim a As Dictionary(Of String, String) = act.First
                sb.Append("<Activity><ActivityDescription>" & El("ActivityIdentifier", act.Key) & El("ActivityStartDate", a("date")))
                If a("time") <> "" Then sb.Append("<ActivityStartTime>" & El("Time", a("time")) & El("TimeZoneCode", a("tz")) & "</ActivityStartTime>")
                If a("depth") <> "" Then sb.Append("<ActivityDepthHeightMeasure>" & El("MeasureValue", a("depth")) & "<MeasureUnitCode>m</MeasureUnitCode></ActivityDepthHeightMeasure>")
                sb.Append(El("MonitoringLocationIdentifier", a("site")) & "</ActivityDescription>")
                For Each r In act
                    sb.Append("<Result><ResultDescription>" & El("ResultDetectionConditionText", r("condition")) & El("CharacteristicName", r("characteristic")) &
                              El("ResultSampleFractionText", r("fraction")) & "<ResultMeasure>" & El("ResultMeasureValue", r("value")) &
                              El("MeasureUnitCode", r("unit")) & "</ResultMeasure></ResultDescription></Result>")
                Next
                sb.Append("</Activity>")
            Next
            sb.Append("</Organization>")
        Next
        Return sb.ToString
    End Function
End Module
