' STAND-IN: CUAHSI HIS Central (water.sdsc.edu/hiscentral/webservices/hiscentral.asmx:
' GetServicesInBox2, GetSeriesCatalogForBox) and the WaterOneFlow services named by the networks'
' ServURLs (GetValues; each speaks only its own version, 1.0 or 1.1), answered from
' stubs/data/cuahsi_networks.tsv, cuahsi_series.tsv and cuahsi_values.tsv.

Public Module CuahsiHosts
    Private Const HisNs As String = "http://hiscentral.cuahsi.org/20100205/"

    Private Function Num(ByVal s As String) As Double
        Return Double.Parse(s, Globalization.CultureInfo.InvariantCulture)
    End Function

    Public Function Handle(ByVal req As StubRequest) As StubResponse
        If req.Host = "water.sdsc.edu" AndAlso req.Path.ToLower = "/hiscentral/webservices/hiscentral.asmx" Then Return HisCentral(Soap.Operation(req))
        Dim net = StubData.Rows("cuahsi_networks.tsv").FirstOrDefault(Function(n) String.Equals(New Uri(n("ServURL")).GetLeftPart(UriPartial.Path), req.Url.GetLeftPart(UriPartial.Path), StringComparison.OrdinalIgnoreCase))
        If net Is Nothing Then Return Nothing
        Dim op As XmlElement = Soap.Operation(req)
        Dim ns As String = "http://www.cuahsi.org/his/" & net("Version") & "/ws/"
        ' A service answers only the SOAP operations of its own WaterOneFlow version.
        If op.NamespaceURI <> ns OrElse op.LocalName <> "GetValues" Then
            Return New StubResponse(500, "text/xml; charset=utf-8", Soap.Envelope("<soap:Fault><faultcode>soap:Client</faultcode><faultstring>Server did not recognize the value of HTTP Header SOAPAction: " & StubData.Esc(If(req.Headers.ContainsKey("SOAPAction"), req.Headers("SOAPAction"), "")) & ".</faultstring></soap:Fault>").Body)
        End If
        Dim a() As String = {Soap.Arg(op, "location"), Soap.Arg(op, "variable"), Soap.Arg(op, "startDate"), Soap.Arg(op, "endDate"), Soap.Arg(op, "authToken")}
        Dim waterML As String = If(net("Version") = "1.1", New CUAHSIService().GetValues(a(0), a(1), a(2), a(3), a(4)), CUAHSIService.WaterML(a(0), a(1), a(2), a(3), "1.0"))
        Return Soap.Envelope(String.Format("<GetValuesResponse xmlns=""{0}""><GetValuesResult>{1}</GetValuesResult></GetValuesResponse>", ns, StubData.Esc(waterML)))
    End Function

    Private Function HisCentral(ByVal op As XmlElement) As StubResponse
        Dim inv As Globalization.CultureInfo = Globalization.CultureInfo.InvariantCulture
        Dim series = StubData.Rows("cuahsi_series.tsv")
        Dim values = StubData.Rows("cuahsi_values.tsv")
        Dim networks = StubData.Rows("cuahsi_networks.tsv")
        Dim box As XmlElement = If(op.LocalName = "GetSeriesCatalogForBox", op.ChildNodes.OfType(Of XmlElement).First(Function(e) e.LocalName = "box"), op)
        Dim b() As Double = {"xmin", "ymin", "xmax", "ymax"}.Select(Function(n) Double.Parse(Soap.Arg(box, n), inv)).ToArray
        ' A series is in the box when xmin <= longitude <= xmax and ymin <= latitude <= ymax.
        Dim inBox = series.Where(Function(s) Num(s("longitude")) >= b(0) AndAlso Num(s("longitude")) <= b(2) AndAlso Num(s("latitude")) >= b(1) AndAlso Num(s("latitude")) <= b(3)).ToList
        Dim sb As New Text.StringBuilder
        Select Case op.LocalName
            Case "GetServicesInBox2"
                For Each n In networks.Where(Function(r) inBox.Any(Function(s) s("ServCode") = r("NetworkName")))
                    Dim all = series.Where(Function(s) s("ServCode") = n("NetworkName")).ToList
                    Dim nv = values.Where(Function(v) all.Any(Function(s) s("location") = v("location") AndAlso s("VarCode") = v("VarCode"))).Count
                    sb.AppendFormat("<ServiceInfo><servURL>{0}</servURL><Title>{1}</Title><organization>{2}</organization><valuecount>{3}</valuecount><variablecount>{4}</variablecount><sitecount>{5}</sitecount><ServiceID>{6}</ServiceID><NetworkName>{7}</NetworkName>",
                                    StubData.Esc(n("ServURL")), StubData.Esc(n("Title")), StubData.Esc(n("Organization")), nv, all.Select(Function(s) s("VarCode")).Distinct.Count, all.Select(Function(s) s("location")).Distinct.Count, n("ServiceID"), StubData.Esc(n("NetworkName")))
                    sb.AppendFormat("<minx>{0}</minx><miny>{1}</miny><maxx>{2}</maxx><maxy>{3}</maxy><serviceStatus>Online</serviceStatus></ServiceInfo>",
                                    all.Min(Function(s) Num(s("longitude"))), all.Min(Function(s) Num(s("latitude"))), all.Max(Function(s) Num(s("longitude"))), all.Max(Function(s) Num(s("latitude"))))
                Next
            Case "GetSeriesCatalogForBox"
                Dim ids As List(Of String) = op.ChildNodes.OfType(Of XmlElement).First(Function(e) e.LocalName = "networkIDs").ChildNodes.OfType(Of XmlElement).Select(Function(e) e.InnerText).ToList
                Dim t1 As Date = Date.Parse(Soap.Arg(op, "beginDate"), inv), t2 As Date = Date.Parse(Soap.Arg(op, "endDate"), inv)
                For Each s In inBox
                    Dim n = networks.FirstOrDefault(Function(r) r("NetworkName") = s("ServCode") AndAlso ids.Contains(r("ServiceID")))
                    Dim v = values.Where(Function(r) r("location") = s("location") AndAlso r("VarCode") = s("VarCode")).Select(Function(r) Date.Parse(r("dateTime"), inv)).ToList
                    ' Series of the networks asked for whose period overlaps the dates asked for.
                    If n Is Nothing OrElse v.Count = 0 OrElse v.Max < t1 OrElse v.Min > t2.AddDays(1) Then Continue For
                    sb.AppendFormat("<SeriesRecord><ServCode>{0}</ServCode><ServURL>{1}</ServURL><location>{2}</location><VarCode>{3}</VarCode><VarName>{4}</VarName><beginDate>{5:yyyy-MM-ddTHH:mm:ss}</beginDate><endDate>{6:yyyy-MM-ddTHH:mm:ss}</endDate><ValueCount>{7}</ValueCount><Sitename>{8}</Sitename><latitude>{9}</latitude><longitude>{10}</longitude>",
                                    StubData.Esc(s("ServCode")), StubData.Esc(n("ServURL")), StubData.Esc(s("location")), StubData.Esc(s("VarCode")), StubData.Esc(s("VarName")), v.Min, v.Max, v.Count, StubData.Esc(s("Sitename")), s("latitude"), s("longitude"))
                    sb.AppendFormat("<datatype>{0}</datatype><valuetype>{1}</valuetype><samplemedium>{2}</samplemedium><timeunits>{3}</timeunits>{4}</SeriesRecord>",
                                    StubData.Esc(s("datatype")), StubData.Esc(s("valuetype")), StubData.Esc(s("samplemedium")), StubData.Esc(s("timeunits")),
                                    If(s("conceptKeyword") = "", "", "<conceptKeyword>" & StubData.Esc(s("conceptKeyword")) & "</conceptKeyword>"))
                Next
            ' Any other operation gets Nothing in this stub, while an ASP.NET .asmx service such
            ' as HIS Central answers a request it does not recognize with a SOAP fault.
            Case Else
                Return Nothing
        End Select
        Return Soap.Envelope(String.Format("<{0}Response xmlns=""{1}""><{0}Result>{2}</{0}Result></{0}Response>", op.LocalName, HisNs, sb))
    End Function
End Module
