' Stand-in for SQL Server Compact (System.Data.SqlServerCe), which is Windows-only native code that
' no registry here serves. It holds only the members the program calls and hands the work to SQLite
' through Mono.Data.Sqlite: an .sdf file is a SQLite database here.
Imports System.IO
Imports Mono.Data.Sqlite

Public Class SqlCeConnection
    Friend ReadOnly Connection As SqliteConnection

    Shared Sub New()
        SqliteFunction.RegisterFunction(GetType(NewIdFunction))
    End Sub

    ''' <summary>
    ''' Takes "Data Source=path;". The path's "\" separators become the host's, and a file that
    ''' isn't there fails on Open, as in SQL Server Compact, instead of being created.
    ''' </summary>
    Public Sub New(ByVal connectionString As String)
        Connection = New SqliteConnection(connectionString.Replace("\"c, Path.DirectorySeparatorChar).TrimEnd(";"c) & _
                                          ";FailIfMissing=True")
    End Sub

    Public Sub Open()
        Connection.Open()
    End Sub

    Public Sub Close()
        Connection.Close()
    End Sub
End Class

Public Class SqlCeCommand
    Private ReadOnly Command As SqliteCommand
    Private ReadOnly CommandParameters As SqlCeParameterCollection

    Public Sub New(ByVal commandText As String, ByVal connection As SqlCeConnection)
        Command = New SqliteCommand(commandText, connection.Connection)
        CommandParameters = New SqlCeParameterCollection(Command.Parameters)
    End Sub

    Public ReadOnly Property Parameters() As SqlCeParameterCollection
        Get
            Return CommandParameters
        End Get
    End Property

    Public Function ExecuteScalar() As Object
        Return Command.ExecuteScalar()
    End Function

    Public Function ExecuteReader() As SqlCeDataReader
        Return New SqlCeDataReader(Command.ExecuteReader())
    End Function

    Public Function ExecuteNonQuery() As Integer
        Return Command.ExecuteNonQuery()
    End Function

    Public Sub Dispose()
        Command.Dispose()
    End Sub
End Class

Public Class SqlCeParameterCollection
    Private ReadOnly Parameters As SqliteParameterCollection

    Friend Sub New(ByVal parameters As SqliteParameterCollection)
        Me.Parameters = parameters
    End Sub

    Public Sub AddWithValue(ByVal parameterName As String, ByVal value As Object)
        Parameters.AddWithValue(parameterName, value)
    End Sub
End Class

Public Class SqlCeDataReader
    Private ReadOnly Reader As SqliteDataReader

    Friend Sub New(ByVal reader As SqliteDataReader)
        Me.Reader = reader
    End Sub

    Public Function Read() As Boolean
        Return Reader.Read()
    End Function

    ''' <summary>
    ''' The named column of the current row; NULL comes back as DBNull.Value.
    ''' </summary>
    Default Public ReadOnly Property Item(ByVal name As String) As Object
        Get
            Return Reader(name)
        End Get
    End Property

    Public Sub Dispose()
        Reader.Dispose()
    End Sub
End Class

''' <summary>
''' NEWID(), which SQLite lacks: a new random value for every row, so "ORDER BY" it shuffles.
''' </summary>
<SqliteFunction(Name:="NEWID", Arguments:=0, FuncType:=FunctionType.Scalar)> _
Friend Class NewIdFunction
    Inherits SqliteFunction

    Public Overrides Function Invoke(ByVal args() As Object) As Object
        Return Guid.NewGuid().ToString()
    End Function
End Class
