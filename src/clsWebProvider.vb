' Serves as the shared base for web data providers. GetWebProvider picks a concrete subclass by
' enumProviderType and stamps its ProviderType; Initialize then stores the date range and
' selection lists. Subclasses fill the station, parameter, validation and series dictionaries and
' lstData through GetStations, GetParameters and GetResults, using the download and null-handling
' helpers here. SetProgress and GetProgress share private fields, so a running operation can post
' progress that a caller polls. Cancel sets a flag that SetProgress reports back, and Initialize
' or SetAreaOfInterest clear it before the next run.
Imports System.Drawing
Imports System.Net
Imports WRDB.Project

Public MustInherit Class clsWebProvider
    ''' <summary>
    ''' ISH and Integrated_Surface_Hourly both equal 1, and ISD and Integrated_Surface_Subhourly
    ''' both equal 2, so each pair of names compares equal.
    ''' </summary>
    Public Enum enumNCDCDataType
        Daily = 0
        ISH = 1
        ISD = 2
        Integrated_Surface_Hourly = 1
        Integrated_Surface_Subhourly = 2
    End Enum
    ''' <summary>
    ''' Set by GetWebProvider after construction; Initialize reads it to decide whether country and
    ''' state names are translated.
    ''' </summary>
    Public ProviderType As enumProviderType
    Public Enum enumProviderType
        Storet
        NwisQW
        NwisDV
        NwisIV
        Ncdc
        Cuahsi
        GaIcis
    End Enum
    Public NCDCDataType As enumNCDCDataType
    ''' <summary>
    ''' Result records collected by a subclass's GetResults.
    ''' </summary>
    Public lstData As New List(Of clsDataRecord)
    ''' <summary>
    ''' In seconds; DownloadWebPage multiplies by 1000, so the default 60 becomes a 60000 ms request
    ''' timeout.
    ''' </summary>
    Public Property Timeout As Integer = 60
    Public MustOverride ReadOnly Property Description() As String
    Public MustOverride ReadOnly Property URL() As String

    Public Class clsAgency
        Public Sub New(ByVal _AgencyCode As String, ByVal _AgencyName As String)
            AgencyCode = _AgencyCode
            AgencyName = _AgencyName
        End Sub
        Public AgencyCode As String
        Public AgencyName As String
        Public Color As String
        Public Letter As String
    End Class
    Public dictAgencies As New Dictionary(Of String, clsAgency)

    Public Class clsStation
        Public Sub New(ByVal _SiteID As String, ByVal _StationID As String, ByVal _StationName As String, ByVal _StationType As String, ByVal _AgencyCode As String, _
                       ByVal _AgencyName As String, ByVal _Latitude As String, ByVal _Longitude As String, Optional ByVal _FIPSCode As String = "", Optional ByVal _HUC As String = "", _
                       Optional ByVal _Elevation As String = "", Optional ByVal _Remarks As String = "")
            ' Every value is trimmed; FIPSCode and HUC first pass through TestNull, so Nothing or
            ' an empty argument becomes "" before trimming.
            SiteID = _SiteID.Trim
            StationID = _StationID.Trim
            StationName = _StationName.Trim
            StationType = _StationType.Trim
            AgencyCode = _AgencyCode.Trim
            AgencyName = _AgencyName.Trim
            Latitude = _Latitude.Trim
            Longitude = _Longitude.Trim
            FIPSCode = TestNull(_FIPSCode, "").Trim
            HUC = TestNull(_HUC, "").Trim
            Elevation = _Elevation.Trim
            Remarks = _Remarks.Trim
        End Sub
        Public SiteID As String
        Public StationID As String
        Public StationName As String
        Public StationType As String
        Public AgencyCode As String
        Public AgencyName As String
        Public Latitude As String
        Public Longitude As String
        Public FIPSCode As String
        Public HUC As String
        Public Elevation As String
        Public Remarks As String
    End Class
    Public dictStations As New SortedDictionary(Of String, clsStation)    'Key = {Agency Code}:{SiteID}
    Public dictParameters As New SortedDictionary(Of String, clsParameter)
    ''' <summary>
    ''' Keyed by "{FieldName} ~ {ValidValue}" as built in AddValidate, so each field/value pair is
    ''' stored once.
    ''' </summary>
    Public dictValidates As New Dictionary(Of String, clsValidate)
    Public dictNetworks As New Dictionary(Of String, HISCentral.ServiceInfo)
    Public dictSeries As New SortedDictionary(Of String, HISCentral.SeriesRecord)

    Public Class clsParameter
        Public Sub New(ByVal _SiteID As String, ByVal _ParmID As String, ByVal _PCode As String, ByVal _ParmName As String, ByVal _Units As String, ByVal _Count As Integer, _
                       ByVal _StartDate As Date, ByVal _EndDate As Date, Optional ByVal _WQX_CharacteristicName As String = "", Optional ByVal _WQX_ResultSampFraction As String = "", _
                       Optional ByVal _WQX_ResultMeasureUnit As String = "")
            SiteID = _SiteID
            ParmID = _ParmID
            PCode = _PCode
            ParmName = _ParmName
            Units = _Units
            Count = _Count
            StartDate = _StartDate
            EndDate = _EndDate
            WQX_CharacteristicName = _WQX_CharacteristicName
            WQX_ResultSampFraction = _WQX_ResultSampFraction
            WQX_ResultMeasureUnit = _WQX_ResultMeasureUnit
        End Sub
        Public SiteID As String
        Public ParmID As String
        Public PCode As String
        Public ParmName As String
        Public Units As String
        Public Count As Integer
        Public StartDate As Date
        Public EndDate As Date
        Public WQX_CharacteristicName As String
        Public WQX_ResultSampFraction As String
        Public WQX_ResultMeasureUnit As String
    End Class

    Public Class clsValidate
        Public Sub New(ByVal _FieldName As String, ByVal _ValidValue As String)
            FieldName = _FieldName
            ValidValue = _ValidValue
        End Sub
        Public FieldName As String
        Public ValidValue As String
    End Class

    Public Property SelectedCountryAbbrev As String
    Public Property SelectedStateAbbrev As String

    Public Overridable Property AreaOfInterest As RectangleF
    ''' <summary>
    ''' Clears LastException and Cancelled so a new area search starts without the previous run's
    ''' error or cancel state.
    ''' </summary>
    Public Sub SetAreaOfInterest(ByVal AOI As RectangleF)
        LastException = Nothing
        Cancelled = False
        AreaOfInterest = AOI
    End Sub
    Public Sub Initialize(ByVal _StartDate As Date, ByVal _EndDate As Date, ByVal _NCDCDataType As enumNCDCDataType, ByVal _SelectedCountry As String, _
        ByVal _SelectedState As String, ByVal _SelectedNetworkIDs As List(Of Integer), ByVal _SelectedStations As List(Of String), _
        ByVal _SelectedParameters As List(Of String), ByVal _SelectedSeries As List(Of HISCentral.SeriesRecord))
        StartDate = _StartDate
        EndDate = _EndDate
        NCDCDataType = _NCDCDataType
        ' Only NCDC translates names to codes. The country name is uppercased before lookup, but
        ' the state name is used as given. A name missing from the resource table makes the
        ' dictionary indexer throw KeyNotFoundException.
        If ProviderType = enumProviderType.Ncdc AndAlso _SelectedCountry <> "" And _SelectedState <> "" Then
            SelectedCountryAbbrev = GetCountryCodes()(_SelectedCountry.ToUpper)
            SelectedStateAbbrev = GetStateCodes()(_SelectedState)
        End If
        SelectedNetworkIDs = _SelectedNetworkIDs
        SelectedStations = _SelectedStations
        SelectedParameters = _SelectedParameters
        SelectedSeries = _SelectedSeries
        ' Resetting these last readies the provider for a fresh run after any earlier failure or
        ' Cancel.
        LastException = Nothing
        Cancelled = False
    End Sub
    Public Property StartDate As Date
    Public Property EndDate As Date
    Public Property SelectedStations As New List(Of String)
    Public Property SelectedParameters As New List(Of String)
    Public Property SelectedSeries As New List(Of HISCentral.SeriesRecord)
    Public Property SelectedNetworkIDs As New List(Of Integer)
    Public Property DataCount As Integer
    Public Property LastException As Exception

    Public MustOverride Function GetStations(Optional ByVal NameFilter As String = "") As Boolean
    Public MustOverride Function GetParameters(Optional ByVal NameFilter As String = "") As Boolean
    ''' <summary>
    ''' Default for providers without a count query: DataCount is set to -1 and True is returned so
    ''' the caller carries on.
    ''' </summary>
    Public Overridable Function GetResultCount(ByVal QuickCount As Boolean) As Boolean
        DataCount = -1
        Return True
    End Function
    Public MustOverride Function GetResults() As Boolean

    Public Shared Function GetCountryCodes() As Dictionary(Of String, String)
        Dim dictCodes As New Dictionary(Of String, String)
        ' LF characters are removed and rows split on CR, so CRLF-terminated resource text yields
        ' one row per line. The table is reparsed on every call.
        Dim aryRows() As String = My.Resources.CountryCodes.Replace(vbLf, "").Split(vbCr)
        For Each Row As String In aryRows
            Dim aryCode() As String = Row.Split(";")
            ' Rows must be exactly "key;value"; other rows are skipped, while a repeated key makes
            ' Dictionary.Add throw.
            If aryCode.Length = 2 Then dictCodes.Add(aryCode(0), aryCode(1))
        Next
        Return dictCodes
    End Function

    Public Shared Function GetStateCodes() As Dictionary(Of String, String)
        Dim dictStateCodes As New Dictionary(Of String, String)
        Dim aryRows() As String = My.Resources.StateCodes.Replace(vbLf, "").Split(vbCr)
        For Each Row As String In aryRows
            Dim aryCode() As String = Row.Split(";")
            If aryCode.Length = 2 Then dictStateCodes.Add(aryCode(0), aryCode(1))
        Next
        Return dictStateCodes
    End Function

    Public Shared Function GetWebProvider(ByVal ProviderType As enumProviderType) As clsWebProvider
        Dim Provider As clsWebProvider = Nothing
        Select Case ProviderType
            Case enumProviderType.Cuahsi : Provider = New clsCuahsi
            Case enumProviderType.GaIcis : Provider = New clsIcis
            Case enumProviderType.NwisDV : Provider = New clsNwisDv
            Case enumProviderType.NwisIV : Provider = New clsNwisIV
            Case enumProviderType.NwisQW : Provider = New clsNwisQw
            Case enumProviderType.Ncdc : Provider = New clsNcdc
            Case enumProviderType.Storet : Provider = New clsStoret
        End Select
        ' ProviderType is stored on the instance so later calls such as Initialize can branch on
        ' it.
        Provider.ProviderType = ProviderType
        Return Provider
    End Function

#Region "Progress Properties and Methods"
    Public Property dictFIPS As Dictionary(Of String, String)
    Private ProgressPct As Integer
    Private ProgressText As String
    Private ProgressUpdated As Boolean = False
    Protected Function SetProgress(ByVal Count As Integer, ByVal MaxCount As Integer, ByVal Text As String) As Boolean
        'Returns True if OK to continue; False if Cancel has been called
        ProgressUpdated = True
        ' MaxCount of 0 is treated as 1 to avoid dividing by zero. The Double result is converted
        ' to Integer with rounding, e.g. Count 3 of MaxCount 8 gives 37.5, stored as 38.
        ProgressPct = Count * 100.0 / IIf(MaxCount = 0, 1, MaxCount)
        ProgressText = Text
        Return Not Cancelled
    End Function
    ''' <summary>
    ''' Text-only update: reports 0 percent but still returns the cancel state.
    ''' </summary>
    Protected Function SetProgress(ByVal Text As String) As Boolean
        Return SetProgress(0, 1, Text)
    End Function
    Public Function GetProgress(ByRef Pct As Integer, ByRef Text As String) As Boolean
        'Returns True if progress has been updated
        If Not ProgressUpdated Then Return False
        Pct = ProgressPct
        Text = ProgressText
        ProgressUpdated = False
        Return True
    End Function
#End Region

    ''' <summary>
    ''' Stays True after Cancel until Initialize or SetAreaOfInterest clears it.
    ''' </summary>
    Public Property Cancelled As Boolean = False
    Public Sub Cancel()
        Cancelled = True
    End Sub

#Region "Helper Methods"
    Protected Function ColumnExists(ByRef Dataset As DataSet, ByVal TableName As String, ByVal ColumnName As String) As Boolean
        Return Dataset IsNot Nothing AndAlso Dataset.Tables.Contains(TableName) AndAlso Dataset.Tables(TableName).Columns.Contains(ColumnName)
    End Function
    Protected Function GetValue(ByVal dr As DataRow, ByVal ColumnName As String, Optional ByVal DefaultValue As Object = "") As Object
        ' A missing column, or a value TestNull treats as empty, yields DefaultValue.
        If dr.Table.Columns.Contains(ColumnName) Then Return TestNull(dr.Item(ColumnName), DefaultValue)
        Return DefaultValue
    End Function
    Public Shared Function TestNull(ByVal Value As Object, ByVal DefaultValue As Object) As Object
        ' DBNull, Nothing, an empty string, or a numeric value equal to Single.MinValue all count
        ' as missing and give DefaultValue.
        If IsDBNull(Value) OrElse IsNothing(Value) OrElse (TypeOf (Value) Is String AndAlso Value = "") OrElse (IsNumeric(Value) AndAlso Value = Single.MinValue) Then Return DefaultValue Else Return Value
    End Function
    Protected Sub AddValidate(ByVal FieldName As String, ByVal ValidValue As String)
        Dim key As String = FieldName & " ~ " & ValidValue
        ' Empty values and already-recorded pairs are ignored.
        If ValidValue <> "" AndAlso Not dictValidates.ContainsKey(key) Then dictValidates.Add(key, New clsValidate(FieldName, ValidValue))
    End Sub

    ''' <summary>
    ''' Returns False only when the download fails or a non-404 exception occurs. A response
    ''' starting with "Error 400" returns True with an empty DataSet; XML that cannot be parsed
    ''' returns True with ds set to Nothing. Callers must therefore check ds for Nothing and for
    ''' empty tables.
    ''' </summary>
    Protected Function DownloadNwisData(ByVal URL As String, ByRef ds As DataSet) As Boolean
        Dim FileName As String = My.Computer.FileSystem.GetTempFileName
        Try
            ds = New DataSet
            If Not DownloadWebPage(URL, FileName) Then Return False 'WebpageDownload timeout, error accessing URL, etc.
            If System.IO.File.ReadAllText(FileName).StartsWith("Error 400") Then Return True 'Query took too long
            ds.ReadXml(FileName)
            Return True
        Catch xmlEx As System.Xml.XmlException 'Usually occurs when site id or parameter code provided is invalid
            ds = Nothing
            Return True
        Catch ex As System.Exception
            ' A 404 is treated like an invalid site or parameter and still returns True, leaving
            ' ds as the DataSet created above.
            Return ex.Message.Contains("(404)") 'Error 404 = requested page not found; usually occurs when site id or parameter code provided is invalid
        Finally
            ' Runs on every path, including the early returns, so the temp file is always removed.
            My.Computer.FileSystem.DeleteFile(FileName)
        End Try
    End Function

    ''' <summary>
    ''' Text variant: any exception, including a failed read, gives False with FileContents set to
    ''' "".
    ''' </summary>
    Protected Function DownloadNwisData(ByVal URL As String, ByRef FileContents As String) As Boolean
        Dim FileName As String = My.Computer.FileSystem.GetTempFileName
        Try
            If Not DownloadWebPage(URL, FileName) Then Return False 'Timeout or error accessing URL
            FileContents = My.Computer.FileSystem.ReadAllText(FileName)
            Return True
        Catch ex As System.Exception
            FileContents = ""
            Return False
        Finally
            My.Computer.FileSystem.DeleteFile(FileName)
        End Try
    End Function

    Protected Function DownloadWebPage(ByVal URL As String, ByVal FileName As String) As Boolean
        If Not UCase(URL) Like "HTTP://*" AndAlso Not UCase(URL) Like "HTTPS://*" Then URL = "http://" & URL
        Try
            Dim wreq As HttpWebRequest = WebRequest.Create(New Uri(URL))
            With wreq
                .Timeout = Timeout * 1000 'milliseconds
                ' FileMode.Create truncates the temp file from GetTempFileName. The Using block
                ' closes the response and both streams even if reading fails.
                Using wr As WebResponse = .GetResponse(), fs As New System.IO.FileStream(FileName, System.IO.FileMode.Create), rs As System.IO.Stream = wr.GetResponseStream()
                    Dim iReadCount As Integer
                    Dim buffer(1023) As Byte
                    Do
                        ' Copies in 1 KB chunks until Read returns 0 at end of stream.
                        iReadCount = rs.Read(buffer, 0, buffer.Length)
                        If iReadCount > 0 Then fs.Write(buffer, 0, iReadCount)
                    Loop Until iReadCount <= 0
                End Using
            End With
            Return True
        Catch wex As WebException
            Return False
        End Try
    End Function
#End Region

End Class
