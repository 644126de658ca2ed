' Stand-in for SQL Server, which can't be had here: an ADO.NET connection that LINQ to SQL
' (System.Data.Linq) accepts through DataContext(IDbConnection). It takes a MariaDB connection
' string, rewrites the T-SQL that LINQ to SQL sends into MariaDB SQL (TSql.vb) and runs it on
' MariaDB through MySqlConnector. Only what LINQ to SQL calls is here.
Imports System.Data
Imports System.Data.Common
Imports MySqlConnector

Public Class MariaDbConnection
    Inherits DbConnection

    Friend ReadOnly Inner As MySqlConnection

    Public Sub New(ByVal connectionString As String)
        Inner = New MySqlConnection(connectionString)
    End Sub

    Public Overrides Property ConnectionString() As String
        Get
            Return Inner.ConnectionString
        End Get
        Set(ByVal value As String)
            Inner.ConnectionString = value
        End Set
    End Property

    Public Overrides ReadOnly Property Database() As String
        Get
            Return Inner.Database
        End Get
    End Property

    Public Overrides ReadOnly Property DataSource() As String
        Get
            Return Inner.DataSource
        End Get
    End Property

    ''' <summary>
    ''' LINQ to SQL picks its SQL dialect from this: "08." would select SQL Server 2000, which
    ''' MariaDB's "10.x" or "11.x" never matches.
    ''' </summary>
    Public Overrides ReadOnly Property ServerVersion() As String
        Get
            Return Inner.ServerVersion
        End Get
    End Property

    Public Overrides ReadOnly Property State() As ConnectionState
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
        Return New MariaDbTransaction(Me, Inner.BeginTransaction(isolationLevel))
    End Function

    Protected Overrides Function CreateDbCommand() As DbCommand
        Return New MariaDbCommand(Me)
    End Function

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then Inner.Dispose()
        MyBase.Dispose(disposing)
    End Sub
End Class

''' <summary>
''' Wraps MySqlConnector's transaction so that its Connection is the stand-in connection, as
''' LINQ to SQL checks.
''' </summary>
Public Class MariaDbTransaction
    Inherits DbTransaction

    Private ReadOnly _connection As MariaDbConnection
    Friend ReadOnly Inner As MySqlTransaction

    Friend Sub New(ByVal connection As MariaDbConnection, ByVal inner As MySqlTransaction)
        _connection = connection
        Me.Inner = inner
    End Sub

    Protected Overrides ReadOnly Property DbConnection() As DbConnection
        Get
            Return _connection
        End Get
    End Property

    Public Overrides ReadOnly Property IsolationLevel() As IsolationLevel
        Get
            Return Inner.IsolationLevel
        End Get
    End Property

    Public Overrides Sub Commit()
        Inner.Commit()
    End Sub

    Public Overrides Sub Rollback()
        Inner.Rollback()
    End Sub

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then Inner.Dispose()
        MyBase.Dispose(disposing)
    End Sub
End Class
