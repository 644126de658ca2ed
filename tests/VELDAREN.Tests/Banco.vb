Imports System.Linq.Expressions
Imports VELDAREN.VallevikContext

''' <summary>
''' Opens contexts on the MariaDB stand-in for SQL Server, with the connection string of the
''' VallevikContext setting, and builds the rows the data tests share.
''' </summary>
Public Module Banco

    Public Function NovoContexto() As VallevikDataContext
        Return New VallevikDataContext(New SqlServerStandIn.MariaDbConnection(Config.VallevikContext))
    End Function

    ''' <summary>A text unique to this run, cut to the given length.</summary>
    Public Function Unico(ByVal prefixo As String, ByVal tamanho As Integer) As String
        Return (prefixo & Guid.NewGuid().ToString("N")).Substring(0, tamanho)
    End Function

    ''' <summary>
    ''' LINQ to SQL inserts no row whose TinyInt key the server generates (it takes only SByte,
    ''' Int16, Int32, Int64 and Decimal identities), so such lookup rows go in through
    ''' ExecuteCommand and are read back as the row with the highest key.
    ''' </summary>
    Public Function Inserir(Of T As Class)(ByVal db As VallevikDataContext, ByVal chave As Expression(Of Func(Of T, Byte)), ByVal sql As String, ByVal ParamArray valores() As Object) As T
        db.ExecuteCommand(sql, valores)
        Return db.GetTable(Of T)().OrderByDescending(chave).First()
    End Function

    Public Function NovoUsuario(ByVal nome As String) As Usuario
        Return New Usuario With {.CodTipoUsuario = Enumeracao.EnumTipoPessoa.PessoaFisica, .NomeCompleto = nome,
            .Login = Unico("u", 20), .Senha = Crypto.Encrypt("senha"), .indAtivo = True,
            .DataInclusao = Date.Now, .DataAlteracao = Date.Now}
    End Function

    ''' <summary>An order of the user in the given state, with one item of a new service.</summary>
    Public Function NovoItem(ByVal usuario As Usuario, ByVal situacao As Enumeracao.EnumSituacaoPedido, ByVal tipo As Enumeracao.EnumTipoServico, ByVal ativo As Boolean) As PedidoIten
        Dim servico As New Servico With {.CodTipoServico = tipo, .NomeServico = "Plano " & tipo.ToString(), .Preco = 49.9D, .Quantidade = 1,
            .IndAtivo = True, .DataInclusao = Date.Now, .DataAlteracao = Date.Now}
        Dim pedido As New Pedido With {.Usuario = usuario, .CodSituacaoPedido = situacao, .Valor = 49.9D, .DataInclusao = Date.Now, .DataAlteracao = Date.Now}
        Return New PedidoIten With {.Pedido = pedido, .Servico = servico, .Preco = 49.9D, .Quantidade = 1, .RenovarServico = False,
            .IndAtivo = ativo, .DataInclusao = Date.Now, .DataAlteracao = Date.Now}
    End Function

End Module
