Namespace Global.WRDB.Project

    ''' <summary>
    ''' One result value: where and when it was taken, what was measured, and its codes.
    ''' </summary>
    Public Class clsDataRecord
        ''' <summary>
        ''' Only the first seven arguments are required; the rest default to Nothing. Result,
        ''' LEWPct, DepthM and Validated are Object so a missing value can be Nothing and each keeps
        ''' the type it was read with.
        ''' </summary>
        Public Sub New(ByVal _StationID As String, ByVal _DateTime As Date, ByVal _PCode As String, ByVal _Result As Object, ByVal _CCode As String, _
                       ByVal _RCode As String, ByVal _LEWPct As Object, Optional ByVal _DepthM As Object = Nothing, Optional ByVal _Agency As String = Nothing, _
                       Optional ByVal _Validated As Object = Nothing, Optional ByVal _TrackID As String = Nothing, Optional ByVal _LCode As String = Nothing, _
                       Optional ByVal _SCode As String = Nothing, Optional ByVal _QCode As String = Nothing)
            ' Fields take the arguments in the same order as the columns clsDataTable selects.
            StationID = _StationID
            DateTime = _DateTime
            PCode = _PCode
            Result = _Result
            CCode = _CCode
            RCode = _RCode
            LEWPct = _LEWPct
            DepthM = _DepthM
            Agency = _Agency
            Validated = _Validated
            TrackID = _TrackID
            LCode = _LCode
            SCode = _SCode
            QCode = _QCode
        End Sub
        Public StationID As String
        ''' <summary>
        ''' A Date value, so unlike the Object fields it is never Nothing.
        ''' </summary>
        Public DateTime As Date
        Public PCode As String
        ''' <summary>
        ''' Holds whatever type the database returned; convert before arithmetic.
        ''' </summary>
        Public Result As Object
        Public CCode As String
        Public RCode As String
        Public LEWPct As Object
        Public DepthM As Object
        Public Agency As String
        Public Validated As Object
        Public TrackID As String
        Public LCode As String
        Public SCode As String
        Public QCode As String
    End Class
End Namespace
