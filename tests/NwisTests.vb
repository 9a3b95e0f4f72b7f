''' <summary>
''' NWIS daily values (clsNwisDv) and instantaneous values (clsNwisIV) against the running stand-in
''' (stubs/data/nwis_*.tsv); the box holds four sites, one of them not real-time, and one site lies
''' just north of it.
''' </summary>
Public Class NwisTests
    ''' <summary>
    ''' The box covers longitude -85 to -84 and latitude 33 to 34.
    ''' </summary>
    Private ReadOnly Box As New RectangleF(-85, 33, 1, 1)

    ''' <summary>
    ''' As the caller does: area, Initialize, stations, selection, parameters, selection, count.
    ''' Nothing selects everything listed.
    ''' </summary>
    Private Function Prepare(ByVal Type As clsWebProvider.enumProviderType, ByVal StartDate As Date, ByVal EndDate As Date,
                             Optional ByVal Stations() As String = Nothing, Optional ByVal Params() As String = Nothing) As clsWebProvider
        Dim P As clsWebProvider = clsWebProvider.GetWebProvider(Type)
        P.SetAreaOfInterest(Box)
        P.Initialize(StartDate, EndDate, clsWebProvider.enumNCDCDataType.Daily, "", "", New List(Of Integer), New List(Of String), New List(Of String), New List(Of HISCentral.SeriesRecord))
        Assert.True(P.GetStations())
        ' If with two operands returns Stations unless it is Nothing, in which case every listed
        ' key is used.
        P.SelectedStations = If(Stations, P.dictStations.Keys.ToArray).ToList
        Assert.True(P.GetParameters())
        P.SelectedParameters = If(Params, P.dictParameters.Keys.ToArray).ToList
        ' The quick count runs before the results, as the caller does; each test then checks the
        ' DataCount set by GetResults.
        Assert.True(P.GetResultCount(True))
        Return P
    End Function

    <Fact>
    Public Sub DailyValuesGiveAveragesAndSumsInsideTheDates()
        Dim P = Prepare(clsWebProvider.enumProviderType.NwisDV, #1/2/2020#, #1/4/2020#, {"NWIS:02336000", "NWIS:02336300"}, {"NWIS:00010", "NWIS:00060"})
        Assert.True(P.GetResults())
        Assert.Equal(16, P.DataCount)
        Assert.All(P.lstData, Sub(r) Assert.InRange(r.DateTime, #1/2/2020#, #1/4/2020#))
        ' V picks the one record for a site, code, day and statistic; the site and the code get
        ' the "NWIS:" prefix.
        Dim V = Function(Site As String, PCode As String, Day As Date, Stat As String) P.lstData.Single(
            Function(r) r.StationID = "NWIS:" & Site AndAlso r.PCode = "NWIS:" & PCode AndAlso r.DateTime = Day AndAlso r.SCode = Stat)
        Assert.Equal(1700.0, V("02336000", "00060", #1/2/2020#, "AVG").Result)
        Assert.Equal(5100.0, V("02336000", "00060", #1/2/2020#, "SUM").Result)
        Assert.Equal(33.0, V("02336300", "00010", #1/3/2020#, "SUM").Result)
        Assert.Equal("A", V("02336000", "00060", #1/3/2020#, "AVG").QCode)
        ' The censored value keeps its number and remark; the next value has no remark.
        Dim censored = V("02336300", "00060", #1/3/2020#, "AVG")
        Assert.Equal(0.5, censored.Result)
        Assert.Equal("<", censored.RCode)
        Assert.Equal("", V("02336300", "00060", #1/4/2020#, "AVG").RCode)
        Dim pct As Integer, text As String = ""
        ' After a run, GetProgress returns True with a percentage between 0 and 100.
        Assert.True(P.GetProgress(pct, text))
        Assert.InRange(pct, 0, 100)
    End Sub

    <Fact>
    Public Sub InstantValuesGiveRecentReadingsOfAllParameters()
        ' A start seven days back lies within the 120-day limit tested below.
        Dim P = Prepare(clsWebProvider.enumProviderType.NwisIV, Date.Today.AddDays(-7), Date.Today)
        Assert.True(P.GetResults())
        Assert.Equal(7, P.DataCount)
        Assert.All(P.lstData, Sub(r) Assert.True(r.DateTime >= Date.Today.AddDays(-7)))
        Assert.Equal({"NWIS:00010", "NWIS:00060", "NWIS:00065"}, P.lstData.Select(Function(r) r.PCode).Distinct.OrderBy(Function(c) c))
        Dim flood = P.lstData.Single(Function(r) r.StationID = "NWIS:02335000" AndAlso r.Result = 90000.0)
        Assert.Equal(">", flood.RCode)
        Assert.Equal("", P.lstData.Single(Function(r) r.Result = 2210.0).RCode)
        ' The qualifiers are joined with a space, as in "P Eqp".
        Assert.Equal("P Eqp", P.lstData.Single(Function(r) r.PCode = "NWIS:00010").QCode)
    End Sub

    <Fact>
    Public Sub InstantValuesOfSelectedParametersOnly()
        Dim P = Prepare(clsWebProvider.enumProviderType.NwisIV, Date.Today.AddDays(-7), Date.Today, Nothing, {"NWIS:00065"})
        Assert.True(P.GetResults())
        ' Assert.Single returns the one record, so its Result can be checked directly.
        Assert.Equal(4.12, Assert.Single(P.lstData).Result)
    End Sub

    <Fact>
    Public Sub StationsAreThoseInTheBoxAndRealTimeOnesForInstantValues()
        Dim DV = Prepare(clsWebProvider.enumProviderType.NwisDV, #1/2/2020#, #1/4/2020#)
        Assert.Equal({"NWIS:02335000", "NWIS:02336000", "NWIS:02336300", "NWIS:02337000"}, DV.dictStations.Keys.OrderBy(Function(k) k))
        ' The latitude is kept as the text read from the service.
        Assert.Equal("33.997", DV.dictStations("NWIS:02335000").Latitude)
        Dim IV = Prepare(clsWebProvider.enumProviderType.NwisIV, Date.Today.AddDays(-7), Date.Today)
        ' 02336300, which is not real-time, is missing from the instantaneous list.
        Assert.Equal({"NWIS:02335000", "NWIS:02336000", "NWIS:02337000"}, IV.dictStations.Keys.OrderBy(Function(k) k))
    End Sub

    <Fact>
    Public Sub InstantValuesRefuseStartsMoreThan120DaysBack()
        Dim P = Prepare(clsWebProvider.enumProviderType.NwisIV, Date.Today.AddDays(-150), Date.Today, {"NWIS:02336000"})
        Assert.False(P.GetResults())
        ' The message is compared word for word, and the refusal leaves lstData empty.
        Assert.Equal("You can only retrieve data up to 120 days old.", P.LastException.Message)
        Assert.Empty(P.lstData)
        ' Whole days count: a start 120 days back on midnight still passes.
        P.StartDate = Date.Today.AddDays(-120)
        Assert.True(P.GetResults())
        Assert.Equal(5, P.DataCount)
        Assert.Null(P.LastException)
    End Sub

    <Fact>
    Public Sub SiteWithNoDataIsNoError()
        ' Both the daily and the instantaneous providers are checked against the site that has no
        ' data.
        For Each T In {clsWebProvider.enumProviderType.NwisDV, clsWebProvider.enumProviderType.NwisIV}
            Dim P = Prepare(T, Date.Today.AddDays(-7), Date.Today, {"NWIS:02337000"})
            Assert.True(P.GetResults())
            Assert.Equal(0, P.DataCount)
            ' An empty reply is not treated as a failure, so no exception is recorded.
            Assert.Null(P.LastException)
        Next
    End Sub
End Class
