''' <summary>
''' EPA STORET through its SOAP services (stand-in on the proxy from http_proxy): box -85..-84 W,
''' 33..34 N holds three stations of two organizations; a fourth lies near Savannah.
''' </summary>
Public Class StoretTests
    ''' <summary>
    ''' Runs the caller's steps up to the parameter list, with every station selected and the
    ''' parameters named (all listed when none are named).
    ''' </summary>
    Private Function Ready(ByVal ParamArray Params() As String) As clsWebProvider
        Dim P As clsWebProvider = clsWebProvider.GetWebProvider(clsWebProvider.enumProviderType.Storet)
        P.SetAreaOfInterest(New RectangleF(-85, 33, 1, 1))
        P.Initialize(#1/1/2020#, #3/31/2020#, clsWebProvider.enumNCDCDataType.Daily, "", "", New List(Of Integer), New List(Of String), New List(Of String), Nothing)
        Assert.True(P.GetStations(), "GetStations: " & P.LastException?.ToString)
        P.SelectedStations = P.dictStations.Keys.ToList
        Assert.True(P.GetParameters(), "GetParameters: " & P.LastException?.ToString)
        P.SelectedParameters = If(Params.Length = 0, P.dictParameters.Keys.ToList, Params.ToList)
        Return P
    End Function

    <Fact>
    Public Sub GetStationsListsOnlyTheStationsInTheBox()
        Dim P As clsWebProvider = clsWebProvider.GetWebProvider(clsWebProvider.enumProviderType.Storet)
        P.SetAreaOfInterest(New RectangleF(-85, 33, 1, 1))
        P.Initialize(#1/1/2020#, #3/31/2020#, clsWebProvider.enumNCDCDataType.Daily, "", "", New List(Of Integer), New List(Of String), New List(Of String), Nothing)
        Assert.True(P.GetStations())
        Assert.Equal({"11NPSWRD:CHAT-01", "21GAEPD:GAEPD-001", "21GAEPD:GAEPD-002"}, P.dictStations.Keys.ToArray)
        Dim s As clsWebProvider.clsStation = P.dictStations("21GAEPD:GAEPD-001")
        Assert.Equal("GAEPD-001", s.SiteID)
        Assert.Equal("Chattahoochee River at Atlanta", s.StationName)
        Assert.Equal("33.8590", s.Latitude)
        Assert.Equal("-84.4543", s.Longitude)
        Assert.Equal("Georgia Environmental Protection Division", s.AgencyName)
        Assert.DoesNotContain("21GAEPD:GAEPD-099", P.dictStations.Keys)
    End Sub

    <Fact>
    Public Sub GetParametersSumsCharacteristicCountsOverStationsAndGroups()
        Dim P As clsWebProvider = Ready()
        ' Nitrate was sampled in May only, after the dates asked for.
        Assert.Equal({"Dissolved oxygen (DO)", "Fecal Coliform", "pH", "Zinc"}, P.dictParameters.Keys.ToArray)
        ' pH: three results at GAEPD-001 (one of them in 2019) and one at GAEPD-002.
        Assert.Equal(4, P.dictParameters("pH").Count)
        Assert.Equal(3, P.dictParameters("Zinc").Count)
        Assert.Equal("03130002", P.dictStations("21GAEPD:GAEPD-001").HUC)
    End Sub

    <Fact>
    Public Sub QuickCountAddsTheSummaryCountsOfTheSelectedParameters()
        Dim P As clsWebProvider = Ready("pH", "Zinc")
        Assert.True(P.GetResultCount(True))
        Assert.Equal(7, P.DataCount)
    End Sub

    <Fact>
    Public Sub FullCountAsksTheServiceForTheDatesPerAgencyAndParameter()
        Dim P As clsWebProvider = Ready()
        Assert.True(P.GetResultCount(False))
        Assert.Equal(8, P.DataCount)
        P.SelectedParameters = New List(Of String) From {"pH", "Zinc"}
        Assert.True(P.GetResultCount(False))
        Assert.Equal(6, P.DataCount)
    End Sub

    <Fact>
    Public Sub GetResultsReadsTheValuesInTheDateRange()
        Dim P As clsWebProvider = Ready()
        Assert.True(P.GetResults())
        Assert.Equal(8, P.lstData.Count)
        Dim r = P.lstData.Single(Function(d) d.StationID = "21GAEPD:GAEPD-001" AndAlso d.PCode = "pH" AndAlso d.DateTime = #1/15/2020 10:30:00 AM#)
        Assert.Equal(7.1, CDbl(r.Result))
        Assert.Equal("21GAEPD", r.Agency)
        Assert.DoesNotContain(P.lstData, Function(d) d.DateTime.Year = 2019)
        Assert.Equal({"Dissolved oxygen (DO); mg/l", "Fecal Coliform; cfu/100ml", "pH", "Zinc; Dissolved; ug/l"}, P.dictParameters.Keys.ToArray)
    End Sub

    <Fact>
    Public Sub AllParametersSelectedMakesOneQueryPerStation()
        ' One query returns the station's results in visit order; one query per parameter returns
        ' them parameter by parameter.
        Dim P As clsWebProvider = Ready()
        Assert.True(P.GetResults())
        Assert.Equal({"pH", "Zinc; Dissolved; ug/l", "pH", "Zinc; Dissolved; ug/l", "Zinc; Dissolved; ug/l"}, P.lstData.Where(Function(d) d.StationID = "21GAEPD:GAEPD-001").Select(Function(d) d.PCode).ToArray)
        P = Ready("Fecal Coliform", "pH", "Zinc")
        Assert.True(P.GetResults())
        Assert.Equal({"pH", "pH", "Zinc; Dissolved; ug/l", "Zinc; Dissolved; ug/l", "Zinc; Dissolved; ug/l"}, P.lstData.Where(Function(d) d.StationID = "21GAEPD:GAEPD-001").Select(Function(d) d.PCode).ToArray)
    End Sub

    <Fact>
    Public Sub NonDetectGetsRemarkLessThan()
        Dim P As clsWebProvider = Ready("Zinc")
        ' The first query, at CHAT-01, finds no Zinc: its empty reply is no error.
        Assert.True(P.GetResults())
        Assert.Equal({"", "", "<"}, P.lstData.OrderBy(Function(d) d.DateTime).Select(Function(d) d.RCode).ToArray)
    End Sub

    <Fact>
    Public Sub PpbIsStoredAsUgPerLiterUnderOneParameter()
        Dim P As clsWebProvider = Ready("Zinc")
        Assert.True(P.GetResults())
        Dim r = P.lstData.Single(Function(d) d.DateTime = #2/10/2020 9:00:00 AM#)
        Assert.Equal(8.0, CDbl(r.Result))
        Assert.Equal("ug/l", r.CCode)
        Assert.Equal("Zinc; Dissolved; ug/l", r.PCode)
        Assert.Equal({"Zinc; Dissolved; ug/l"}, P.dictParameters.Keys.ToArray)
    End Sub

    <Fact>
    Public Sub FailureSetsLastExceptionAndCancelled()
        Dim P As clsWebProvider = Ready()
        P.SelectedStations.Add("21GAEPD:NOT-LISTED")
        Assert.False(P.GetResults())
        Assert.IsType(Of KeyNotFoundException)(P.LastException)
        Assert.True(P.Cancelled)
    End Sub
End Class
