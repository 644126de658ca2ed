' Part of the stand-in for SQL Server (see MariaDbConnection.vb): the command that LINQ to SQL
' creates. Its parameters are MySqlConnector's own; the text is rewritten by TSql before it runs,
' and EXEC of a stored procedure becomes a stored procedure call whose OUT values are copied back
' into LINQ to SQL's parameter objects.
Imports System.Data
Imports System.Data.Common
Imports System.Text.RegularExpressions
Imports MySqlConnector

Public Class MariaDbCommand
    Inherits DbCommand

    Private ReadOnly Inner As New MySqlCommand()
    Private _connection As MariaDbConnection
    Private _transaction As MariaDbTransaction
    Private _commandText As String = String.Empty

    Friend Sub New(ByVal connection As MariaDbConnection)
        Me.DbConnection = connection
    End Sub

    Public Overrides Property CommandText() As String
        Get
            Return _commandText
        End Get
        Set(ByVal value As String)
            _commandText = value
        End Set
    End Property

    Public Overrides Property CommandTimeout() As Integer
        Get
            Return Inner.CommandTimeout
        End Get
        Set(ByVal value As Integer)
            Inner.CommandTimeout = value
        End Set
    End Property

    Public Overrides Property CommandType() As CommandType
        Get
            Return Inner.CommandType
        End Get
        Set(ByVal value As CommandType)
            Inner.CommandType = value
        End Set
    End Property

    Public Overrides Property DesignTimeVisible() As Boolean
        Get
            ' This stub always returns False and its setter drops the value, whereas SqlCommand
            ' stores the value it is given.
            Return False
        End Get
        Set(ByVal value As Boolean)
        End Set
    End Property

    Public Overrides Property UpdatedRowSource() As UpdateRowSource
        Get
            Return Inner.UpdatedRowSource
        End Get
        Set(ByVal value As UpdateRowSource)
            Inner.UpdatedRowSource = value
        End Set
    End Property

    Protected Overrides Property DbConnection() As DbConnection
        Get
            Return _connection
        End Get
        Set(ByVal value As DbConnection)
            _connection = DirectCast(value, MariaDbConnection)
            Inner.Connection = If(_connection Is Nothing, Nothing, _connection.Inner)
        End Set
    End Property

    Protected Overrides Property DbTransaction() As DbTransaction
        Get
            Return _transaction
        End Get
        Set(ByVal value As DbTransaction)
            _transaction = DirectCast(value, MariaDbTransaction)
            Inner.Transaction = If(_transaction Is Nothing, Nothing, _transaction.Inner)
        End Set
    End Property

    Protected Overrides ReadOnly Property DbParameterCollection() As DbParameterCollection
        Get
            Return Inner.Parameters
        End Get
    End Property

    Protected Overrides Function CreateDbParameter() As DbParameter
        Return Inner.CreateParameter()
    End Function

    Public Overrides Sub Cancel()
        Inner.Cancel()
    End Sub

    ''' <summary>
    ''' Does nothing in this stub, whereas SqlCommand.Prepare creates a prepared version of the
    ''' command on the server.
    ''' </summary>
    Public Overrides Sub Prepare()
    End Sub

    Public Overrides Function ExecuteNonQuery() As Integer
        Inner.CommandText = TSql.ParaMariaDb(_commandText)
        Return Inner.ExecuteNonQuery()
    End Function

    Public Overrides Function ExecuteScalar() As Object
        Inner.CommandText = TSql.ParaMariaDb(_commandText)
        Return Inner.ExecuteScalar()
    End Function

    Protected Overrides Function ExecuteDbDataReader(ByVal behavior As CommandBehavior) As DbDataReader
        Dim exec As Match = Regex.Match(_commandText, "^\s*EXEC\s+(?:@RETURN_VALUE\s*=\s*)?(?<nome>\S+)(?<args>.*)$", RegexOptions.IgnoreCase Or RegexOptions.Singleline)
        If exec.Success Then Return ExecutarProcedimento(exec.Groups("nome").Value.Replace("[", "").Replace("]", ""), exec.Groups("args").Value)
        Inner.CommandText = TSql.ParaMariaDb(_commandText)
        Return Inner.ExecuteReader(behavior)
    End Function

    ''' <summary>
    ''' Calls the stored procedure with the arguments of "@Nome = @p0[ OUTPUT], ...", reads its
    ''' rows into a table and then copies its OUT values into LINQ to SQL's parameters, which it
    ''' reads before the rows. SQL Server's return value of a procedure with no RETURN is 0.
    ''' </summary>
    Private Function ExecutarProcedimento(ByVal nome As String, ByVal argumentos As String) As DbDataReader
        Using cmd As New MySqlCommand(nome, _connection.Inner, Inner.Transaction)
            cmd.CommandType = CommandType.StoredProcedure
            cmd.CommandTimeout = Inner.CommandTimeout
            Dim pares As New List(Of KeyValuePair(Of MySqlParameter, MySqlParameter))
            For Each arg As Match In Regex.Matches(argumentos, "@(?<nome>\w+)\s*=\s*(?<valor>@\w+)(?<saida>\s+OUTPUT)?", RegexOptions.IgnoreCase)
                Dim linq As MySqlParameter = Inner.Parameters(arg.Groups("valor").Value)
                Dim p As New MySqlParameter("@" & arg.Groups("nome").Value, linq.Value)
                p.Direction = If(arg.Groups("saida").Success, ParameterDirection.InputOutput, ParameterDirection.Input)
                cmd.Parameters.Add(p)
                pares.Add(New KeyValuePair(Of MySqlParameter, MySqlParameter)(linq, p))
            Next
            Dim tabela As New DataTable()
            Using reader As MySqlDataReader = cmd.ExecuteReader()
                tabela.Load(reader)
            End Using
            For Each par As KeyValuePair(Of MySqlParameter, MySqlParameter) In pares
                If par.Value.Direction <> ParameterDirection.Input Then par.Key.Value = par.Value.Value
            Next
            For Each p As MySqlParameter In Inner.Parameters
                ' Every ReturnValue parameter is set to 0 here whatever the procedure does,
                ' whereas SQL Server returns the value of the procedure's RETURN statement.
                If p.Direction = ParameterDirection.ReturnValue Then p.Value = 0
            Next
            Return tabela.CreateDataReader()
        End Using
    End Function

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then Inner.Dispose()
        MyBase.Dispose(disposing)
    End Sub
End Class
