Imports Xunit
Imports VELDAREN.VallevikContext

''' <summary>
''' The stored procedures of VallevikDataContext, on rows the tests store through the context.
''' </summary>
Public Class ProcedimentosTests

    ''' <summary>
    ''' Attaches a ServicoContratado with the given credits. A period start 30 days back is set only
    ''' when an end date is given; otherwise both period dates stay null.
    ''' </summary>
    Private Shared Function Contratado(ByVal item As PedidoIten, ByVal contratados As Short, ByVal utilizados As Short, ByVal fim As Date?) As PedidoIten
        item.ServicoContratado = New ServicoContratado With {.QtdCreditosContratados = contratados, .QtdCreditosUtilizados = utilizados,
            .DataInicioPeriodo = If(fim.HasValue, Date.Today.AddDays(-30), CType(Nothing, Date?)), .DataFimPeriodo = fim,
            .DataInclusao = Date.Now, .DataAlteracao = Date.Now}
        Return item
    End Function

    <Fact>
    Public Sub SaldoPorUsuario_CountsActiveItemsOfPaidOrders()
        ' The rows exist only in memory. NovoItem links each order to usuario, so inserting
        ' usuario stores every order, item, service and ServicoContratado in one SubmitChanges.
        Dim usuario As Usuario = Banco.NovoUsuario("Saldo")
        Contratado(Banco.NovoItem(usuario, Enumeracao.EnumSituacaoPedido.Pago, Enumeracao.EnumTipoServico.Credito, True), 10, 3, Nothing)
        Contratado(Banco.NovoItem(usuario, Enumeracao.EnumSituacaoPedido.Pago, Enumeracao.EnumTipoServico.Credito, False), 100, 0, Nothing)
        Contratado(Banco.NovoItem(usuario, Enumeracao.EnumSituacaoPedido.Pendente, Enumeracao.EnumTipoServico.Credito, True), 50, 0, Nothing)
        Contratado(Banco.NovoItem(usuario, Enumeracao.EnumSituacaoPedido.Pago, Enumeracao.EnumTipoServico.Periodo, True), 0, 0, Date.Today.AddDays(15))
        Contratado(Banco.NovoItem(usuario, Enumeracao.EnumSituacaoPedido.Pago, Enumeracao.EnumTipoServico.Periodo, True), 0, 0, Date.Today.AddDays(-1))
        Using db As VallevikDataContext = Banco.NovoContexto()
            db.Usuarios.InsertOnSubmit(usuario)
            db.SubmitChanges()

            Dim saldo As procSaldoPorUsuarioResult = db.procSaldoPorUsuario(usuario.CodUsuario).Single()
            ' 7 is 10 contracted minus 3 used on the one active credit item of a paid order. The
            ' inactive item's 100 and the Pendente order's 50 are left out.
            Assert.Equal(7S, saldo.Creditos)
            ' 15 is the number of days to the period that ends in 15 days; the period that ended
            ' yesterday adds nothing.
            Assert.Equal(15S, saldo.Periodo)
            Assert.Equal("Dia(s)", saldo.Intervalo)

            ' A user with no rows still gets one row of zeros, so Single doesn't throw.
            Dim vazio As procSaldoPorUsuarioResult = db.procSaldoPorUsuario(-1).Single()
            Assert.Equal(0S, vazio.Creditos)
            Assert.Equal(0S, vazio.Periodo)
        End Using
    End Sub

    <Fact>
    Public Sub ObterPedidoAtual_GivesTheNewestPendingOrder()
        Dim usuario As Usuario = Banco.NovoUsuario("Pedido atual")
        Banco.NovoItem(usuario, Enumeracao.EnumSituacaoPedido.Pendente, Enumeracao.EnumTipoServico.Credito, True)
        ' There are two Pendente orders and one Pago order; the expected result is this second
        ' Pendente order, not the first one or the paid one.
        Dim atual As PedidoIten = Banco.NovoItem(usuario, Enumeracao.EnumSituacaoPedido.Pendente, Enumeracao.EnumTipoServico.Credito, True)
        Banco.NovoItem(usuario, Enumeracao.EnumSituacaoPedido.Pago, Enumeracao.EnumTipoServico.Credito, True)
        Using db As VallevikDataContext = Banco.NovoContexto()
            db.Usuarios.InsertOnSubmit(usuario)
            db.SubmitChanges()

            Dim pedido As procObterPedidoAtualResult = db.procObterPedidoAtual(usuario.CodUsuario).Single()
            Assert.Equal(atual.CodPedido, pedido.CodPedido)
            Assert.Equal(CByte(Enumeracao.EnumSituacaoPedido.Pendente), pedido.CodSituacaoPedido)
            Assert.Equal(49.9D, pedido.Valor)
            ' An unknown user gives no rows here, unlike procSaldoPorUsuario, which returns a row
            ' of zeros.
            Assert.Empty(db.procObterPedidoAtual(-1))
        End Using
    End Sub

    ''' <summary>An e-mail of the item's user, with one recipient per (name, receiver, delivered, content read, attachments read).</summary>
    Private Shared Function NovoEmail(ByVal remetente As Usuario, ByVal item As PedidoIten, ByVal assunto As String, ByVal envio As Date, ByVal anexo As Boolean, ByVal ParamArray destinatarios As Object()()) As VallevikContext.Email
        Dim email As New VallevikContext.Email With {.PedidoIten = item, .Usuario = remetente, .NomeRemetente = remetente.NomeCompleto, .EmailRemetente = remetente.Login & "@example.com",
            .Assunto = assunto, .DataEnvio = envio, .indAtivo = True, .DataInclusao = Date.Now, .DataAlteracao = Date.Now}
        If anexo Then
            ' With anexo set, the mail gets a one-byte attachment that has its own new extension
            ' row.
            email.EmailAnexos.Add(New EmailAnexo With {.NomeAnexo = "a.txt", .Arquivo = New Data.Linq.Binary(New Byte() {1}), .ArquivoExtensao = New ArquivoExtensao With {.ExtensaoArquivo = "txt"},
                .DataInclusao = Date.Now, .DataAlteracao = Date.Now})
        End If
        For Each d As Object() In destinatarios
            Dim nome As String = CStr(d(0))
            ' CType of Nothing to Boolean? gives null, so each recipient flag can be unknown as
            ' well as True or False.
            email.EmailDestinatarios.Add(New EmailDestinatario With {.NomeDestinatario = nome, .Usuario = CType(d(1), Usuario),
                .indRecebimento = CType(d(2), Boolean?), .IndLeituraConteudo = CType(d(3), Boolean?), .IndLeituraAnexos = CType(d(4), Boolean?),
                .DestinatarioEndEmail = New DestinatarioEndEmail With {.EnderecoEmail = nome.ToLower() & "@example.com", .DataInclusao = Date.Now, .DataAlteracao = Date.Now},
                .DataInclusao = Date.Now, .DataAlteracao = Date.Now})
        Next
        Return email
    End Function

    <Fact>
    Public Sub BuscarEmail_FiltersOrdersAndPagesTheUsersEmails()
        Dim usuario As Usuario = Banco.NovoUsuario("Usuária")
        Dim outro As Usuario = Banco.NovoUsuario("Outro Remetente")
        Dim item As PedidoIten = Banco.NovoItem(usuario, Enumeracao.EnumSituacaoPedido.Pago, Enumeracao.EnumTipoServico.Credito, True)
        Dim e1 As VallevikContext.Email = NovoEmail(usuario, item, "Contrato", New Date(2026, 1, 1, 9, 0, 0), True,
            New Object() {"Rui", Nothing, True, True, True}, New Object() {"Lia", Nothing, True, False, Nothing})
        Dim e2 As VallevikContext.Email = NovoEmail(usuario, item, "Proposta", New Date(2026, 1, 2, 0, 0, 0), False,
            New Object() {"Teo", Nothing, Nothing, Nothing, Nothing})
        Dim e3 As VallevikContext.Email = NovoEmail(outro, item, "Resposta", New Date(2026, 1, 3, 18, 30, 0), True,
            New Object() {"Zeca", Nothing, False, False, False}, New Object() {"Usuária", usuario, True, True, False})
        ' This fourth mail, from outro to Zeca only, doesn't involve usuario, so it never appears
        ' in her results.
        NovoEmail(outro, item, "Alheio", New Date(2026, 1, 3, 19, 0, 0), False, New Object() {"Zeca", Nothing, True, True, True})
        Dim e5 As VallevikContext.Email = NovoEmail(usuario, item, "Relatório mensal", New Date(2026, 1, 4, 8, 0, 0), False,
            New Object() {"Rui", Nothing, True, True, True})
        Using db As VallevikDataContext = Banco.NovoContexto()
            db.Usuarios.InsertAllOnSubmit(New Usuario() {usuario, outro})
            db.SubmitChanges()

            Dim registros As Integer? = Nothing
            ' With no filters, usuario's mails come newest first as e5, e3, e2, e1, so registros
            ' is 4. Page 2 with 2 rows per page holds rows 3 and 4, which are e2 and e1.
            Dim pagina As List(Of procBuscarEmailResult) = db.procBuscarEmail(usuario.CodUsuario, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, 2, 2, registros).ToList()
            Assert.Equal(4, registros)
            Assert.Equal(New Integer?() {3, 4}, pagina.Select(Function(r) r.Linha).ToArray())
            Assert.Equal(New Integer?() {e2.CodEmail, e1.CodEmail}, pagina.Select(Function(r) r.CodEmail).ToArray())
            ' pagina(1) is e1, named after its first recipient Rui, with 2 recipients and 1
            ' attachment. Each flag is True only where both recipients have True: Rui's True,
            ' True, True and Lia's True, False, null give True, False, False.
            Dim primeiro As procBuscarEmailResult = pagina(1)
            Assert.Equal("Rui", primeiro.DestinatarioNome)
            Assert.Equal("rui@example.com", primeiro.DestinatarioEmail)
            Assert.Equal(CByte(2), primeiro.Destinatarios)
            Assert.Equal(CByte(1), primeiro.Anexos)
            Assert.Equal(New Boolean?() {True, False, False}, New Boolean?() {primeiro.Entregue, primeiro.ConteudoLido, primeiro.AnexoLido})
            Assert.Equal(CByte(Enumeracao.EnumDirecaoEmail.Enviado), primeiro.Direcao)

            ' False as the second argument and True as the third leave only e3, the mail usuario
            ' received.
            Dim recebido As procBuscarEmailResult = db.procBuscarEmail(usuario.CodUsuario, False, True, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, registros).Single()
            Assert.Equal(e3.CodEmail, recebido.CodEmail)
            ' A received mail's row shows the sender's code and usuario's own recipient entry. Its
            ' flags are therefore hers (True, True, False), not Zeca's (False, False, False).
            Assert.Equal(outro.CodUsuario, recebido.CodUsuario)
            Assert.Equal("Usuária", recebido.DestinatarioNome)
            Assert.Equal(New Boolean?() {True, True, False}, New Boolean?() {recebido.Entregue, recebido.ConteudoLido, recebido.AnexoLido})
            Assert.Equal(CByte(Enumeracao.EnumDirecaoEmail.Recebido), recebido.Direcao)

            ' Searches with the given filters and no paging, and returns the codes in result
            ' order. registros is passed by reference on each call, so it ends up holding the last
            ' call's count.
            Dim buscar As Func(Of Boolean?, String, String, String, Boolean?, Boolean?, Boolean?, Boolean?, Boolean?, Date?, Date?, Integer()) =
                Function(enviado, remetente, destinatario, assunto, comAnexo, semAnexo, entregue, conteudo, anexo, inicio, fim)
                    Return db.procBuscarEmail(usuario.CodUsuario, enviado, Nothing, remetente, destinatario, assunto, comAnexo, semAnexo, entregue, conteudo, anexo, inicio, fim, Nothing, Nothing, registros).Select(Function(r) r.CodEmail.Value).ToArray()
                End Function
            ' Only the mails usuario sent: e5, e2 and e1.
            Assert.Equal(New Integer() {e5.CodEmail, e2.CodEmail, e1.CodEmail}, buscar(True, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing))
            ' "Outro" matches the sender name Outro Remetente, which leaves only e3. The empty
            ' recipient text narrows nothing.
            Assert.Equal(New Integer() {e3.CodEmail}, buscar(Nothing, "Outro", "", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing))
            ' "teo@" matches Teo's address, so the recipient filter searches addresses as well as
            ' names.
            Assert.Equal(New Integer() {e2.CodEmail}, buscar(Nothing, Nothing, "teo@", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing))
            ' "relat" finds "Relatório mensal", so the subject match is partial and ignores case.
            Assert.Equal(New Integer() {e5.CodEmail}, buscar(Nothing, Nothing, Nothing, "relat", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing))
            ' The attachment filters split the four mails: e3 and e1 have an attachment, e5 and e2
            ' don't.
            Assert.Equal(New Integer() {e3.CodEmail, e1.CodEmail}, buscar(Nothing, Nothing, Nothing, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing))
            Assert.Equal(New Integer() {e5.CodEmail, e2.CodEmail}, buscar(Nothing, Nothing, Nothing, Nothing, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing))
            ' Delivered gives e1 (Rui and Lia both True), e3 (usuario's own True) and e5. e2 drops
            ' out because Teo's flag is null.
            Assert.Equal(New Integer() {e5.CodEmail, e3.CodEmail, e1.CodEmail}, buscar(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True, Nothing, Nothing, Nothing, Nothing))
            ' e1 drops out on Lia's False, while e3 stays on usuario's own True.
            Assert.Equal(New Integer() {e5.CodEmail, e3.CodEmail}, buscar(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True, Nothing, Nothing, Nothing))
            ' Only e5 is kept, because Rui's flag is True even though e5 has no attachment. Lia's
            ' null drops e1 and usuario's own False drops e3.
            Assert.Equal(New Integer() {e5.CodEmail}, buscar(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True, Nothing, Nothing))
            ' Both bounds are inclusive: e2, sent exactly at the start, and e3, sent exactly at
            ' the end, are kept. e1 and e5 fall outside.
            Assert.Equal(New Integer() {e3.CodEmail, e2.CodEmail}, buscar(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, e2.DataEnvio, e3.DataEnvio))
            ' registros holds the count of the last search, which is 2.
            Assert.Equal(2, registros)
        End Using
    End Sub

    <Fact>
    Public Sub BuscarEmailDestinatarioIndividual_GivesOneRowPerRecipient()
        Dim usuario As Usuario = Banco.NovoUsuario("Usuária")
        Dim outro As Usuario = Banco.NovoUsuario("Outro Remetente")
        Dim item As PedidoIten = Banco.NovoItem(usuario, Enumeracao.EnumSituacaoPedido.Pago, Enumeracao.EnumTipoServico.Credito, True)
        ' e1, sent by usuario, has two recipients; e2, sent by outro, reaches usuario as one of
        ' its two recipients.
        Dim e1 As VallevikContext.Email = NovoEmail(usuario, item, "Contrato", New Date(2026, 2, 1, 9, 0, 0), True,
            New Object() {"Rui", Nothing, True, True, True}, New Object() {"Lia", Nothing, Nothing, Nothing, Nothing})
        Dim e2 As VallevikContext.Email = NovoEmail(outro, item, "Resposta", New Date(2026, 2, 2, 9, 0, 0), False,
            New Object() {"Zeca", Nothing, Nothing, Nothing, Nothing}, New Object() {"Usuária", usuario, True, False, False})
        Using db As VallevikDataContext = Banco.NovoContexto()
            db.Usuarios.InsertAllOnSubmit(New Usuario() {usuario, outro})
            db.SubmitChanges()

            Dim registros As Integer? = Nothing
            ' There is one row per recipient: Rui and Lia for e1, and only usuario's own entry for
            ' e2, which leaves Zeca out, for a total of 3. Page 1 with 2 rows per page holds
            ' e2/Usuária and then e1/Rui, so Lia is row 3.
            Dim linhas As List(Of procBuscarEmailDestinatarioIndividualResult) = db.procBuscarEmailDestinatarioIndividual(usuario.CodUsuario, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, 1, 2, registros).ToList()
            Assert.Equal(3, registros)
            Assert.Equal(New Long?() {e2.CodEmail, e1.CodEmail}, linhas.Select(Function(r) r.CodEmail).ToArray())
            Assert.Equal(New String() {"Usuária", "Rui"}, linhas.Select(Function(r) r.DestinatarioNome).ToArray())
            Assert.Equal(New Integer?() {1, 2}, linhas.Select(Function(r) r.Linha).ToArray())
            ' Each recipient row still carries its mail's recipient count, which is 2 for e1.
            Assert.Equal(CByte(2), linhas(1).Destinatarios)

            ' True in the tenth argument leaves only Lia. Her null delivery flag is reported as
            ' False, so null counts as not delivered.
            Dim pendente As procBuscarEmailDestinatarioIndividualResult = db.procBuscarEmailDestinatarioIndividual(usuario.CodUsuario, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, registros).Single()
            Assert.Equal("Lia", pendente.DestinatarioNome)
            Assert.Equal(False, pendente.Entregue)
            Assert.Equal(1, registros)
        End Using
    End Sub

    <Fact>
    Public Sub RecursosDisponiveis_OnlyForActiveMaintenanceUsers()
        ' Unico gives each run addresses that no earlier run used; procListarRecursosPorUsuario
        ' looks the user up by this address.
        Dim ativo As New UsuarioManutencao With {.NomeUsuario = "Ativo", .EmailUsuario = Banco.Unico("a", 12) & "@example.com", .Senha = "x", .IndAtivo = True}
        Dim inativo As New UsuarioManutencao With {.NomeUsuario = "Inativo", .EmailUsuario = Banco.Unico("i", 12) & "@example.com", .Senha = "x", .IndAtivo = False}
        Dim usuarios As New Manutencao With {.NomeManutencao = "Usuários", .UrlManutencao = "~/Admin/Usuarios.aspx"}
        Dim pedidos As New Manutencao With {.NomeManutencao = "Pedidos", .UrlManutencao = "~/Admin/Pedidos.aspx"}
        ' Permissions are linked only through the collections. Inserting both users therefore
        ' stores every Permissao and both Manutencao rows, with pedidos stored once even though
        ' two users share it.
        ativo.Permissaos.Add(New Permissao With {.Manutencao = usuarios})
        ativo.Permissaos.Add(New Permissao With {.Manutencao = pedidos})
        inativo.Permissaos.Add(New Permissao With {.Manutencao = pedidos})
        Using db As VallevikDataContext = Banco.NovoContexto()
            db.UsuarioManutencaos.InsertAllOnSubmit(New UsuarioManutencao() {ativo, inativo})
            db.SubmitChanges()

            ' Pedidos comes before Usuários even though Usuários was added first, so the results
            ' don't follow insertion order.
            Assert.Equal(New String() {"Pedidos", "Usuários"}, db.procBuscarRecursosDisponiveis(ativo.CodUsuarioManutencao).Select(Function(m) m.NomeManutencao).ToArray())
            Assert.Equal(New String() {"~/Admin/Pedidos.aspx", "~/Admin/Usuarios.aspx"}, db.procListarRecursosPorUsuario(ativo.EmailUsuario).Select(Function(m) m.UrlManutencao).ToArray())
            ' The inactive user's permission on Pedidos doesn't count, whether the lookup is by
            ' code or by address. An unknown address gives no rows.
            Assert.Empty(db.procBuscarRecursosDisponiveis(inativo.CodUsuarioManutencao))
            Assert.Empty(db.procListarRecursosPorUsuario(inativo.EmailUsuario))
            Assert.Empty(db.procListarRecursosPorUsuario("ninguem@example.com"))
        End Using
    End Sub

End Class
