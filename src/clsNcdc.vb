' Fetches weather station lists, parameter lists and observed values from the NCDC REST service
' and loads them into the collections inherited from clsWebProvider. Each request URL is built
' from BaseURL, the dataset segment chosen by NCDCDataType, the current selections and Token, then
' downloaded as a DataSet through DownloadNwisData. GetStations fills dictStations, GetParameters
' fills dictParameters, and GetResults loops over every selected station and parameter pair to
' fill lstData. Each public method first clears LastException, stores any caught exception there,
' and returns False instead of throwing.
Imports WRDB.Project

Imports System.XML

Public Class clsNcdc
    Inherits clsWebProvider

    Private Token As String = "YOUR_NCDC_TOKEN"
    Private BaseURL As String = "http://www7.ncdc.noaa.gov/rest"

    ''' <summary>
    ''' Maps the NCDCDataType setting to the dataset path segment used in every request URL and
    ''' passed into each new clsStation.
    ''' </summary>
    Private Function DatasetID() As String
        Select Case NCDCDataType
            Case enumNCDCDataType.Daily : Return "daily"
            Case enumNCDCDataType.Integrated_Surface_Hourly : Return "ish"
            Case enumNCDCDataType.Integrated_Surface_Subhourly : Return "isd"
            Case Else : Return "ERROR!"
        End Select
    End Function

    Public Overrides ReadOnly Property Description() As String
        Get
            Return "The NCDC (National Climatic Data Center) web service is still under development by " & _
                "the NCDC. Using this service, you can retrieve meteorologic data. Note that returned values " & _
                "will often need to be divided by 10 or 100 as they are stored as integers. Also, the Integrated " & _
                "Surface data date-time values are GMT, not local. For more information, see " & _
                "http://www7.ncdc.noaa.gov/rest."
        End Get
    End Property

    Public Overrides ReadOnly Property URL() As String
        Get
            Return "www7.ncdc.noaa.gov/rest"
        End Get
    End Property

    ''' <summary>
    ''' Stations are queried by state or country, plus a date range for the non-daily datasets. Only
    ''' stations inside AreaOfInterest whose period of record overlaps StartDate..EndDate are kept.
    ''' It returns False without making a request when the needed state or country abbreviation is
    ''' empty. NameFilter is not used here.
    ''' </summary>
    Public Overrides Function GetStations(Optional ByVal NameFilter As String = "") As Boolean
        Try
            LastException = Nothing
            dictStations.Clear()

            dictAgencies.Clear()
            ' The agency dictionary holds this single agency, matching the "NCDC" agency given to
            ' every station below.
            dictAgencies.Add("NCDC", New clsAgency("NCDC", "National Climatic Data Center"))

            Dim StationClause As String = ""
            If SelectedCountryAbbrev = "US" Then
                If SelectedStateAbbrev = "" Then Return False
                StationClause = String.Format("stateAbbrev/{0}", SelectedStateAbbrev)
            Else
                If SelectedCountryAbbrev = "" Then Return False
                StationClause = String.Format("countryAbbrev/{0}", SelectedCountryAbbrev)
            End If

            Dim DateClause As String = ""
            ' The daily sites query has no date segment, so its URL ends in
            ' ".../stateAbbrev/GA//?output..." style. The other datasets clamp the provider's own
            ' EndDate to now, which also changes the range GetResults later requests. That gives a
            ' segment such as "20100101/20101231/".
            If NCDCDataType <> enumNCDCDataType.Daily Then
                If EndDate > Now Then EndDate = Now
                DateClause = String.Format("{0:yyyyMMdd}/{1:yyyyMMdd}/", StartDate, EndDate)
            End If

            Dim URL As String = String.Format("{0}/services/sites/{1}/{2}/{3}?output=xml&token={4}", _
                BaseURL, DatasetID(), StationClause, DateClause, Token)

            Dim NcdcData As DataSet = Nothing
            If Not DownloadNwisData(URL, NcdcData) Then Return False
            If NcdcData Is Nothing OrElse NcdcData.Tables.Count = 0 Then Return False
            Dim dt As DataTable = NcdcData.Tables(0)

            For Each dr As DataRow In dt.Rows
                Dim StationID As String = CStr(dr("stationid"))
                Dim Latitude As Double = dr("lat")
                Dim Longitude As Double = dr("lon")

                ' lowdate and highdate are read as six-character yyyyMM text. A null or
                ' other-length value leaves the open bound MinValue or MaxValue, so that side
                ' never excludes the station.
                Dim iStartDate As String = CStr(TestNull(dr("lowdate"), ""))
                Dim StartDate As DateTime = DateTime.MinValue
                If iStartDate.Length = 6 Then
                    StartDate = New DateTime(CInt(iStartDate.Substring(0, 4)), CInt(iStartDate.Substring(4, 2)), 1)
                End If
                Dim iEndDate As String = CStr(TestNull(dr("highdate"), ""))
                Dim EndDate As DateTime = DateTime.MaxValue
                ' The end moves to the first of the following month so the whole last month
                ' counts. For example, "201003" becomes 2010-04-01.
                If iEndDate.Length = 6 Then
                    Dim edt As DateTime = New DateTime(CInt(iEndDate.Substring(0, 4)), CInt(iEndDate.Substring(4, 2)), 1)
                    EndDate = edt.AddMonths(1)
                End If

                ' When a station ID repeats in the response, only the first row is kept.
                If Not dictStations.ContainsKey(StationID) Then
                    ' Latitude must lie between Top and Bottom inclusive, so Top is expected to be
                    ' the smaller value. The local StartDate and EndDate shadow the properties,
                    ' hence Me. For example, a record of 199001-201003 (1990-01-01 to 2010-04-01)
                    ' overlaps a 2010 request.
                    If Longitude >= AreaOfInterest.Left AndAlso Longitude <= AreaOfInterest.Right AndAlso _
                        Latitude >= AreaOfInterest.Top AndAlso Latitude <= AreaOfInterest.Bottom AndAlso _
                        StartDate < Me.EndDate And EndDate > Me.StartDate Then
                        ' The station ID is used for both ID arguments. The last argument keeps
                        ' the raw period text, such as "199001-201003".
                        dictStations.Add(StationID, New clsStation(StationID, StationID, _
                            CStr(dr("name")), DatasetID(), "NCDC", "NCDC", CStr(Latitude), CStr(Longitude), _
                            "", "", CStr(dr("elev")), iStartDate & "-" & iEndDate))
                    End If
                End If
            Next
            dt = Nothing

            Return True
        Catch ex As Exception
            LastException = ex
            Return False
        End Try
    End Function

    ''' <summary>
    ''' The daily dataset gets a fixed list built in code, while the other datasets download their
    ''' variable list. NameFilter is applied only to the downloaded list.
    ''' </summary>
    Public Overrides Function GetParameters(Optional ByVal NameFilter As String = "") As Boolean
        Try
            LastException = Nothing
            dictParameters.Clear()

            If NCDCDataType = enumNCDCDataType.Daily Then
                ' Units are the raw integer units of the stored values, for example hundredths of
                ' inches, so they must be scaled as the Description warns.
                With dictParameters
                    .Add("EVAP", New clsParameter("", "EVAP", "EVAP", "Daily evaporation", "Hundredths of Inches", 0, Now, Now, "", "", ""))
                    .Add("MNPN", New clsParameter("", "MNPN", "MNPN", "Daily minimum temperature of water in an evaporation pan", "Deg F", 0, Now, Now, "", "", ""))
                    .Add("MXPN", New clsParameter("", "MXPN", "MXPN", "Daily maximum temperature of water in an evaporation pan", "Deg F", 0, Now, Now, "", "", ""))
                    .Add("PRCP", New clsParameter("", "PRCP", "PRCP", "Daily precipitation for 24 hours ending at time of observation. Trace is less than 0.005 inch", "Hundredths of Inches", 0, Now, Now, "", "", ""))
                    .Add("SNOW", New clsParameter("", "SNOW", "SNOW", "Daily Snowfall for 24-hour period ending at observation time.  Trace is less than 0.05 inch", "Tenths of Inches", 0, Now, Now, "", "", ""))
                    .Add("SNWD", New clsParameter("", "SNWD", "SNWD", "Snow depth at observation time. Trace is depth less than 0.5 inch", "Inches", 0, Now, Now, "", "", ""))
                    .Add("TMAX", New clsParameter("", "TMAX", "TMAX", "Daily maximum temperature for 24 hours ending at time of observation", "Deg F", 0, Now, Now, "", "", ""))
                    .Add("TMIN", New clsParameter("", "TMIN", "TMIN", "Daily minimum temperature for 24 hours ending at time of observation", "Deg F", 0, Now, Now, "", "", ""))
                    .Add("TOBS", New clsParameter("", "TOBS", "TOBS", "Temperature at observation time", "Deg F", 0, Now, Now, "", "", ""))
                    .Add("WDMV", New clsParameter("", "WDMV", "WDMV", "24-hour wind movement", "Miles", 0, Now, Now, "", "", ""))
                    .Add("WTEQ", New clsParameter("", "WTEQ", "WTEQ", "Water equivalent of snow depth", "Tenths of Inches", 0, Now, Now, "", "", ""))
                End With
            Else
                Dim URL As String = String.Format("{0}/services/variables/{1}/?output=xml&token={2}", _
                    BaseURL, DatasetID(), Token)

                Dim NcdcData As DataSet = Nothing
                If Not DownloadNwisData(URL, NcdcData) Then Return False
                If NcdcData Is Nothing Then Return False
                Dim dt As DataTable = NcdcData.Tables(0)
                For Each dr As DataRow In dt.Rows
                    Dim sID As String = CStr(dr("abbrev"))
                    ' Removes the " ***" marker from variable names before they are filtered and
                    ' stored.
                    Dim sName As String = CStr(dr("name").Replace(" ***", ""))
                    Dim Units As String = CStr(dr("unit"))

                    ' The first row for each abbreviation wins. The filter is a case-insensitive
                    ' substring match on the cleaned name.
                    If Not dictParameters.ContainsKey(sID) Then
                        If NameFilter = "" OrElse sName.ToUpper().Contains(NameFilter.ToUpper()) Then _
                            dictParameters.Add(sID, New clsParameter("", sID, sID, sName, Units, 0, Now, Now, "", "", ""))
                    End If
                Next
                dt = Nothing
            End If

            Return True
        Catch ex As Exception
            LastException = ex
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Makes one values request per station and parameter pair over StartDate..EndDate. Rows that
    ''' parse are added to lstData and counted in DataCount, and progress is reported before each
    ''' request.
    ''' </summary>
    Public Overrides Function GetResults() As Boolean
        Try
            LastException = Nothing
            Cancelled = False

            lstData.Clear()
            DataCount = 0

            Dim ProgCounter As Integer = 0
            For Each sid As String In SelectedStations
                For Each pid As String In SelectedParameters
                    ' If SetProgress returns False, the whole run stops with False. The maximum is
                    ' pairs minus one, so with 2 stations and 3 parameters the counter runs 0..5
                    ' against a maximum of 5.
                    If Not SetProgress(ProgCounter, SelectedStations.Count * SelectedParameters.Count - 1, String.Format("Getting results for {0} ({1}); {2} values so far...", _
                        sid, pid, DataCount)) Then Return False
                    ProgCounter += 1

                    Dim URL As String = String.Format("{0}/services/values/{1}/{2}/{3}/{4:yyyyMMdd}/{5:yyyyMMdd}/?output=xml&token={6}", _
                        BaseURL, DatasetID(), sid, pid, StartDate, EndDate, Token)

                    Dim NcdcData As DataSet = Nothing
                    If Not DownloadNwisData(URL, NcdcData) Then Return False
                    ' An empty response skips only this pair, but a failed download ends the whole
                    ' run.
                    If NcdcData Is Nothing OrElse NcdcData.Tables.Count = 0 Then Continue For
                    Dim dt As DataTable = NcdcData.Tables(0)

                    For Each dr As DataRow In dt.Rows
                        Dim sDataGap As String = ""
                        ' MaxValue sentinels mark a date or value that could not be parsed, and
                        ' the filter below drops those rows.
                        Dim DataDate As DateTime = Date.MaxValue
                        Dim Quality As String = ""
                        Dim Value As Double = Double.MaxValue

                        Select Case NCDCDataType
                            Case enumNCDCDataType.Daily
                                Dim Year_Month As String = CStr(dr("yearMonth"))
                                Dim iDayHour As String = CStr(dr("dayHour"))
                                ' dayHour is read as ddHH. Hours 99 and 24 become hour 0 of the
                                ' same day, so "1524" gives day 15 at 00:00.
                                Dim iHour As Integer = CInt(iDayHour.Substring(2, 2))
                                If iHour = 99 Or iHour = 24 Then iHour = 0
                                If Year_Month.Length = 6 And iDayHour.Length = 4 Then _
                                    DataDate = New Date(CInt(Year_Month.Substring(0, 4)), CInt(Year_Month.Substring(4, 2)), CInt(iDayHour.Substring(0, 2)), iHour, 0, 0)
                                Quality = CStr(dr("dataQuality"))
                                Value = CDbl(dr("metElement"))
                            Case enumNCDCDataType.Integrated_Surface_Hourly, _
                                enumNCDCDataType.Integrated_Surface_Subhourly
                                ' Integrated Surface rows carry gmtDate as yyyyMMdd and gmtTime as
                                ' HHmm, kept in GMT. For example, "20100315" and "0753" give
                                ' 2010-03-15 07:53.
                                Dim GmtDate As String = CStr(dr("gmtDate"))
                                Dim GmtTime As String = CStr(dr("gmtTime"))
                                If GmtDate.Length = 8 And GmtTime.Length = 4 Then _
                                    DataDate = New Date(CInt(GmtDate.Substring(0, 4)), CInt(GmtDate.Substring(4, 2)), CInt(GmtDate.Substring(6, 2)), CInt(GmtTime.Substring(0, 2)), CInt(GmtTime.Substring(2, 2)), 0)
                                ' A non-numeric elemfld1 leaves Value at MaxValue, so the row is
                                ' dropped. Quality stays empty for these datasets.
                                If IsNumeric(dr("elemfld1")) Then Value = Val(dr("elemfld1"))
                        End Select

                        ' Rows are kept only when a date was parsed and the value is neither the
                        ' MaxValue sentinel nor exactly -99999 or 99999.
                        If DataDate <> Date.MaxValue AndAlso Value <> -99999 AndAlso _
                            Value <> 99999 AndAlso Value <> Double.MaxValue Then
                            lstData.Add(New clsDataRecord(sid, DataDate, pid, Value, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Quality))
                            DataCount += 1
                        End If

                        ' Cancellation is checked after every row. It returns False but leaves the
                        ' rows already collected in lstData.
                        If Cancelled Then Return False
                    Next
                    dt = Nothing
                Next
            Next

            Return True
        Catch ex As Exception
            LastException = ex
            Return False
        End Try
    End Function

End Class
