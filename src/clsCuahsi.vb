' Connects the WRDB web-provider framework to a hydrologic catalog service, HISCentralService, and
' its WaterOneFlow value services. Setting AreaOfInterest loads the networks in the box into
' dictNetworks. GetStations builds the series catalog through GetSeries and derives stations and
' agencies from it. GetParameters narrows that catalog to SelectedStations, while GetResultCount
' and GetResults work over SelectedSeries. So the area is set and networks selected before
' stations are listed, and series are selected before results are fetched.
Imports System.IO
Imports System.Text
Imports System.Math
Imports System.Drawing
Imports WRDB.Project

Public Class clsCuahsi
    Inherits clsWebProvider

    Public Overrides ReadOnly Property Description() As String
        Get
            Return "CUAHSI (Consortium of Universities for the Advancement of Hydrologic Science, Inc.) provides web services to access many types of data including USEPA STORET water quality data, NWS NCDC weather data, USGS NWIS streamflow, water quality, and groundwater levels, and many other national, regional and local data repositories. For information see: http://his.cuahsi.org."
        End Get
    End Property

    Public Overrides ReadOnly Property URL() As String
        Get
            Return "http://his.cuahsi.org"
        End Get
    End Property

    ''' <summary>
    ''' Two clients are kept so that GetResults can retry a series with the 1.1 client when the 1.0
    ''' call throws. Both are pointed at each series' ServURL before use.
    ''' </summary>
    Private WithEvents Cuahsi_1_0 As New Cuahsi_1_0.WaterOneFlow
    Private WithEvents Cuahsi_1_1 As New Cuahsi_1_1.WaterOneFlow
    Private WithEvents HISCentralService As New HISCentral.hiscentral


    ''' <summary>
    ''' Setting the area queries the networks in the box again and replaces dictNetworks, keyed by
    ''' NetworkName. An empty rectangle only stores the value and leaves dictNetworks as it was.
    ''' </summary>
    Public Overrides Property AreaOfInterest() As RectangleF
        Get
            Return MyBase.AreaOfInterest
        End Get
        Set(ByVal value As RectangleF)
            MyBase.AreaOfInterest = value

            Cancelled = False

            If value.IsEmpty Then
                Return
            Else
                Dim NetworksInBox As HISCentral.ServiceInfo()

                ' Edges are read back from the stored property, so this call sees the value just
                ' assigned. Top and Bottom are passed in the same roles GetSeries gives to ymin
                ' and ymax.
                NetworksInBox = HISCentralService.GetServicesInBox2(AreaOfInterest.Left, AreaOfInterest.Top, AreaOfInterest.Right, AreaOfInterest.Bottom)

                dictNetworks.Clear()

                For i As Integer = 0 To NetworksInBox.Length - 1
                    dictNetworks.Add(NetworksInBox(i).NetworkName, NetworksInBox(i))
                Next
            End If
        End Set
    End Property


    ''' <summary>
    ''' Rebuilds the station, agency and parameter lists from the series catalog. Returns False when
    ''' GetSeries finds no selected networks or no series, and the lists are then left empty.
    ''' </summary>
    Public Overrides Function GetStations(Optional ByVal NameFilter As String = "") As Boolean
        Cancelled = False
        dictStations.Clear()
        dictAgencies.Clear()
        dictParameters.Clear()

        If Not GetSeries() Then Return False

        For Each series As HISCentral.SeriesRecord In dictSeries.Values
            With series
                Dim StationCode As String = .location

                ' Several series share one location, so only the first series seen for a station
                ' is used. Its ServCode is the network name, and it stays the agency name when
                ' dictNetworks has no Title for it.
                If Not dictStations.ContainsKey(StationCode) Then

                    Dim NetworkName As String = .ServCode
                    Dim AgencyName As String = .ServCode
                    Dim StationAltNumber As String = ""
                    Dim GeoCode As String = ""
                    Dim ElevationDatumCode As String = ""

                    If dictNetworks.ContainsKey(NetworkName) Then AgencyName = dictNetworks.Item(NetworkName).Title

                    ' NameFilter is a case-insensitive substring test on Sitename, so the filter
                    ' "creek" keeps "BEAR CREEK AT X". The location serves as both the station ID
                    ' and the alternate ID.
                    If NameFilter = "" OrElse .Sitename.ToUpper.Contains(NameFilter.ToUpper) Then
                        dictStations.Add(StationCode, New clsStation(.location, .location, .Sitename, "", NetworkName, AgencyName, .latitude, .longitude, ElevationDatumCode, "", "", ""))

                        If Not dictAgencies.ContainsKey(NetworkName) Then dictAgencies.Add(NetworkName, New clsAgency(NetworkName, AgencyName))

                    End If

                End If
            End With
        Next


        Return True
    End Function

    ''' <summary>
    ''' Reads the catalog loaded by the last GetStations, so it must follow that call. Each VarCode
    ''' is kept once, from the first matching series, so its ValueCount and dates describe that one
    ''' series only.
    ''' </summary>
    Public Overrides Function GetParameters(Optional ByVal NameFilter As String = "") As Boolean
        Cancelled = False
        dictParameters.Clear()

        'get parameters for selected stations
        For Each series As HISCentral.SeriesRecord In dictSeries.Values
            With series
                Dim StationCode As String = .location
                Dim ParameterCode As String = .VarCode

                If SelectedStations.Contains(StationCode) Then
                    If NameFilter = "" OrElse .VarName.ToUpper.Contains(NameFilter.ToUpper) Then
                        If Not dictParameters.ContainsKey(ParameterCode) Then dictParameters.Add(ParameterCode, New clsParameter(.location, .VarCode, ParameterCode, .VarName, "", .ValueCount, .beginDate, .endDate, "", "", ""))
                    End If
                End If
            End With
        Next

        Return True
    End Function


    ''' <summary>
    ''' The base count runs first. A quick count then overwrites DataCount from the catalog without
    ''' calling any value service, so series of 120 and 30 values give 150, and no selection gives
    ''' zero.
    ''' </summary>
    Public Overrides Function GetResultCount(ByVal QuickCount As Boolean) As Boolean
        Cancelled = False

        MyBase.GetResultCount(QuickCount)

        If QuickCount Then
            ' A quick count adds up the catalog ValueCount of each selected series.
            DataCount = 0
            For Each oSeries As HISCentral.SeriesRecord In SelectedSeries
                With oSeries
                    DataCount = DataCount + .ValueCount
                End With
            Next
        End If

        Return True
    End Function

    ''' <summary>
    ''' Fetches values one series at a time and appends records to lstData. Any exception is stored
    ''' in LastException and ends the run with False, while records already added stay in lstData.
    ''' </summary>
    Public Overrides Function GetResults() As Boolean
        Try
            Cancelled = False

            Dim idx As Integer = 0
            Dim iSeries As Integer = 0

            lstData.Clear()

            For Each mSeries As HISCentral.SeriesRecord In SelectedSeries
                With mSeries
                    ' A False from SetProgress stops the run. The message shows the first 25
                    ' characters of the site name, the conceptKeyword or else the VarName, and the
                    ' running value count idx.
                    If Not SetProgress(iSeries, SelectedSeries.Count - 1, String.Format("Getting results for {0} ({1}); {2} values so far...", Left(.Sitename, 25), If(.conceptKeyword = "", .VarName.Trim, .conceptKeyword.Trim), idx)) Then Return False
                    iSeries = iSeries + 1

                    Me.Cuahsi_1_0.Url = .ServURL
                    Me.Cuahsi_1_1.Url = .ServURL

                    Dim xmlData As New DataSet
                    Dim strValues As String = ""
                    Try
                        ' Dates are sent as midnight timestamps. If the 1.0 call throws for any
                        ' reason, the same request goes to the 1.1 client, and a failure there
                        ' reaches the outer handler.
                        strValues = Me.Cuahsi_1_0.GetValues(.location, .VarCode, StartDate.ToString("yyyy-MM-ddT00:00:00"), EndDate.ToString("yyyy-MM-ddT00:00:00"), "")
                    Catch ex As Exception
                        strValues = Me.Cuahsi_1_1.GetValues(.location, .VarCode, StartDate.ToString("yyyy-MM-ddT00:00:00"), EndDate.ToString("yyyy-MM-ddT00:00:00"), "")
                    End Try

                    ' ReadXml infers tables from the element names in the response, which is why
                    ' sitecode, variable and value are looked up as tables below.
                    xmlData.ReadXml(New MemoryStream(New System.Text.ASCIIEncoding().GetBytes(strValues)))

                    ' Without site and variable codes the record keys can't be built, so the whole
                    ' run returns False, not just this series.
                    If Not ColumnExists(xmlData, "sitecode", "sitecode_Text") OrElse Not ColumnExists(xmlData, "variablecode", "variablecode_Text") Then Return False

                    Dim strStation As String = ""
                    With xmlData.Tables("sitecode").Rows.Item(0)
                        ' The station key is Network:code, so network ABC and code 0123 give
                        ' "ABC:0123".
                        strStation = .Item("Network") & ":" & .Item("sitecode_Text")
                    End With
                    Dim strStationName As String = xmlData.Tables("sourceInfo").Rows.Item(0).Item("siteName")

                    Dim strParameter As String = ""
                    With xmlData.Tables("variablecode").Rows.Item(0)
                        ' The parameter key is vocabulary:code, and "/DataType=" plus the type is
                        ' added when the variable has one, as in "V:10/DataType=Average".
                        strParameter = .Item("vocabulary") & ":" & .Item("variablecode_Text")
                    End With
                    With xmlData.Tables("variable").Rows.Item(0)
                        Dim strDataType As String = ""
                        If ColumnExists(xmlData, "variable", "dataType") Then
                            strDataType = TestNull(.Item("dataType"), "")
                        End If

                        If Not String.IsNullOrEmpty(strDataType) Then
                            strParameter = strParameter & "/DataType=" & .Item("dataType")
                        Else
                            Debug.Print("not")
                        End If

                    End With
                    Dim strParamName As String = xmlData.Tables("variable").Rows.Item(0).Item("variableName")

                    Dim strUnits As String = ""
                    ' Units are optional and stay empty when the response has no unitsAbbreviation
                    ' column.
                    If ColumnExists(xmlData, "units", "unitsAbbreviation") Then
                        strUnits = xmlData.Tables("units").Rows.Item(0).Item("unitsAbbreviation")
                    End If

                    Dim strQuality As String = ""

                    ' Values are read only when both keys are set and the value table has DateTime
                    ' and Value_Text columns. Otherwise this series adds nothing and the loop
                    ' moves on.
                    If strStation <> "" AndAlso strParameter <> "" AndAlso ColumnExists(xmlData, "value", "DateTime") AndAlso ColumnExists(xmlData, "value", "Value_Text") Then
                        With xmlData.Tables("value")
                            Dim daDateTime As DateTime
                            Dim strValue As String
                            Dim strRem As String

                            For i As Integer = 0 To .Rows.Count - 1
                                daDateTime = .Rows.Item(i).Item("DateTime")
                                strValue = .Rows.Item(i).Item("Value_Text")
                                strRem = ""
                                If ColumnExists(xmlData, "value", "censorCode") Then
                                    strRem = TestNull(.Rows.Item(i).Item("censorCode"), "")
                                End If

                                ' Censor codes become remark symbols through chained replacements
                                ' applied in order to the whole string. For example, "lt" becomes
                                ' "<", "nc" becomes empty and "pnq" becomes "P".
                                If strRem <> "" Then strRem = strRem.Replace("lt", "<").Replace("gt", ">").Replace("nc", "").Replace("nd", "<").Replace("pnq", "P")

                                lstData.Add(New clsDataRecord(strStation, daDateTime, strParameter, strValue, Nothing, strRem, Nothing, strQuality, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing))
                                idx += 1
                            Next

                            ' Units are attached only when a parameter with this exact key is
                            ' already listed.
                            If dictParameters.ContainsKey(strParameter) Then dictParameters.Item(strParameter).Units = strUnits
                        End With
                    End If

                End With
            Next
        Catch ex As Exception
            LastException = ex
            Return False
        End Try

        Return True
    End Function

    ''' <summary>
    ''' Loads into dictSeries the catalog of series for the area, SelectedNetworkIDs and date range.
    ''' Returns False when no networks are selected or the catalog is empty, and passes any service
    ''' error up to the caller.
    ''' </summary>
    Private Function GetSeries() As Boolean
        Try
            dictSeries.Clear()

            Dim oSeries As HISCentral.SeriesRecord()

            If SelectedNetworkIDs.Count = 0 Then Return False

            Dim oBox As New HISCentral.Box

            With oBox
                .xmin = AreaOfInterest.Left
                .xmax = AreaOfInterest.Right
                .ymin = AreaOfInterest.Top
                .ymax = AreaOfInterest.Bottom
            End With

            oSeries = HISCentralService.GetSeriesCatalogForBox(oBox, "", SelectedNetworkIDs.ToArray, StartDate.ToString("MM/dd/yyyy"), EndDate.ToString("MM/dd/yyyy"))
            If oSeries.Length = 0 Then Return False

            Dim lstServices As New List(Of String)

            Dim name As String = ""

            For i As Integer = 0 To oSeries.Length - 1
                With oSeries(i)
                    ' Series are keyed by service, variable, location, medium, data type, value
                    ' type and time units joined with "/". Catalog rows that repeat all seven
                    ' values keep only the first.
                    name = .ServCode & "/" & .VarName & "/" & .location & "/" & .samplemedium & "/" & .datatype & "/" & .valuetype & "/" & .timeunits
                    If Not dictSeries.ContainsKey(name) Then dictSeries.Add(name, oSeries(i))
                    If Not lstServices.Contains(.ServCode) Then
                        lstServices.Add(.ServCode)
                    End If
                End With
            Next

            Return True
        Catch ex As Exception
            Throw
        End Try

    End Function

End Class
