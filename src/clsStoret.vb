' Implements a web data provider for the STORET/WQX services, filling the station, agency,
' parameter and result collections inherited from clsWebProvider. GetStations runs first: it
' rebuilds dictStations and dictAgencies from the area of interest, keying each station as agency
' code, colon, site ID. GetParameters walks those stations to build dictParameters with summed
' result counts, and it fills in each station's HUC and agency. GetResultCount and GetResults work
' from SelectedStations and SelectedParameters. GetResults also rebuilds dictParameters from the
' result keys it finds. Each of the four data methods returns False on failure rather than
' throwing, leaving the exception in LastException.
Imports System.Xml.Serialization
Imports System.Web.Services.Protocols
Imports WRDB.DataWeb.StoretResult
Imports WRDB.DataWeb.StoretStation
Imports WRDB.DataWeb.StoretProject
Imports WRDB.DataWeb.StoretStationCatalog
Imports System.Diagnostics

Public Class clsStoret
    Inherits clsWebProvider

    ''' <summary>
    ''' One proxy per service: GetResults and GetResultCount use the result service, GetStations the
    ''' station service, and GetParameters the catalog service.
    ''' </summary>
    Private WithEvents StoretRes As New StoretResultService
    Private WithEvents StoretSta As New StoretStation.StationService
    Private WithEvents StoretPrj As New StoretProject.ProjectCatalogService
    Private WithEvents StoretCat As New StoretStationCatalog.StationCatalogService

    Public Overrides ReadOnly Property Description() As String
        Get
            Return "The USEPA STORET/WQX (U.S. Environmental Protection Agency, Storage & Retrieval/Water Quality Exchange) web service provides native access to water quality data collected by the EPA and numerous other agencies. For more information see http://www.epa.gov/storet."
        End Get
    End Property

    Public Overrides ReadOnly Property URL() As String
        Get
            Return "http://www.epa.gov/storet"
        End Get
    End Property

    ''' <summary>
    ''' Fetches every monitoring location inside AreaOfInterest, then keeps those whose name passes
    ''' NameFilter, adding each new station and its agency once.
    ''' </summary>
    Public Overrides Function GetStations(Optional ByVal NameFilter As String = "") As Boolean
        Try
            LastException = Nothing
            Cancelled = False
            ' Parameters are cleared as well, because any built for an earlier station set no
            ' longer apply.
            dictStations.Clear()
            dictAgencies.Clear()
            dictParameters.Clear()

            Dim XM As New DataSet
            Dim v As RectangleF

            v = AreaOfInterest
            Dim s As String = ""
            ' The first element of the reply is an XmlNode whose outer XML is loaded into a
            ' DataSet, so nested elements become related tables reached through GetChildRows.
            s = CType(StoretSta.getStationsForMap(v.Top, v.Bottom, v.Left, v.Right)(0), System.Xml.XmlNode).OuterXml

            XM.ReadXml(New System.IO.StringReader(s))

            ' An empty reply yields no tables, so no stations are added, yet the method still
            ' returns True.
            If XM.Tables.Count > 0 Then
                For Each drOrg As DataRow In XM.Tables("Organization").Rows
                    ' Only the first description row supplies the agency code and name; an
                    ' organization without one throws, and the method returns False.
                    Dim drOD As DataRow = drOrg.GetChildRows("Organization_OrganizationDescription")(0)
                    Dim AgCode As String = TestNull(drOD("OrganizationIdentifier"), "")
                    Dim AgName As String = TestNull(drOD("OrganizationFormalName"), "")

                    For Each drMon As DataRow In drOrg.GetChildRows("Organization_MonitoringLocation")
                        Dim sid As String = ""
                        Dim Sname As String = ""
                        Dim stype As String = ""
                        Dim snum As String = ""
                        Dim slat As String = ""
                        Dim slong As String = ""
                        Dim shuc As String = ""
                        ' If several identity rows exist the last one wins; shuc stays empty here
                        ' and the HUC is filled in later by GetParameters.
                        For Each drMId As DataRow In drMon.GetChildRows("MonitoringLocation_MonitoringLocationIdentity")
                            sid = TestNull(drMId("MonitoringLocationIdentifier"), "")
                            Sname = TestNull(drMId("MonitoringLocationName"), "")
                            stype = TestNull(drMId("MonitoringLocationTypeName"), "")
                            snum = TestNull(drMId("MonitoringLocation_ID"), "")
                        Next

                        For Each drMGEO As DataRow In drMon.GetChildRows("MonitoringLocation_MonitoringLocationGeospatial")
                            slat = TestNull(drMGEO("LatitudeMeasure"), "")
                            slong = TestNull(drMGEO("LongitudeMeasure"), "")
                        Next

                        ' Agency A1 and site S9 give the key "A1:S9", which GetParameters later
                        ' splits back apart on the colon.
                        Dim StationKey As String = AgCode & ":" & sid
                        ' The match is a case-insensitive substring test, so filter "creek" keeps
                        ' "Big Creek". An agency is added only when at least one of its stations
                        ' passes.
                        If NameFilter = "" OrElse Sname.ToUpper.Contains(NameFilter.ToUpper) Then
                            If Not dictStations.ContainsKey(StationKey) Then
                                dictStations.Add(StationKey, New clsStation(sid, StationKey, Sname, stype, AgCode, AgName, slat, slong, "", shuc, "", ""))
                            End If
                            If Not dictAgencies.ContainsKey(AgCode) Then
                                dictAgencies.Add(AgCode, New clsAgency(AgCode, AgName))
                            End If
                        End If



                    Next 'loop over stations
                Next 'loop over agencies

            End If


            Return True
        Catch ex As Exception
            LastException = ex
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Queries the catalog summary for each station and five characteristic groups, then merges
    ''' everything into dictParameters, keeping characteristics whose activity span overlaps
    ''' StartDate to EndDate.
    ''' </summary>
    Public Overrides Function GetParameters(Optional ByVal NameFilter As String = "") As Boolean

        Try
            LastException = Nothing
            Cancelled = False

            Dim XM As New DataSet
            Dim iXM As Integer = 0

            ' Every reply is read into the same DataSet, so rows accumulate across all stations
            ' and groups before the single pass below.
            Dim ResultType() As String = New String() {"Physical", "Microbiological", "Nutrient", "Metal", "Other"}
            For Each stn As clsStation In dictStations.Values
                For Each clGroup As String In ResultType
                    Dim SiteID As String = stn.StationID.Split(":")(1)
                    Dim AgCode As String = stn.StationID.Split(":")(0)
                    Dim s As String = ""
                    s = CType(StoretCat.getStationCharacteristicSummary(clGroup, SiteID, AgCode)(0), System.Xml.XmlNode).OuterXml
                    XM.ReadXml(New System.IO.StringReader(s))
                Next
                iXM += 1
                ' When SetProgress returns False the method stops and returns False, leaving the
                ' old dictParameters untouched because it is cleared only afterwards.
                If Not SetProgress(iXM, dictStations.Count - 1, "Getting summary info...") Then Return False
            Next
            dictParameters.Clear()

            If XM.Tables.Count > 0 Then
                For Each drOrg As DataRow In XM.Tables("Organization").Rows
                    For Each drStation As DataRow In drOrg.GetChildRows("Organization_Station")
                        Dim stkey As String = TestNull(drOrg("organizationId"), "") & ":" & TestNull(drStation("stationId"), "")
                        ' A station in the reply that is missing from dictStations raises
                        ' KeyNotFoundException, which the Catch turns into a False return.
                        Dim stn As clsStation = dictStations(stkey)
                        stn.HUC = TestNull(drStation("hydrologicUnitCode"), "")
                        stn.AgencyCode = TestNull(drOrg("organizationId"), "")
                        stn.AgencyName = TestNull(drOrg("organizationName"), "")
                        stn = Nothing

                        For Each drCTR As DataRow In drStation.GetChildRows("Station_CharTypeResults")
                            For Each drCHR As DataRow In drCTR.GetChildRows("CharTypeResults_CharacteristicResults")
                                Dim c As String = TestNull(drCHR("Characteristic"), "")
                                ' The dates come from the station row, not the characteristic row,
                                ' so every characteristic of a station shares one span; a null
                                ' date becomes Date.MinValue.
                                Dim dStart As Date = CDate(TestNull(drStation("ActivityStartDate"), Date.MinValue))
                                Dim dEnd As Date = CDate(TestNull(drStation("ActivityStopDate"), Date.MinValue))
                                ' This is an overlap test: a station active from day 10 to day 50
                                ' matches a request for day 40 to day 90.
                                If StartDate <= dEnd And EndDate >= dStart Then
                                    ' The first station seen supplies the parameter's station ID
                                    ' and dates; later stations only add their ResultCount to
                                    ' Count.
                                    If Not dictParameters.ContainsKey(c) Then
                                        dictParameters.Add(c, New clsParameter(TestNull(drStation("stationID"), ""), c, c, c, "", 0, dStart, dEnd, c, "", ""))
                                    End If
                                    With dictParameters(c)
                                        .Count += TestNull(drCHR("ResultCount"), 0)
                                    End With
                                End If
                            Next
                        Next
                    Next
                Next
            End If


            Return True

        Catch ex As Exception
            LastException = ex
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Queries results for each selected station, once in total or once per selected parameter, and
    ''' turns each measured result into a clsDataRecord in lstData.
    ''' </summary>
    Public Overrides Function GetResults() As Boolean

        Try
            LastException = Nothing
            Cancelled = False
            lstData.Clear()

            Dim ResultType As String = "regular"

            'check if all parameters are selected
            '(if so, don't pass parameters into query, for faster query)
            Dim bAllParams As Boolean = dictParameters.Count = SelectedParameters.Count

            Dim iStart As Integer
            ' The clear comes after bAllParams is taken, because that comparison needs the count
            ' built by GetParameters; the dictionary is rebuilt below from the result keys.
            dictParameters.Clear()

            For isel As Integer = 0 To SelectedStations.Count - 1
                Dim Stn As clsStation = dictStations(SelectedStations(isel))
                ' iStart is the last index of the parameter loop. It is 0 when all parameters are
                ' selected, giving one unfiltered query. Otherwise it is Count - 1, so 3 of 10
                ' selected gives three queries per station.
                iStart = IIf(bAllParams, 0, SelectedParameters.Count - 1)
                For iSelParams As Integer = 0 To iStart


                    'query SHOULD get all parameters selected IN ONE PARAMETER!!

                    'However, if I did get one param at a time, here's the constraint code:
                    Dim CName As String = ""
                    If bAllParams = False Then 'get one parameter at a time
                        CName = SelectedParameters(iSelParams)
                    End If
                    ' Progress counts queries done over total queries: the third of four stations
                    ' (isel 2) with three queries each reports 6 of 12.
                    If Not SetProgress(isel * (iStart + 1), SelectedStations.Count * (iStart + 1), String.Format("Getting results for {0}{1}; {2} values so far...", SelectedStations(isel), IIf(CName <> "", " (" & CName & ")", ""), lstData.Count)) Then
                        Return False
                    End If

                    With Stn
                        ' Timeout is held in seconds, while the proxy expects milliseconds.
                        StoretRes.Timeout = Timeout * 1000
                        ' Each reply is read into its own DataSet, so the loop below sees only this
                        ' query's rows.
                        Dim XM As New DataSet
                        ' The dates are sent as month/day/year text; an empty CName leaves the
                        ' characteristic unfiltered.
                        Dim s As String = CType(StoretRes.getResults(.AgencyCode, .SiteID, "", StartDate.ToString("MM/dd/yyyy"), EndDate.ToString("MM/dd/yyyy"), "", "", "", "", "", CName, ResultType)(0), System.Xml.XmlNode).OuterXml

                        XM.ReadXml(New System.IO.StringReader(s))

                        Dim SiteID As String = ""
                        Dim AgCode As String = ""
                        Dim StartTime As String = ""
                        Dim resultcomment As String = ""
                        Dim measureunit As String = ""
                        Dim pname As String = ""
                        Dim textval As String = ""
                        Dim ResultComm As String = ""
                        ' Date.MinValue and Double.MaxValue act as "missing" markers that the test
                        ' before each record add checks.
                        Dim stdate As Date = Date.MinValue
                        Dim measval As Double = Double.MaxValue

                        ' An empty reply has no tables: no results for this query.
                        If XM.Tables.Count = 0 Then Continue For
                        For Each drOrg As DataRow In XM.Tables("Organization").Rows
                            For Each drOD As DataRow In drOrg.GetChildRows("Organization_OrganizationDescription")
                                ' The last description row wins; the code is trimmed so that site
                                ' keys match those of GetStations.
                                AgCode = CStr(GetValue(drOD, "OrganizationIdentifier", "")).Trim
                            Next
                            For Each drA As DataRow In drOrg.GetChildRows("Organization_Activity") '5/2011; supposed to be => was Project_Activity
                                For Each drML As DataRow In drA.GetChildRows("Activity_MonitoringLocation")
                                    ' SiteID is built in the same agency:site form as the
                                    ' dictStations keys.
                                    SiteID = AgCode & ":" & GetValue(drML, "MonitoringLocationIdentifier", "")
                                Next
                                For Each drA1 As DataRow In drA.GetChildRows("Activity_ActivityDescription")
                                    If Not IsDBNull(drA1("ActivityStartDate")) Then
                                        ' The date and time are joined with a space and parsed by
                                        ' CDate; an empty time gives the date at midnight.
                                        stdate = CDate(drA1("ActivityStartDate") & " " & GetValue(drA1, "ActivityStartTime", ""))
                                    End If
                                Next
                                For Each drR As DataRow In drA.GetChildRows("Activity_Result")
                                    For Each drR1 As DataRow In drR.GetChildRows("Result_ResultDescription")
                                        ResultComm = GetValue(drR1, "ResultDetectionConditionText", "")
                                        ' Detection text becomes a qualifier: text containing
                                        ' NON-DETECT becomes "<", text containing ">" becomes ">",
                                        ' and empty or *TEXT stays as it is. Any other text trips
                                        ' Debug.Fail, which acts only in debug builds, and is kept
                                        ' unchanged.
                                        If ResultComm.Trim.ToUpper.Contains("NON-DETECT") Then
                                            ResultComm = "<"
                                        ElseIf ResultComm.Trim.ToUpper.Contains(">") Then
                                            ResultComm = ">"
                                        ElseIf ResultComm.Trim = "" OrElse ResultComm.Trim.ToUpper = "*TEXT" Then
                                            'do nothing; ResultComm is already set as such
                                        Else
                                            Debug.Fail("check this out: " & ResultComm)
                                        End If

                                        pname = CStr(GetValue(drR1, "CharacteristicName", "")).Trim
                                        Dim pfrac As String = CStr(GetValue(drR1, "ResultSampleFractionText", "")).Trim
                                        Debug.Assert(GetValue(drR1, "DataQuality", "") = "")

                                        For Each drRM As DataRow In drR1.GetChildRows("ResultDescription_ResultMeasure")
                                            measval = GetValue(drRM, "ResultMeasureValue", Double.MaxValue)
                                            measureunit = CStr(GetValue(drRM, "MeasureUnitCode", "")).Trim
                                            ' "ppb" is renamed "ug/l" so that both spellings fall
                                            ' under one parameter key.
                                            If measureunit = "ppb" Then measureunit = "ug/l"
                                            ' The key joins name, fraction and unit, such as
                                            ' "Phosphorus; Total; mg/l"; a missing part is dropped
                                            ' together with its separator.
                                            textval = pname & IIf(pfrac = "", "", "; " & pfrac) & IIf(measureunit = "", "", "; " & measureunit)

                                            If Not dictParameters.ContainsKey(textval) Then
                                                ' These keys differ from the bare characteristic
                                                ' names GetParameters used, so later lookups by
                                                ' parameter name see the new keys.
                                                dictParameters.Add(textval, New clsParameter("", textval, textval, pname, measureunit, 0, StartDate, EndDate, "", "", ""))
                                            End If
                                            ' A record needs a site, a date and a name, plus
                                            ' either a qualifier or a value, so a non-detect
                                            ' without a number is kept with measval at
                                            ' Double.MaxValue.
                                            If SiteID <> "" AndAlso stdate <> Date.MinValue AndAlso textval <> "" AndAlso (ResultComm <> "" OrElse measval <> Double.MaxValue) Then

                                                lstData.Add(New Project.clsDataRecord(SiteID, stdate, textval, measval, measureunit, ResultComm, Nothing, Nothing, AgCode, Nothing, Nothing, Nothing, Nothing, Nothing))
                                            End If
                                        Next
                                    Next
                                Next
                            Next
                        Next

                    End With
                Next

            Next
            Return True
        Catch ex As Exception
            LastException = ex
            ' Unlike the other methods, a failure here also sets Cancelled.
            Cancelled = True
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Sets DataCount either from the counts stored in dictParameters (QuickCount) or by asking the
    ''' result service once per agency, and per selected parameter when not all are selected.
    ''' </summary>
    Public Overrides Function GetResultCount(ByVal QuickCount As Boolean) As Boolean
        Try
            ' With nothing selected it returns False without resetting DataCount or LastException.
            If SelectedParameters.Count = 0 Then Return False

            LastException = Nothing
            Cancelled = False

            DataCount = 0

            If QuickCount Then
                ' A selected name missing from dictParameters throws, and the method returns
                ' False.
                For Each pn As String In SelectedParameters
                    Dim pt As clsParameter = dictParameters(pn)
                    DataCount += pt.Count
                    pt = Nothing
                Next
                Return True
            End If

            Dim ResultType As String = "regular"

            For Each ag As clsAgency In dictAgencies.Values
                Dim AgCode As String = ag.AgencyCode
                Dim Sites As String = ""
                ' The selected sites of one agency are joined with commas, for example "S1,S2", so
                ' each agency costs one count call per parameter query.
                For Each stn As clsStation In dictStations.Values
                    If SelectedStations.Contains(stn.StationID) Then
                        With stn
                            If .AgencyCode = AgCode Then
                                Sites += IIf(Sites = "", "", ",") & .SiteID
                            End If
                        End With
                    End If
                Next

                If Sites <> "" Then

                    Dim bAllParams As Boolean = dictParameters.Count = SelectedParameters.Count
                    Dim iStart As Integer = IIf(bAllParams, 0, SelectedParameters.Count - 1)
                    For iSelParams As Integer = 0 To iStart
                        Dim CName As String = IIf(bAllParams, "", SelectedParameters(iSelParams))
                        If Not SetProgress(iSelParams, iStart, "Getting result count...") Then Return False
                        ' The same all-or-one-at-a-time rule as GetResults decides whether CName
                        ' filters the count.
                        DataCount += StoretRes.getResultCount(AgCode, Sites, "", StartDate.ToString("MM/dd/yyyy"), EndDate.ToString("MM/dd/yyyy"), "", "", "", "", CName, "", ResultType)


                    Next
                End If

            Next


            Return True


        Catch ex As Exception
            LastException = ex
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Writes the node's outer XML to FileName, creating its folder first; False for append means
    ''' an existing file is overwritten.
    ''' </summary>
    Private Sub SaveXML(ByVal Xml As System.Xml.XmlNode, ByVal FileName As String)
        'Save to disk in case you want to send it off, or look at it in Excel, etc.
        Dim DirName As String = System.IO.Path.GetDirectoryName(FileName)
        If Not My.Computer.FileSystem.DirectoryExists(DirName) Then
            My.Computer.FileSystem.CreateDirectory(DirName)
        End If
        Dim sw As New System.IO.StreamWriter(FileName, False)
        sw.Write(Xml.OuterXml)
        sw.Close()

    End Sub

End Class
