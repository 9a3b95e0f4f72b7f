''' <summary>
''' The ICIS database provider against the stand-in MariaDB (stubs/icis.sql, loaded by stubs/start).
''' </summary>
Public Class IcisTests
    ''' <summary>
    ''' A provider for the box and dates, with its stations read as the caller does.
    ''' </summary>
    Private Function Stations(ByVal West As Single, ByVal South As Single, ByVal East As Single, ByVal North As Single) As clsWebProvider
        ' Each call builds a new GaIcis provider, so no stations or parameters carry over between
        ' tests.
        Dim P As clsWebProvider = clsWebProvider.GetWebProvider(clsWebProvider.enumProviderType.GaIcis)
        ' RectangleF takes a width and a height, so the edges are turned into differences; for
        ' example, (-85, 33, -84, 34) gives a box one degree on each side.
        P.SetAreaOfInterest(New RectangleF(West, South, East - West, North - South))
        ' The series list is passed as Nothing and no networks are given; the ICIS provider is
        ' expected to read its stations without them.
        P.Initialize(#1/1/2019#, #12/31/2020#, clsWebProvider.enumNCDCDataType.Daily, "", "", New List(Of Integer), New List(Of String), New List(Of String), Nothing)
        ' If the call fails, the full exception text becomes the assertion message.
        Assert.True(P.GetStations(), If(P.LastException Is Nothing, "", P.LastException.ToString))
        Return P
    End Function

    Private Function Parameters(ByVal ParamArray StationIDs() As String) As clsWebProvider
        ' Parameters always searches the same box, so only the selected station IDs change between
        ' tests.
        Dim P As clsWebProvider = Stations(-85, 33, -84, 34)
        P.SelectedStations = StationIDs.ToList
        Assert.True(P.GetParameters(), If(P.LastException Is Nothing, "", P.LastException.ToString))
        Return P
    End Function

    <Fact>
    Public Sub GetStationsListsTheStationsInTheBox()
        Dim P As clsWebProvider = Stations(-85, 33, -84, 34)
        ' The Ordinal comparer sorts by character code, so the apostrophe (code 39) in GA'O1NEAL
        ' comes before the digit 0 (code 48) whatever the culture.
        Assert.Equal({"GA'O1NEAL", "GA0021601", "GA0024091"}, P.dictStations.Keys.OrderBy(Function(k) k, StringComparer.Ordinal).ToArray)
        With P.dictStations("GA0021601")
            Assert.Equal("Atlanta R M Clayton WPCP", .StationName)
            ' The coordinates are compared as Single, so the expected literals match the rounding
            ' of the stored values.
            Assert.Equal(33.8096F, CSng(.Latitude))
            Assert.Equal(-84.449F, CSng(.Longitude))
            Assert.Equal("13121", .FIPSCode)
            Assert.Equal("031300020401", .HUC)
            Assert.Equal("EPD", .AgencyCode)
        End With
        ' Reading the stations also fills dictAgencies with their agency codes.
        Assert.True(P.dictAgencies.ContainsKey("EPD"))
    End Sub

    <Fact>
    Public Sub GetParametersGivesCountAndDateSpanOverTheSelectedStations()
        Dim P As clsWebProvider = Parameters("GA0021601", "GA0024091", "GA'O1NEAL")
        ' The keys are compared unsorted, so this relies on the order in which GetParameters adds
        ' them.
        Assert.Equal({"00300", "00665", "50050"}, P.dictParameters.Keys.ToArray)
        With P.dictParameters("00300")
            Assert.Equal("Oxygen, dissolved", .ParmName)
            Assert.Equal("mg/L", .Units)
            ' The count of 4 and the span cover all three stations, and StartDate is 15 Nov 2018,
            ' which is before the 2019 start given to Initialize, so the span is not cut to the
            ' requested dates.
            Assert.Equal(4, .Count)
            Assert.Equal(#11/15/2018 9:00:00 AM#, .StartDate)
            Assert.Equal(#7/15/2020 9:00:00 AM#, .EndDate)
        End With
    End Sub

    <Fact>
    Public Sub GetResultCountSumsTheSelectedParametersOverAllDates()
        Dim P As clsWebProvider = Parameters("GA0021601", "GA0024091", "GA'O1NEAL")
        P.SelectedParameters = New List(Of String) From {"00300", "00665"}
        Assert.True(P.GetResultCount(True))
        ' 7 is the sum for 00300 and 00665 over the selected stations, taken over every date, as
        ' the test name says.
        Assert.Equal(7, P.DataCount)
    End Sub

    <Fact>
    Public Sub GetResultsReadsTheValuesWithinTheDates()
        Dim P As clsWebProvider = Parameters("GA0021601", "GA0024091")
        P.SelectedParameters = New List(Of String) From {"00665", "50050"}
        Assert.True(P.GetResults(), If(P.LastException Is Nothing, "", P.LastException.ToString))
        ' Sorting by station, code and the sortable "s" date gives a fixed order for the
        ' positional checks below.
        Dim got = P.lstData.OrderBy(Function(r) r.StationID & r.PCode & r.DateTime.ToString("s")).ToList
        Assert.Equal({"00665 2019-03-15 09:00 0.05", "00665 2020-07-15 09:00 0.42", "50050 2019-06-01 00:00 3.1", "50050 2020-06-01 00:00 3.4"},
                     got.Select(Function(r) String.Format(Globalization.CultureInfo.InvariantCulture, "{0} {1:yyyy-MM-dd HH:mm} {2}", r.PCode, r.DateTime, r.Result)).ToArray)
        With got(0)
            Assert.Equal("GA0021601", .StationID)
            Assert.Equal("<", .RCode)
            Assert.Equal("U", .QCode)
            Assert.Equal("C1", .CCode)
            Assert.Equal("EPD", .Agency)
            Assert.Equal("T4", .TrackID)
            ' A record without an LEW percentage leaves LEWPct as Nothing rather than zero.
            Assert.Null(.LEWPct)
        End With
    End Sub

    <Fact>
    Public Sub GetStationsReadsAPositiveLongitudeAsWestAndDropsAStationAtZeroZero()
        ' The stored 84.492 (no minus sign) is only selected by a box that spans it.
        Dim P As clsWebProvider = Stations(-1, -1, 85, 34)
        ' Only the station stored with a positive longitude remains; the station at 0,0 is dropped
        ' even though this box covers it.
        Assert.Equal({"GA0024104"}, P.dictStations.Keys.ToArray)
        ' The stored 84.492 comes back negated.
        Assert.Equal(-84.492F, CSng(P.dictStations("GA0024104").Longitude))
    End Sub

    <Fact>
    Public Sub AQuoteInAStationIdIsDoubledAndStillMatches()
        Dim P As clsWebProvider = Parameters("GA'O1NEAL")
        Assert.Equal({"00300", "50050"}, P.dictParameters.Keys.ToArray)
        Assert.Equal(1, P.dictParameters("50050").Count)
        P.SelectedParameters = P.dictParameters.Keys.ToList
        Assert.True(P.GetResults(), If(P.LastException Is Nothing, "", P.LastException.ToString))
        ' The invariant culture makes the decimal separator a point whatever the thread culture
        ' is.
        Assert.Equal("GA'O1NEAL 8.1", String.Join(";", P.lstData.Select(Function(r) r.StationID & " " & CDbl(r.Result).ToString(Globalization.CultureInfo.InvariantCulture))))
    End Sub

    <Fact>
    Public Sub NoStationSelectedLeavesTheParametersEmptyAndReturnsTrue()
        Dim P As clsWebProvider = Parameters("GA0021601")
        Assert.NotEmpty(P.dictParameters)
        P.SelectedStations = New List(Of String)
        ' An empty station selection still returns True.
        Assert.True(P.GetParameters())
        ' The parameters from the earlier call are cleared rather than kept.
        Assert.Empty(P.dictParameters)
        Assert.Null(P.LastException)
    End Sub
End Class
