' Exposes a LINQ to SQL data context over the application's database: one read-only property per
' mapped entity table, plus typed wrappers that call stored procedures for balance, current order,
' mailbox searches and resource listings. Every constructor hands a connection and mapping to the
' base DataContext and then runs OnCreated. Table properties return query sources that are not run
' until they are enumerated. Each procedure wrapper passes its own MethodInfo to
' ExecuteMethodCall, so the mapping attributes on that method decide the procedure name, parameter
' names and database types. The two mailbox searches also copy a row count back through a ByRef
' parameter.
Imports System.Data.Linq
Imports System.Reflection

<Global.System.Data.Linq.Mapping.DatabaseAttribute(Name:="DataSource")> _
Partial Public Class VallevikDataContext
    Inherits DataContext

    ''' <summary>
    ''' Shared across all instances, so the attribute mapping is read once from the entity classes
    ''' and reused. Each context built with one of the first two constructors draws on this same
    ''' cached model.
    ''' </summary>
    Private Shared mappingSource As Global.System.Data.Linq.Mapping.MappingSource = New Global.System.Data.Linq.Mapping.AttributeMappingSource()

#Region "Extensibility Method Definitions"
    Partial Private Sub OnCreated()
    End Sub
#End Region

    ''' <summary>
    ''' Takes a connection string or file name and uses the shared mapping source.
    ''' </summary>
    Public Sub New(ByVal connection As String)
        MyBase.New(connection, mappingSource)
        OnCreated()
    End Sub

    ''' <summary>
    ''' Wraps an existing connection object and does not open it. Supply one that matches the
    ''' mapping.
    ''' </summary>
    Public Sub New(ByVal connection As System.Data.IDbConnection)
        MyBase.New(connection, mappingSource)
        OnCreated()
    End Sub

    ''' <summary>
    ''' Lets the caller supply its own mapping source, for example an XML mapping, in place of the
    ''' shared attribute mapping. It shadows the shared field of the same name, so the argument is
    ''' what reaches the base.
    ''' </summary>
    Public Sub New(ByVal connection As String, ByVal mappingSource As Global.System.Data.Linq.Mapping.MappingSource)
        MyBase.New(connection, mappingSource)
        OnCreated()
    End Sub

    Public Sub New(ByVal connection As System.Data.IDbConnection, ByVal mappingSource As Global.System.Data.Linq.Mapping.MappingSource)
        MyBase.New(connection, mappingSource)
        OnCreated()
    End Sub

    ''' <summary>
    ''' Each table property below returns the base context's Table(Of T) for that entity. LINQ
    ''' queries built on it become SQL when enumerated, and inserts or deletes through it are sent
    ''' only when SubmitChanges is called on this context.
    ''' </summary>
    Public ReadOnly Property ArquivoExtensaos() As Table(Of VallevikContext.ArquivoExtensao)
        Get
            ' The entity type must carry a table mapping in VallevikContext, otherwise GetTable
            ' fails when the mapping for that type is resolved.
            Return Me.GetTable(Of VallevikContext.ArquivoExtensao)()
        End Get
    End Property

    Public ReadOnly Property BandeirasCartaos() As Table(Of VallevikContext.BandeirasCartao)
        Get
            Return Me.GetTable(Of VallevikContext.BandeirasCartao)()
        End Get
    End Property

    Public ReadOnly Property ConfirmacaoCadastros() As Table(Of VallevikContext.ConfirmacaoCadastro)
        Get
            Return Me.GetTable(Of VallevikContext.ConfirmacaoCadastro)()
        End Get
    End Property

    Public ReadOnly Property DestinatarioEndEmails() As Table(Of VallevikContext.DestinatarioEndEmail)
        Get
            Return Me.GetTable(Of VallevikContext.DestinatarioEndEmail)()
        End Get
    End Property

    Public ReadOnly Property DetalheCartaos() As Table(Of VallevikContext.DetalheCartao)
        Get
            Return Me.GetTable(Of VallevikContext.DetalheCartao)()
        End Get
    End Property

    Public ReadOnly Property EmailAnexos() As Table(Of VallevikContext.EmailAnexo)
        Get
            Return Me.GetTable(Of VallevikContext.EmailAnexo)()
        End Get
    End Property

    Public ReadOnly Property EmailConteudos() As Table(Of VallevikContext.EmailConteudo)
        Get
            Return Me.GetTable(Of VallevikContext.EmailConteudo)()
        End Get
    End Property

    Public ReadOnly Property EmailDestinatarios() As Table(Of VallevikContext.EmailDestinatario)
        Get
            Return Me.GetTable(Of VallevikContext.EmailDestinatario)()
        End Get
    End Property

    Public ReadOnly Property EnderecosUsuarios() As Table(Of VallevikContext.EnderecosUsuario)
        Get
            Return Me.GetTable(Of VallevikContext.EnderecosUsuario)()
        End Get
    End Property

    Public ReadOnly Property EnvioSolicitacaos() As Table(Of VallevikContext.EnvioSolicitacao)
        Get
            Return Me.GetTable(Of VallevikContext.EnvioSolicitacao)()
        End Get
    End Property

    Public ReadOnly Property Estados() As Table(Of VallevikContext.Estado)
        Get
            Return Me.GetTable(Of VallevikContext.Estado)()
        End Get
    End Property

    Public ReadOnly Property PedidoPagamentos() As Table(Of VallevikContext.PedidoPagamento)
        Get
            Return Me.GetTable(Of VallevikContext.PedidoPagamento)()
        End Get
    End Property

    Public ReadOnly Property Pedidos() As Table(Of VallevikContext.Pedido)
        Get
            Return Me.GetTable(Of VallevikContext.Pedido)()
        End Get
    End Property

    Public ReadOnly Property Servicos() As Table(Of VallevikContext.Servico)
        Get
            Return Me.GetTable(Of VallevikContext.Servico)()
        End Get
    End Property

    Public ReadOnly Property SituacaoPagamentos() As Table(Of VallevikContext.SituacaoPagamento)
        Get
            Return Me.GetTable(Of VallevikContext.SituacaoPagamento)()
        End Get
    End Property

    Public ReadOnly Property SituacaoPedidos() As Table(Of VallevikContext.SituacaoPedido)
        Get
            Return Me.GetTable(Of VallevikContext.SituacaoPedido)()
        End Get
    End Property

    Public ReadOnly Property TelefonesUsuarios() As Table(Of VallevikContext.TelefonesUsuario)
        Get
            Return Me.GetTable(Of VallevikContext.TelefonesUsuario)()
        End Get
    End Property

    Public ReadOnly Property TiposEmailDestinatarios() As Table(Of VallevikContext.TiposEmailDestinatario)
        Get
            Return Me.GetTable(Of VallevikContext.TiposEmailDestinatario)()
        End Get
    End Property

    Public ReadOnly Property TiposEnderecos() As Table(Of VallevikContext.TiposEndereco)
        Get
            Return Me.GetTable(Of VallevikContext.TiposEndereco)()
        End Get
    End Property

    Public ReadOnly Property TiposPagamentos() As Table(Of VallevikContext.TiposPagamento)
        Get
            Return Me.GetTable(Of VallevikContext.TiposPagamento)()
        End Get
    End Property

    Public ReadOnly Property TiposServicos() As Table(Of VallevikContext.TiposServico)
        Get
            Return Me.GetTable(Of VallevikContext.TiposServico)()
        End Get
    End Property

    Public ReadOnly Property TiposTelefones() As Table(Of VallevikContext.TiposTelefone)
        Get
            Return Me.GetTable(Of VallevikContext.TiposTelefone)()
        End Get
    End Property

    Public ReadOnly Property TiposUsuarios() As Table(Of VallevikContext.TiposUsuario)
        Get
            Return Me.GetTable(Of VallevikContext.TiposUsuario)()
        End Get
    End Property

    Public ReadOnly Property UsuarioEmails() As Table(Of VallevikContext.UsuarioEmail)
        Get
            Return Me.GetTable(Of VallevikContext.UsuarioEmail)()
        End Get
    End Property

    Public ReadOnly Property UsuarioPFs() As Table(Of VallevikContext.UsuarioPF)
        Get
            Return Me.GetTable(Of VallevikContext.UsuarioPF)()
        End Get
    End Property

    Public ReadOnly Property UsuarioPJs() As Table(Of VallevikContext.UsuarioPJ)
        Get
            Return Me.GetTable(Of VallevikContext.UsuarioPJ)()
        End Get
    End Property

    Public ReadOnly Property Parametros() As Table(Of VallevikContext.Parametro)
        Get
            Return Me.GetTable(Of VallevikContext.Parametro)()
        End Get
    End Property

    ''' <summary>
    ''' The property and entity names stand as they are in the mapping. Renaming the entity class
    ''' requires changing the generic argument here to match.
    ''' </summary>
    Public ReadOnly Property Pais() As Table(Of VallevikContext.Pai)
        Get
            Return Me.GetTable(Of VallevikContext.Pai)()
        End Get
    End Property

    Public ReadOnly Property Usuarios() As Table(Of VallevikContext.Usuario)
        Get
            Return Me.GetTable(Of VallevikContext.Usuario)()
        End Get
    End Property

    Public ReadOnly Property PedidoItens() As Table(Of VallevikContext.PedidoIten)
        Get
            Return Me.GetTable(Of VallevikContext.PedidoIten)()
        End Get
    End Property

    Public ReadOnly Property ServicoContratados() As Table(Of VallevikContext.ServicoContratado)
        Get
            Return Me.GetTable(Of VallevikContext.ServicoContratado)()
        End Get
    End Property

    Public ReadOnly Property Emails() As Table(Of VallevikContext.Email)
        Get
            Return Me.GetTable(Of VallevikContext.Email)()
        End Get
    End Property

    ''' <summary>
    ''' Procedure wrapper: the FunctionAttribute supplies the database procedure name, and the
    ''' ParameterAttribute sets the name and type sent for the argument.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.FunctionAttribute(Name:="dbo.procSaldoPorUsuario")> _
    Public Function procSaldoPorUsuario(<Global.System.Data.Linq.Mapping.ParameterAttribute(Name:="CodUsuario", DbType:="Int")> ByVal codUsuario As System.Nullable(Of Integer)) As ISingleResult(Of VallevikContext.procSaldoPorUsuarioResult)
        ' GetCurrentMethod returns this very method, so ExecuteMethodCall reads the attributes
        ' above and binds the arguments in the order they are passed. That order must match the
        ' declared parameter order. Passing Nothing for codUsuario sends a database NULL.
        Dim result As IExecuteResult = Me.ExecuteMethodCall(Me, CType(MethodInfo.GetCurrentMethod, MethodInfo), codUsuario)
        ' The returned ISingleResult streams rows mapped onto procSaldoPorUsuarioResult and can be
        ' enumerated only once. Callers that need the rows twice should copy them to a list.
        Return CType(result.ReturnValue, ISingleResult(Of VallevikContext.procSaldoPorUsuarioResult))
    End Function

    <Global.System.Data.Linq.Mapping.FunctionAttribute(Name:="dbo.procObterPedidoAtual")> _
    Public Function procObterPedidoAtual(<Global.System.Data.Linq.Mapping.ParameterAttribute(Name:="CodUsuario", DbType:="Int")> ByVal codUsuario As System.Nullable(Of Integer)) As ISingleResult(Of VallevikContext.procObterPedidoAtualResult)
        Dim result As IExecuteResult = Me.ExecuteMethodCall(Me, CType(MethodInfo.GetCurrentMethod, MethodInfo), codUsuario)
        ' Same pattern as the balance call. The result columns must match the members of
        ' procObterPedidoAtualResult.
        Return CType(result.ReturnValue, ISingleResult(Of VallevikContext.procObterPedidoAtualResult))
    End Function

    ''' <summary>
    ''' Paged mailbox search. Every filter is nullable or a string, so a caller can leave any of
    ''' them as Nothing to send NULL to the procedure. The last parameter is ByRef, so it is mapped
    ''' as input/output and carries a count back to the caller.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.FunctionAttribute(Name:="dbo.procBuscarEmail")> _
    Public Function procBuscarEmail(<Global.System.Data.Linq.Mapping.ParameterAttribute(Name:="CodUsuario", DbType:="Int")> ByVal codUsuario As System.Nullable(Of Integer), <Global.System.Data.Linq.Mapping.ParameterAttribute(Name:="Enviado", DbType:="Bit")> ByVal enviado As System.Nullable(Of Boolean), <Global.System.Data.Linq.Mapping.ParameterAttribute(Name:="Recebido", DbType:="Bit")> ByVal recebido As System.Nullable(Of Boolean), <Global.System.Data.Linq.Mapping.ParameterAttribute(Name:="Remetente", DbType:="VarChar(255)")> ByVal remetente As String, <Global.System.Data.Linq.Mapping.ParameterAttribute(Name:="Destinatario", DbType:="VarChar(255)")> ByVal destinatario As String, <Global.System.Data.Linq.Mapping.ParameterAttribute(Name:="Assunto", DbType:="VarChar(255)")> ByVal assunto As String, <Global.System.Data.Linq.Mapping.ParameterAttribute(Name:="ComAnexo", DbType:="Bit")> ByVal comAnexo As System.Nullable(Of Boolean), <Global.System.Data.Linq.Mapping.ParameterAttribute(Name:="SemAnexo", DbType:="Bit")> ByVal semAnexo As System.Nullable(Of Boolean), <Global.System.Data.Linq.Mapping.ParameterAttribute(Name:="Entregue", DbType:="Bit")> ByVal entregue As System.Nullable(Of Boolean), <Global.System.Data.Linq.Mapping.ParameterAttribute(Name:="Conteudo", DbType:="Bit")> ByVal conteudo As System.Nullable(Of Boolean), <Global.System.Data.Linq.Mapping.ParameterAttribute(Name:="Anexo", DbType:="Bit")> ByVal anexo As System.Nullable(Of Boolean), <Global.System.Data.Linq.Mapping.ParameterAttribute(Name:="DataInicial", DbType:="SmallDateTime")> ByVal dataInicial As System.Nullable(Of Date), <Global.System.Data.Linq.Mapping.ParameterAttribute(Name:="DataFinal", DbType:="SmallDateTime")> ByVal dataFinal As System.Nullable(Of Date), <Global.System.Data.Linq.Mapping.ParameterAttribute(Name:="PageNumber", DbType:="Int")> ByVal pageNumber As System.Nullable(Of Integer), <Global.System.Data.Linq.Mapping.ParameterAttribute(Name:="PageSize", DbType:="Int")> ByVal pageSize As System.Nullable(Of Integer), <Global.System.Data.Linq.Mapping.ParameterAttribute(Name:="Registros", DbType:="Int")> ByRef registros As System.Nullable(Of Integer)) As ISingleResult(Of VallevikContext.procBuscarEmailResult)
        ' Arguments are listed in exactly the declared order, because GetParameterValue below
        ' addresses them by position. DataInicial and DataFinal are SmallDateTime, which in SQL
        ' Server holds minute precision between 1900 and 2079, so dates outside that range fail on
        ' conversion.
        Dim result As IExecuteResult = Me.ExecuteMethodCall(Me, CType(MethodInfo.GetCurrentMethod, MethodInfo), codUsuario, enviado, recebido, remetente, destinatario, assunto, comAnexo, semAnexo, entregue, conteudo, anexo, dataInicial, dataFinal, pageNumber, pageSize, registros)
        ' Index 15 is zero-based. Counting codUsuario as 0 through pageSize as 14, registros is
        ' the sixteenth argument. Inserting or removing a parameter before it means this index
        ' must change with it, or a different parameter's value is read back.
        registros = CType(result.GetParameterValue(15), System.Nullable(Of Integer))
        ' The rows are typed as procBuscarEmailResult. The count written to registros comes from
        ' the output parameter, not from counting these rows.
        Return CType(result.ReturnValue, ISingleResult(Of VallevikContext.procBuscarEmailResult))
    End Function

    ''' <summary>
    ''' Same search as procBuscarEmail, with one added Pendente flag placed after Entregue. That
    ''' placement shifts every later parameter by one position.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.FunctionAttribute(Name:="dbo.procBuscarEmailDestinatarioIndividual")> _
    Public Function procBuscarEmailDestinatarioIndividual(<Global.System.Data.Linq.Mapping.ParameterAttribute(Name:="CodUsuario", DbType:="Int")> ByVal codUsuario As System.Nullable(Of Integer), <Global.System.Data.Linq.Mapping.ParameterAttribute(Name:="Enviado", DbType:="Bit")> ByVal enviado As System.Nullable(Of Boolean), <Global.System.Data.Linq.Mapping.ParameterAttribute(Name:="Recebido", DbType:="Bit")> ByVal recebido As System.Nullable(Of Boolean), <Global.System.Data.Linq.Mapping.ParameterAttribute(Name:="Remetente", DbType:="VarChar(255)")> ByVal remetente As String, <Global.System.Data.Linq.Mapping.ParameterAttribute(Name:="Destinatario", DbType:="VarChar(255)")> ByVal destinatario As String, <Global.System.Data.Linq.Mapping.ParameterAttribute(Name:="Assunto", DbType:="VarChar(255)")> ByVal assunto As String, <Global.System.Data.Linq.Mapping.ParameterAttribute(Name:="ComAnexo", DbType:="Bit")> ByVal comAnexo As System.Nullable(Of Boolean), <Global.System.Data.Linq.Mapping.ParameterAttribute(Name:="SemAnexo", DbType:="Bit")> ByVal semAnexo As System.Nullable(Of Boolean), <Global.System.Data.Linq.Mapping.ParameterAttribute(Name:="Entregue", DbType:="Bit")> ByVal entregue As System.Nullable(Of Boolean), <Global.System.Data.Linq.Mapping.ParameterAttribute(Name:="Pendente", DbType:="Bit")> ByVal pendente As System.Nullable(Of Boolean), <Global.System.Data.Linq.Mapping.ParameterAttribute(Name:="Conteudo", DbType:="Bit")> ByVal conteudo As System.Nullable(Of Boolean), <Global.System.Data.Linq.Mapping.ParameterAttribute(Name:="Anexo", DbType:="Bit")> ByVal anexo As System.Nullable(Of Boolean), <Global.System.Data.Linq.Mapping.ParameterAttribute(Name:="DataInicial", DbType:="SmallDateTime")> ByVal dataInicial As System.Nullable(Of Date), <Global.System.Data.Linq.Mapping.ParameterAttribute(Name:="DataFinal", DbType:="SmallDateTime")> ByVal dataFinal As System.Nullable(Of Date), <Global.System.Data.Linq.Mapping.ParameterAttribute(Name:="PageNumber", DbType:="Int")> ByVal pageNumber As System.Nullable(Of Integer), <Global.System.Data.Linq.Mapping.ParameterAttribute(Name:="PageSize", DbType:="Int")> ByVal pageSize As System.Nullable(Of Integer), <Global.System.Data.Linq.Mapping.ParameterAttribute(Name:="Registros", DbType:="Int")> ByRef registros As System.Nullable(Of Integer)) As ISingleResult(Of VallevikContext.procBuscarEmailDestinatarioIndividualResult)
        ' Pendente is passed tenth, between entregue and conteudo, matching its declared position.
        ' Reordering these arguments silently binds values to the wrong procedure parameters.
        Dim result As IExecuteResult = Me.ExecuteMethodCall(Me, CType(MethodInfo.GetCurrentMethod, MethodInfo), codUsuario, enviado, recebido, remetente, destinatario, assunto, comAnexo, semAnexo, entregue, pendente, conteudo, anexo, dataInicial, dataFinal, pageNumber, pageSize, registros)
        ' Index 16 rather than 15 because of the extra Pendente argument. Counting from codUsuario
        ' as 0, conteudo becomes 10, pageSize 15 and registros 16.
        registros = CType(result.GetParameterValue(16), System.Nullable(Of Integer))
        Return CType(result.ReturnValue, ISingleResult(Of VallevikContext.procBuscarEmailDestinatarioIndividualResult))
    End Function

    ''' <summary>
    ''' The parameterless constructor reads the connection string from the ConexaoBanco application
    ''' setting. Unlike the other constructors, it does not pass the shared mappingSource field to
    ''' the base class.
    ''' </summary>
    Public Sub New()
        ' The setting is looked up on every construction, so a changed configuration value affects
        ' new contexts only.
        MyBase.New(System.Configuration.ConfigurationManager.AppSettings("ConexaoBanco"))
        OnCreated()
    End Sub

    ''' <summary>
    ''' The three table properties below follow the same GetTable pattern and use the fully
    ''' qualified Table type. They behave like the earlier table properties.
    ''' </summary>
    Public ReadOnly Property Manutencaos() As Global.System.Data.Linq.Table(Of VallevikContext.Manutencao)
        Get
            Return Me.GetTable(Of VallevikContext.Manutencao)()
        End Get
    End Property

    Public ReadOnly Property UsuarioManutencaos() As Global.System.Data.Linq.Table(Of VallevikContext.UsuarioManutencao)
        Get
            Return Me.GetTable(Of VallevikContext.UsuarioManutencao)()
        End Get
    End Property

    ''' <summary>
    ''' Query source for the Permissao entity. Like the others, it is evaluated only when a query on
    ''' it is enumerated.
    ''' </summary>
    Public ReadOnly Property Permissaos() As Global.System.Data.Linq.Table(Of VallevikContext.Permissao)
        Get
            Return Me.GetTable(Of VallevikContext.Permissao)()
        End Get
    End Property

    ''' <summary>
    ''' Returns rows materialized directly as the Manutencao entity, not as a dedicated result
    ''' class. The procedure's result columns must therefore line up with the members mapped on
    ''' Manutencao.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.FunctionAttribute(Name:="dbo.procBuscarRecursosDisponiveis")> _
    Public Function procBuscarRecursosDisponiveis(<Global.System.Data.Linq.Mapping.ParameterAttribute(Name:="CodUsuario", DbType:="Int")> ByVal codUsuario As System.Nullable(Of Integer)) As ISingleResult(Of VallevikContext.Manutencao)
        ' A single nullable user code is the only argument, so a Nothing value reaches the
        ' procedure as NULL.
        Dim result As IExecuteResult = Me.ExecuteMethodCall(Me, CType(MethodInfo.GetCurrentMethod, MethodInfo), codUsuario)
        Return CType(result.ReturnValue, ISingleResult(Of VallevikContext.Manutencao))
    End Function

    ''' <summary>
    ''' Looks up resources by the user's e-mail text, declared as VarChar(50). It returns the same
    ''' Manutencao shape as procBuscarRecursosDisponiveis.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.FunctionAttribute(Name:="dbo.procListarRecursosPorUsuario")> _
    Public Function procListarRecursosPorUsuario(<Global.System.Data.Linq.Mapping.ParameterAttribute(Name:="EmailUsuario", DbType:="VarChar(50)")> ByVal emailUsuario As String) As ISingleResult(Of VallevikContext.Manutencao)
        Dim result As IExecuteResult = Me.ExecuteMethodCall(Me, CType(MethodInfo.GetCurrentMethod, MethodInfo), emailUsuario)
        ' As with the other wrappers, the result is a one-pass sequence. It is read only when the
        ' caller enumerates it.
        Return CType(result.ReturnValue, ISingleResult(Of VallevikContext.Manutencao))
    End Function

End Class
