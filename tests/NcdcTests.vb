''' <summary>
''' NCDC (clsNcdc) against the running stand-in: stations by state or country, the fixed daily
''' and the served ISH parameter lists, daily and ISH values.
''' </summary>
Public Class NcdcTests
    Private Shared ReadOnly Georgia As New RectangleF(-85, 33, 3, 2)

    Private Shared Function Provider(ByVal Box As RectangleF, ByVal DataType As clsWebProvider.enumNCDCDataType, ByVal Country As String, ByVal State As String) As clsWebProvider
        Dim P As clsWebProvider = clsWebProvider.GetWebProvider(clsWebProvider.enumProviderType.Ncdc)
        P.SetAreaOfInterest(Box)
        P.Initialize(#1/1/2020#, #2/29/2020#, DataType, Country, State, New List(Of Integer), New List(Of String), New List(Of String), Nothing)
        Return P
    End Function

    ''' <summary>
    ''' Runs the caller's sequence with all listed stations and the given parameters.
    ''' </summary>
    Private Shared Function Results(ByVal P As clsWebProvider, ByVal ParamArray Parameters() As String) As List(Of String)
        Assert.True(P.GetStations(), "GetStations")
        P.SelectedStations = P.dictStations.Keys.ToList
        Assert.True(P.GetParameters(), "GetParameters")
        P.SelectedParameters = Parameters.ToList
        Assert.True(P.GetResultCount(True))
        Assert.True(P.GetResults(), "GetResults")
        Assert.Equal(P.lstData.Count, P.DataCount)
        Return P.lstData.Select(Function(r) String.Format("{0} {1:yyyy-MM-dd HH:mm} {2} {3} {4}", r.StationID, r.DateTime, r.PCode, r.Result, r.QCode).Trim).ToList
    End Function

    <Fact>
    Public Sub DailyStationsForUsState()
        Dim P As clsWebProvider = Provider(Georgia, clsWebProvider.enumNCDCDataType.Daily, "United States", "Georgia")
        Assert.True(P.GetStations())
        Assert.Equal({"090010", "092166"}, P.dictStations.Keys.OrderBy(Function(k) k))
        With P.dictStations("090010")
            Assert.Equal("ATHENS", .StationName)
            Assert.Equal("NCDC", .AgencyCode)
            Assert.Equal("daily", .StationType)
            Assert.Equal("33.95", .Latitude)
        End With
        Assert.True(P.dictAgencies.ContainsKey("NCDC"))
    End Sub

    <Fact>
    Public Sub IshStationsByOtherCountry()
        ' The stand-in leaves out Toronto Island (record ends 2015) for the dates in the URL;
        ' Montreal is outside the box.
        Dim P As clsWebProvider = Provider(New RectangleF(-80, 43, 1, 1), clsWebProvider.enumNCDCDataType.ISH, "Canada", "Georgia")
        Assert.True(P.GetStations())
        Assert.Equal({"716240-99999"}, P.dictStations.Keys)
        Assert.Equal("TORONTO PEARSON", P.dictStations("716240-99999").StationName)
    End Sub

    <Fact>
    Public Sub DailyParametersAreTheFixedList()
        Dim P As clsWebProvider = Provider(Georgia, clsWebProvider.enumNCDCDataType.Daily, "United States", "Georgia")
        Assert.True(P.GetParameters("nothing matches this"))
        Assert.Equal(11, P.dictParameters.Count)
        Assert.Equal("Hundredths of Inches", P.dictParameters("PRCP").Units)
        Assert.Equal("Deg F", P.dictParameters("TMAX").Units)
    End Sub

    <Fact>
    Public Sub IshParametersFromTheService()
        Dim P As clsWebProvider = Provider(Georgia, clsWebProvider.enumNCDCDataType.ISH, "United States", "Georgia")
        Assert.True(P.GetParameters())
        Assert.Equal({"DEW", "SLP", "TMP"}, P.dictParameters.Keys.OrderBy(Function(k) k))
        Assert.Equal("Air temperature", P.dictParameters("TMP").ParmName)
        Assert.Equal("Deg C x 10", P.dictParameters("TMP").Units)
        Assert.True(P.GetParameters("TEMPERATURE"))
        Assert.Equal({"DEW", "TMP"}, P.dictParameters.Keys.OrderBy(Function(k) k))
    End Sub

    <Fact>
    Public Sub DailyValues()
        ' Values before 1 Jan and after 29 Feb are not served; the trace value keeps its flag.
        Dim P As clsWebProvider = Provider(Georgia, clsWebProvider.enumNCDCDataType.Daily, "United States", "Georgia")
        Dim lst As List(Of String) = Results(P, "PRCP", "TMAX")
        Assert.Equal(6, lst.Count)
        Assert.Equal("090010 2020-01-01 07:00 PRCP 25", lst(0))
        Assert.Equal("090010 2020-01-02 07:00 PRCP 0 T", lst(1))
        Assert.Equal("092166 2020-01-01 17:00 TMAX 60", lst(5))
        Assert.All(P.lstData, Sub(r) Assert.InRange(r.DateTime, #1/1/2020#, #3/1/2020#))
    End Sub

    <Fact>
    Public Sub IshValues()
        Dim P As clsWebProvider = Provider(Georgia, clsWebProvider.enumNCDCDataType.ISH, "United States", "Georgia")
        Dim lst As List(Of String) = Results(P, "TMP", "DEW")
        Assert.Equal(4, lst.Count)
        Assert.Equal("722190-13874 2020-01-01 00:00 TMP 61", lst(0))
        Assert.Equal("722190-13874 2020-01-01 00:00 DEW -11", lst(2))
        Assert.Equal("723110-13873 2020-01-15 00:53 TMP 72", lst(3))
    End Sub

    <Fact>
    Public Sub StationsOutsideBoxOrRecordPeriodAreNotListed()
        ' Georgia's daily stations: Brunswick lies south of the box, Gainesville's record ends
        ' Dec 2019 and Helen's starts Jun 2021. A narrower box leaves out Athens (east of it).
        Dim P As clsWebProvider = Provider(Georgia, clsWebProvider.enumNCDCDataType.Daily, "United States", "Georgia")
        Assert.True(P.GetStations())
        Assert.DoesNotContain("091500", P.dictStations.Keys)
        Assert.DoesNotContain("093621", P.dictStations.Keys)
        Assert.DoesNotContain("094170", P.dictStations.Keys)
        ' Gainesville's last month counts in full: a range starting 31 Dec 2019 lists it.
        P.Initialize(#12/31/2019#, #1/15/2020#, clsWebProvider.enumNCDCDataType.Daily, "United States", "Georgia", Nothing, Nothing, Nothing, Nothing)
        Assert.True(P.GetStations())
        Assert.Contains("093621", P.dictStations.Keys)
        P.SetAreaOfInterest(New RectangleF(-85, 33, 1.5, 2))
        Assert.True(P.GetStations())
        Assert.Equal({"092166", "093621"}, P.dictStations.Keys.OrderBy(Function(k) k))
    End Sub

    <Fact>
    Public Sub DayHour24And99BecomeHourZeroOfThatDay()
        ' "1524" is the observation at midnight ending day 15; "0199" has no known hour. Both are
        ' dated on their own day at 00:00, as the daily value belongs to that day.
        Dim P As clsWebProvider = Provider(Georgia, clsWebProvider.enumNCDCDataType.Daily, "United States", "Georgia")
        Dim lst As List(Of String) = Results(P, "PRCP", "TMAX")
        Assert.Contains("090010 2020-01-15 00:00 PRCP 110", lst)
        Assert.Contains("090010 2020-01-01 00:00 TMAX 58", lst)
    End Sub

    <Fact>
    Public Sub MissingAndNonNumericValuesAreDropped()
        ' Daily 99999 (Athens PRCP, 20 Jan) and -99999 (Covington TMAX, 10 Feb); ISH -99999 at
        ' 01:00 and "M" at 02:00 (Atlanta TMP, 1 Jan).
        Dim P As clsWebProvider = Provider(Georgia, clsWebProvider.enumNCDCDataType.Daily, "United States", "Georgia")
        Results(P, "PRCP", "TMAX")
        Assert.DoesNotContain(P.lstData, Function(r) r.DateTime.Day = 20 OrElse r.DateTime.Month = 2 And r.StationID = "092166")
        P = Provider(Georgia, clsWebProvider.enumNCDCDataType.ISH, "United States", "Georgia")
        Results(P, "TMP")
        Assert.DoesNotContain(P.lstData, Function(r) r.DateTime = #1/1/2020 1:00:00 AM# OrElse r.DateTime = #1/1/2020 2:00:00 AM#)
        Assert.DoesNotContain(P.lstData, Function(r) Math.Abs(r.Result) = 99999)
    End Sub

    <Fact>
    Public Sub UsWithoutStateReturnsFalseWithoutRequest()
        Net.WebRequest.RegisterPrefix("http://www7.ncdc.noaa.gov/rest/services/sites/", New CountingCreator)
        Dim before As Integer = CountingCreator.Count
        Dim P As clsWebProvider = Provider(Georgia, clsWebProvider.enumNCDCDataType.Daily, "United States", "")
        Assert.False(P.GetStations())
        P.SelectedCountryAbbrev = "US"
        P.SelectedStateAbbrev = ""
        Assert.False(P.GetStations())
        Assert.Null(P.LastException)
        Assert.Empty(P.dictStations)
        Assert.Equal(before, CountingCreator.Count)
        P.SelectedStateAbbrev = "GA"
        Assert.True(P.GetStations())
        Assert.Equal(before + 1, CountingCreator.Count)
    End Sub

    ''' <summary>
    ''' Counts the station requests, then sends them on as usual.
    ''' </summary>
    Private Class CountingCreator
        Implements Net.IWebRequestCreate
        Public Shared Count As Integer
        Public Function Create(ByVal uri As Uri) As Net.WebRequest Implements Net.IWebRequestCreate.Create
            Threading.Interlocked.Increment(Count)
            Return Net.WebRequest.CreateHttp(uri)
        End Function
    End Class
End Class
