Imports System.Net

''' <summary>
''' NWIS water quality by URL (J4) and by SOAP (J5), against the running stand-in (http_proxy).
''' </summary>
Public Class NwisQwTests
    ''' <summary>
    ''' These are the three site IDs the box returns, in the order asserted below.
    ''' </summary>
    Private Const Norcross As String = "USGS-02335000", Atlanta As String = "USGS-02336000", Peachtree As String = "USGS-02336300"

    Private Function NewProvider() As clsNwisQw
        ' GetWebProvider returns a clsWebProvider; the assignment to clsNwisQw needs the NwisQW
        ' type to be created as that subclass.
        Dim P As clsNwisQw = clsWebProvider.GetWebProvider(clsWebProvider.enumProviderType.NwisQW)
        ' The box covers longitude -85 to -84 and latitude 33 to 34, and the dates cover January
        ' to June 2020.
        P.SetAreaOfInterest(New RectangleF(-85, 33, 1, 1))
        P.Initialize(#1/1/2020#, #6/30/2020#, clsWebProvider.enumNCDCDataType.Daily, "", "", New List(Of Integer), New List(Of String), New List(Of String), New List(Of HISCentral.SeriesRecord))
        Return P
    End Function

    ''' <summary>
    ''' Find throws unless exactly one record matches the station, the time and the parameter code,
    ''' so duplicates fail a test as surely as missing records do.
    ''' </summary>
    Private Function Find(ByVal P As clsWebProvider, ByVal Station As String, ByVal At As Date, ByVal PCode As String) As WRDB.Project.clsDataRecord
        Return P.lstData.Single(Function(r) r.StationID = Station AndAlso r.DateTime = At AndAlso r.PCode = PCode)
    End Function

    <Fact>
    Public Sub ByUrlGivesStationsParametersAndResults()
        Dim P As clsNwisQw = NewProvider()
        Assert.True(P.GetStations())
        ' The keys are compared unsorted, so this relies on the order in which the service lists
        ' the sites.
        Assert.Equal({Norcross, Atlanta, Peachtree}, P.dictStations.Keys.ToArray)
        Dim s As clsWebProvider.clsStation = P.dictStations(Atlanta)
        ' Every field is compared as a string, so the coordinates, FIPS code, HUC and elevation
        ' keep the text form they were read in.
        Assert.Equal({"CHATTAHOOCHEE RIVER AT ATLANTA, GA", "USGS-GA", "33.8593", "-84.4543", "13067", "03130001", "750"},
                     {s.StationName, s.AgencyCode, s.Latitude, s.Longitude, s.FIPSCode, s.HUC, s.Elevation})
        Assert.True(P.GetParameters())
        ' By URL, the parameters are characteristic types, not single characteristics.
        Assert.Equal({"Inorganics, Minor, Metals", "Nutrient", "Physical"}, P.dictParameters.Keys.ToArray)

        P.SelectedStations = New List(Of String) From {Norcross, Atlanta}
        P.SelectedParameters = New List(Of String) From {"Nutrient", "Physical"}
        Assert.True(P.GetResultCount(True))
        ' A quick count by URL returns True but leaves DataCount at -1; only GetResults sets the
        ' real count of 8 below.
        Assert.Equal(-1, P.DataCount)
        Assert.True(P.GetResults())
        ' 2019-11-05 and 2020-08-20 lie outside the dates; Lead is of the type not selected.
        Assert.Equal(8, P.DataCount)
        Assert.Equal(8, P.lstData.Count)
        ' By URL, PCode joins characteristic, fraction and unit with semicolons.
        Assert.Equal("0.95", Find(P, Atlanta, #4/14/2020#, "Nitrate;Dissolved;mg/l").Result)
        Assert.Equal("7.1", Find(P, Norcross, #3/3/2020#, "pH;Total;std units").Result)
        ' Five of the eight records come from Atlanta, so the other three come from Norcross.
        Assert.Equal(5, P.lstData.Where(Function(r) r.StationID = Atlanta).Count)
    End Sub

    <Fact>
    Public Sub BySoapGivesStationsResultsAndFullCount()
        Dim P As clsNwisQw = NewProvider()
        Assert.True(P.GetStationsWebService())
        Assert.Equal({Norcross, Atlanta, Peachtree}, P.dictStations.Keys.ToArray)
        ' By SOAP the HUC has twelve digits, where the URL search gave eight for the same site.
        Assert.Equal("031300011004", P.dictStations(Atlanta).HUC)
        Assert.Equal("33.8593", P.dictStations(Atlanta).Latitude)
        Assert.True(P.GetParameters())
        P.SelectedStations = P.dictStations.Keys.ToList
        P.SelectedParameters = P.dictParameters.Keys.ToList

        ' One request for all three sites; the service applies no date filter.
        Assert.True(P.GetResultCount(False))
        ' The full count of 12 equals the number of records GetResultsWebService reads below.
        Assert.Equal(12, P.DataCount)
        Assert.True(P.GetResultsWebService())
        Assert.Equal(12, P.lstData.Count)
        ' By SOAP, PCode is the bare characteristic name and the time keeps hours and minutes.
        Dim r As WRDB.Project.clsDataRecord = Find(P, Atlanta, #4/14/2020 2:05:00 PM#, "Nitrate")
        Assert.Equal({"0.95", "1.5"}, {r.Result, r.DepthM})
        Assert.Equal("Nitrate, Dissolved, mg/l", P.dictParameters("Nitrate").ParmName)
        ' This record of 20 Aug 2020 lies past the end date and is still read.
        Assert.Equal("24.0", Find(P, Norcross, #8/20/2020 9:45:00 AM#, "Temperature, water").Result)
    End Sub

    <Fact>
    Public Sub ByUrlAllParametersSelectedMakesOneRequestPerStation()
        Dim P As clsNwisQw = NewProvider()
        Assert.True(P.GetParameters())
        P.SelectedStations = New List(Of String) From {Atlanta, Peachtree}
        ' ProxySpy sees the URL of every request that goes through the default proxy, so the
        ' searches can be counted without changing the provider.
        Dim spy As New ProxySpy
        ' The spy is installed before GetResults, and the original proxy is restored in Finally so
        ' that other tests do not pass through it.
        WebRequest.DefaultWebProxy = spy
        Try
            P.SelectedParameters = P.dictParameters.Keys.ToList
            Assert.True(P.GetResults())
            ' With every parameter selected, there is one search per station and no
            ' characteristicType filter.
            Assert.Equal(2, spy.Searches.Count)
            Assert.DoesNotContain(spy.Searches, Function(u) u.Contains("characteristicType"))
            Assert.Equal(7, P.lstData.Count)

            spy.Searches.Clear()
            P.SelectedParameters = New List(Of String) From {"Nutrient", "Physical"}
            Assert.True(P.GetResults())
            ' Two types on two stations give four searches, one for each station and type.
            Assert.Equal(4, spy.Searches.Count)
            ' Six records instead of seven: the type filter leaves out the one record of the type
            ' not selected.
            Assert.Equal(6, P.lstData.Count)
        Finally
            WebRequest.DefaultWebProxy = spy.Inner
        End Try
    End Sub

    <Fact>
    Public Sub RemarkCodesComeFromConditionTextAndValuePrefix()
        ' By URL, "Not Detected" becomes "<" and the record has no value.
        Dim P As clsNwisQw = NewProvider()
        Assert.True(P.GetParameters())
        P.SelectedStations = New List(Of String) From {Norcross}
        P.SelectedParameters = New List(Of String) From {"Nutrient"}
        Assert.True(P.GetResults())
        Dim r As WRDB.Project.clsDataRecord = Find(P, Norcross, #3/3/2020#, "Nitrate;Dissolved;mg/l")
        ' The Result is an empty string, not Nothing, and the remark carries "<".
        Assert.Equal({"", "<"}, {r.Result, r.RCode})

        ' By SOAP, a "<0.5" value gives remark "<" and value 0.5.
        P.SelectedStations = New List(Of String) From {Atlanta}
        Assert.True(P.GetResultsWebService())
        r = Find(P, Atlanta, #2/11/2020 10:30:00 AM#, "Phosphorus")
        Assert.Equal({"0.5", "<"}, {r.Result, r.RCode})
    End Sub

    <Fact>
    Public Sub SoapStartTimeKeepsDateAndTimeToTheMinute()
        Dim P As clsNwisQw = NewProvider()
        P.SelectedStations = New List(Of String) From {Atlanta}
        ' The SOAP read succeeds without GetParameters or any selected parameter.
        Assert.True(P.GetResultsWebService())
        ' 14:05:37 loses only its seconds; an activity without a time falls on midnight.
        Assert.Equal(2, P.lstData.Where(Function(r) r.DateTime = #4/14/2020 2:05:00 PM#).Count)
        Assert.Single(P.lstData, Function(r) r.DateTime = #11/5/2019#)

        ' Under a culture that writes the day first, the dates stay the same.
        Dim culture As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentCulture
        ' The en-GB culture writes the day before the month, which would misread the dates if they
        ' were parsed by the thread culture.
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("en-GB")
        Try
            Assert.True(P.GetResultsWebService(), "GetResultsWebService: " & P.LastException?.Message)
            Assert.Equal(2, P.lstData.Where(Function(r) r.DateTime = #4/14/2020 2:05:00 PM#).Count)
            Assert.Equal(3, P.lstData.Where(Function(r) r.DateTime = #2/11/2020 10:30:00 AM#).Count)
        Finally
            ' The saved culture is restored even when an assertion fails.
            Threading.Thread.CurrentThread.CurrentCulture = culture
        End Try
    End Sub

    <Fact>
    Public Sub BySoapAStationWithoutResultsIsSkippedAndTheRestRead()
        Dim P As clsNwisQw = NewProvider()
        ' USGS-02337000 has no results; it is listed first to show that it does not stop the read
        ' of Peachtree.
        P.SelectedStations = New List(Of String) From {"USGS-02337000", Peachtree}
        Assert.True(P.GetResultsWebService())
        Assert.Equal(2, P.lstData.Count)
        Assert.All(P.lstData, Sub(r) Assert.Equal(Peachtree, r.StationID))
        ' DataCount is set to the number of records actually read.
        Assert.Equal(2, P.DataCount)
    End Sub

    <Fact>
    Public Sub BySoapASearchInAnotherAreaDropsTheStationsOfTheFirst()
        Dim P As clsNwisQw = NewProvider()
        Assert.True(P.GetStationsWebService())
        ' The new box lies north of the first; the second search replaces the stations instead of
        ' adding to them.
        P.SetAreaOfInterest(New RectangleF(-84.5, 34, 0.5, 0.5))
        Assert.True(P.GetStationsWebService())
        Assert.Equal({"USGS-02334430"}, P.dictStations.Keys.ToArray)
    End Sub

    <Fact>
    Public Sub ByUrlCancelDuringTheStationSearchStopsIt()
        Dim P As clsNwisQw = NewProvider()
        ' P.Cancel runs from inside GetProxy, that is, while the station search request is being
        ' made.
        Dim spy As New ProxySpy With {.OnStationSearch = AddressOf P.Cancel}
        WebRequest.DefaultWebProxy = spy
        Try
            ' After a cancel during the search, GetStations returns False, and the single count
            ' shows that no further search was made.
            Assert.False(P.GetStations())
            Assert.Equal(1, spy.StationSearches)
        Finally
            WebRequest.DefaultWebProxy = spy.Inner
        End Try
    End Sub

    <Fact>
    Public Sub GetResultCountWithNoParameterSelectedReturnsFalse()
        Dim P As clsNwisQw = NewProvider()
        P.SelectedStations = New List(Of String) From {Atlanta}
        ' DataCount is preset to 7 to show that a failing count leaves it unchanged.
        P.DataCount = 7
        Assert.False(P.GetResultCount(False))
        Assert.False(P.GetResultCount(True))
        Assert.Equal(7, P.DataCount)
    End Sub

    ''' <summary>
    ''' Passes every request on to the proxy from the environment and notes the result searches;
    ''' counts the station searches, calling OnStationSearch at each.
    ''' </summary>
    Private Class ProxySpy
        Implements IWebProxy
        ''' <summary>
        ''' Inner is captured when the spy is built, before the test installs it, so it holds the
        ''' earlier proxy, which is used both to pass requests on and to restore it.
        ''' </summary>
        Public ReadOnly Inner As IWebProxy = WebRequest.DefaultWebProxy
        Public ReadOnly Searches As New List(Of String)
        Public StationSearches As Integer
        Public OnStationSearch As Action

        Public Function GetProxy(ByVal destination As Uri) As Uri Implements IWebProxy.GetProxy
            ' The path is compared exactly, and only the query string is recorded.
            If destination.AbsolutePath = "/Result/search" Then Searches.Add(destination.Query)
            If destination.AbsolutePath = "/Station/search" Then
                StationSearches += 1
                OnStationSearch?.Invoke()
            End If
            ' Passing the request on to Inner keeps it going to the same place it would go without
            ' the spy.
            Return Inner.GetProxy(destination)
        End Function

        Public Function IsBypassed(ByVal host As Uri) As Boolean Implements IWebProxy.IsBypassed
            Return Inner.IsBypassed(host)
        End Function

        Public Property Credentials As ICredentials Implements IWebProxy.Credentials
    End Class
End Class
