'*---------------------------------------------------------
' Stand-in for SQL Server Compact (System.Data.SqlServerCe), whose engine is Windows-only native code.
' It hands the program's calls on to SQLite through Mono.Data.Sqlite, with only the members the
' program calls.
'*---------------------------------------------------------

''' <summary>
''' The program's connection string names the .sdf file; only that file is handed on to SQLite.
''' </summary>
Public Class SqlCeConnection
    Friend ReadOnly Sqlite As New SqliteConnection
    Private strConnection As String = ""

    ''' <summary>
    ''' "Data Source=…;Password=…;…": the password is not passed (SQLite here has none), "\" becomes
    ''' "/", and a missing file fails on Open as it does in SQL Server Compact.
    ''' </summary>
    Public Property ConnectionString() As String
        Get
            Return strConnection
        End Get
        Set(ByVal value As String)
            strConnection = value
            Dim csb As New Common.DbConnectionStringBuilder With {.ConnectionString = value}
            Dim csbSqlite As New SqliteConnectionStringBuilder
            csbSqlite.DataSource = CStr(csb("Data Source")).Replace("\", "/")
            csbSqlite.FailIfMissing = True
            Sqlite.ConnectionString = csbSqlite.ConnectionString
        End Set
    End Property

    Public ReadOnly Property State() As ConnectionState
        Get
            Return Sqlite.State
        End Get
    End Property

    Public Sub Open()
        Sqlite.Open()
    End Sub

    Public Sub Close()
        Sqlite.Close()
    End Sub
End Class

Public Class SqlCeCommand
    Implements IDisposable
    Friend ReadOnly Sqlite As New SqliteCommand

    Public Sub New()
    End Sub

    Public Sub New(ByVal commandText As String, ByVal connection As SqlCeConnection)
        Sqlite.CommandText = commandText
        Sqlite.Connection = connection.Sqlite
    End Sub

    Public WriteOnly Property Connection() As SqlCeConnection
        Set(ByVal value As SqlCeConnection)
            Sqlite.Connection = value.Sqlite
        End Set
    End Property

    Public WriteOnly Property CommandText() As String
        Set(ByVal value As String)
            Sqlite.CommandText = value
        End Set
    End Property

    Public ReadOnly Property Parameters() As SqlCeParameterCollection
        Get
            Return New SqlCeParameterCollection(Sqlite.Parameters)
        End Get
    End Property

    Public Function ExecuteNonQuery() As Integer
        Return Sqlite.ExecuteNonQuery()
    End Function

    Public Function ExecuteScalar() As Object
        Return Sqlite.ExecuteScalar()
    End Function

    Public Function ExecuteReader(ByVal behavior As CommandBehavior) As SqlCeDataReader
        Return New SqlCeDataReader(Sqlite.ExecuteReader(behavior))
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        Sqlite.Dispose()
    End Sub
End Class

Public Class SqlCeParameterCollection
    Private ReadOnly Sqlite As SqliteParameterCollection

    Friend Sub New(ByVal parameters As SqliteParameterCollection)
        Sqlite = parameters
    End Sub

    Public Sub AddWithValue(ByVal parameterName As String, ByVal value As Object)
        Sqlite.AddWithValue(parameterName, value)
    End Sub
End Class

Public Class SqlCeDataAdapter
    Private ReadOnly Sqlite As SqliteDataAdapter

    Public Sub New(ByVal selectCommand As SqlCeCommand)
        Sqlite = New SqliteDataAdapter(selectCommand.Sqlite)
    End Sub

    Public Function Fill(ByVal dataSet As DataSet, ByVal srcTable As String) As Integer
        Return Sqlite.Fill(dataSet, srcTable)
    End Function

    Public Function Fill(ByVal dataTable As DataTable) As Integer
        Return Sqlite.Fill(dataTable)
    End Function
End Class

''' <summary>
''' Columns are found by name in any case; bit columns read back as Boolean, int as Integer.
''' </summary>
Public Class SqlCeDataReader
    Private ReadOnly Sqlite As SqliteDataReader

    Friend Sub New(ByVal reader As SqliteDataReader)
        Sqlite = reader
    End Sub

    Public Function Read() As Boolean
        Return Sqlite.Read()
    End Function

    Default Public ReadOnly Property Item(ByVal name As String) As Object
        Get
            Return Sqlite(name)
        End Get
    End Property

    Public Sub Close()
        Sqlite.Close()
    End Sub
End Class
