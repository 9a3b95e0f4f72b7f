Imports WRDB.DBProviders

Namespace Global.WRDB.Project

    ''' <summary>
    ''' A named project whose data live in the database that DB connects to.
    ''' </summary>
    Public Class clsProject
        Public Sub New(ByVal _Name As String, ByVal _ReadOnly As Boolean, ByVal _Description As String)
            Name = _Name
            [ReadOnly] = _ReadOnly
            Description = _Description
        End Sub
        Public Name As String
        Public [ReadOnly] As Boolean
        Public Description As String
        Public DB As clsDB
    End Class
End Namespace
