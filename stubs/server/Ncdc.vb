' STAND-IN: NOAA NCDC REST services (www7.ncdc.noaa.gov/rest/services: sites, variables and
' values of the daily, ish and isd datasets, as XML), answered from stubs/data/ncdc_*.tsv.
' The token is not checked.

Public Module NcdcHosts
    Public Function Handle(ByVal req As StubRequest) As StubResponse
        If req.Host <> "www7.ncdc.noaa.gov" OrElse Not req.Path.StartsWith("/rest/services/") Then Return Nothing
        Dim p() As String = req.Path.Substring("/rest/services/".Length).Split(New Char() {"/"c}, StringSplitOptions.RemoveEmptyEntries)
        If p.Length < 2 Then Return Nothing
        Dim ds As String = p(1).ToLower
        Select Case p(0).ToLower
            Case "sites"
                ' sites/{dataset}/stateAbbrev|countryAbbrev/{XX}/[{from}/{to}/]
                If p.Length < 4 Then Return Nothing
                Dim col As String = If(p(2).ToLower = "stateabbrev", "state", "country")
                Dim rows = StubData.Rows("ncdc_stations.tsv").Where(Function(r) r("datasets").Split(","c).Contains(ds) AndAlso r(col).ToUpper = p(3).ToUpper)
                If p.Length >= 6 Then
                    ' Record period (yyyyMM) must overlap the dates asked for.
                    Dim fromMonth As String = p(4).Substring(0, 6), toMonth As String = p(5).Substring(0, 6)
                    ' Months compare as text, which follows date order for six-digit yyyyMM
                    ' values, and an empty highdate counts as a record still open. A start of
                    ' 20191231 gives fromMonth 201912, so a record ending 201912 still overlaps.
                    rows = rows.Where(Function(r) r("lowdate") <= toMonth AndAlso (r("highdate") = "" OrElse r("highdate") >= fromMonth))
                End If
                Return Table("sites", "site", rows, "stationid", "name", "lat", "lon", "elev", "lowdate", "highdate")
            Case "variables"
                Return Table("variables", "variable", StubData.Rows("ncdc_variables.tsv").Where(Function(r) r("dataset") = ds), "abbrev", "name", "unit")
            Case "values"
                ' values/{dataset}/{station}/{variable}/{from}/{to}/
                If p.Length < 6 Then Return Nothing
                Dim fromDate As String = p(4), toDate As String = p(5)
                If ds = "daily" Then
                    Dim rows = StubData.Rows("ncdc_daily.tsv").Where(Function(r) r("stationid") = p(2) AndAlso r("variable") = p(3))
                    ' A daily row's day is yearMonth followed by the first two characters of
                    ' dayHour.
                    rows = rows.Where(Function(r) r("yearMonth") & r("dayHour").Substring(0, 2) >= fromDate AndAlso r("yearMonth") & r("dayHour").Substring(0, 2) <= toDate)
                    Return Table("values", "value", rows, "yearMonth", "dayHour", "dataQuality", "metElement")
                End If
                Dim irows = StubData.Rows("ncdc_ish.tsv").Where(Function(r) r("dataset") = ds AndAlso r("stationid") = p(2) AndAlso r("variable") = p(3) AndAlso r("gmtDate") >= fromDate AndAlso r("gmtDate") <= toDate)
                Return Table("values", "value", irows, "gmtDate", "gmtTime", "elemfld1")
        End Select
        Return Nothing
    End Function

    ''' <summary>
    ''' One XML table: a root element holding one element per row, with one child per column.
    ''' </summary>
    Private Function Table(ByVal Root As String, ByVal RowName As String, ByVal Rows As IEnumerable(Of Dictionary(Of String, String)), ByVal ParamArray Columns() As String) As StubResponse
        Dim sb As New Text.StringBuilder("<?xml version=""1.0"" encoding=""utf-8""?><" & Root & ">")
        For Each r In Rows
            sb.Append("<" & RowName & ">")
            For Each c As String In Columns
                sb.AppendFormat("<{0}>{1}</{0}>", c, StubData.Esc(r(c)))
            Next
            sb.Append("</" & RowName & ">")
        Next
        Return StubResponse.Xml(sb.Append("</" & Root & ">").ToString)
    End Function
End Module
