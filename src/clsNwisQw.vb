' Fetches USGS NWIS water-quality stations, parameters and results for the base web provider by
' two routes: XML downloads parsed into DataSets (GetStations, GetParameters, GetResults) and
' typed service proxies (GetStationsWebService, GetResultsWebService, GetResultCount). Every route
' fills collections inherited from clsWebProvider: dictStations and dictAgencies for stations,
' dictParameters for parameters, and lstData with DataCount for results. The result methods read
' SelectedStations, SelectedParameters, StartDate and EndDate, so stations and parameters are
' gathered and selected before results are requested. Each public method resets Cancelled, and all
' but GetStations reset LastException. Failure is reported by returning False, after which
' LastException may hold the cause.
Imports WRDB.Project

Public Class clsNwisQw
    Inherits clsWebProvider

#Region " Objects "

    '### Our NWIS-QW web service object:
    Private WithEvents NwisQWRes As New NwisQwResult.QWResultService
    ''' <summary>
    ''' NwisQWSta serves only GetStationsWebService, and NwisQWRes serves GetResultsWebService and
    ''' GetResultCount; the download-based methods build their own query strings instead.
    ''' </summary>
    Private WithEvents NwisQWSta As New NwisQwStation.QWStationService

#End Region

#Region " Variables "

    ''' <summary>
    ''' Root for the Station and Result search queries in GetStations and GetResults; the
    ''' characteristic-type list is fetched from a separately hard-coded address.
    ''' </summary>
    Private BaseURL As String = "http://qwwebservices.usgs.gov"

#End Region

#Region " Web Services Methods "

    '### Get stations using the webservice:
    Public Function GetStationsWebService(Optional ByVal NameFilter As String = "") As Boolean
        Try
            ' Cleared first, so that after a False return the exception, if any, belongs to this
            ' call.
            LastException = Nothing
            Cancelled = False

            '### Get the stations:
            Dim pSta As New NwisQwStation.getStations

            '### Set request parameters:
            With AreaOfInterest
                ' The service takes a one-element array holding the box as
                ' "Left,Top,Right,Bottom"; for example, edges -85, 35, -84, 34 give
                ' "-85,35,-84,34".
                pSta.BBox = New String() {String.Format("{0},{1},{2},{3}", .Left, .Top, .Right, .Bottom)}
            End With

            '### Make the web service call:
            Dim pOrganizations() As NwisQwStation.OrganizationDataType
            Try
                ' A failed call is caught here so that the dictionaries below keep their previous
                ' contents rather than being emptied.
                pOrganizations = NwisQWSta.getStations(pSta)
            Catch ex As Exception
                LastException = ex
                Return False
            End Try
            ' Cleared only after the call succeeds, so these lists are rebuilt wholly from this
            ' response.
            dictStations.Clear()
            dictAgencies.Clear()

            '### Organize output:
            Dim idAgency As String
            Dim agencyName As String
            Dim latitude As String
            Dim longitude As String
            For Each pOrg As NwisQwStation.OrganizationDataType In pOrganizations
                idAgency = pOrg.OrganizationDescription.OrganizationIdentifier
                agencyName = CStr(TestNull(pOrg.OrganizationDescription.OrganizationFormalName, ""))

                For Each pStation As NwisQwStation.MonitoringLocationDataType In pOrg.MonitoringLocation
                    Dim id As String, name As String, type As String, HUC As String
                    id = pStation.MonitoringLocationIdentity.MonitoringLocationIdentifier
                    name = pStation.MonitoringLocationIdentity.MonitoringLocationName
                    type = pStation.MonitoringLocationIdentity.MonitoringLocationTypeName
                    latitude = CStr(pStation.MonitoringLocationGeospatial.LatitudeMeasure)
                    longitude = CStr(pStation.MonitoringLocationGeospatial.LongitudeMeasure)
                    ' Twelve-digit HUC here, whereas GetStations stores the eight-digit code, so
                    ' the two routes fill the HUC field differently.
                    HUC = CStr(TestNull(pStation.MonitoringLocationIdentity.HUCTwelveDigitCode, ""))
                    ' The first organization listing a station supplies its name, type and agency;
                    ' later listings of the same ID are ignored.
                    If Not dictStations.ContainsKey(id) Then
                        ' The filter is a trimmed, case-insensitive substring test; for example,
                        ' "creek" keeps "Big Creek near Town" and "CREEK A".
                        If (NameFilter.Trim = "") OrElse (name.ToUpper.Contains(NameFilter.Trim.ToUpper)) Then
                            dictStations.Add(id.Trim, New clsStation(id, id, name, type, idAgency, agencyName, latitude, longitude, "", HUC, "", ""))
                        End If
                    End If
                    '### Add this agency to the list of agencies if not already present:
                    If Not dictAgencies.ContainsKey(idAgency) Then
                        dictAgencies.Add(idAgency, New clsAgency(idAgency, agencyName))
                    End If
                Next
            Next
            Return True
        Catch ex As Exception
            LastException = ex
            Return False
        End Try
    End Function

#End Region

#Region " UI Methods "

#Region " Description "

    '### Descriptive Info:
    Public Overrides ReadOnly Property Description() As String
        Get
            Return "The USGS NWIS (U.S. Geological Survey National Water Information System) provides native access to USGS water quality data. For more information about NWIS, see the NWIS home page at http://waterdata.usgs.gov/nwis."
        End Get
    End Property

    Public Overrides ReadOnly Property URL() As String
        Get
            Return "http://waterdata.usgs.gov/nwis"
        End Get
    End Property

#End Region

    '### GET STATION LIST:
    Public Overrides Function GetStations(Optional ByVal NameFilter As String = "") As Boolean

        ' LastException is not reset here, and no Try block wraps this method, so a parsing
        ' exception propagates to the caller.
        Cancelled = False

        '### Setup some system variables:
        Dim pStationDS As DataSet = Nothing
        Dim xDoc As DataSet = Nothing


        '### Download the list of parameters from the web:
        If Not DownloadNwisData("http://qwwebservices.usgs.gov/Codes/CharacteristicType", xDoc) OrElse xDoc Is Nothing Then
            Return False
        End If

        '### Parse parameter list:
        Dim lstParameters As New List(Of String)
        ' Only the first column of the first table is read, taken as the characteristic name.
        For Each row As DataRow In xDoc.Tables(0).Rows
            lstParameters.Add(CStr(row(0)))
        Next
        ' Sorting fixes the query order, so stations are first met under the alphabetically
        ' earliest characteristic they carry.
        lstParameters.Sort()

        '### Clear out some variables:
        dictStations.Clear()
        ' Cleared only after the characteristic list downloads; a failure later in the loop
        ' returns with the stations found so far still in place.
        dictAgencies.Clear()

        '### Loop through each parameter...
        For Each parameter As String In lstParameters
            ' Progress runs from 0 to Count - 1; for example, with 200 characteristics the 51st
            ' reports 50 of 199. A False from SetProgress ends the whole search with False.
            If Not SetProgress(lstParameters.IndexOf(parameter), lstParameters.Count - 1, String.Format("Getting stations having {0} data... ({1} so far)", parameter, dictStations.Count)) Then Return False
            '### URL for this parameter:
            With AreaOfInterest
                ' The characteristic name goes into the query unencoded, together with the same
                ' Left, Top, Right, Bottom box order as the service route.
                Dim URL As String = String.Format("{0}/Station/search?bBox={1},{2},{3},{4}&characteristicType={5}&mimeType=xml", BaseURL, .Left, .Top, .Right, .Bottom, parameter)
                If Not DownloadNwisData(URL, pStationDS) OrElse pStationDS Is Nothing Then
                    Return False
                End If
                ' An empty response yields a DataSet with no tables, which is skipped so that the
                ' loop moves to the next characteristic.
                If pStationDS.Tables.Count > 0 Then
                    For Each tblOrg As DataRow In pStationDS.Tables("Organization").Rows
                        Dim id As String, agencyName As String
                        id = "" : agencyName = ""
                        ' If several description rows exist, the last one's identifier and name
                        ' win.
                        For Each dr As DataRow In tblOrg.GetChildRows("Organization_OrganizationDescription")
                            id = CStr(GetValue(dr, "OrganizationIdentifier", ""))
                            agencyName = CStr(GetValue(dr, "OrganizationFormalName", ""))
                        Next

                        '### Otherwise, get some more info:
                        For Each tblStation As DataRow In tblOrg.GetChildRows("Organization_MonitoringLocation")
                            Dim locID As String, name As String, type As String, county As String, state As String, elevation As String, HUC As String
                            Dim latitude As String, longitude As String
                            ' Every field starts empty, so a missing child table leaves "" in the
                            ' station record rather than a value from the previous station.
                            locID = "" : name = "" : type = "" : state = "" : latitude = "" : longitude = "" : HUC = "" : county = "" : elevation = ""

                            '### Need the ID and the Agency:
                            For Each drSID As DataRow In tblStation.GetChildRows("MonitoringLocation_MonitoringLocationIdentity")
                                locID = CStr(GetValue(drSID, "MonitoringLocationIdentifier", ""))
                                name = CStr(GetValue(drSID, "MonitoringLocationName", ""))
                                type = CStr(GetValue(drSID, "MonitoringLocationTypeName", ""))
                                ' Eight-digit HUC, unlike the twelve-digit code taken in
                                ' GetStationsWebService.
                                HUC = CStr(GetValue(drSID, "HUCEightDigitCode", ""))
                            Next

                            For Each drSLoc As DataRow In tblStation.GetChildRows("MonitoringLocation_MonitoringLocationGeospatial")
                                latitude = CStr(GetValue(drSLoc, "LatitudeMeasure", ""))
                                longitude = CStr(GetValue(drSLoc, "LongitudeMeasure", ""))
                                ' State and county codes are concatenated into one string; for
                                ' example, "13" and "121" give "13121".
                                county = CStr(GetValue(drSLoc, "StateCode", "") & GetValue(drSLoc, "CountyCode", ""))
                                For Each drLoc As DataRow In drSLoc.GetChildRows("MonitoringLocationGeospatial_VerticalMeasure")
                                    elevation = CStr(GetValue(drLoc, "MeasureValue", ""))
                                Next
                            Next

                            Dim stationID As String
                            ' Trimmed before both the lookup and the Add, so IDs differing only in
                            ' surrounding spaces count as one station.
                            stationID = locID.Trim

                            '### See if that site is already in our dictionary (already has that parameter):
                            If Not dictStations.ContainsKey(stationID) Then
                                If (NameFilter.Trim = "") OrElse (name.ToUpper.Contains(NameFilter.Trim.ToUpper)) Then
                                    dictStations.Add(stationID.Trim, New clsStation(stationID, stationID, name, type, id, agencyName, latitude, longitude, county, HUC, elevation, ""))
                                End If
                            End If
                            '### Add this agency to the list of agencies if not already present:
                            If Not dictAgencies.ContainsKey(id) Then
                                dictAgencies.Add(id, New clsAgency(id, agencyName))
                            End If
                        Next
                    Next
                End If
                ' Writes the running station count after each characteristic to the debug output
                ' only.
                Debug.Print(parameter & ": " & dictStations.Count)
            End With
        Next

        '### We made it here...
        Return True
    End Function

    '### GET PARAMETERS:
    Public Overrides Function GetParameters(Optional ByVal NameFilter As String = "") As Boolean
        Try
            LastException = Nothing
            Cancelled = False

            '### Setup some system variables:
            Dim xDoc As DataSet = Nothing


            '### Download the list of parameters from the web:
            If Not DownloadNwisData("http://qwwebservices.usgs.gov/Codes/CharacteristicType", xDoc) OrElse xDoc Is Nothing Then
                ' On download failure dictParameters is left untouched.
                Return False
            End If

            Dim lstParameters As New List(Of String)
            For Each row As DataRow In xDoc.Tables(0).Rows
                lstParameters.Add(CStr(row(0)))
            Next

            ' Sorted so that dictParameters is filled in alphabetical order.
            lstParameters.Sort()

            '### Clear out some variables:
            dictParameters.Clear()

            '### Fill our dictionary of parameters:
            For Each parameter As String In lstParameters
                ' An untrimmed but blank filter still passes every name, since Contains("") is
                ' always True.
                If (NameFilter = "") OrElse (parameter.ToUpper.Contains(NameFilter.Trim.ToUpper)) Then
                    ' The characteristic name serves as key, name and description alike; the
                    ' parameter's WQX fields are left empty here, unlike the entries
                    ' GetResultsWebService creates.
                    dictParameters.Add(parameter, New clsParameter("", parameter, parameter, parameter, "", 0, Now, Now, "", "", ""))
                End If
            Next

            '### We made it here; return success:
            Return True
        Catch ex As Exception
            LastException = ex
            Return False
        End Try
    End Function

    '### GET RESULTS:
    Public Overrides Function GetResults() As Boolean
        Try
            LastException = Nothing
            Cancelled = False

            DataCount = 0
            lstData.Clear()
            ' When every known parameter is selected, one unfiltered request per station replaces
            ' one request per station and parameter.
            Dim allMode As Boolean = (SelectedParameters.Count = dictParameters.Count)
            Dim iProgress As Integer = 0
            ' The maximum is the number of requests minus one; for example, 3 stations with 4 of
            ' 10 parameters gives 3*4-1 = 11, while all parameters gives 3-1 = 2.
            Dim maxProgress As Integer = CInt(IIf(allMode, SelectedStations.Count, SelectedStations.Count * SelectedParameters.Count) - 1)

            '### Loop through each station:
            For iSta As Integer = 0 To SelectedStations.Count - 1
                Dim staID As String = SelectedStations(iSta)
                '### Loop through each parameter:
                For iPar As Integer = 0 To CInt(IIf(allMode, 0, SelectedParameters.Count - 1))
                    '### Set progress:
                    If Not SetProgress(iProgress, maxProgress, String.Format("Getting results for {0} ({1}); {2} values so far...", SelectedStations(iSta), IIf(allMode, "All Parameters", SelectedParameters(iPar)), DataCount)) Then
                        Return False
                    End If
                    ' Counts requests rather than stations, matching maxProgress above.
                    iProgress += 1

                    Dim xDoc As DataSet = Nothing
                    ' An empty filter asks the service for every characteristic at this site.
                    Dim paramFilter As String = CStr(IIf(allMode, "", "&characteristicType=" & SelectedParameters(iPar)))
                    ' Dates go in as month-day-year; for example, StartDate 5 March 2010 becomes
                    ' startDateLo=03-05-2010.
                    Dim URL As String = String.Format("{0}/Result/search?siteid={1}{2}&startDateLo={3:MM-dd-yyyy}&startDateHi={4:MM-dd-yyyy}&mimeType=xml", BaseURL, SelectedStations(iSta), paramFilter, StartDate, EndDate)
                    '### Download data from the web:
                    If Not DownloadNwisData(URL, xDoc) Then
                        Return False
                    End If
                    If Not xDoc Is Nothing AndAlso xDoc.Tables.Count > 0 Then
                        '### Get all of the Organizations...
                        For Each tblOrg As DataRow In xDoc.Tables("Organization").Rows
                            Dim OrgID As String

                            ' -- We use the "clsWebProvider.TestNull" procedure on every retrieve; 
                            ' -- it should handle any "Nothing" condition by returning a default value.
                            OrgID = CStr(TestNull(tblOrg.GetChildRows(xDoc.Relations("Organization_OrganizationDescription"))(0).Item("OrganizationIdentifier"), ""))
                            OrgID = OrgID.Trim


                            Dim activityStartDate As String
                            '### Get all of the Activities for this Organization:
                            For Each tblActivity As DataRow In tblOrg.GetChildRows(xDoc.Relations("Organization_Activity"))
                                ' Only the date from the first activity description row is used,
                                ' as text, with no time of day.
                                activityStartDate = CStr(GetValue(tblActivity.GetChildRows(xDoc.Relations("Activity_ActivityDescription"))(0), "ActivityStartDate", ""))

                                '### Get all of the Results for this Activity:
                                For Each tblResult As DataRow In tblActivity.GetChildRows(xDoc.Relations("Activity_Result"))
                                    '### We have a result!
                                    Dim p As String          'Parameter
                                    Dim wqx_p As String      'WQX parameter
                                    Dim wqx_sf As String     'WQX Sample Fraction
                                    Dim u As String          'Units
                                    Dim v As String          'Value
                                    Dim c As String          'Conditional or Rest

                                    '### Get all of the result descriptions for our result:
                                    For Each tblDesc As DataRow In tblResult.GetChildRows(xDoc.Relations("Result_ResultDescription"))
                                        wqx_p = CStr(GetValue(tblDesc, "CharacteristicName", ""))
                                        wqx_sf = CStr(GetValue(tblDesc, "ResultSampleFractionText", ""))
                                        c = CStr(GetValue(tblDesc, "ResultDetectionConditionText", ""))
                                        ' Two detection texts are shortened to codes: "Not
                                        ' Detected" becomes "<" and "Detected Not Quantified"
                                        ' becomes "N"; any other text is kept whole.
                                        If c = "Not Detected" Then c = "<"
                                        If c = "Detected Not Quantified" Then c = "N"
                                        ' Reset for each description so that a result without a
                                        ' measure row carries no value or unit from the previous
                                        ' one.
                                        v = "" : u = ""
                                        For Each tblMeasure As DataRow In tblDesc.GetChildRows("ResultDescription_ResultMeasure")
                                            v = CStr(GetValue(tblMeasure, "ResultMeasureValue", ""))
                                            u = CStr(GetValue(tblMeasure, "MeasureUnitCode", ""))
                                        Next
                                        '### Pack the parameter value together:
                                        p = wqx_p.Trim + ";" + wqx_sf.Trim + ";" + u.Trim

                                        ' A result is kept if it has either a value or a condition
                                        ' code, so a non-detect with no number is still recorded.
                                        If v <> "" Or c <> "" Then
                                            lstData.Add(New clsDataRecord(staID, activityStartDate, p, v, Nothing, c, Nothing))
                                            DataCount += 1
                                        End If
                                    Next tblDesc
                                Next tblResult
                            Next tblActivity
                        Next tblOrg
                    End If
                Next iPar
            Next iSta

            '### We made it here:
            Return True
        Catch ex As Exception
            LastException = ex
            Return False
        End Try
    End Function

    ''' <summary>
    ''' This fetches all results for each station with no date or parameter filter. DataCount starts
    ''' again at 0, so it counts the records held in lstData.
    ''' </summary>
    Public Function GetResultsWebService() As Boolean
        Try
            LastException = Nothing
            Cancelled = False

            lstData.Clear()
            DataCount = 0

            ' One service call per station, with no date or parameter filter.
            For staCount As Integer = 0 To SelectedStations.Count - 1
                '### Set progress:
                If Not SetProgress(staCount, SelectedStations.Count - 1, String.Format("Getting results for {0}; {1} values so far...", SelectedStations(staCount), DataCount)) Then
                    Return False
                End If

                Dim pResults As New NwisQwResult.getResults

                '### Set parameters for result request:
                With pResults
                    .Siteid = New String() {SelectedStations(staCount)}
                End With

                Dim pOrganizations() As NwisQwResult.OrganizationDataType
                pOrganizations = NwisQWRes.getResults(pResults)  'Make web calls and organize records

                ' A Nothing response means no results for this station; the loop goes on to the next.
                If pOrganizations Is Nothing Then Continue For

                For Each pOrg As NwisQwResult.OrganizationDataType In pOrganizations
                    ' Each Result of each Activity becomes one record here, including results
                    ' without a measure.
                    For Each act As NwisQwResult.ActivityDataType In pOrg.Activity
                        For iResult As Integer = 0 To act.Result.Length - 1
                            Dim pResult As NwisQwResult.ResultDescriptionDataType = act.Result(iResult).ResultDescription
                            Dim pParam = pResult.CharacteristicName
                            Dim pFraction = pResult.ResultSampleFractionText
                            Dim pUnit As String = ""
                            If pResult.ResultMeasure IsNot Nothing Then
                                pUnit = CStr(TestNull(pResult.ResultMeasure.MeasureUnitCode, ""))
                            End If

                            '### Get the date for this observation:
                            Dim strDate As String = CStr(TestNull(act.ActivityDescription.ActivityStartDate, "1/1/1900"))
                            If act.ActivityDescription.ActivityStartTime IsNot Nothing Then strDate &= " " & act.ActivityDescription.ActivityStartTime.Time

                            Dim dtActivity As Date = CDate(strDate)
                            ' Formatting to minutes and parsing back drops seconds; for example,
                            ' 14:35:27 becomes 14:35:00.
                            Dim dtActivityMinute As Date = Date.ParseExact(dtActivity.ToString("MM/dd/yyyy HH:mm", Globalization.CultureInfo.InvariantCulture), "MM/dd/yyyy HH:mm", Globalization.CultureInfo.InvariantCulture)

                            Dim depth As String = ""
                            If act.ActivityDescription IsNot Nothing AndAlso act.ActivityDescription.ActivityDepthHeightMeasure IsNot Nothing Then
                                depth = CStr(TestNull(act.ActivityDescription.ActivityDepthHeightMeasure.MeasureValue, ""))
                            End If

                            ' The conditional is the first letter of the detection text; for
                            ' example, "Not Detected" gives "N".
                            Dim sConditional As String = Left(CStr(TestNull(pResult.ResultDetectionConditionText, "")), 1) ' Only take first letter
                            Dim sResultMeasureValue As String = ""
                            If pResult.ResultMeasure IsNot Nothing Then
                                sResultMeasureValue = CStr(TestNull(pResult.ResultMeasure.ResultMeasureValue, ""))
                            End If
                            ' A non-numeric value has its first character moved into the
                            ' conditional, overriding the detection letter; for example, "<0.5"
                            ' gives conditional "<" and value "0.5".
                            If sResultMeasureValue.Length > 0 AndAlso Not IsNumeric(sResultMeasureValue) Then
                                sConditional = sResultMeasureValue.Substring(0, 1)
                                sResultMeasureValue = sResultMeasureValue.Remove(0, 1) ' Remove that character.

                            End If

                            Dim p As String = pResult.CharacteristicName
                            ' Parameters are keyed by characteristic name alone, so the first
                            ' result seen fixes the fraction and unit in the description; for
                            ' example, "Nitrate, Dissolved, mg/l".
                            If Not dictParameters.ContainsKey(p) Then
                                dictParameters.Add(p, New clsParameter("", p, p.ToUpper, pParam & IIf(pFraction = "", "", ", " + pFraction) & IIf(pUnit = "", "", ", " + pUnit), pUnit, 0, Now, Now, pParam, pFraction, pUnit))
                            End If
                            ' Each result's characteristic name, sample fraction and unit are
                            ' passed to AddValidate under these three WQX field names.
                            AddValidate("WQX_CharacteristicName", pParam)
                            AddValidate("WQX_ResultSampFraction", pFraction)
                            AddValidate("WQX_ResultMeasureUnit", pUnit)
                            lstData.Add(New clsDataRecord(SelectedStations(staCount), dtActivityMinute, p, sResultMeasureValue, Nothing, sConditional, Nothing, depth))
                            DataCount += 1
                        Next iResult
                    Next
                Next
            Next staCount
            Return True
        Catch ex As Exception
            Me.LastException = ex
            Return False
        End Try
    End Function

    '### GET RESULT COUNT:
    Public Overrides Function GetResultCount(ByVal QuickCount As Boolean) As Boolean
        Try
            '### Kludge; is this a "GetData"?
            If SelectedParameters.Count = 0 Then Return False

            LastException = Nothing
            Cancelled = False

            ' A quick count does no web call and sets DataCount to -1.
            If QuickCount Then
                DataCount = -1
                Return True
            End If


            Dim pStationString As String = ""
            For Each station As String In SelectedStations
                ' Station IDs are joined with semicolons into one string; for example, A, B and C
                ' give "A;B;C".
                pStationString &= IIf(pStationString = "", "", ";") & station
            Next

            Dim pResults As New NwisQwResult.getResults
            With pResults
                ' The joined list is sent as a single array element, so all stations are counted
                ' in one call.
                .Siteid = New String() {pStationString}
            End With

            DataCount = 0
            Dim pOrganizations() As NwisQwResult.OrganizationDataType
            pOrganizations = NwisQWRes.getResults(pResults)
            If pOrganizations IsNot Nothing Then
                For Each pOrg As NwisQwResult.OrganizationDataType In pOrganizations
                    ' If SetProgress returns False the loop stops, but the method still returns
                    ' True with the partial count in DataCount.
                    If Not SetProgress("1") Then Exit For
                    For Each act As NwisQwResult.ActivityDataType In pOrg.Activity
                        ' This counts every Result, including ones with neither value nor
                        ' condition.
                        DataCount += act.Result.Length
                    Next
                Next
            End If
            Return True
        Catch ex As Exception
            Me.LastException = ex
            Return False
        End Try
    End Function

#End Region

End Class
