' Stand-in for the PostgreSQL ADO.NET provider (CoreLab.PostgreSql): connection and command wrap Npgsql's, the adapter and the command builder are the framework's DbDataAdapter/DbCommandBuilder working through those commands.
Imports System.Data.Common
Imports Npgsql
Imports NpgsqlTypes

Namespace CoreLab.PostgreSql

    Public Class PgSqlConnection
        Inherits DbConnection

        Private ReadOnly cnn As New NpgsqlConnection()
        Private cnnStrSlv As String = ""

        Public Sub New()
        End Sub

        Public Sub New(ByVal connectionString As String)
            Me.ConnectionString = connectionString
        End Sub

        ''' <summary>Name given by the designer.</summary>
        Public Property Name As String

        Friend ReadOnly Property Inner As NpgsqlConnection
            Get
                Return cnn
            End Get
        End Property

        ''' <summary>
        ''' Answers the string as the code gave it; Npgsql gets it with the keys it doesn't know
        ''' translated (User -> Username). A key given twice keeps the last value, so
        ''' "User=…;Password=…" appended to a string overrides what it held.
        ''' </summary>
        Public Overrides Property ConnectionString As String
            Get
                Return cnnStrSlv
            End Get
            Set(ByVal value As String)
                cnnStrSlv = If(value, "")
                cnn.ConnectionString = PerNpgsql(cnnStrSlv)
            End Set
        End Property

        Friend Shared Function PerNpgsql(ByVal cnnStr As String) As String
            Dim src As New DbConnectionStringBuilder()
            src.ConnectionString = cnnStr
            Dim dst As New DbConnectionStringBuilder()
            For Each key As String In src.Keys
                Dim nome As String = key
                If String.Equals(key.Trim(), "User", StringComparison.OrdinalIgnoreCase) Then nome = "Username"
                dst(nome) = src(key)
            Next
            Return dst.ConnectionString
        End Function

        Public Overrides ReadOnly Property Database As String
            Get
                Return cnn.Database
            End Get
        End Property

        Public Overrides ReadOnly Property DataSource As String
            Get
                Return cnn.DataSource
            End Get
        End Property

        Public Overrides ReadOnly Property ServerVersion As String
            Get
                Return cnn.ServerVersion
            End Get
        End Property

        Public Overrides ReadOnly Property State As ConnectionState
            Get
                Return cnn.State
            End Get
        End Property

        Public Overrides Sub Open()
            cnn.Open()
        End Sub

        Public Overrides Sub Close()
            cnn.Close()
        End Sub

        Public Overrides Sub ChangeDatabase(ByVal databaseName As String)
            cnn.ChangeDatabase(databaseName)
        End Sub

        ''' <summary>
        ''' This returns Npgsql's own transaction, not the real provider's PgSqlTransaction. Its
        ''' Connection is therefore the inner NpgsqlConnection rather than this PgSqlConnection.
        ''' </summary>
        Protected Overrides Function BeginDbTransaction(ByVal isolationLevel As IsolationLevel) As DbTransaction
            Return cnn.BeginTransaction(isolationLevel)
        End Function

        Protected Overrides Function CreateDbCommand() As DbCommand
            Return New PgSqlCommand("", Me)
        End Function

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing Then cnn.Dispose()
            MyBase.Dispose(disposing)
        End Sub
    End Class

    Public Class PgSqlCommand
        Inherits DbCommand

        Private ReadOnly cmd As New NpgsqlCommand()
        Private cnnSlv As PgSqlConnection

        Public Sub New()
        End Sub

        Public Sub New(ByVal commandText As String, ByVal connection As PgSqlConnection)
            Me.CommandText = commandText
            Me.Connection = connection
        End Sub

        ''' <summary>Name given by the designer.</summary>
        Public Property Name As String

        Public Overrides Property CommandText As String
            Get
                Return cmd.CommandText
            End Get
            Set(ByVal value As String)
                cmd.CommandText = value
            End Set
        End Property

        Public Overrides Property CommandTimeout As Integer
            Get
                Return cmd.CommandTimeout
            End Get
            Set(ByVal value As Integer)
                cmd.CommandTimeout = value
            End Set
        End Property

        Public Overrides Property CommandType As CommandType
            Get
                Return cmd.CommandType
            End Get
            Set(ByVal value As CommandType)
                cmd.CommandType = value
            End Set
        End Property

        Public Overrides Property DesignTimeVisible As Boolean
            Get
                Return cmd.DesignTimeVisible
            End Get
            Set(ByVal value As Boolean)
                cmd.DesignTimeVisible = value
            End Set
        End Property

        Public Overrides Property UpdatedRowSource As UpdateRowSource
            Get
                Return cmd.UpdatedRowSource
            End Get
            Set(ByVal value As UpdateRowSource)
                cmd.UpdatedRowSource = value
            End Set
        End Property

        Protected Overrides Property DbConnection As DbConnection
            Get
                Return cnnSlv
            End Get
            Set(ByVal value As DbConnection)
                cnnSlv = CType(value, PgSqlConnection)
                cmd.Connection = If(cnnSlv Is Nothing, Nothing, cnnSlv.Inner)
            End Set
        End Property

        ''' <summary>
        ''' Parameters are Npgsql's NpgsqlParameter objects in an NpgsqlParameterCollection, where
        ''' the real provider gives its own PgSqlParameter types.
        ''' </summary>
        Protected Overrides ReadOnly Property DbParameterCollection As DbParameterCollection
            Get
                Return cmd.Parameters
            End Get
        End Property

        Protected Overrides Property DbTransaction As DbTransaction
            Get
                Return cmd.Transaction
            End Get
            Set(ByVal value As DbTransaction)
                cmd.Transaction = CType(value, NpgsqlTransaction)
            End Set
        End Property

        Public Overrides Sub Cancel()
            cmd.Cancel()
        End Sub

        Public Overrides Function ExecuteNonQuery() As Integer
            Return cmd.ExecuteNonQuery()
        End Function

        Public Overrides Function ExecuteScalar() As Object
            Return cmd.ExecuteScalar()
        End Function

        Public Overrides Sub Prepare()
            cmd.Prepare()
        End Sub

        Protected Overrides Function CreateDbParameter() As DbParameter
            Return cmd.CreateParameter()
        End Function

        ''' <summary>
        ''' The reader returned is Npgsql's data reader rather than the real provider's
        ''' PgSqlDataReader.
        ''' </summary>
        Protected Overrides Function ExecuteDbDataReader(ByVal behavior As CommandBehavior) As DbDataReader
            Return cmd.ExecuteReader(behavior)
        End Function

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing Then cmd.Dispose()
            MyBase.Dispose(disposing)
        End Sub
    End Class

    ''' <summary>
    ''' The framework's DbDataAdapter (Fill, Update) run through PgSqlCommand; RowUpdating and
    ''' RowUpdated are raised from OnRowUpdating/OnRowUpdated.
    ''' </summary>
    Public Class PgSqlDataAdapter
        Inherits DbDataAdapter

        Public Event RowUpdating As EventHandler(Of RowUpdatingEventArgs)
        Public Event RowUpdated As EventHandler(Of RowUpdatedEventArgs)

        Public Sub New()
        End Sub

        Public Sub New(ByVal selectCommand As PgSqlCommand)
            Me.SelectCommand = selectCommand
        End Sub

        Protected Overrides Sub OnRowUpdating(ByVal value As RowUpdatingEventArgs)
            RaiseEvent RowUpdating(Me, value)
        End Sub

        Protected Overrides Sub OnRowUpdated(ByVal value As RowUpdatedEventArgs)
            RaiseEvent RowUpdated(Me, value)
        End Sub
    End Class

    ''' <summary>
    ''' The framework's DbCommandBuilder, with Npgsql's parameter names (@p1 …) and column types.
    ''' Quoted puts double quotes around table and column names.
    ''' </summary>
    Public Class PgSqlCommandBuilder
        Inherits DbCommandBuilder

        Public Sub New()
        End Sub

        Public Sub New(ByVal adapter As PgSqlDataAdapter)
            Me.DataAdapter = adapter
        End Sub

        Public Property Quoted As Boolean
            Get
                Return QuotePrefix = """"
            End Get
            Set(ByVal value As Boolean)
                QuotePrefix = If(value, """", "")
                QuoteSuffix = If(value, """", "")
            End Set
        End Property

        Protected Overrides Sub ApplyParameterInfo(ByVal parameter As DbParameter, ByVal row As DataRow, ByVal statementType As System.Data.StatementType, ByVal whereClause As Boolean)
            CType(parameter, NpgsqlParameter).NpgsqlDbType = CType(row(SchemaTableColumn.ProviderType), NpgsqlDbType)
        End Sub

        Protected Overrides Function GetParameterName(ByVal parameterOrdinal As Integer) As String
            Return "@p" & parameterOrdinal
        End Function

        Protected Overrides Function GetParameterName(ByVal parameterName As String) As String
            Return "@" & parameterName
        End Function

        Protected Overrides Function GetParameterPlaceholder(ByVal parameterOrdinal As Integer) As String
            Return GetParameterName(parameterOrdinal)
        End Function

        Protected Overrides Sub SetRowUpdatingHandler(ByVal adapter As DbDataAdapter)
            Dim da As PgSqlDataAdapter = CType(adapter, PgSqlDataAdapter)
            If adapter Is Me.DataAdapter Then
                RemoveHandler da.RowUpdating, AddressOf GestRowUpdating
            Else
                AddHandler da.RowUpdating, AddressOf GestRowUpdating
            End If
        End Sub

        Private Sub GestRowUpdating(ByVal sender As Object, ByVal e As RowUpdatingEventArgs)
            RowUpdatingHandler(e)
        End Sub
    End Class

End Namespace
