' Stand-in for CoreLab's MySQL provider, which can't be had here: only the members that
' cl_Datenbank calls, handing the work on to the MySqlConnector package.
Imports System.Data.Common

Public Class MySqlConnection
    Friend ReadOnly Verbindung As MySqlConnector.MySqlConnection

    Public Sub New(ByVal connString As String)
        Verbindung = New MySqlConnector.MySqlConnection(connString)
    End Sub

    Public Sub Open()
        Verbindung.Open()
    End Sub

    Public Sub Close()
        Verbindung.Close()
    End Sub
End Class

Public Class MySqlCommand
    Inherits DbCommand

    Friend ReadOnly Befehl As MySqlConnector.MySqlCommand
    Private ReadOnly mConnection As MySqlConnection

    Public Sub New(ByVal text As String, ByVal connection As MySqlConnection)
        mConnection = connection
        Befehl = New MySqlConnector.MySqlCommand(text, connection.Verbindung)
    End Sub

    Public Shadows ReadOnly Property Connection() As MySqlConnection
        Get
            Return mConnection
        End Get
    End Property

    ' Parameters are written as :Name in the SQL and added by their bare name; MySqlConnector
    ' marks them with @.
    Friend Function Vorbereitet() As MySqlConnector.MySqlCommand
        For Each p As DbParameter In Befehl.Parameters
            Befehl.CommandText = Befehl.CommandText.Replace(":" & p.ParameterName, "@" & p.ParameterName)
        Next
        Return Befehl
    End Function

    Public Overrides Function ExecuteNonQuery() As Integer
        Return Vorbereitet().ExecuteNonQuery()
    End Function

    Public Overrides Property CommandText() As String
        Get
            Return Befehl.CommandText
        End Get
        Set(ByVal value As String)
            Befehl.CommandText = value
        End Set
    End Property

    Protected Overrides ReadOnly Property DbParameterCollection() As DbParameterCollection
        Get
            Return Befehl.Parameters
        End Get
    End Property

    Protected Overrides Function CreateDbParameter() As DbParameter
        Return Befehl.CreateParameter()
    End Function

    ' What DbCommand asks for beyond that; cl_Datenbank calls none of it.
    Public Overrides Property CommandTimeout As Integer
    ''' <summary>
    ''' These overrides are plain auto-properties in this stub: a value set is only stored and never
    ''' reaches the wrapped MySqlConnector command, so CommandTimeout or CommandType change nothing
    ''' at execution, unlike a real ADO.NET provider command, which applies them.
    ''' </summary>
    Public Overrides Property CommandType As CommandType
    Public Overrides Property DesignTimeVisible As Boolean
    Public Overrides Property UpdatedRowSource As UpdateRowSource
    Protected Overrides Property DbConnection As DbConnection
    Protected Overrides Property DbTransaction As DbTransaction

    Public Overrides Sub Cancel()
        Befehl.Cancel()
    End Sub

    Public Overrides Sub Prepare()
        Vorbereitet().Prepare()
    End Sub

    Public Overrides Function ExecuteScalar() As Object
        Return Vorbereitet().ExecuteScalar()
    End Function

    Protected Overrides Function ExecuteDbDataReader(ByVal behavior As CommandBehavior) As DbDataReader
        Return Vorbereitet().ExecuteReader(behavior)
    End Function
End Class

Public Class MySqlDataAdapter
    Private ReadOnly mCommand As MySqlCommand

    Public Sub New(ByVal command As MySqlCommand)
        mCommand = command
    End Sub

    Public Function Fill(ByVal dataSet As DataSet, ByVal srcTable As String) As Integer
        Return New MySqlConnector.MySqlDataAdapter(mCommand.Vorbereitet()).Fill(dataSet, srcTable)
    End Function
End Class
