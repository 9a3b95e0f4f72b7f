Imports System.Data.Common

Namespace Global.WRDB.Project

    ''' <summary>
    ''' A table of result records in a project's database, one clsDataRecord per row.
    ''' </summary>
    Public Class clsDataTable
        ''' <summary>
        ''' Supplies the connection through its DB member on each select.
        ''' </summary>
        Private Project As clsProject
        Private TableName As String

        Public Sub New(ByVal _Project As clsProject, ByVal _TableName As String)
            Project = _Project
            TableName = _TableName
        End Sub

        ''' <summary>
        ''' Reads the rows that meet the SQL condition, in the given order (none if empty).
        ''' </summary>
        Public Function SelectRecords(ByVal WhereClause As String, ByVal OrderBy As String) As List(Of clsDataRecord)
            Dim lst As New List(Of clsDataRecord)
            ' Column order must match the clsDataRecord constructor; the indexes 0 to 13 below
            ' rely on it.
            Dim sql As String = "SELECT Station_ID,Date_Time,PCode,Result,CCode,RCode,LEW_Pct,Depth_M,Agency,Validated,Track_ID,LCode,SCode,QCode FROM " & TableName
            ' The condition and order text go into the SQL as given.
            If WhereClause <> "" Then sql &= " WHERE " & WhereClause
            If OrderBy <> "" Then sql &= " ORDER BY " & OrderBy
            ' Each call opens its own connection; disposing the reader closes it, because
            ' ExecuteReader adds CloseConnection.
            Using dr As DbDataReader = Project.DB.ExecuteReader(sql, CommandBehavior.Default)
                While dr.Read
                    ' Date_Time must not be NULL: it is read with GetDateTime, not through Field.
                    lst.Add(New clsDataRecord(Field(dr, 0), dr.GetDateTime(1), Field(dr, 2), Field(dr, 3), Field(dr, 4), Field(dr, 5), Field(dr, 6), Field(dr, 7), _
                                              Field(dr, 8), Field(dr, 9), Field(dr, 10), Field(dr, 11), Field(dr, 12), Field(dr, 13)))
                End While
            End Using
            Return lst
        End Function

        Private Shared Function Field(ByVal dr As DbDataReader, ByVal i As Integer) As Object
            ' DBNull becomes Nothing, so String fields hold Nothing rather than a DBNull object.
            If dr.IsDBNull(i) Then Return Nothing Else Return dr.GetValue(i)
        End Function
    End Class
End Namespace
