Imports System.Data.Common
Imports MySqlConnector

Namespace Global.WRDB.DBProviders

    ''' <summary>
    ''' A connection description for one database server, handing out data readers over it.
    ''' </summary>
    Public Class clsDB
        Public Enum enumDBType
            MySQL
        End Enum

        Private ConnectionString As String
        Private _DataSource As String

        Public Shared Function GetDataProvider(ByVal DBType As enumDBType, ByVal Server As String, ByVal Database As String, ByVal UserName As String, _
                                               ByVal Password As String, ByVal Timeout As Integer) As clsDB
            Dim csb As New MySqlConnectionStringBuilder
            csb.Server = Server
            csb.Database = Database
            csb.UserID = UserName
            csb.Password = Password
            csb.ConnectionTimeout = Timeout
            csb.DefaultCommandTimeout = Timeout
            Return New clsDB With {.ConnectionString = csb.ConnectionString, ._DataSource = Server}
        End Function

        ''' <summary>
        ''' The server name the connection goes to.
        ''' </summary>
        Public ReadOnly Property DataSource As String
            Get
                Return _DataSource
            End Get
        End Property

        Public Function TestConnection() As Boolean
            Try
                Using cn As New MySqlConnection(ConnectionString)
                    cn.Open()
                End Using
                Return True
            Catch ex As Exception
                Return False
            End Try
        End Function

        ''' <summary>
        ''' Runs the query on a new connection, which closes with the reader.
        ''' </summary>
        Public Function ExecuteReader(ByVal Sql As String, ByVal Behavior As CommandBehavior) As DbDataReader
            Dim cn As New MySqlConnection(ConnectionString)
            cn.Open()
            Return New MySqlCommand(Sql, cn).ExecuteReader(Behavior Or CommandBehavior.CloseConnection)
        End Function

        ''' <summary>
        ''' Runs the query after putting the values in place of its {0}, {1}... markers.
        ''' </summary>
        Public Function ExecuteReader(ByVal Sql As String, ByVal ParamArray Values() As Object) As DbDataReader
            Return ExecuteReader(String.Format(Sql, Values), CommandBehavior.Default)
        End Function

        ''' <summary>
        ''' The date as an SQL literal, e.g. '2020-05-01 13:00:00'.
        ''' </summary>
        Public Function DateTime(ByVal Value As Date) As String
            Return "'" & Value.ToString("yyyy-MM-dd HH:mm:ss", Globalization.CultureInfo.InvariantCulture) & "'"
        End Function
    End Class
End Namespace
