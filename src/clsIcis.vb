' Reads stations, parameters and measured results from a remote ICIS database and fills the shared
' dictionaries and list it inherits from its web-provider base class. GetStations must run first:
' it creates the project and its MySQL connection, which GetParameters and GetResults reuse.
' GetParameters stores a result count and a date range for each parameter of the selected
' stations, and GetResultCount later adds up those counts without querying. Each query method
' clears its target collection, checks Cancelled once per row, and reports failure by setting
' LastException and returning False rather than throwing.
Imports System.Data.Common
Imports WRDB.Project
Imports WRDB.DBProviders

Public Class clsIcis
    Inherits clsWebProvider

    ''' <summary>
    ''' GetStations creates this project, and GetParameters and GetResults use its DB. If either
    ''' runs before a successful GetStations, the reference is Nothing and the method falls into its
    ''' catch block.
    ''' </summary>
    Private WithEvents IcisProject As clsProject

    Public Overrides ReadOnly Property Description() As String
        Get
            Return "Georgia EPD ICIS/NPDES (Environmental Protection Division Integrated Compliance Information System/National Pollutant Discharge Elimination System) database is currently under development and is only available to Georgia EPD personnel (other users will get an error message). It contains historic data from DMRs (Discharge Monitoring Reports) that have been entered into the EPA ICIS/NPDES database. See also http://reports.example"
        End Get
    End Property

    Public Overrides ReadOnly Property URL() As String
        Get
            Return "http://reports.example"
        End Get
    End Property

    Public Overrides Function GetStations(Optional ByVal NameFilter As String = "") As Boolean

        Cancelled = False
        Dim dt As DbDataReader = Nothing
        Try
            IcisProject = New clsProject("ICIS", True, "")
            With IcisProject
                ' The server host depends on whether a debugger is attached. The user name and
                ' password come from application settings.
                .DB = clsDB.GetDataProvider(clsDB.enumDBType.MySQL, IIf(Debugger.IsAttached, "192.168.0.254x", "dbserver.example"), "icis", My.Settings.IcisUserName, My.Settings.IcisPassword, 30)
                ' A failed connection test throws here, and the catch block turns that into a
                ' False return with LastException set.
                If Not .DB.TestConnection Then Throw New DataException("Unable to connect to database server; you may not have permission to view these data: " & .DB.DataSource)

                dictStations.Clear()
                dictAgencies.Clear()
                SetProgress(0, -1, "Querying database...")

                Dim strSql As String = ""
                With AreaOfInterest
                    ' Latitude is bounded by the area's Top and Bottom and longitude by its Left
                    ' and Right. These values are written straight into the SQL text.
                    strSql = String.Format("SELECT Station_ID,Station_Name,Station_Type,Latitude,Longitude,FIPS_Code,HUC " & _
                        "FROM Stations WHERE Latitude BETWEEN {0} AND {1} AND Longitude BETWEEN {2} AND {3}", .Top, .Bottom, .Left, .Right)
                End With
                dt = .DB.ExecuteReader(strSql, CommandBehavior.Default)
                While Not dt Is Nothing And dt.Read
                    Dim StationID As String = TestNull(dt.GetValue(0), "")
                    Dim StationName As String = TestNull(dt.GetValue(1), "")
                    Dim StationType As String = TestNull(dt.GetValue(2), "")
                    Dim Latitude As Single = TestNull(dt.GetValue(3), 0)
                    ' Longitudes are forced negative, so 84.4 and -84.4 both become -84.4.
                    Dim Longitude As Single = -Math.Abs(TestNull(dt.GetValue(4), 0))
                    Dim County As String = TestNull(dt.GetValue(5), "")
                    Dim HUC As String = TestNull(dt.GetValue(6), "")
                    ' A row is dropped if it has no ID, if either coordinate is within 0.5 of
                    ' zero, or if either is out of range. For example, a latitude of 0.3 drops the
                    ' row even when the ID is present.
                    If StationID <> "" And Math.Abs(Latitude) > 0.5 And Math.Abs(Longitude) > 0.5 And _
                            Math.Abs(Latitude) < 90 And Math.Abs(Longitude) < 180 Then
                        ' The name filter is a case-insensitive substring match on the trimmed
                        ' filter. A duplicate station ID makes Add throw, and the whole call then
                        ' returns False.
                        If NameFilter = "" OrElse StationName.ToUpper.Contains(NameFilter.Trim.ToUpper) Then _
                            dictStations.Add(StationID, New clsStation(StationID, StationID, StationName, StationType, "EPD", "GaEPD", Latitude, Longitude, County, HUC, "", ""))
                    End If

                    ' Returning here still runs the Finally block, which closes the reader.
                    If Cancelled Then Return False
                End While
                dt.Close()
                ' Every station is credited to this one agency, which is added once after the
                ' loop.
                dictAgencies.Add("EPD", New clsAgency("EPD", "GaEPD"))

            End With

            Return True
        Catch ex As Exception
            LastException = ex
            Return False
        Finally
            If Not dt Is Nothing Then dt.Close()
        End Try

    End Function

    Public Overrides Function GetParameters(Optional ByVal NameFilter As String = "") As Boolean

        Dim dt As DbDataReader = Nothing
        Try
            LastException = Nothing
            Cancelled = False
            dictParameters.Clear()
            Dim strStationIDs As String = ""
            For Each StationID As String In SelectedStations
                ' Builds a quoted, comma-separated list with any apostrophes doubled, so IDs A and
                ' O'B give 'A','O''B'.
                strStationIDs &= IIf(strStationIDs = "", "", ",") & "'" & StationID.Replace("'", "''") & "'"
            Next
            If Not strStationIDs = "" Then
                With IcisProject.DB
                    ' Groups the selected stations' Master rows by parameter code. This yields
                    ' each code's name, units, result count, and earliest and latest date.
                    dt = .ExecuteReader( _
                        "SELECT Dta.PCode, Anal_Name, Units, Count(Dta.Result) AS Count, " & _
                        "MIN(Dta.Date_Time) AS Mindate, MAX(Dta.Date_Time) AS MaxDate FROM " & _
                        "(SELECT * FROM Master WHERE Station_ID IN ({0})) Dta,PCodes " & _
                        "WHERE Dta.PCode=PCodes.PCode GROUP BY Dta.PCode", strStationIDs)
                    While Not dt Is Nothing And dt.Read
                        Dim PCodeID As String = TestNull(dt.GetValue(0), "")
                        Dim PCodeName As String = TestNull(dt.GetValue(1), "")
                        Dim Units As String = TestNull(dt.GetValue(2), "")
                        Dim Count As String = TestNull(dt.GetValue(3), "")
                        Dim MinDate As String = TestNull(dt.GetValue(4), "")
                        Dim MaxDate As String = TestNull(dt.GetValue(5), "")
                        If NameFilter.Trim = "" OrElse PCodeName.ToUpper.Contains(NameFilter.Trim.ToUpper) Then _
                            dictParameters.Add(PCodeID, New clsParameter("", PCodeID, PCodeID, PCodeName, Units, CInt(Count), CDate(MinDate), CDate(MaxDate), "", "", ""))
                        If Cancelled Then Return False
                    End While
                    dt.Close()
                End With
            End If
            ' When no stations are selected, nothing is queried, dictParameters stays empty, and
            ' the call still returns True.
            Return True

        Catch ex As Exception
            LastException = ex
            Return False
        Finally
            If Not dt Is Nothing Then dt.Close()
        End Try

    End Function

    Public Overrides Function GetResults() As Boolean

        Try
            LastException = Nothing
            Cancelled = False
            lstData.Clear()
            Dim strStationIDs As String = ""
            For Each StationID As String In SelectedStations
                strStationIDs &= IIf(strStationIDs = "", "", ",") & "'" & StationID.Replace("'", "''") & "'"
            Next
            Dim strPCodeIDs As String = ""
            For Each PCodeID As String In SelectedParameters
                strPCodeIDs &= IIf(strPCodeIDs = "", "", ",") & "'" & PCodeID.Replace("'", "''") & "'"
            Next
            ' Both lists must be non-empty. Otherwise lstData stays cleared and True is returned.
            If Not strStationIDs = "" AndAlso Not strPCodeIDs = "" Then
                Dim dt As New clsDataTable(IcisProject, "Master")
                ' The filter combines the station list, the code list and a BETWEEN range from
                ' StartDate to EndDate. Each date bound is rendered by the provider's DateTime
                ' method.
                For Each dr As clsDataRecord In dt.SelectRecords( _
                        String.Format("Station_ID IN ({0}) AND PCode IN ({1}) AND Date_Time BETWEEN {2} AND {3}", _
                            strStationIDs, strPCodeIDs, IcisProject.DB.DateTime(StartDate), IcisProject.DB.DateTime(EndDate)), "")
                    With dr
                        ' Each matching record is copied field by field into a new clsDataRecord
                        ' before it is added to lstData.
                        lstData.Add(New clsDataRecord(.StationID, .DateTime, .PCode, .Result, .CCode, .RCode, .LEWPct, .DepthM, .Agency, _
                            .Validated, .TrackID, .LCode, .SCode, .QCode))
                    End With
                    If Cancelled Then Return False
                Next
            End If

            Return True

        Catch ex As Exception
            LastException = ex
            Return False
        End Try

    End Function

    Public Overrides Function GetResultCount(ByVal QuickCount As Boolean) As Boolean

        Cancelled = False
        DataCount = 0
        ' Sums the counts that GetParameters stored instead of querying the database. For example,
        ' selected parameters with counts 10 and 5 give a DataCount of 15.
        For Each PCodeID As String In SelectedParameters
            With dictParameters.Item(PCodeID)
                DataCount += .Count
            End With
        Next
        Return True

    End Function

End Class
