Imports System.ComponentModel.DataAnnotations
Imports System.Data.Linq
Imports Xunit
Imports VELDAREN.VallevikContext

Public Class VallevikDataContextTests

    <Fact>
    Public Sub RegistrationGraph_IsStoredInOneSubmitAndReadBackThroughAssociations()
        Dim usuario As Usuario = Banco.NovoUsuario("Maria Souza")
        Dim identificador As Guid = Guid.NewGuid()
        Using db As VallevikDataContext = Banco.NovoContexto()
            ' The country key is assigned by hand as the current maximum plus one, e.g. codes 1 to
            ' 3 give 4 and an empty table gives 0 + 1 = 1; CShort narrows the result to the key's
            ' type.
            Dim pais As New Pai With {.CodPais = CShort(If(db.Pais.Any(), db.Pais.Max(Function(p) p.CodPais), 0) + 1), .NomePais = "Brasil"}
            ' The state row goes in through raw SQL with positional placeholders, and its key must
            ' be above zero after submit, as asserted below.
            Dim estado As Estado = Banco.Inserir(Of Estado)(db, Function(e) e.CodEstado, "INSERT INTO [dbo].[Estado] ([NomeEstado], [SiglaEstado]) VALUES ({0}, {1})", "São Paulo", "SP")
            usuario.UsuarioPF = New UsuarioPF With {.CPF = "12345678901", .DataNasc = New Date(1980, 5, 17), .Sexo = "F"c, .DataInclusao = Date.Now, .DataAlteracao = Date.Now}
            ' Single throws unless exactly one Comercial address type already exists, so this test
            ' depends on that lookup row being seeded.
            usuario.EnderecosUsuarios.Add(New EnderecosUsuario With {.Pai = pais, .Estado = estado,
                .TiposEndereco = db.TiposEnderecos.Single(Function(t) t.CodTipoEnd = Enumeracao.EnumTipoEndereco.Comercial),
                .Logradouro = "Rua das Flores", .Numero = "10", .Bairro = "Centro", .Cidade = "Campinas", .CEP = "13000000",
                .DataInclusao = Date.Now, .DataAlteracao = Date.Now})
            usuario.TelefonesUsuarios.Add(New TelefonesUsuario With {.CodTipoTel = Enumeracao.EnumTipoTelefone.Celular, .DDD = "19", .Telefone = "99998888", .DataInclusao = Date.Now, .DataAlteracao = Date.Now})
            usuario.UsuarioEmails.Add(New UsuarioEmail With {.EnderecoEmail = "maria@example.com", .IndTitular = True, .indAtivo = True, .DataInclusao = Date.Now, .DataAlteracao = Date.Now})
            usuario.ConfirmacaoCadastro = New ConfirmacaoCadastro With {.Identificador = identificador, .DataEnvioSolic = Date.Now}
            db.Usuarios.InsertOnSubmit(usuario)
            ' One SubmitChanges inserts the whole graph reachable from the user through its
            ' associations, parents before children, and copies each generated key into the
            ' dependent rows' foreign keys.
            db.SubmitChanges()
            Assert.True(usuario.CodUsuario > 0)
            Assert.True(usuario.EnderecosUsuarios(0).CodEndUsu > 0)
            Assert.True(estado.CodEstado > 0)
            ' The one-to-one UsuarioPF row shares its key with the user, so it must receive the
            ' user's generated code.
            Assert.Equal(usuario.CodUsuario, usuario.UsuarioPF.CodUsuario)
        End Using

        ' A second context is used so the reads hit the database; the first context's identity
        ' cache would hand back the same in-memory objects.
        Using db As VallevikDataContext = Banco.NovoContexto()
            ' Each navigation below is loaded lazily while this context is open, so every
            ' association mapping is exercised against stored rows.
            Dim lido As Usuario = db.Usuarios.Single(Function(u) u.CodUsuario = usuario.CodUsuario)
            ' The type name comes from the lookup table through the user's type code, so it proves
            ' that the code stored with the user matches the seeded row.
            Assert.Equal("Pessoa Física", lido.TiposUsuario.NomeTipoUsuario)
            Assert.Equal("12345678901", lido.UsuarioPF.CPF)
            Assert.Equal("F"c, lido.UsuarioPF.Sexo.Value)
            Dim endereco As EnderecosUsuario = lido.EnderecosUsuarios.Single()
            Assert.Equal("SP", endereco.Estado.SiglaEstado)
            Assert.Equal("Brasil", endereco.Pai.NomePais)
            Assert.Equal("Comercial", endereco.TiposEndereco.NomeTipoEnd)
            Assert.Equal("Celular", lido.TelefonesUsuarios.Single().TiposTelefone.NomeTipoTel)
            Assert.Equal("maria@example.com", lido.UsuarioEmails.Single().EnderecoEmail)
            Assert.Equal(identificador, lido.ConfirmacaoCadastro.Identificador)
            ' DataConfirmacao was never set, so it must come back as Nothing.
            Assert.Null(lido.ConfirmacaoCadastro.DataConfirmacao)
        End Using
    End Sub

    <Fact>
    Public Sub OrderGraph_IsStoredAndReadBack()
        Dim usuario As Usuario = Banco.NovoUsuario("João Lima")
        Dim item As PedidoIten = Banco.NovoItem(usuario, Enumeracao.EnumSituacaoPedido.Pago, Enumeracao.EnumTipoServico.Credito, True)
        Using db As VallevikDataContext = Banco.NovoContexto()
            Dim situacao As SituacaoPagamento = Banco.Inserir(Of SituacaoPagamento)(db, Function(s) s.CodSituacaoPagto, "INSERT INTO [dbo].[SituacaoPagamento] ([DescSituacaoPagto]) VALUES ({0})", "Aprovado")
            Dim tipo As TiposPagamento = Banco.Inserir(Of TiposPagamento)(db, Function(t) t.CodTipoPagto, "INSERT INTO [dbo].[TiposPagamento] ([NomeTipoPagto]) VALUES ({0})", "Cartão")
            Dim bandeira As BandeirasCartao = Banco.Inserir(Of BandeirasCartao)(db, Function(b) b.CodBandeiraCartao, "INSERT INTO [dbo].[BandeirasCartao] ([NomeBandeiraCartao]) VALUES ({0})", "Visa")
            ' The service type is set to an entity this context loaded, so the submit links the
            ' service to the existing lookup row instead of inserting a new one.
            item.Servico.TiposServico = db.TiposServicos.Single(Function(t) t.CodTipoServico = Enumeracao.EnumTipoServico.Credito)
            item.ServicoContratado = New ServicoContratado With {.QtdCreditosContratados = 10, .QtdCreditosUtilizados = 3, .DataInclusao = Date.Now, .DataAlteracao = Date.Now}
            ' The payment hangs off the item's Pedido, and the card details hang off the payment,
            ' so all of them reach the database only through those associations.
            Dim pagamento As New PedidoPagamento With {.Pedido = item.Pedido, .SituacaoPagamento = situacao, .TiposPagamento = tipo, .Valor = 49.9D, .DataInclusao = Date.Now, .DataAlteracao = Date.Now}
            pagamento.DetalheCartao = New DetalheCartao With {.BandeirasCartao = bandeira, .NomePortador = "JOAO LIMA", .CPFPortador = "12345678901",
                .NumeroCartao = "4111111111111111", .CodSeguranca = 123, .DataValidade = New Date(2030, 12, 31), .DataInclusao = Date.Now, .DataAlteracao = Date.Now}
            ' Only the user is inserted explicitly; the test relies on order, item, service,
            ' contract, payment and card being reachable from it.
            db.Usuarios.InsertOnSubmit(usuario)
            db.SubmitChanges()
        End Using

        Using db As VallevikDataContext = Banco.NovoContexto()
            ' item.CodPedido is only known after the earlier SubmitChanges has filled in the
            ' generated keys.
            Dim pedido As Pedido = db.Pedidos.Single(Function(p) p.CodPedido = item.CodPedido)
            Assert.Equal("Pago", pedido.SituacaoPedido.NomeSituacaoPedido)
            Assert.Equal(usuario.CodUsuario, pedido.Usuario.CodUsuario)
            Dim lido As PedidoIten = pedido.PedidoItens.Single()
            Assert.Equal("Crédito", lido.Servico.TiposServico.NomeTipoServico)
            Assert.Equal(10, lido.ServicoContratado.QtdCreditosContratados)
            Dim pagamento As PedidoPagamento = pedido.PedidoPagamentos.Single()
            Assert.Equal(49.9D, pagamento.Valor)
            Assert.Equal("Aprovado", pagamento.SituacaoPagamento.DescSituacaoPagto)
            Assert.Equal("Cartão", pagamento.TiposPagamento.NomeTipoPagto)
            Assert.Equal("Visa", pagamento.DetalheCartao.BandeirasCartao.NomeBandeiraCartao)
            Assert.Equal("4111111111111111", pagamento.DetalheCartao.NumeroCartao)
            ' The security code was set when the card was built, yet the read-back must have none,
            ' so this passes only if that value does not come back from storage.
            Assert.Null(pagamento.DetalheCartao.CodSeguranca)
        End Using
    End Sub

    <Fact>
    Public Sub EmailGraph_IsStoredAndReadBack()
        Dim usuario As Usuario = Banco.NovoUsuario("Ana Reis")
        Dim item As PedidoIten = Banco.NovoItem(usuario, Enumeracao.EnumSituacaoPedido.Pago, Enumeracao.EnumTipoServico.Credito, True)
        ' The email is built before any context exists and is tied to both the user and the item,
        ' so it is inserted as part of the user's graph.
        Dim email As New VallevikContext.Email With {.PedidoIten = item, .Usuario = usuario, .NomeRemetente = "Ana Reis", .EmailRemetente = "ana@example.com", .QtdCreditos = 1,
            .Assunto = "Contrato", .DataEnvio = New Date(2026, 3, 1, 10, 0, 0), .indAtivo = True, .DataInclusao = Date.Now, .DataAlteracao = Date.Now}
        Using db As VallevikDataContext = Banco.NovoContexto()
            Dim tipo As TiposEmailDestinatario = Banco.Inserir(Of TiposEmailDestinatario)(db, Function(t) t.CodTipoEmailDestinatario, "INSERT INTO [dbo].[TiposEmailDestinatario] ([NomeTipoEmailDestinatario]) VALUES ({0})", "Para")
            email.EmailConteudo = New EmailConteudo With {.ConteudoTexto = "Segue o contrato.", .ConteudoHtml = "<p>Segue o contrato.</p>"}
            ' The attachment bytes are wrapped in a Binary, which is what the column type maps to.
            email.EmailAnexos.Add(New EmailAnexo With {.NomeAnexo = "contrato.pdf", .Arquivo = New Binary(New Byte() {37, 80, 68, 70, 0, 255}),
                .ArquivoExtensao = New ArquivoExtensao With {.ExtensaoArquivo = "pdf"}, .DataInclusao = Date.Now, .DataAlteracao = Date.Now})
            ' The recipient's address is a separate entity, so the submit inserts it and links it
            ' through the association.
            Dim destinatario As New EmailDestinatario With {.TiposEmailDestinatario = tipo, .NomeDestinatario = "Bia", .indRecebimento = True, .IndLeituraConteudo = False,
                .DestinatarioEndEmail = New DestinatarioEndEmail With {.EnderecoEmail = "bia@example.com", .DataInclusao = Date.Now, .DataAlteracao = Date.Now},
                .DataInclusao = Date.Now, .DataAlteracao = Date.Now}
            destinatario.EnvioSolicitacaos.Add(New EnvioSolicitacao With {.Identificador = Guid.NewGuid(), .DataEnvioSolic = New Date(2026, 3, 1, 10, 5, 0)})
            email.EmailDestinatarios.Add(destinatario)
            db.Usuarios.InsertOnSubmit(usuario)
            ' Email, content, attachment, extension, recipient, address and send request all reach
            ' the database through this one submit.
            db.SubmitChanges()
        End Using

        Using db As VallevikDataContext = Banco.NovoContexto()
            ' email.CodEmail was filled in by the submit in the first context.
            Dim lido As VallevikContext.Email = db.Emails.Single(Function(e) e.CodEmail = email.CodEmail)
            Assert.Equal("Ana Reis", lido.Usuario.NomeCompleto)
            Assert.Equal(item.CodPedidoItem, lido.PedidoIten.CodPedidoItem)
            Assert.Equal("<p>Segue o contrato.</p>", lido.EmailConteudo.ConteudoHtml)
            Dim anexo As EmailAnexo = lido.EmailAnexos.Single()
            ' Binary is not an array, so ToArray turns it back into bytes, and Assert.Equal then
            ' compares the two sequences element by element.
            Assert.Equal(New Byte() {37, 80, 68, 70, 0, 255}, anexo.Arquivo.ToArray())
            Assert.Equal("pdf", anexo.ArquivoExtensao.ExtensaoArquivo)
            Dim destinatario As EmailDestinatario = lido.EmailDestinatarios.Single()
            Assert.Equal("bia@example.com", destinatario.DestinatarioEndEmail.EnderecoEmail)
            Assert.Equal("Para", destinatario.TiposEmailDestinatario.NomeTipoEmailDestinatario)
            Assert.True(destinatario.indRecebimento.Value)
            ' The request time is compared exactly, so any precision lost in storage would fail
            ' here.
            Assert.Equal(New Date(2026, 3, 1, 10, 5, 0), destinatario.EnvioSolicitacaos.Single().DataEnvioSolic)
        End Using
    End Sub

    <Fact>
    Public Sub MaintenanceUsersParametersAndCompanies_AreStoredAndReadBack()
        Dim admin As New UsuarioManutencao With {.NomeUsuario = "Conceição D'Ávila-Souza", .EmailUsuario = Banco.Unico("adm", 12) & "@example.com", .Senha = Crypto.Encrypt("admin"), .IndAtivo = True}
        admin.Permissaos.Add(New Permissao With {.Manutencao = New Manutencao With {.NomeManutencao = "Usuários", .UrlManutencao = "~/Admin/Usuarios.aspx"}})
        Dim parametro As New Parametro With {.NomeParametro = "DiasValidade", .ValorParametro = "30", .DataInclusao = Date.Now, .DataAlteracao = Date.Now}
        Dim empresa As Usuario = Banco.NovoUsuario("Empresa")
        ' Switching the type code to PessoaJuridica is what makes the user's type name read back
        ' as the legal-entity one.
        empresa.CodTipoUsuario = Enumeracao.EnumTipoPessoa.PessoaJuridica
        empresa.UsuarioPJ = New UsuarioPJ With {.RazaoSocial = "Empresa Ltda", .CNPJ = "12345678000199", .IndIsencaoInscEstl = True, .DataInclusao = Date.Now, .DataAlteracao = Date.Now}
        ' The validation rules sit on the class named by MetadataTypeAttribute, not on the entity
        ' itself; if either attribute were missing, CType would yield Nothing and the next member
        ' access would throw.
        Dim metadados As Type = CType(Attribute.GetCustomAttribute(GetType(UsuarioManutencao), GetType(MetadataTypeAttribute)), MetadataTypeAttribute).MetadataClassType
        Dim regraNome As RegularExpressionAttribute = CType(Attribute.GetCustomAttribute(metadados.GetProperty("NomeUsuario"), GetType(RegularExpressionAttribute)), RegularExpressionAttribute)
        ' The name has accents, an apostrophe, a hyphen and spaces, all of which the pattern must
        ' accept, while 151 repeated letters must be rejected, so the pattern caps the length at
        ' 150 or fewer.
        Assert.True(regraNome.IsValid(admin.NomeUsuario))
        Assert.False(regraNome.IsValid(New String("a"c, 151)))
        Using db As VallevikDataContext = Banco.NovoContexto()
            ' Three unrelated roots are queued on one context and written together by a single
            ' SubmitChanges.
            db.UsuarioManutencaos.InsertOnSubmit(admin)
            db.Parametros.InsertOnSubmit(parametro)
            db.Usuarios.InsertOnSubmit(empresa)
            db.SubmitChanges()
        End Using

        Using db As VallevikDataContext = Banco.NovoContexto()
            Dim lido As UsuarioManutencao = db.UsuarioManutencaos.Single(Function(u) u.CodUsuarioManutencao = admin.CodUsuarioManutencao)
            Assert.Equal("Usuários", lido.Permissaos.Single().Manutencao.NomeManutencao)
            Assert.Equal("30", db.Parametros.Single(Function(p) p.CodParametro = parametro.CodParametro).ValorParametro)
            Dim pj As UsuarioPJ = db.UsuarioPJs.Single(Function(p) p.CodUsuario = empresa.CodUsuario)
            Assert.Equal("Pessoa Jurídica", pj.Usuario.TiposUsuario.NomeTipoUsuario)
            Assert.True(pj.IndIsencaoInscEstl.Value)
        End Using
    End Sub

    <Fact>
    Public Sub UpdateDeleteAndDeleteOnNull_ReachTheDatabase()
        Dim usuario As Usuario = Banco.NovoUsuario("Carlos")
        usuario.UsuarioPF = New UsuarioPF With {.CPF = "98765432100", .DataNasc = New Date(1975, 1, 2), .DataInclusao = Date.Now, .DataAlteracao = Date.Now}
        usuario.TelefonesUsuarios.Add(New TelefonesUsuario With {.CodTipoTel = Enumeracao.EnumTipoTelefone.Residencial, .DDD = "11", .Telefone = "33334444", .DataInclusao = Date.Now, .DataAlteracao = Date.Now})
        Using db As VallevikDataContext = Banco.NovoContexto()
            db.Usuarios.InsertOnSubmit(usuario)
            db.SubmitChanges()
            ' An update of a row this context inserted.
            usuario.indAtivo = False
            ' The context still tracks the inserted user, so this second submit sends an update of
            ' the changed column only.
            db.SubmitChanges()
        End Using

        Using db As VallevikDataContext = Banco.NovoContexto()
            Dim lido As Usuario = db.Usuarios.Single(Function(u) u.CodUsuario = usuario.CodUsuario)
            Assert.False(lido.indAtivo)
            lido.NomeCompleto = "Carlos Alberto"
            ' The phone is deleted through its own table, because removing it from the user's
            ' collection would only detach it.
            db.TelefonesUsuarios.DeleteOnSubmit(lido.TelefonesUsuarios.Single())
            ' Clearing the one-to-one association marks the UsuarioPF row for deletion, which the
            ' count below confirms by querying that table directly.
            lido.UsuarioPF = Nothing
            db.SubmitChanges()
        End Using

        Using db As VallevikDataContext = Banco.NovoContexto()
            Dim lido As Usuario = db.Usuarios.Single(Function(u) u.CodUsuario = usuario.CodUsuario)
            Assert.Equal("Carlos Alberto", lido.NomeCompleto)
            Assert.Empty(lido.TelefonesUsuarios)
            Assert.Equal(0, db.UsuarioPFs.Count(Function(p) p.CodUsuario = usuario.CodUsuario))
        End Using
    End Sub

    <Fact>
    Public Sub ForeignKey_SetAfterItsReferenceIsAssigned_Throws()
        Dim pf As New UsuarioPF With {.Usuario = Banco.NovoUsuario("Dora")}
        ' The user association is already set, so writing the foreign key directly must throw; no
        ' database is involved.
        Assert.Throws(Of ForeignKeyReferenceAlreadyHasValueException)(Sub() pf.CodUsuario = 5)
    End Sub

    <Fact>
    Public Sub Query_WhereOrderByCountAndSkipTake()
        ' The unique prefix keeps these five users apart from rows left in the shared database by
        ' other tests.
        Dim prefixo As String = Banco.Unico("Q", 10)
        Using db As VallevikDataContext = Banco.NovoContexto()
            ' The names are inserted out of order so that only the OrderBy can produce a sorted
            ' result.
            For Each letra As String In New String() {"d", "b", "e", "a", "c"}
                db.Usuarios.InsertOnSubmit(Banco.NovoUsuario(prefixo & letra))
            Next
            db.SubmitChanges()
        End Using

        Using db As VallevikDataContext = Banco.NovoContexto()
            Dim consulta As IQueryable(Of Usuario) = db.Usuarios.Where(Function(u) u.NomeCompleto.StartsWith(prefixo)).OrderBy(Function(u) u.NomeCompleto)
            Assert.Equal(5, consulta.Count())
            ' Sorted as a to e, skipping 1 and taking 2 leaves exactly the b and c names.
            Assert.Equal(New String() {prefixo & "b", prefixo & "c"}, consulta.Skip(1).Take(2).Select(Function(u) u.NomeCompleto).ToArray())
        End Using
    End Sub

    <Fact>
    Public Sub DefaultConstructor_TakesTheConexaoBancoSetting()
        ' The parameterless constructor takes its connection string from configuration, and the
        ' test pins the exact value expected there.
        Using db As New VallevikDataContext()
            Assert.Equal("Data Source=localhost;Initial Catalog=Vallevik;Integrated Security=True", db.Connection.ConnectionString)
        End Using
    End Sub

End Class
