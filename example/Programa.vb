Imports VELDAREN
Imports VELDAREN.VallevikContext

''' <summary>
''' The library in use, as a web application uses it: registers a customer, places an order for a
''' credit service, records it as paid and sends the customer a welcome e-mail.
''' </summary>
Module Programa

    ''' <summary>
    ''' Each step needs the one before it. The client must be saved to get a CodUsuario for the
    ''' procedure calls, and the order must be saved as Pendente before procObterPedidoAtual and as
    ''' Pago before procSaldoPorUsuario.
    ''' </summary>
    Sub Main()
        ' Configure with no arguments reads the log4net settings from the application's config
        ' file. It runs first so that errors logged later, such as by a failed SendMail, reach an
        ' appender.
        log4net.Config.XmlConfigurator.Configure()

        Using db As New VallevikDataContext(New SqlServerStandIn.MariaDbConnection(Config.VallevikContext))
            ' A state's key is a TinyInt the server generates, which LINQ to SQL doesn't insert.
            If Not db.Estados.Any(Function(e) e.SiglaEstado = "SP") Then
                db.ExecuteCommand("INSERT INTO [dbo].[Estado] ([NomeEstado], [SiglaEstado]) VALUES ({0}, {1})", "São Paulo", "SP")
            End If
            ' Country 55 is reused when it already exists. Otherwise the new Pai is inserted
            ' together with the address that references it when the client is submitted.
            Dim pais As Pai = db.Pais.SingleOrDefault(Function(p) p.CodPais = 55)
            If pais Is Nothing Then pais = New Pai With {.CodPais = 55, .NomePais = "Brasil"}

            Dim cliente As New Usuario With {.CodTipoUsuario = Enumeracao.EnumTipoPessoa.PessoaFisica, .NomeCompleto = "Maria Souza",
                .Login = "maria.souza", .Senha = Crypto.Encrypt("segredo"), .indAtivo = True,
                .DataInclusao = Date.Now, .DataAlteracao = Date.Now}
            cliente.UsuarioPF = New UsuarioPF With {.CPF = "12345678901", .DataNasc = New Date(1985, 4, 12), .Sexo = "F"c,
                .DataInclusao = Date.Now, .DataAlteracao = Date.Now}
            ' First throws when no SP state exists, which the insert above rules out.
            cliente.EnderecosUsuarios.Add(New EnderecosUsuario With {.CodTipoEnd = Enumeracao.EnumTipoEndereco.Residencial, .Pai = pais,
                .Estado = db.Estados.First(Function(e) e.SiglaEstado = "SP"), .Logradouro = "Rua das Flores", .Numero = "10",
                .Bairro = "Centro", .Cidade = "Campinas", .CEP = "13010000", .DataInclusao = Date.Now, .DataAlteracao = Date.Now})
            db.Usuarios.InsertOnSubmit(cliente)
            ' SubmitChanges inserts the user together with its UsuarioPF and its address. It also
            ' copies the generated CodUsuario into cliente, which the procedure calls below use.
            db.SubmitChanges()
            Console.WriteLine("Cliente cadastrado: {0} (código {1})", cliente.NomeCompleto, cliente.CodUsuario)

            Dim servico As New Servico With {.CodTipoServico = Enumeracao.EnumTipoServico.Credito, .NomeServico = "Pacote 100",
                .Preco = 150D, .Quantidade = 100, .IndAtivo = True, .DataInclusao = Date.Now, .DataAlteracao = Date.Now}
            ' Setting .Usuario to the tracked cliente adds the order to the client's collection.
            ' The next SubmitChanges then inserts the order, item, service and ServicoContratado
            ' with no InsertOnSubmit.
            Dim pedido As New Pedido With {.Usuario = cliente, .CodSituacaoPedido = Enumeracao.EnumSituacaoPedido.Pendente,
                .Valor = servico.Preco.Value, .DataInclusao = Date.Now, .DataAlteracao = Date.Now}
            Dim item As New PedidoIten With {.Pedido = pedido, .Servico = servico, .Preco = servico.Preco, .Quantidade = 1,
                .IndAtivo = True, .DataInclusao = Date.Now, .DataAlteracao = Date.Now}
            item.ServicoContratado = New ServicoContratado With {.QtdCreditosContratados = servico.Quantidade.Value,
                .DataInclusao = Date.Now, .DataAlteracao = Date.Now}
            db.SubmitChanges()

            ' Single throws unless exactly one row comes back. The order was just saved as
            ' Pendente, so it is the user's current order.
            Dim atual As procObterPedidoAtualResult = db.procObterPedidoAtual(cliente.CodUsuario).Single()
            Console.WriteLine("Pedido atual: {0}, situação {1}, valor {2:0.00}", atual.CodPedido,
                CType(atual.CodSituacaoPedido, Enumeracao.EnumSituacaoPedido), atual.Valor)

            ' The item's 100 credits count in procSaldoPorUsuario only once the order is saved as
            ' Pago; credits of a Pendente order are left out.
            pedido.CodSituacaoPedido = Enumeracao.EnumSituacaoPedido.Pago
            pedido.DataAlteracao = Date.Now
            db.SubmitChanges()
            Dim saldo As procSaldoPorUsuarioResult = db.procSaldoPorUsuario(cliente.CodUsuario).Single()
            Console.WriteLine("Pedido {0} pago. Saldo: {1} crédito(s), {2} {3}", pedido.CodPedido, saldo.Creditos, saldo.Periodo, saldo.Intervalo)

            Dim email As New VELDAREN.Email With {.From = Config.EmailFrom, .FromName = Config.NomeFrom, .SMTPServer = Config.SMTPServer,
                .Subject = "Bem-vinda à Vallevik", .Body = "<p>Olá, " & cliente.NomeCompleto & "! Seu cadastro está pronto.</p>", .IsHtml = True}
            email.To.Add("maria.souza@example.com")
            ' SendMail returns False instead of throwing when sending fails, so this printed
            ' answer is the only sign of a failure.
            Console.WriteLine("E-mail de boas-vindas enviado: {0}", If(email.SendMail(), "sim", "não"))
        End Using
    End Sub

End Module
