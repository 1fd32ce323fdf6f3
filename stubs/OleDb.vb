' Stand-in for the Access OLE DB provider, which cannot be had here: just the members the site calls,
' compiled into the site's assembly, handing on to SQLite through Mono.Data.Sqlite. It keeps the Access
' behaviour that the site's SQL relies on: parameters bind by position, a bare name in a VALUES list is
' a parameter, SELECT TOP n, and an OleDbException when values are missing. Readers are read whole, so
' neither a reader nor a connection left open holds a lock on the database.
Imports System.Data.Common
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Public Class OleDbConnection
        Inherits DbConnection

        Friend ReadOnly Inner As New SqliteConnection
        Private m_ConnectionString As String = ""

        Public Sub New()
        End Sub

        Public Sub New(ByVal connectionString As String)
            Me.ConnectionString = connectionString
        End Sub

        ''' <summary>
        ''' The OLE DB connection string less its Provider goes to SQLite, whose Data Source takes
        ''' |DataDirectory| as App_Data.
        ''' </summary>
        Public Overrides Property ConnectionString As String
            Get
                Return m_ConnectionString
            End Get
            Set(ByVal value As String)
                m_ConnectionString = value
                Dim builder As New DbConnectionStringBuilder With {.ConnectionString = value}
                builder.Remove("Provider")
                Inner.ConnectionString = builder.ConnectionString
            End Set
        End Property

        Public Overrides ReadOnly Property Database As String
            Get
                Return Inner.Database
            End Get
        End Property

        Public Overrides ReadOnly Property DataSource As String
            Get
                Return Inner.DataSource
            End Get
        End Property

        Public Overrides ReadOnly Property ServerVersion As String
            Get
                Return Inner.ServerVersion
            End Get
        End Property

        Public Overrides ReadOnly Property State As ConnectionState
            Get
                Return Inner.State
            End Get
        End Property

        Public Overrides Sub Open()
            Inner.Open()
        End Sub

        Public Overrides Sub Close()
            Inner.Close()
        End Sub

        Public Overrides Sub ChangeDatabase(ByVal databaseName As String)
            Inner.ChangeDatabase(databaseName)
        End Sub

        Protected Overrides Function BeginDbTransaction(ByVal isolationLevel As IsolationLevel) As DbTransaction
            Return Inner.BeginTransaction(isolationLevel)
        End Function

        Protected Overrides Function CreateDbCommand() As DbCommand
            Return New OleDbCommand("", Me)
        End Function
    End Class

    Public Class OleDbCommand
        Inherits DbCommand

        Private ReadOnly m_Parameters As SqliteParameterCollection = New SqliteCommand().Parameters
        Private m_Connection As OleDbConnection

        Public Sub New()
        End Sub

        Public Sub New(ByVal cmdText As String, ByVal connection As OleDbConnection)
            CommandText = cmdText
            m_Connection = connection
        End Sub

        Public Overrides Property CommandText As String
        Public Overrides Property CommandTimeout As Integer
        Public Overrides Property CommandType As CommandType
        Public Overrides Property DesignTimeVisible As Boolean
        Public Overrides Property UpdatedRowSource As UpdateRowSource
        Protected Overrides Property DbTransaction As DbTransaction

        Public Shadows ReadOnly Property Parameters As SqliteParameterCollection
            Get
                Return m_Parameters
            End Get
        End Property

        Protected Overrides ReadOnly Property DbParameterCollection As DbParameterCollection
            Get
                Return m_Parameters
            End Get
        End Property

        Protected Overrides Property DbConnection As DbConnection
            Get
                Return m_Connection
            End Get
            Set(ByVal value As DbConnection)
                m_Connection = value
            End Set
        End Property

        ''' <summary>
        ''' Rewrites the Access SQL for SQLite. TOP n becomes LIMIT n; each placeholder, @name, ? or
        ''' a bare name in a VALUES list, takes the value of the parameter at its position, whatever
        ''' the parameter's name.
        ''' </summary>
        Private Function ToSqlite() As SqliteCommand
            Dim sql As String = CommandText
            Dim top As Match = Regex.Match(sql, "^\s*SELECT\s+TOP\s+(\d+)\s", RegexOptions.IgnoreCase)
            If top.Success Then
                sql = "SELECT " & sql.Substring(top.Length) & " LIMIT " & top.Groups(1).Value
            End If
            sql = Regex.Replace(sql, "\bVALUES\s*\([^)]*\)",
                Function(values) Regex.Replace(values.Value, "(?<=[(,]\s*)(?!null\b)[a-z_]\w*(?=\s*[,)])", "?", RegexOptions.IgnoreCase),
                RegexOptions.IgnoreCase)
            Dim count As Integer = 0
            sql = Regex.Replace(sql, "'[^']*'|@\w+|\?",
                Function(token)
                    If token.Value.StartsWith("'") Then Return token.Value
                    count += 1
                    Return "@p" & count
                End Function)
            If count > m_Parameters.Count Then
                Throw New OleDbException("No value given for one or more required parameters.")
            End If
            Dim command As New SqliteCommand(sql, m_Connection.Inner)
            For i As Integer = 1 To count
                command.Parameters.AddWithValue("@p" & i, m_Parameters(i - 1).Value)
            Next
            Return command
        End Function

        Public Overrides Function ExecuteNonQuery() As Integer
            Using command As SqliteCommand = ToSqlite()
                Return command.ExecuteNonQuery()
            End Using
        End Function

        Public Overrides Function ExecuteScalar() As Object
            Using command As SqliteCommand = ToSqlite()
                Return command.ExecuteScalar()
            End Using
        End Function

        Public Shadows Function ExecuteReader() As OleDbDataReader
            Using command As SqliteCommand = ToSqlite()
                Return New OleDbDataReader(command.ExecuteReader())
            End Using
        End Function

        Protected Overrides Function ExecuteDbDataReader(ByVal behavior As CommandBehavior) As DbDataReader
            Return ToSqlite().ExecuteReader(behavior)
        End Function

        Protected Overrides Function CreateDbParameter() As DbParameter
            Return New SqliteParameter
        End Function

        Public Overrides Sub Cancel()
        End Sub

        Public Overrides Sub Prepare()
        End Sub
    End Class

    ''' <summary>
    ''' Holds every row of the result, read when the command runs, so that the database is free
    ''' whether or not the reader is closed.
    ''' </summary>
    Public Class OleDbDataReader
        Private ReadOnly m_Names As New List(Of String)
        Private ReadOnly m_Rows As New List(Of Object())
        Private m_Row As Integer = -1

        Friend Sub New(ByVal reader As SqliteDataReader)
            Using reader
                For i As Integer = 0 To reader.FieldCount - 1
                    m_Names.Add(reader.GetName(i))
                Next
                While reader.Read()
                    Dim values(reader.FieldCount - 1) As Object
                    reader.GetValues(values)
                    m_Rows.Add(values)
                End While
            End Using
        End Sub

        Public Function Read() As Boolean
            m_Row += 1
            Return m_Row < m_Rows.Count
        End Function

        Default Public ReadOnly Property Item(ByVal ordinal As Integer) As Object
            Get
                Return m_Rows(m_Row)(ordinal)
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal name As String) As Object
            Get
                Return Item(m_Names.FindIndex(Function(n) String.Equals(n, name, StringComparison.OrdinalIgnoreCase)))
            End Get
        End Property

        ' The rows were read whole when the command ran, so closing only lets them go.
        Public Sub Close()
            m_Rows.Clear()
        End Sub
    End Class

    Public Class OleDbException
        Inherits DbException

        Public Sub New(ByVal message As String)
            MyBase.New(message)
        End Sub
    End Class

    Public Class OleDbDataAdapter
        Inherits DbDataAdapter
    End Class

    ''' <summary>
    ''' Registered in web.config under the invariant name LondonItalianRestaurants.OleDb (Mono keeps its
    ''' own entry for System.Data.OleDb, which config cannot replace), so that SqlDataSource
    ''' controls reach this stand-in.
    ''' </summary>
    Public NotInheritable Class OleDbFactory
        Inherits DbProviderFactory

        Public Shared ReadOnly Instance As New OleDbFactory

        Public Overrides Function CreateConnection() As DbConnection
            Return New OleDbConnection
        End Function

        Public Overrides Function CreateCommand() As DbCommand
            Return New OleDbCommand
        End Function

        Public Overrides Function CreateParameter() As DbParameter
            Return New SqliteParameter
        End Function

        Public Overrides Function CreateDataAdapter() As DbDataAdapter
            Return New OleDbDataAdapter
        End Function
    End Class

End Namespace
