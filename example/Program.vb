' Drives one provider from the command line, as the desktop program does:
'   example/run PROVIDER west south east north start end [options]
' Options: --stations ID,ID  --params CODE,CODE  (default: all listed)
'          --ncdc Daily|ISH|ISD  --country NAME  --state NAME      (NCDC)
'          --networks ID,ID  (CUAHSI; default: all in the area)
'          --wrdbservice SITE VARIABLE   WRDBService.GetValues for that site and variable, as its host would
'          --soap   NWIS-QW stations and results through the SOAP services, full count
'          --full   also the full count from the service (after the quick count)
Module Program
    ''' <summary>
    ''' Options after the seventh argument, keyed without the leading "--", in any case. A flag with
    ''' no value maps to an empty string, so presence is tested with ContainsKey.
    ''' </summary>
    Private Opts As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)

    ''' <summary>
    ''' Returns 2 for too few arguments, 1 when a provider step returns False, else 0. Each
    ''' selection is set from the previous step's dictionary before the next step is called.
    ''' </summary>
    Function Main(ByVal args() As String) As Integer
        If args.Length < 7 Then
            Console.WriteLine("usage: example/run PROVIDER west south east north start end [options]")
            Console.WriteLine("providers: " & String.Join(", ", [Enum].GetNames(GetType(clsWebProvider.enumProviderType))))
            Return 2
        End If
        For i As Integer = 7 To args.Length - 1
            ' A value is taken only when the next argument exists and lacks "--", so "--full
            ' --soap" gives both an empty value. The value itself is passed over by the loop since
            ' it lacks the prefix, and a repeated option keeps its last value.
            If args(i).StartsWith("--") Then Opts(args(i).Substring(2)) = If(i + 1 < args.Length AndAlso Not args(i + 1).StartsWith("--"), args(i + 1), "")
        Next
        Dim inv As Globalization.CultureInfo = Globalization.CultureInfo.InvariantCulture
        ' Invariant culture, so bounds like -84.5 parse with a dot whatever the machine's locale.
        Dim west As Single = Single.Parse(args(1), inv), south As Single = Single.Parse(args(2), inv)
        Dim east As Single = Single.Parse(args(3), inv), north As Single = Single.Parse(args(4), inv)

        Dim startDate As Date = Date.Parse(args(5), inv), endDate As Date = Date.Parse(args(6), inv)
        ' The raw arguments are searched because this option takes the next two values, not one.
        Dim w As Integer = Array.IndexOf(args, "--wrdbservice")
        If w > 0 Then
            ' The reply text is printed as returned and the provider steps are skipped.
            Console.WriteLine(New Cuahsi_1_1.WRDBService().GetValues(args(w + 1), args(w + 2), startDate.ToString("yyyy-MM-ddTHH:mm:ss"), endDate.ToString("yyyy-MM-ddTHH:mm:ss"), ""))
            Return 0
        End If

        Dim P As clsWebProvider = clsWebProvider.GetWebProvider([Enum].Parse(GetType(clsWebProvider.enumProviderType), args(0), True))
        Console.WriteLine("{0}: {1}", P.ProviderType, P.URL)
        ' RectangleF takes x, y, width, height: bounds -85 33 -84 34 give origin (-85, 33) and a 1
        ' by 1 box.
        P.SetAreaOfInterest(New RectangleF(west, south, east - west, north - south))
        ' Daily when --ncdc is absent; it is passed to Initialize for every provider.
        Dim ncdcType As clsWebProvider.enumNCDCDataType = [Enum].Parse(GetType(clsWebProvider.enumNCDCDataType), Opt("ncdc", "Daily"), True)
        If P.dictNetworks.Count > 0 Then Console.WriteLine("Networks ({0}):", P.dictNetworks.Count)
        For Each n In P.dictNetworks.Values
            Console.WriteLine("  {0}  {1}  {2}  {3}", n.ServiceID, n.NetworkName, n.Title, n.servURL)
        Next
        ' By default every ServiceID in dictNetworks, joined and split again; with no networks
        ' that yields an empty list. CInt throws on a non-numeric --networks entry.
        Dim networks As List(Of Integer) = List(Opt("networks", String.Join(",", P.dictNetworks.Values.Select(Function(n) n.ServiceID)))).Select(Function(s) CInt(s)).ToList
        ' This first Initialize has empty station, parameter and series lists.
        P.Initialize(startDate, endDate, ncdcType, Opt("country", ""), Opt("state", ""), networks, New List(Of String), New List(Of String), New List(Of HISCentral.SeriesRecord))
        Dim soap As Boolean = Opts.ContainsKey("soap")

        ' --soap casts the provider to clsNwisQw, so any other provider type throws
        ' InvalidCastException here.
        Dim ok As Boolean = If(soap, CType(P, clsNwisQw).GetStationsWebService(), P.GetStations())
        If Not Check(P, ok, "GetStations") Then Return 1
        Console.WriteLine("Stations ({0}):", P.dictStations.Count)
        For Each s In P.dictStations.Values
            Console.WriteLine("  {0}  {1}  ({2}, {3})  {4}", s.StationID, s.StationName, s.Latitude, s.Longitude, s.AgencyCode)
        Next
        P.SelectedStations = If(Opts.ContainsKey("stations"), List(Opts("stations")), P.dictStations.Keys.ToList)

        If Not Check(P, P.GetParameters(), "GetParameters") Then Return 1
        Console.WriteLine("Parameters ({0}):", P.dictParameters.Count)
        For Each p2 In P.dictParameters
            Console.WriteLine("  {0}  {1}  [{2}]  count {3}", p2.Key, p2.Value.ParmName, p2.Value.Units, p2.Value.Count)
        Next
        P.SelectedParameters = If(Opts.ContainsKey("params"), List(Opts("params")), P.dictParameters.Keys.ToList)
        ' CUAHSI: the series of the chosen stations and parameters go to Initialize.
        Dim series = P.dictSeries.Values.Where(Function(s) P.SelectedStations.Contains(s.location) AndAlso P.SelectedParameters.Contains(s.VarCode)).ToList
        ' Runs only when some series match both the selected stations and the selected parameters.
        If series.Count > 0 Then P.Initialize(startDate, endDate, ncdcType, Opt("country", ""), Opt("state", ""), networks, P.SelectedStations, P.SelectedParameters, series)

        ' Without --soap the first count passes True; with it the first count already passes
        ' False. --full then asks again with False and overwrites DataCount.
        If Check(P, P.GetResultCount(Not soap), "GetResultCount") Then Console.WriteLine("Count: {0}", P.DataCount)
        If Opts.ContainsKey("full") AndAlso Check(P, P.GetResultCount(False), "GetResultCount") Then Console.WriteLine("Full count: {0}", P.DataCount)
        ' Results are fetched whether or not the count calls succeeded; only this failure returns
        ' 1.
        ok = If(soap, CType(P, clsNwisQw).GetResultsWebService(), P.GetResults())
        If Not Check(P, ok, "GetResults") Then Return 1
        Console.WriteLine("Values ({0}):", P.lstData.Count)
        For Each r In P.lstData
            Console.WriteLine("  {0}  {1:yyyy-MM-dd HH:mm}  {2}  {3}  {4}  {5}  {6}", r.StationID, r.DateTime, r.PCode, r.Result, r.RCode, r.CCode, r.QCode)
        Next
        Dim pct As Integer, text As String = ""
        If P.GetProgress(pct, text) Then Console.WriteLine("Progress: {0}% {1}", pct, text)
        Return 0
    End Function

    Private Function Opt(ByVal Name As String, ByVal DefaultValue As String) As String
        ' A flag given without a value returns an empty string here, not DefaultValue, since its
        ' key exists.
        Return If(Opts.ContainsKey(Name), Opts(Name), DefaultValue)
    End Function

    Private Function List(ByVal Text As String) As List(Of String)
        ' Empty entries are dropped: "A,,B," gives A and B, and an empty text gives an empty list.
        ' Entries are not trimmed.
        Return Text.Split(","c).Where(Function(s) s <> "").ToList
    End Function

    Private Function Check(ByVal P As clsWebProvider, ByVal ok As Boolean, ByVal Name As String) As Boolean
        ' Prints LastException's message when one is set; ok passes through unchanged so the call
        ' can sit inside a condition.
        If Not ok Then Console.WriteLine("{0} returned False: {1}", Name, If(P.LastException Is Nothing, "(no exception)", P.LastException.Message))
        Return ok
    End Function
End Module
