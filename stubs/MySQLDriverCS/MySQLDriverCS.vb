' Stand-in for the old MySQLDriverCS driver: only the members Free calls, handing on to MySqlConnector.
' The program sends "Set Names 'gb2312'" so text comes back in the encoding its client decodes; MySqlConnector
' always decodes UTF-8, so any SET NAMES is sent as SET NAMES utf8mb4, keeping Chinese text readable.
Imports System.Text.RegularExpressions
Imports Db = MySqlConnector

Namespace MySQLDriverCS
    Public Class MySQLConnection
        Friend ReadOnly Conn As Db.MySqlConnection
        Public Sub New(ByVal connectionString As String)
            Conn = New Db.MySqlConnection(connectionString)
        End Sub
        Public ReadOnly Property State As ConnectionState
            Get
                Return Conn.State
            End Get
        End Property
        Public Sub Open()
            Conn.Open()
        End Sub
        Public Sub Close()
            Conn.Close()
        End Sub
    End Class

    Public Class MySQLConnectionString
        Private ReadOnly b As New Db.MySqlConnectionStringBuilder()
        Public Sub New(ByVal server As String, ByVal database As String, ByVal user As String, ByVal password As String, ByVal port As Integer)
            b.Server = server : b.Database = database : b.UserID = user : b.Password = password : b.Port = CUInt(port)
            b.ConvertZeroDateTime = True
        End Sub
        Public ReadOnly Property AsString As String
            Get
                Return b.ConnectionString
            End Get
        End Property
    End Class

    Public Class MySQLCommand
        Implements IDisposable
        Private cmd As Db.MySqlCommand
        Public Property Connection As MySQLConnection
        Public Property CommandText As String
        Public ReadOnly Property Parameters As New List(Of MySQLParameter)

        Private Function Make() As Db.MySqlCommand
            Dim sql = CommandText
            If Regex.IsMatch(sql, "^\s*set\s+names\b", RegexOptions.IgnoreCase) Then sql = "SET NAMES utf8mb4"
            Dispose()
            cmd = New Db.MySqlCommand(sql, If(Connection Is Nothing, Nothing, Connection.Conn))
            For Each p In Parameters
                cmd.Parameters.Add(New Db.MySqlParameter With {.ParameterName = p.Name, .DbType = p.Type, .Direction = p.Direction, .Value = p.Value})
            Next
            Return cmd
        End Function
        Public Function ExecuteNonQuery() As Integer
            Return Make().ExecuteNonQuery()
        End Function
        Public Function ExecuteReader() As MySQLDataReader
            Return New MySQLDataReader(Make().ExecuteReader())
        End Function
        Public Sub Dispose() Implements IDisposable.Dispose
            If cmd IsNot Nothing Then cmd.Dispose() : cmd = Nothing
        End Sub
    End Class

    ' A value for the command's ? markers, bound in the order of Parameters.
    Public Class MySQLParameter
        Friend ReadOnly Name As String, Type As DbType, Direction As ParameterDirection, Value As Object
        Public Sub New(ByVal parameterName As String, ByVal dbType As DbType, ByVal direction As ParameterDirection, ByVal value As Object)
            Name = parameterName : Type = dbType : Me.Direction = direction : Me.Value = value
        End Sub
    End Class

    Public Class MySQLDataReader
        Private ReadOnly r As Db.MySqlDataReader
        Friend Sub New(ByVal reader As Db.MySqlDataReader)
            r = reader
        End Sub
        Public Function Read() As Boolean
            Return r.Read()
        End Function
        ' A number picks the column by ordinal, anything else by name.
        Default Public ReadOnly Property Item(ByVal key As Object) As Object
            Get
                Return r.GetValue(If(TypeOf key Is String, r.GetOrdinal(CStr(key)), CInt(key)))
            End Get
        End Property
        Public Sub Close()
            r.Close()
        End Sub
    End Class
End Namespace
