''' <summary>
''' CUAHSI through the stand-ins: HIS Central networks and series catalog, values from a
''' WaterOneFlow 1.0 service (NWISDV) and a 1.1-only service (LBR), and WRDBService.
''' </summary>
Public Class CuahsiTests
    ''' <summary>
    ''' Box spans longitude -112 to -111 and latitude 41 to 42, since RectangleF takes X, Y, width
    ''' and height; the networks, stations and series these tests expect are the ones the catalog
    ''' gives for this area.
    ''' </summary>
    Private Shared ReadOnly Box As New RectangleF(-112, 41, 1, 1)
    ''' <summary>
    ''' T1 and T2 limit every request to January 2020, so the values dated 5, 10 and 20 January
    ''' below fall inside the range.
    ''' </summary>
    Private Shared ReadOnly T1 As Date = #1/1/2020#, T2 As Date = #1/31/2020#

    ''' <summary>
    ''' Area gives a fresh Cuahsi provider with only its box set;
    ''' NetworksInTheAreaComeFromHisCentral expects dictNetworks to be filled after this step,
    ''' before any Initialize.
    ''' </summary>
    Private Function Area() As clsWebProvider
        Dim P As clsWebProvider = clsWebProvider.GetWebProvider(clsWebProvider.enumProviderType.Cuahsi)
        P.SetAreaOfInterest(Box)
        Return P
    End Function

    ''' <summary>
    ''' The caller's steps: area, networks, stations, parameters, then the series of the chosen
    ''' stations and parameters handed to Initialize.
    ''' </summary>
    Private Function Prepare(ByVal Networks() As Integer, ByVal Stations() As String, Optional ByVal Params() As String = Nothing) As clsWebProvider
        Dim P As clsWebProvider = Area()
        ' The first Initialize passes only the chosen network IDs, with empty station, parameter
        ' and series lists, so that GetStations knows which networks to search before anything
        ' else is chosen.
        P.Initialize(T1, T2, clsWebProvider.enumNCDCDataType.Daily, "", "", Networks.ToList, New List(Of String), New List(Of String), New List(Of HISCentral.SeriesRecord))
        Assert.True(P.GetStations())
        P.SelectedStations = Stations.ToList
        Assert.True(P.GetParameters())
        ' When Params is Nothing, every parameter listed for the selected stations is selected.
        P.SelectedParameters = If(Params Is Nothing, P.dictParameters.Keys.ToList, Params.ToList)
        ' Only catalog series whose location is a selected station and whose VarCode is a selected
        ' parameter are kept; for example, station NWISDV:10105900 with NWISDV:00060 leaves a
        ' single record.
        Dim series = P.dictSeries.Values.Where(Function(s) P.SelectedStations.Contains(s.location) AndAlso P.SelectedParameters.Contains(s.VarCode)).ToList
        ' The second Initialize hands over the selections and the filtered series; later tests
        ' read and replace SelectedSeries, which GetResults works from.
        P.Initialize(T1, T2, clsWebProvider.enumNCDCDataType.Daily, "", "", Networks.ToList, P.SelectedStations, P.SelectedParameters, series)
        Return P
    End Function

    <Fact>
    Public Sub NetworksInTheAreaComeFromHisCentral()
        Dim P As clsWebProvider = Area()
        ' The keys are sorted so that the expectation does not depend on the dictionary's order.
        Assert.Equal({"LBR", "NWISDV"}, P.dictNetworks.Keys.OrderBy(Function(k) k).ToArray)
        ' Network ID 2 is LBR, so Prepare({2}, ...) chooses LBR alone, and {1} is used for the
        ' NWISDV stations.
        Assert.Equal(2, P.dictNetworks("LBR").ServiceID)
        Assert.Equal("NWIS Daily Values", P.dictNetworks("NWISDV").Title)
    End Sub

    <Fact>
    Public Sub StationsComeFromTheSeriesCatalogOfTheChosenNetworks()
        Dim P As clsWebProvider = Prepare({1, 2}, {})
        ' Each station key starts with its network code and a colon, which keeps site codes from
        ' different networks apart.
        Assert.Equal({"LBR:USU-LBR-Mendon", "LBR:USU-LBR-Paradise", "NWISDV:10104900", "NWISDV:10105900"}, P.dictStations.Keys.OrderBy(Function(k) k).ToArray)
        Assert.Equal("Little Bear River at Paradise", P.dictStations("NWISDV:10105900").StationName)
        Assert.Equal(41.7186, CDbl(P.dictStations("LBR:USU-LBR-Mendon").Latitude), 4)
        ' With LBR alone, only its two stations, Mendon and Paradise, remain.
        P = Prepare({2}, {})
        Assert.Equal(2, P.dictStations.Count)
    End Sub

    <Fact>
    Public Sub ParametersAreThoseOfTheSelectedStations()
        Dim P As clsWebProvider = Prepare({1, 2}, {"NWISDV:10105900"})
        Assert.Equal({"NWISDV:00010", "NWISDV:00060"}, P.dictParameters.Keys.OrderBy(Function(k) k).ToArray)
        Assert.Equal("Discharge", P.dictParameters("NWISDV:00060").ParmName)
        ' Count is the number of values the catalog lists for the series; it is the same 4 that
        ' the quick count adds below.
        Assert.Equal(4, P.dictParameters("NWISDV:00060").Count)
    End Sub

    <Fact>
    Public Sub QuickCountAddsTheCatalogCountsOfTheSelectedSeries()
        Dim P As clsWebProvider = Prepare({1, 2}, {"NWISDV:10105900", "LBR:USU-LBR-Paradise"})
        Assert.True(P.GetResultCount(True))
        ' The 4 is the Discharge count checked above; the 2 and the 1 are the catalog counts of
        ' the other selected series, so no values are read for a quick count.
        Assert.Equal(4 + 2 + 1, P.DataCount)
    End Sub

    <Fact>
    Public Sub ValuesComeFromAWaterOneFlow10Service()
        Dim P As clsWebProvider = Prepare({1}, {"NWISDV:10105900"}, {"NWISDV:00060"})
        Assert.True(P.GetResults())
        ' Only these two dates within T1 to T2 come back for discharge at this site.
        Assert.Equal({#1/5/2020#, #1/10/2020#}, P.lstData.Select(Function(r) r.DateTime).ToArray)
        Assert.Equal({"45", "38"}, P.lstData.Select(Function(r) CStr(r.Result)).ToArray)
        Assert.All(P.lstData, Sub(r) Assert.Equal("NWISDV:10105900", r.StationID))
        ' PCode joins the variable code and the series data type after "/DataType=".
        Assert.All(P.lstData, Sub(r) Assert.Equal("NWISDV:00060/DataType=Average", r.PCode))
    End Sub

    <Fact>
    Public Sub ValuesComeFromA11OnlyServiceAfterThe10CallFails()
        Dim P As clsWebProvider = Prepare({2}, {"LBR:USU-LBR-Mendon"}, {"LBR:USU36"})
        Assert.True(P.GetResults())
        ' The 1.1 reply keeps a noon time of day, unlike the date-only NWISDV values.
        Assert.Equal({#1/5/2020 12:00:00 PM#, #1/20/2020 12:00:00 PM#}, P.lstData.Select(Function(r) r.DateTime).ToArray)
        Assert.Equal({"1.8", "2.1"}, P.lstData.Select(Function(r) CStr(r.Result)).ToArray)
        Assert.All(P.lstData, Sub(r) Assert.Equal("LBR:USU36/DataType=Continuous", r.PCode))
    End Sub

    <Fact>
    Public Sub ASeriesWithoutConceptKeywordIsRead()
        Dim P As clsWebProvider = Prepare({2}, {"LBR:USU-LBR-Paradise"}, {"LBR:USU36"})
        ' Single also checks that exactly one series was selected for this station and parameter.
        Assert.Null(P.SelectedSeries.Single.conceptKeyword)
        Assert.True(P.GetResults(), "GetResults: " & P.LastException?.Message)
        Assert.Equal({"1.1"}, P.lstData.Select(Function(r) CStr(r.Result)).ToArray)
    End Sub

    <Fact>
    Public Sub DuplicateSeriesAreKeptOnce()
        Dim P As clsWebProvider = Prepare({1}, {"NWISDV:10105900"}, {"NWISDV:00060"})
        Assert.Single(P.dictSeries.Values.Where(Function(s) s.location = "NWISDV:10105900" AndAlso s.VarCode = "NWISDV:00060"))
        Assert.True(P.GetResults())
        Assert.Equal(2, P.lstData.Count)
    End Sub

    <Fact>
    Public Sub CensorCodesMapToRemarkCodes()
        Dim P As clsWebProvider = Prepare({1, 2}, {"NWISDV:10105900", "NWISDV:10104900", "LBR:USU-LBR-Mendon"})
        Assert.True(P.GetResults())
        ' code returns the remark of the one record whose result text equals Value, so each value
        ' checked must occur only once across the three stations.
        Dim code = Function(Value As String) P.lstData.Single(Function(r) CStr(r.Result) = Value).RCode
        Assert.Equal("<", code("0.5"))
        Assert.Equal(">", code("2.1"))
        Assert.Equal("<", code("0"))
        Assert.Equal("P", code("5.2"))
        ' A value without a censor code gets an empty remark, not Nothing.
        Assert.Equal("", code("45"))
    End Sub

    <Fact>
    Public Sub AReplyWithoutSiteOrVariableCodesStopsGetResults()
        Dim P As clsWebProvider = Prepare({1}, {"NWISDV:10105900"}, {"NWISDV:00060"})
        Dim real As HISCentral.SeriesRecord = P.SelectedSeries(0)
        ' unknown copies the real series' service, URL and site, but names a variable the service
        ' does not know; it is placed first so that it is read before the real series.
        Dim unknown As New HISCentral.SeriesRecord With {.ServCode = real.ServCode, .ServURL = real.ServURL, .location = real.location, .VarCode = "NWISDV:99999", .VarName = "Unknown", .Sitename = real.Sitename}
        P.SelectedSeries = New List(Of HISCentral.SeriesRecord) From {unknown, real}
        ' The whole call fails and lstData stays empty, so the real series that follows adds
        ' nothing either.
        Assert.False(P.GetResults())
        Assert.Empty(P.lstData)
    End Sub

    <Fact>
    Public Sub NoNetworkSelectedReturnsFalse()
        Dim P As clsWebProvider = Area()
        P.Initialize(T1, T2, clsWebProvider.enumNCDCDataType.Daily, "", "", New List(Of Integer), New List(Of String), New List(Of String), New List(Of HISCentral.SeriesRecord))
        ' With no network chosen, GetStations returns False and leaves dictStations empty.
        Assert.False(P.GetStations())
        Assert.Empty(P.dictStations)
    End Sub

    <Fact>
    Public Sub WRDBServiceGetValuesReturnsValuesForASite()
        Dim doc As New Xml.XmlDocument
        ' The WRDBService class is called directly, without a provider, and its reply is parsed as
        ' XML text.
        doc.LoadXml(New Cuahsi_1_1.WRDBService().GetValues("LBR:USU-LBR-Mendon", "LBR:USU3", "2020-01-01T00:00:00", "2020-01-31T00:00:00", ""))
        Dim ns As New Xml.XmlNamespaceManager(doc.NameTable)
        ' XPath can match the reply's elements only through a prefix bound to the WaterML 1.1
        ' namespace they are in.
        ns.AddNamespace("w", "http://www.cuahsi.org/waterML/1.1/")
        Assert.Equal("USU-LBR-Mendon", doc.SelectSingleNode("//w:siteCode", ns).InnerText)
        ' The values are expected in document order.
        Assert.Equal({"5.2", "7.1"}, doc.SelectNodes("//w:value", ns).Cast(Of Xml.XmlNode).Select(Function(n) n.InnerText).ToArray)
        Assert.Equal("pnq", doc.SelectSingleNode("//w:value/@censorCode", ns).Value)
    End Sub
End Class
