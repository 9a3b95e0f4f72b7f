' STAND-IN: EPA STORET SOAP services (RPC/encoded) on iaspub.epa.gov: StationService.getStationsForMap,
' StationCatalogService.getStationCharacteristicSummary, StoretResultService.getResults and
' getResultCount, answered from stubs/data/storet_stations.tsv and storet_results.tsv.

Public Module StoretHosts
    Private ReadOnly Inv As Globalization.CultureInfo = Globalization.CultureInfo.InvariantCulture

    Public Function Handle(ByVal req As StubRequest) As StubResponse
        If req.Host <> "iaspub.epa.gov" OrElse req.Method <> "POST" Then Return Nothing
        Dim path As String = req.Path.TrimEnd("/"c).ToLower
        Dim op As XmlElement = Soap.Operation(req)
        Dim ret As String
        ' Only the path is lowercased, so the Case strings keep the operation names' mixed case.
        Select Case path & "/" & op.LocalName
            Case "/webservices/stationservice/getStationsForMap"
                ret = Stations(op)
            Case "/webservices/stationcatalogservice/getStationCharacteristicSummary"
                ret = Summary(op)
            Case "/webservices/storetresultservice/getResults"
                ret = Results(op)
            Case "/webservices/storetresultservice/getResultCount"
                Return Reply(op, "<return xsi:type=""xsd:int"">" & Selected(op, "StationIds").Count & "</return>")
            Case Else
                Return Nothing
        End Select
        ' The XML document is returned without an xsi:type, so the client reads it as XmlNode().
        Return Reply(op, "<return>" & ret & "</return>")
    End Function

    Private Function Reply(ByVal op As XmlElement, ByVal ReturnXml As String) As StubResponse
        Return Soap.Envelope(String.Format("<ns:{0}Response xmlns:ns=""{1}"" soap:encodingStyle=""http://schemas.xmlsoap.org/soap/encoding/"">{2}</ns:{0}Response>", op.LocalName, op.NamespaceURI, ReturnXml))
    End Function

    Private Function Num(ByVal s As String) As Double
        Return Double.Parse(s, Inv)
    End Function

    Private Function Stations(ByVal op As XmlElement) As String
        ' The four coordinates are parsed and written back in invariant form, joined in the order
        ' minLon, minLat, maxLon, maxLat.
        Dim box As String = String.Join(",", {"minLongitude", "minLatitude", "maxLongitude", "maxLatitude"}.Select(Function(a) Num(Soap.Arg(op, a)).ToString(Inv)))
        Dim sb As New Text.StringBuilder("<WQX>")
        For Each org In StubData.Rows("storet_stations.tsv").Where(Function(r) StubData.InBox(box, Num(r("Lat")), Num(r("Lon")))).GroupBy(Function(r) r("Org"))
            sb.AppendFormat("<Organization><OrganizationDescription><OrganizationIdentifier>{0}</OrganizationIdentifier><OrganizationFormalName>{1}</OrganizationFormalName></OrganizationDescription>", StubData.Esc(org.Key), StubData.Esc(org.First()("OrgName")))
            For Each r In org
                sb.AppendFormat("<MonitoringLocation><MonitoringLocationIdentity><MonitoringLocationIdentifier>{0}</MonitoringLocationIdentifier><MonitoringLocationName>{1}</MonitoringLocationName><MonitoringLocationTypeName>{2}</MonitoringLocationTypeName><HUCEightDigitCode>{3}</HUCEightDigitCode></MonitoringLocationIdentity>",
                                StubData.Esc(r("Station")), StubData.Esc(r("Name")), StubData.Esc(r("Type")), r("HUC"))
                sb.AppendFormat("<MonitoringLocationGeospatial><LatitudeMeasure>{0}</LatitudeMeasure><LongitudeMeasure>{1}</LongitudeMeasure></MonitoringLocationGeospatial></MonitoringLocation>", r("Lat"), r("Lon"))
            Next
            sb.Append("</Organization>")
        Next
        Return sb.Append("</WQX>").ToString
    End Function

    ''' <summary>
    ''' Results joined with their station's row, as (station row, result row).
    ''' </summary>
    Private Function AllResults() As List(Of KeyValuePair(Of Dictionary(Of String, String), Dictionary(Of String, String)))
        Dim stations = StubData.Rows("storet_stations.tsv").ToDictionary(Function(r) r("Station"))
        Return StubData.Rows("storet_results.tsv").Select(Function(r) New KeyValuePair(Of Dictionary(Of String, String), Dictionary(Of String, String))(stations(r("Station")), r)).ToList
    End Function

    ''' <summary>
    ''' Characteristic counts (all dates) of one station of one organization in one group.
    ''' </summary>
    Private Function Summary(ByVal op As XmlElement) As String
        Dim sel = AllResults().Where(Function(p) p.Key("Org") = Soap.Arg(op, "OrganizationId") AndAlso p.Key("Station") = Soap.Arg(op, "StationId")).ToList
        ' A station with no results for that organization gets an empty summary, even when it is
        ' listed in storet_stations.tsv.
        If sel.Count = 0 Then Return "<StationCharacteristicSummary/>"
        Dim stn = sel(0).Key
        Dim grp = sel.Where(Function(p) p.Value("Group").Equals(Soap.Arg(op, "CharType"), StringComparison.OrdinalIgnoreCase)).Select(Function(p) p.Value).ToList
        Dim sb As New Text.StringBuilder("<StationCharacteristicSummary>")
        sb.AppendFormat("<Organization><organizationId>{0}</organizationId><organizationName>{1}</organizationName><Station><stationId>{2}</stationId><hydrologicUnitCode>{3}</hydrologicUnitCode>", StubData.Esc(stn("Org")), StubData.Esc(stn("OrgName")), StubData.Esc(stn("Station")), stn("HUC"))
        If grp.Count > 0 Then
            ' The start and stop dates are the smallest and largest Date strings, compared as
            ' text.
            sb.AppendFormat("<ActivityStartDate>{0}</ActivityStartDate><ActivityStopDate>{1}</ActivityStopDate><CharTypeResults charType=""{2}"">", grp.Min(Function(r) r("Date")), grp.Max(Function(r) r("Date")), StubData.Esc(grp(0)("Group")))
            For Each c In grp.GroupBy(Function(r) r("Characteristic"))
                sb.AppendFormat("<CharacteristicResults><Characteristic>{0}</Characteristic><ResultCount>{1}</ResultCount></CharacteristicResults>", StubData.Esc(c.Key), c.Count)
            Next
            sb.Append("</CharTypeResults>")
        End If
        Return sb.Append("</Station></Organization></StationCharacteristicSummary>").ToString
    End Function

    ''' <summary>
    ''' Results of the organization at the stations named in the argument (comma-separated), within the
    ''' dates (MM/dd/yyyy, inclusive), of the characteristic named (empty: all).
    ''' </summary>
    Private Function Selected(ByVal op As XmlElement, ByVal StationArg As String) As List(Of KeyValuePair(Of Dictionary(Of String, String), Dictionary(Of String, String)))
        ' The argument may name several stations, so "A, B" gives A and B after trimming.
        ' getResultCount counts the results across all of them.
        Dim sites() As String = Soap.Arg(op, StationArg).Split(","c).Select(Function(s) s.Trim).ToArray
        Dim d1 As Date = Date.ParseExact(Soap.Arg(op, "BeginDate"), "MM/dd/yyyy", Inv), d2 As Date = Date.ParseExact(Soap.Arg(op, "EndDate"), "MM/dd/yyyy", Inv)
        Dim cname As String = Soap.Arg(op, "CharacteristicName")
        Return AllResults().Where(Function(p) p.Key("Org") = Soap.Arg(op, "OrganizationId") AndAlso sites.Contains(p.Key("Station")) AndAlso
                                      Date.Parse(p.Value("Date"), Inv) >= d1 AndAlso Date.Parse(p.Value("Date"), Inv) <= d2 AndAlso
                                      (cname = "" OrElse p.Value("Characteristic") = cname)).ToList
    End Function

    Private Function Results(ByVal op As XmlElement) As String
        Dim sel = Selected(op, "StationId")
        Dim org = StubData.Rows("storet_stations.tsv").FirstOrDefault(Function(r) r("Org") = Soap.Arg(op, "OrganizationId"))
        Dim sb As New Text.StringBuilder("<WQX>")
        ' An organization appears only with results; a query that matches none gets an empty WQX.
        If org IsNot Nothing AndAlso sel.Count > 0 Then
            sb.AppendFormat("<Organization><OrganizationDescription><OrganizationIdentifier>{0}</OrganizationIdentifier><OrganizationFormalName>{1}</OrganizationFormalName></OrganizationDescription>", StubData.Esc(org("Org")), StubData.Esc(org("OrgName")))
            ' One activity per visit (station, date and time), holding that visit's results.
            For Each act In sel.GroupBy(Function(p) p.Value("Station") & " " & p.Value("Date") & " " & p.Value("Time"))
                Dim a = act.First().Value
                sb.AppendFormat("<Activity><ActivityDescription><ActivityIdentifier>{0}</ActivityIdentifier><ActivityStartDate>{1}</ActivityStartDate><ActivityStartTime>{2}</ActivityStartTime></ActivityDescription><MonitoringLocation><MonitoringLocationIdentifier>{3}</MonitoringLocationIdentifier></MonitoringLocation>",
                                StubData.Esc(act.Key), a("Date"), a("Time"), StubData.Esc(a("Station")))
                For Each r In act.Select(Function(p) p.Value)
                    sb.AppendFormat("<Result><ResultDescription><ResultDetectionConditionText>{0}</ResultDetectionConditionText><CharacteristicName>{1}</CharacteristicName><ResultSampleFractionText>{2}</ResultSampleFractionText><ResultMeasure>{3}<MeasureUnitCode>{4}</MeasureUnitCode></ResultMeasure></ResultDescription></Result>",
                                    StubData.Esc(r("Detection")), StubData.Esc(r("Characteristic")), StubData.Esc(r("Fraction")), If(r("Value") = "", "", "<ResultMeasureValue>" & r("Value") & "</ResultMeasureValue>"), StubData.Esc(r("Unit")))
                Next
                sb.Append("</Activity>")
            Next
            sb.Append("</Organization>")
        End If
        Return sb.Append("</WQX>").ToString
    End Function
End Module
