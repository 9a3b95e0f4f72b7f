' Downloads USGS NWIS daily values (clsNwisDv) and real-time instantaneous values (clsNwisIV)
' through the clsWebProvider base. GetStations queries a site service using the area-of-interest
' bounding box and fills dictStations; GetParameters fills dictParameters from a tab-delimited
' code list; GetResults then requests data for each selected station and parameter and appends
' clsDataRecord entries to lstData. Station and parameter keys carry a network prefix such as
' "NWIS:", which GetResults strips off again before building request URLs. clsNwisIV inherits the
' station and parameter loading and changes only the site filter and the results query.
Option Strict Off
Imports WRDB.Project

Public Class clsNwisDv
    Inherits clsWebProvider
    Dim WithEvents NwisDVRes As New DataWeb.NwisDv.GetWSService

    Public Overrides ReadOnly Property Description() As String
        Get
            Return "The USGS NWIS (U.S. Geological Survey National Water Information System) provides native access to USGS daily value data. For more information about NWIS, see the NWIS home page at http://waterdata.usgs.gov/nwis."
        End Get
    End Property
    Public Overrides ReadOnly Property URL() As String
        Get
            Return "http://waterdata.usgs.gov/nwis"
        End Get
    End Property

    ''' <summary>
    ''' Sent as the SiteCode query argument when stations are listed; the base value "all" applies
    ''' no filter, and clsNwisIV overrides it to narrow the station list.
    ''' </summary>
    Protected Overridable Property SiteCode As String = "all"

    Public Overrides Function GetStations(Optional NameFilter As String = "") As Boolean
        Cancelled = False
        Dim dsSites As DataSet = Nothing
        Dim strURL As String
        Dim aoi = Me.AreaOfInterest
        ' The bounding box is passed in left, top, right, bottom order from AreaOfInterest. The
        ' request asks for several site types at once and WaterML output, which DownloadNwisData
        ' turns into a DataSet with nested relations.
        strURL = String.Format("http://interim.waterservices.usgs.gov/SiteFile/getSites?bbox={0},{1},{2},{3}&SiteType=sw,gw,sp,at,ot&SiteCode={4}&Format=WaterML", aoi.Left, aoi.Top, aoi.Right, aoi.Bottom, Me.SiteCode)
        ' A failed download or an empty DataSet leaves dictStations untouched and reports False.
        If Not DownloadNwisData(strURL, dsSites) OrElse dsSites Is Nothing Then Return False

        dictStations.Clear()
        Dim strNetwork As String = "" ' "StationID", "StationName", "Network", "Parameter", "LabCode", "ProjectCode", "Sample", "POR", "FieldCode
        Dim strCode As String = ""
        Dim strName As String = ""
        Dim strLatitude As Double = Double.MaxValue
        Dim strLongitude As Double = Double.MaxValue
        ' Each site row is walked down its child relations (siteInfo, siteCode, geolocation). When
        ' a relation has several children, the values from the last child overwrite the earlier
        ' ones.
        For Each siteRow As DataRow In dsSites.Tables("site").Rows
            Dim siteInfoRows() As DataRow = siteRow.GetChildRows("site_siteInfo")
            For Each siteInfoRow As DataRow In siteInfoRows
                strName = CType(GetValue(siteInfoRow, "siteName", ""), String)
                Dim codeRows() As DataRow = siteInfoRow.GetChildRows("siteInfo_siteCode")
                For Each codeRow As DataRow In codeRows
                    strNetwork = CType(GetValue(codeRow, "network", ""), String)
                    strCode = CType(GetValue(codeRow, "sitecode_text", ""), String)
                Next

                Dim locRows() As DataRow = siteInfoRow.GetChildRows("siteInfo_geolocation")
                For Each locRow As DataRow In locRows
                    Dim geoRows() As DataRow = locRow.GetChildRows("geolocation_geoglocation")
                    For Each geoRow As DataRow In geoRows
                        strLatitude = CType(GetValue(geoRow, "latitude", "0"), Double)
                        strLongitude = CType(GetValue(geoRow, "longitude", "0"), Double)
                    Next
                Next
            Next

            ' The station key joins network and code. For example, network "NWIS" and code "12345"
            ' give "NWIS:12345", and the same string is used as both the ID and the code of the
            ' clsStation.
            strCode = String.Concat(strNetwork, ":", strCode)
            ' If a key repeats, only the first site with that key is kept, so Add cannot throw on
            ' duplicates.
            If Not dictStations.ContainsKey(strCode) Then dictStations.Add(strCode, New clsStation(strCode, strCode, strName, "", "USGS", "USGS", strLatitude, strLongitude, "", "", "", ""))
        Next

        ' Every station in this source is attributed to the single USGS agency added here.
        dictAgencies.Clear()
        dictAgencies.Add("USGS", New clsAgency("USGS", "U.S. Geological Survey"))

        Return True
    End Function

    Public Overrides Function GetParameters(Optional NameFilter As String = "") As Boolean
        Cancelled = False
        ' Because the variable is Static, the downloaded text survives between calls on the same
        ' instance. Only the first successful call (or a call after an empty result) downloads;
        ' later calls just re-filter the cached text.
        Static strParamData As String = ""
        If String.IsNullOrEmpty(strParamData) Then
            If Not Me.DownloadNwisData("http://nwis.waterdata.usgs.gov/nwis/pmcodes/pmcodes?radio_pm_search=param_group&pm_group=Physical&format=rdb&show=parameter_nm&show=parameter_units", strParamData) Then Return False
        End If
        Dim strLine As String
        dictParameters.Clear()
        ' The text is split on line feeds only, so it is treated as rows of tab-separated columns.
        ' The column order is parameter code, name, units, as the request's show options imply.
        For Each strLine In strParamData.Split(vbLf)
            ' Only data rows are kept: lines beginning with "#" are comments, and rows whose first
            ' five characters are not numeric (such as headers) are skipped, since a parameter
            ' code fills those positions.
            If Not String.IsNullOrEmpty(strLine) AndAlso Not strLine.StartsWith("#") AndAlso IsNumeric(strLine.Substring(0, 5)) Then
                Dim arrPC() As String = strLine.Split(vbTab)
                Dim strPC As String = arrPC(1)
                ' NameFilter matches anywhere in the parameter name, ignoring case and surrounding
                ' spaces, so "temp" keeps "Temperature, water". Each kept row is stored under
                ' "NWIS:" plus its code, which is the form GetResults strips back off.
                If NameFilter = "" OrElse strPC.ToUpper.Contains(NameFilter.Trim.ToUpper) Then dictParameters.Add("NWIS:" & arrPC(0), New clsParameter("", "NWIS:" & arrPC(0), arrPC(0), arrPC(1), arrPC(2), 0, Date.Now, Date.Now, "", "", ""))
            End If
        Next

        Return True
    End Function

    Public Overrides Function GetResults() As Boolean
        Try
            LastException = Nothing ' this suppresses old errors from displaying if we are successful in reloading
            Cancelled = False
            Me.LastException = Nothing
            Me.DataCount = 0
            lstData.Clear()
            Dim NWISData As DataSet = Nothing
            Dim nProgress = 0
            ' Each station-parameter pair is requested once per statistic, and there are two
            ' statistics. For example, 3 stations and 2 parameters give 12 progress steps.
            Dim nTotal = 2 * Me.SelectedStations.Count * Me.SelectedParameters.Count
            For i As Integer = 1 To 2
                ' Choose pairs i=1 with statistic "00003" labeled AVG and i=2 with "00006" labeled
                ' SUM. The label is later stored on every record from that pass.
                Dim NWISStat As String = Choose(i, "00003", "00006")
                Dim NWISStatName As String = Choose(i, "AVG", "SUM")
                For Each strStation As String In Me.SelectedStations
                    For Each strParm As String In Me.SelectedParameters
                        Dim strName As String = ""
                        If Me.dictParameters.ContainsKey(strParm) Then strName = Me.dictParameters(strParm).ParmName
                        Dim strValueSoFar As String = ""
                        If Me.SelectedStations.Count > 1 Then strValueSoFar = String.Format("; {0} values so far", Me.DataCount)
                        ' The station text shown in the progress message is converted to proper
                        ' case and cut to 25 characters. A False return from SetProgress ends the
                        ' whole retrieval with False, and records gathered so far stay in lstData.
                        If Not SetProgress(nProgress, nTotal, $"Getting results for {Left(StrConv(strStation, VbStrConv.ProperCase), 25)} ({strParm}-{NWISStatName}){strValueSoFar}...") Then Return False
                        nProgress = nProgress + 1
                        ' Both station and parameter keys lose their "NWIS:" prefix here, and the
                        ' dates are sent as yyyy-MM-dd.
                        Dim strLink As String = $"http://waterservices.usgs.gov/NWISQuery/GetDV1?SiteNum={strStation.Replace("NWIS:", "")}&StartDate={Me.StartDate.ToString("yyyy-MM-dd")}&EndDate={Me.EndDate.ToString("yyyy-MM-dd")}&ParameterCode={strParm.Replace("NWIS:", "")}&StatisticCode={NWISStat}"

                        ' A failed download aborts the whole call, whereas an empty result below
                        ' only skips to the next parameter.
                        If Not DownloadNwisData(strLink, NWISData) Then Return False
                        If NWISData Is Nothing OrElse NWISData.Tables.Count = 0 Then
                            GoTo NextParameter
                        End If

                        ' If the expected code columns are not present, the whole call returns
                        ' False rather than skipping this parameter.
                        If Not ColumnExists(NWISData, "sitecode", "sitecode_Text") OrElse Not ColumnExists(NWISData, "variablecode", "variablecode_Text") Then
                            Return False
                        End If

                        Dim strCode As String = ""
                        Dim strName2 As String = ""
                        Dim StrAgency As String = ""
                        Dim strNetwork As String = ""
                        Dim strParam As String = ""
                        Dim strUnits As String = ""
                        Dim strCalc As String = ""
                        Dim strSamp As String = ""
                        Dim strRem As String = ""

                        Dim strDate As Date = Date.Now
                        Dim strValue As Double = Double.MaxValue

                        ' Each timeseries row supplies site, variable and unit metadata from its
                        ' child relations before its values are read, so every value in the row
                        ' shares that metadata.
                        For Each dsRow As DataRow In NWISData.Tables("timeseries").Rows

                            Dim nameRows() As DataRow = dsRow.GetChildRows("timeseries_sourceInfo")
                            For Each nameRow As DataRow In nameRows
                                strName2 = CType(GetValue(nameRow, "sitename", ""), String)
                                Dim codeRows() As DataRow = nameRow.GetChildRows("sourceinfo_sitecode")
                                For Each codeRow As DataRow In codeRows
                                    StrAgency = CType(GetValue(codeRow, "agencycode", ""), String)
                                    strNetwork = CType(GetValue(codeRow, "network", ""), String)
                                    ' The network read from the feed is replaced with "NWIS". This
                                    ' makes record codes and parameter keys take the same "NWIS:"
                                    ' form as the dictParameters keys, which the units lookup
                                    ' further down relies on.
                                    strNetwork = "NWIS"
                                    strCode = strNetwork & ":" & GetValue(codeRow, "sitecode_text", "")
                                Next
                            Next

                            Dim unitRows() As DataRow
                            Dim paramRow() As DataRow
                            Dim paramCodeRows() As DataRow
                            Dim valueRow() As DataRow
                            Dim subValueRow() As DataRow

                            Dim unitRow As DataRow
                            Dim paramsRow As DataRow
                            paramRow = dsRow.GetChildRows("timeseries_variable")
                            For Each paramsRow In paramRow
                                paramCodeRows = paramsRow.GetChildRows("variable_variablecode")
                                For Each paramCodeRow As DataRow In paramCodeRows
                                    strParam = strNetwork & ":" & GetValue(paramCodeRow, "variablecode_text", "")
                                Next
                                unitRows = paramsRow.GetChildRows("variable_units")
                                For Each unitRow In unitRows
                                    strUnits = CType(GetValue(unitRow, "unitsAbbreviation", ""), String)
                                Next
                            Next

                            valueRow = dsRow.GetChildRows("timeseries_values")
                            Dim subValueRow2 As DataRow
                            For Each paramsRow In valueRow
                                subValueRow = paramsRow.GetChildRows("values_value")
                                For Each subValueRow2 In subValueRow
                                    ' Only the first character of the qualifiers text is kept as
                                    ' the sample flag.
                                    strSamp = Left(CType(GetValue(subValueRow2, "qualifiers", ""), String), 1)
                                    strDate = CType(GetValue(subValueRow2, "datetime", New Date), Date)
                                    Dim sValue As String = CType(GetValue(subValueRow2, "value_text", ""), String)
                                    strRem = ""
                                    ' A non-numeric value such as "<0.5" is treated as censored.
                                    ' The censor code is mapped to a symbol ("lt" becomes "<"),
                                    ' the first character is dropped, and Val parses the rest,
                                    ' giving 0.5 with remark "<".
                                    If sValue.Length > 0 AndAlso Not IsNumeric(sValue) Then
                                        strRem = CType(GetValue(subValueRow2, "censorCode", ""), String)
                                        strRem = strRem.Replace("lt", "<").Replace("gt", ">").Replace("nc", "").Replace("nd", "<").Replace("pnq", "P")
                                        sValue = Val(sValue.Remove(0, 1))
                                    End If
                                    If IsNumeric(sValue) Then
                                        strValue = Val(sValue)
                                    Else
                                        strValue = Double.MaxValue
                                    End If

                                    ' A value is skipped when there is no site code, no date
                                    ' (GetValue's default New Date), no parameter, or an
                                    ' unparseable value with no censor remark. A censored value
                                    ' with MaxValue is still kept because it carries a remark.
                                    If strCode = "" OrElse strDate = New Date OrElse strParam = "" OrElse (strValue = Double.MaxValue AndAlso strRem = "") Then
                                        GoTo ContinueLoop
                                    End If
                                    lstData.Add(New clsDataRecord(strCode, strDate, strParam, strValue, strCalc, strRem, Nothing, Nothing, StrAgency, Nothing, Nothing, Nothing, NWISStatName, strSamp))
                                    Me.DataCount += 1
                                    ' NOTE: NWIS only allows one unit per request
                                    If dictParameters.ContainsKey(strParam) Then dictParameters(strParam).Units = strUnits
ContinueLoop:
                                Next
                            Next
                        Next
NextParameter:
                    Next
                Next
            Next
            Return True
        Catch ex As Exception
            Me.LastException = ex
            Return False
        End Try
    End Function

End Class

''' <summary>
''' Real-time variant that reuses clsNwisDv's station and parameter loading but queries the
''' instantaneous-value service without statistic codes.
''' </summary>
Public Class clsNwisIV
    Inherits clsNwisDv

    ''' <summary>
    ''' Sent to the inherited GetStations so the station list is limited to the "rtm" site-code
    ''' filter instead of "all".
    ''' </summary>
    Protected Overrides Property SiteCode As String = "rtm"

    Public Overrides ReadOnly Property Description() As String
        Get
            Return "The USGS NWIS (U.S. Geological Survey National Water Information System) provides native access to USGS real-time instantaneous value data within the last 120 days. For more information about NWIS, see the NWIS home page at http://waterdata.usgs.gov/nwis."
        End Get
    End Property
    Public Overrides ReadOnly Property URL() As String
        Get
            Return "http://waterdata.usgs.gov/nwis"
        End Get
    End Property

    Public Overrides Function GetResults() As Boolean
        Try
            Cancelled = False
            LastException = Nothing
            DataCount = 0
            lstData.Clear()
            Dim NWISData As DataSet = Nothing
            Dim nProgress = 0
            ' When every known parameter is selected, one request per station fetches them all.
            ' For example, 4 stations with all 10 of 10 parameters selected give 4 steps, while 3
            ' of 10 selected give 12.
            Dim nTotal As Integer = Me.SelectedStations.Count * IIf(Me.SelectedParameters.Count = Me.dictParameters.Count, 1, Me.SelectedParameters.Count)
            ' Requests whose StartDate is more than 120 days before now are refused before any
            ' download, and the message is placed in LastException.
            If (Now - Me.StartDate).Days > 120 Then
                LastException = New Exception("You can only retrieve data up to 120 days old.")
                Return False
            End If
            For Each strStation As String In Me.SelectedStations
                Dim arrParmCodes = Me.SelectedParameters
                ' Selecting all parameters replaces the list with one empty entry. An empty code
                ' leaves parameterCd out of the URL below, so the service returns every parameter.
                If Me.SelectedParameters.Count = Me.dictParameters.Count Then
                    Me.SelectedParameters.Clear()
                    Me.SelectedParameters.Add("")
                End If
                For Each strParmCode As String In Me.SelectedParameters
                    Dim strParmName = "All parameters"
                    ' With no parameters loaded, the raw code is shown. Otherwise the name is
                    ' looked up, and the empty all-parameters entry keeps the "All parameters"
                    ' label.
                    If Me.dictParameters.Count = 0 Then strParmName = strParmCode Else If Me.dictParameters.ContainsKey(strParmCode) Then strParmName = Me.dictParameters(strParmCode).ParmName

                    Dim strValueSoFar = ""
                    If Me.SelectedStations.Count > 1 Or arrParmCodes.Count > 1 Then strValueSoFar = String.Format("; {0} values so far", Me.DataCount)
                    If Not SetProgress(nProgress, nTotal, String.Format("Getting results for {0} ({1}){2}...", strStation, strParmName, strValueSoFar)) Then Return False

                    Dim strLink As String
                    ' parameterCd is added only when a code is present, with its "NWIS:" prefix
                    ' removed.
                    strLink = String.Format("http://waterservices.usgs.gov/nwis/iv?sites={0}&startDT={1}&endDT={2}{3}", strStation.Replace("NWIS:", ""), Me.StartDate.ToString("yyyy-MM-dd"), Me.EndDate.ToString("yyyy-MM-dd"), IIf(strParmCode = "", "", "&parameterCd=" & strParmCode.Replace("NWIS:", "")))
                    If Not DownloadNwisData(strLink, NWISData) Then Return False
                    ' Progress advances only after a successful download, since a failed one has
                    ' already returned False.
                    nProgress += 1
                    If NWISData Is Nothing OrElse NWISData.Tables.Count = 0 Then
                        GoTo NextParameter
                    End If
                    If Not ColumnExists(NWISData, "sitecode", "sitecode_Text") OrElse Not ColumnExists(NWISData, "variablecode", "variablecode_Text") Then
                        Return False
                    End If

                    Dim strCode As String = ""
                    Dim strName As String = ""
                    Dim StrAgency As String = ""
                    Dim strNetwork As String = ""
                    Dim strParam As String = ""
                    Dim strUnits As String = ""
                    Dim strCalc As String = ""
                    Dim strSamp As String = ""
                    Dim strRem As String = ""

                    Dim strDate As Date = Date.Now
                    Dim strValue As Double = Double.MaxValue
                    For Each dsRow As DataRow In NWISData.Tables("timeseries").Rows

                        Dim nameRows() As DataRow = dsRow.GetChildRows("timeseries_sourceInfo")
                        For Each nameRow As DataRow In nameRows
                            strName = CType(GetValue(nameRow, "sitename", ""), String)
                            Dim codeRows() As DataRow = nameRow.GetChildRows("sourceinfo_sitecode")
                            For Each codeRow As DataRow In codeRows
                                StrAgency = CType(GetValue(codeRow, "agencycode", ""), String)
                                strNetwork = CType(GetValue(codeRow, "network", ""), String)
                                ' The network from the feed is kept as the code prefix here, so
                                ' record codes follow whatever network the service reports.
                                strCode = strNetwork & ":" & GetValue(codeRow, "sitecode_text", "")
                            Next
                        Next

                        Dim paramRow() As DataRow
                        Dim paramCodeRows() As DataRow
                        Dim valueRow() As DataRow
                        Dim subValueRow() As DataRow

                        Dim paramsRow As DataRow
                        paramRow = dsRow.GetChildRows("timeseries_variable")
                        For Each paramsRow In paramRow
                            paramCodeRows = paramsRow.GetChildRows("variable_variablecode")
                            For Each paramCodeRow As DataRow In paramCodeRows
                                strParam = strNetwork & ":" & GetValue(paramCodeRow, "variablecode_text", "")
                            Next
                        Next

                        valueRow = dsRow.GetChildRows("timeseries_values")
                        Dim subValueRow2 As DataRow
                        For Each paramsRow In valueRow
                            subValueRow = paramsRow.GetChildRows("values_value")
                            For Each subValueRow2 In subValueRow
                                ' The full qualifiers text is kept as the sample flag.
                                strSamp = CType(GetValue(subValueRow2, "qualifiers", ""), String)
                                strDate = CType(GetValue(subValueRow2, "datetime", New Date), Date)
                                Dim sValue As String = CType(GetValue(subValueRow2, "value_text", ""), String)
                                strRem = ""
                                If sValue.Length > 0 AndAlso Not IsNumeric(sValue) Then
                                    strRem = CType(GetValue(subValueRow2, "censorCode", ""), String)
                                    strRem = strRem.Replace("lt", "<").Replace("gt", ">").Replace("nc", "").Replace("nd", "<").Replace("pnq", "P")
                                    sValue = Val(sValue.Remove(0, 1))
                                End If
                                If IsNumeric(sValue) Then
                                    strValue = Val(sValue)
                                Else
                                    strValue = Double.MaxValue
                                End If

                                If strCode = "" OrElse strDate = New Date OrElse strParam = "" OrElse (strValue = Double.MaxValue AndAlso strRem = "") Then
                                    GoTo ContinueLoop
                                End If

                                ' Records from this service carry no agency or statistic label,
                                ' and parameter units are not updated.
                                lstData.Add(New clsDataRecord(strCode, strDate, strParam, strValue, strCalc, strRem, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, strSamp))
                                Me.DataCount += 1

ContinueLoop:
                            Next
                        Next
                    Next
NextParameter:
                Next
            Next
            Return True
        Catch ex As Exception
            Me.LastException = ex
            Return False
        End Try
    End Function

End Class
