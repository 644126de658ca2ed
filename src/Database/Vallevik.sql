-- Schema of the Vallevik database for MariaDB: one table per LINQ to SQL [Table] mapping in
-- src/VallevikContext/, in the database `dbo` (so [dbo].[Usuarios] is `dbo`.`Usuarios`), the
-- rows of the lookup tables whose codes src/Enumeracao.vb fixes, and the stored procedures that
-- VallevikDataContext calls.

CREATE DATABASE `dbo` CHARACTER SET utf8mb4 COLLATE utf8mb4_general_ci;
USE `dbo`;

CREATE TABLE `ArquivoExtensao` (
    `CodExtensaoArquivo` SMALLINT NOT NULL AUTO_INCREMENT,
    `ExtensaoArquivo` VARCHAR(10) NOT NULL,
    PRIMARY KEY (`CodExtensaoArquivo`)
) ENGINE=InnoDB;

CREATE TABLE `BandeirasCartao` (
    `CodBandeiraCartao` TINYINT UNSIGNED NOT NULL AUTO_INCREMENT,
    `NomeBandeiraCartao` VARCHAR(20) NOT NULL,
    PRIMARY KEY (`CodBandeiraCartao`)
) ENGINE=InnoDB;

CREATE TABLE `ConfirmacaoCadastro` (
    `CodUsuario` INT NOT NULL,
    `Identificador` CHAR(36) NOT NULL,
    `DataEnvioSolic` DATETIME(6) NOT NULL,
    `DataConfirmacao` DATETIME(6) NULL,
    PRIMARY KEY (`CodUsuario`)
) ENGINE=InnoDB;

CREATE TABLE `DestinatarioEndEmail` (
    `CodDestinatEndEmail` INT NOT NULL AUTO_INCREMENT,
    `EnderecoEmail` VARCHAR(255) NOT NULL,
    `DataInclusao` DATETIME(6) NOT NULL,
    `DataAlteracao` DATETIME(6) NOT NULL,
    PRIMARY KEY (`CodDestinatEndEmail`)
) ENGINE=InnoDB;

CREATE TABLE `DetalheCartao` (
    `CodPagtoPedido` INT NOT NULL,
    `CodBandeiraCartao` TINYINT UNSIGNED NOT NULL,
    `NomePortador` VARCHAR(50) NOT NULL,
    `CPFPortador` VARCHAR(20) NOT NULL,
    `NumeroCartao` VARCHAR(19) NULL,
    `DataValidade` DATETIME(6) NOT NULL,
    `DataInclusao` DATETIME(6) NOT NULL,
    `DataAlteracao` DATETIME(6) NOT NULL,
    PRIMARY KEY (`CodPagtoPedido`)
) ENGINE=InnoDB;

CREATE TABLE `EmailAnexos` (
    `CodEmailAnexo` INT NOT NULL AUTO_INCREMENT,
    `CodEmail` INT NOT NULL,
    `CodExtensaoArquivo` SMALLINT NOT NULL,
    `NomeAnexo` VARCHAR(50) NOT NULL,
    `Arquivo` LONGBLOB NOT NULL,
    `DataInclusao` DATETIME(6) NOT NULL,
    `DataAlteracao` DATETIME(6) NOT NULL,
    PRIMARY KEY (`CodEmailAnexo`)
) ENGINE=InnoDB;

CREATE TABLE `EmailConteudo` (
    `CodEmail` INT NOT NULL,
    `ConteudoTexto` LONGTEXT NULL,
    `ConteudoHtml` LONGTEXT NULL,
    PRIMARY KEY (`CodEmail`)
) ENGINE=InnoDB;

CREATE TABLE `EmailDestinatarios` (
    `CodEmailDestinat` INT NOT NULL AUTO_INCREMENT,
    `CodEmail` INT NOT NULL,
    `CodTipoEmailDestinatario` TINYINT UNSIGNED NULL,
    `CodDestinatEndEmail` INT NOT NULL,
    `CodUsuario` INT NULL,
    `NomeDestinatario` VARCHAR(50) NOT NULL,
    `indRecebimento` TINYINT(1) NULL,
    `IndLeituraConteudo` TINYINT(1) NULL,
    `IndLeituraAnexos` TINYINT(1) NULL,
    `DataRecebimento` DATETIME(6) NULL,
    `DataLeituraConteudo` DATETIME(6) NULL,
    `DataLeituraAnexos` DATETIME(6) NULL,
    `DataInclusao` DATETIME(6) NOT NULL,
    `DataAlteracao` DATETIME(6) NOT NULL,
    PRIMARY KEY (`CodEmailDestinat`)
) ENGINE=InnoDB;

CREATE TABLE `Emails` (
    `CodEmail` INT NOT NULL AUTO_INCREMENT,
    `CodPedidoItem` INT NOT NULL,
    `CodUsuario` INT NOT NULL,
    `NomeRemetente` VARCHAR(50) NOT NULL,
    `EmailRemetente` VARCHAR(50) NOT NULL,
    `QtdCreditos` SMALLINT NULL,
    `MensagemID` VARCHAR(100) NULL,
    `Assunto` VARCHAR(255) NOT NULL,
    `DataEnvio` DATETIME(6) NOT NULL,
    `Cabecalho` LONGTEXT NULL,
    `IPDestino` VARCHAR(15) NULL,
    `DataInclusao` DATETIME(6) NOT NULL,
    `DataAlteracao` DATETIME(6) NOT NULL,
    `indAtivo` TINYINT(1) NOT NULL,
    PRIMARY KEY (`CodEmail`)
) ENGINE=InnoDB;

CREATE TABLE `EnderecosUsuario` (
    `CodEndUsu` SMALLINT NOT NULL AUTO_INCREMENT,
    `CodUsuario` INT NOT NULL,
    `CodTipoEnd` TINYINT UNSIGNED NOT NULL,
    `CodPais` SMALLINT NOT NULL,
    `CodEstado` TINYINT UNSIGNED NOT NULL,
    `Logradouro` VARCHAR(255) NOT NULL,
    `Numero` VARCHAR(10) NOT NULL,
    `Complemento` VARCHAR(50) NULL,
    `Bairro` VARCHAR(50) NOT NULL,
    `Cidade` VARCHAR(50) NOT NULL,
    `CEP` CHAR(8) NOT NULL,
    `DataInclusao` DATETIME(6) NOT NULL,
    `DataAlteracao` DATETIME(6) NOT NULL,
    PRIMARY KEY (`CodEndUsu`)
) ENGINE=InnoDB;

CREATE TABLE `EnvioSolicitacao` (
    `CodEnvioSolic` INT NOT NULL AUTO_INCREMENT,
    `CodEmailDestinat` INT NOT NULL,
    `Identificador` CHAR(36) NOT NULL,
    `DataEnvioSolic` DATETIME(6) NOT NULL,
    `DataConfirmacao` DATETIME(6) NULL,
    PRIMARY KEY (`CodEnvioSolic`)
) ENGINE=InnoDB;

CREATE TABLE `Estado` (
    `CodEstado` TINYINT UNSIGNED NOT NULL AUTO_INCREMENT,
    `NomeEstado` VARCHAR(20) NOT NULL,
    `SiglaEstado` CHAR(2) NOT NULL,
    PRIMARY KEY (`CodEstado`)
) ENGINE=InnoDB;

CREATE TABLE `Manutencao` (
    `CodManutencao` INT NOT NULL AUTO_INCREMENT,
    `NomeManutencao` VARCHAR(150) NOT NULL,
    `UrlManutencao` VARCHAR(150) NOT NULL,
    PRIMARY KEY (`CodManutencao`)
) ENGINE=InnoDB;

CREATE TABLE `Pais` (
    `CodPais` SMALLINT NOT NULL,
    `NomePais` VARCHAR(50) NOT NULL,
    PRIMARY KEY (`CodPais`)
) ENGINE=InnoDB;

CREATE TABLE `Parametros` (
    `CodParametro` SMALLINT NOT NULL AUTO_INCREMENT,
    `NomeParametro` VARCHAR(20) NOT NULL,
    `ValorParametro` VARCHAR(10) NULL,
    `DataInclusao` DATETIME(6) NOT NULL,
    `DataAlteracao` DATETIME(6) NOT NULL,
    PRIMARY KEY (`CodParametro`)
) ENGINE=InnoDB;

CREATE TABLE `PedidoItens` (
    `CodPedidoItem` INT NOT NULL AUTO_INCREMENT,
    `CodPedido` INT NOT NULL,
    `CodServico` SMALLINT NOT NULL,
    `Preco` DECIMAL(10,4) NULL,
    `Quantidade` SMALLINT NULL,
    `DataInclusao` DATETIME(6) NOT NULL,
    `DataAlteracao` DATETIME(6) NOT NULL,
    `RenovarServico` TINYINT(1) NOT NULL,
    `IndAtivo` TINYINT(1) NOT NULL,
    PRIMARY KEY (`CodPedidoItem`)
) ENGINE=InnoDB;

CREATE TABLE `PedidoPagamentos` (
    `CodPagtoPedido` INT NOT NULL AUTO_INCREMENT,
    `CodPedido` INT NOT NULL,
    `CodTipoPagto` TINYINT UNSIGNED NOT NULL,
    `CodSituacaoPagto` TINYINT UNSIGNED NOT NULL,
    `Valor` DECIMAL(19,4) NOT NULL,
    `DataInclusao` DATETIME(6) NOT NULL,
    `DataAlteracao` DATETIME(6) NOT NULL,
    PRIMARY KEY (`CodPagtoPedido`)
) ENGINE=InnoDB;

CREATE TABLE `Pedidos` (
    `CodPedido` INT NOT NULL AUTO_INCREMENT,
    `CodUsuario` INT NOT NULL,
    `CodSituacaoPedido` TINYINT UNSIGNED NOT NULL,
    `Valor` DECIMAL(19,4) NOT NULL,
    `DataInclusao` DATETIME(6) NOT NULL,
    `DataAlteracao` DATETIME(6) NOT NULL,
    PRIMARY KEY (`CodPedido`)
) ENGINE=InnoDB;

CREATE TABLE `Permissao` (
    `CodUsuarioManutencao` INT NOT NULL,
    `CodManutencao` INT NOT NULL,
    PRIMARY KEY (`CodUsuarioManutencao`, `CodManutencao`)
) ENGINE=InnoDB;

CREATE TABLE `ServicoContratado` (
    `CodPedidoItem` INT NOT NULL,
    `QtdCreditosContratados` SMALLINT NOT NULL,
    `QtdCreditosUtilizados` SMALLINT NOT NULL,
    `DataInicioPeriodo` DATETIME(6) NULL,
    `DataFimPeriodo` DATETIME(6) NULL,
    `DataInclusao` DATETIME(6) NOT NULL,
    `DataAlteracao` DATETIME(6) NOT NULL,
    PRIMARY KEY (`CodPedidoItem`)
) ENGINE=InnoDB;

CREATE TABLE `Servicos` (
    `CodServico` SMALLINT NOT NULL AUTO_INCREMENT,
    `CodTipoServico` TINYINT UNSIGNED NOT NULL,
    `NomeServico` VARCHAR(20) NOT NULL,
    `Preco` DECIMAL(19,4) NULL,
    `Quantidade` SMALLINT NULL,
    `IndAtivo` TINYINT(1) NOT NULL,
    `DataInclusao` DATETIME(6) NOT NULL,
    `DataAlteracao` DATETIME(6) NOT NULL,
    PRIMARY KEY (`CodServico`)
) ENGINE=InnoDB;

CREATE TABLE `SituacaoPagamento` (
    `CodSituacaoPagto` TINYINT UNSIGNED NOT NULL AUTO_INCREMENT,
    `DescSituacaoPagto` VARCHAR(255) NOT NULL,
    PRIMARY KEY (`CodSituacaoPagto`)
) ENGINE=InnoDB;

CREATE TABLE `SituacaoPedido` (
    `CodSituacaoPedido` TINYINT UNSIGNED NOT NULL AUTO_INCREMENT,
    `NomeSituacaoPedido` VARCHAR(20) NOT NULL,
    PRIMARY KEY (`CodSituacaoPedido`)
) ENGINE=InnoDB;

CREATE TABLE `TelefonesUsuario` (
    `CodTelefoneUsu` INT NOT NULL AUTO_INCREMENT,
    `CodUsuario` INT NOT NULL,
    `CodTipoTel` TINYINT UNSIGNED NOT NULL,
    `DDD` VARCHAR(5) NOT NULL,
    `Telefone` VARCHAR(8) NOT NULL,
    `DataInclusao` DATETIME(6) NOT NULL,
    `DataAlteracao` DATETIME(6) NOT NULL,
    `Ramal` VARCHAR(5) NULL,
    PRIMARY KEY (`CodTelefoneUsu`)
) ENGINE=InnoDB;

CREATE TABLE `TiposEmailDestinatario` (
    `CodTipoEmailDestinatario` TINYINT UNSIGNED NOT NULL AUTO_INCREMENT,
    `NomeTipoEmailDestinatario` VARCHAR(10) NOT NULL,
    PRIMARY KEY (`CodTipoEmailDestinatario`)
) ENGINE=InnoDB;

CREATE TABLE `TiposEndereco` (
    `CodTipoEnd` TINYINT UNSIGNED NOT NULL AUTO_INCREMENT,
    `NomeTipoEnd` VARCHAR(20) NOT NULL,
    PRIMARY KEY (`CodTipoEnd`)
) ENGINE=InnoDB;

CREATE TABLE `TiposPagamento` (
    `CodTipoPagto` TINYINT UNSIGNED NOT NULL AUTO_INCREMENT,
    `NomeTipoPagto` VARCHAR(20) NOT NULL,
    PRIMARY KEY (`CodTipoPagto`)
) ENGINE=InnoDB;

CREATE TABLE `TiposServico` (
    `CodTipoServico` TINYINT UNSIGNED NOT NULL AUTO_INCREMENT,
    `NomeTipoServico` VARCHAR(50) NOT NULL,
    `DataInclusao` DATETIME(6) NOT NULL,
    `DataAlteracao` DATETIME(6) NOT NULL,
    PRIMARY KEY (`CodTipoServico`)
) ENGINE=InnoDB;

CREATE TABLE `TiposTelefone` (
    `CodTipoTel` TINYINT UNSIGNED NOT NULL AUTO_INCREMENT,
    `NomeTipoTel` VARCHAR(20) NOT NULL,
    PRIMARY KEY (`CodTipoTel`)
) ENGINE=InnoDB;

CREATE TABLE `TiposUsuario` (
    `CodTipoUsuario` TINYINT UNSIGNED NOT NULL AUTO_INCREMENT,
    `NomeTipoUsuario` VARCHAR(20) NOT NULL,
    PRIMARY KEY (`CodTipoUsuario`)
) ENGINE=InnoDB;

CREATE TABLE `UsuarioEmails` (
    `CodUsuarioEmail` INT NOT NULL AUTO_INCREMENT,
    `CodUsuario` INT NOT NULL,
    `EnderecoEmail` VARCHAR(255) NOT NULL,
    `IndTitular` TINYINT(1) NOT NULL,
    `indAtivo` TINYINT(1) NOT NULL,
    `DataInclusao` DATETIME(6) NOT NULL,
    `DataAlteracao` DATETIME(6) NOT NULL,
    PRIMARY KEY (`CodUsuarioEmail`)
) ENGINE=InnoDB;

CREATE TABLE `UsuarioManutencao` (
    `CodUsuarioManutencao` INT NOT NULL AUTO_INCREMENT,
    `NomeUsuario` VARCHAR(250) NOT NULL,
    `EmailUsuario` VARCHAR(250) NOT NULL,
    `Senha` VARCHAR(150) NOT NULL,
    `IndAtivo` TINYINT(1) NOT NULL,
    PRIMARY KEY (`CodUsuarioManutencao`)
) ENGINE=InnoDB;

CREATE TABLE `UsuarioPF` (
    `CodUsuario` INT NOT NULL,
    `CPF` VARCHAR(255) NOT NULL,
    `DataNasc` DATETIME(6) NOT NULL,
    `Sexo` CHAR(1) NULL,
    `DataInclusao` DATETIME(6) NOT NULL,
    `DataAlteracao` DATETIME(6) NOT NULL,
    PRIMARY KEY (`CodUsuario`)
) ENGINE=InnoDB;

CREATE TABLE `UsuarioPJ` (
    `CodUsuario` INT NOT NULL,
    `RazaoSocial` VARCHAR(255) NOT NULL,
    `CNPJ` VARCHAR(255) NOT NULL,
    `InscEstadual` VARCHAR(255) NULL,
    `IndIsencaoInscEstl` TINYINT(1) NULL,
    `DataInclusao` DATETIME(6) NOT NULL,
    `DataAlteracao` DATETIME(6) NOT NULL,
    PRIMARY KEY (`CodUsuario`)
) ENGINE=InnoDB;

CREATE TABLE `Usuarios` (
    `CodUsuario` INT NOT NULL AUTO_INCREMENT,
    `CodTipoUsuario` TINYINT UNSIGNED NOT NULL,
    `NomeCompleto` VARCHAR(50) NOT NULL,
    `Login` VARCHAR(20) NOT NULL,
    `Senha` VARCHAR(200) NOT NULL,
    `indAtivo` TINYINT(1) NOT NULL,
    `DataInclusao` DATETIME(6) NOT NULL,
    `DataAlteracao` DATETIME(6) NOT NULL,
    PRIMARY KEY (`CodUsuario`)
) ENGINE=InnoDB;

ALTER TABLE `ConfirmacaoCadastro` ADD CONSTRAINT `FK_Usuario_ConfirmacaoCadastro` FOREIGN KEY (`CodUsuario`) REFERENCES `Usuarios` (`CodUsuario`);
ALTER TABLE `DetalheCartao` ADD CONSTRAINT `FK_BandeirasCartao_DetalheCartao` FOREIGN KEY (`CodBandeiraCartao`) REFERENCES `BandeirasCartao` (`CodBandeiraCartao`);
ALTER TABLE `DetalheCartao` ADD CONSTRAINT `FK_PedidoPagamento_DetalheCartao` FOREIGN KEY (`CodPagtoPedido`) REFERENCES `PedidoPagamentos` (`CodPagtoPedido`);
ALTER TABLE `EmailAnexos` ADD CONSTRAINT `FK_ArquivoExtensao_EmailAnexo` FOREIGN KEY (`CodExtensaoArquivo`) REFERENCES `ArquivoExtensao` (`CodExtensaoArquivo`);
ALTER TABLE `EmailAnexos` ADD CONSTRAINT `FK_Email_EmailAnexo` FOREIGN KEY (`CodEmail`) REFERENCES `Emails` (`CodEmail`);
ALTER TABLE `EmailConteudo` ADD CONSTRAINT `FK_Email_EmailConteudo` FOREIGN KEY (`CodEmail`) REFERENCES `Emails` (`CodEmail`);
ALTER TABLE `EmailDestinatarios` ADD CONSTRAINT `FK_DestinatarioEndEmail_EmailDestinatario` FOREIGN KEY (`CodDestinatEndEmail`) REFERENCES `DestinatarioEndEmail` (`CodDestinatEndEmail`);
ALTER TABLE `EmailDestinatarios` ADD CONSTRAINT `FK_TiposEmailDestinatario_EmailDestinatario` FOREIGN KEY (`CodTipoEmailDestinatario`) REFERENCES `TiposEmailDestinatario` (`CodTipoEmailDestinatario`);
ALTER TABLE `EmailDestinatarios` ADD CONSTRAINT `FK_Usuario_EmailDestinatario` FOREIGN KEY (`CodUsuario`) REFERENCES `Usuarios` (`CodUsuario`);
ALTER TABLE `EmailDestinatarios` ADD CONSTRAINT `FK_Email_EmailDestinatario` FOREIGN KEY (`CodEmail`) REFERENCES `Emails` (`CodEmail`);
ALTER TABLE `Emails` ADD CONSTRAINT `FK_PedidoIten_Email` FOREIGN KEY (`CodPedidoItem`) REFERENCES `PedidoItens` (`CodPedidoItem`);
ALTER TABLE `Emails` ADD CONSTRAINT `FK_Usuario_Email` FOREIGN KEY (`CodUsuario`) REFERENCES `Usuarios` (`CodUsuario`);
ALTER TABLE `EnderecosUsuario` ADD CONSTRAINT `FK_Estado_EnderecosUsuario` FOREIGN KEY (`CodEstado`) REFERENCES `Estado` (`CodEstado`);
ALTER TABLE `EnderecosUsuario` ADD CONSTRAINT `FK_TiposEndereco_EnderecosUsuario` FOREIGN KEY (`CodTipoEnd`) REFERENCES `TiposEndereco` (`CodTipoEnd`);
ALTER TABLE `EnderecosUsuario` ADD CONSTRAINT `FK_Pai_EnderecosUsuario` FOREIGN KEY (`CodPais`) REFERENCES `Pais` (`CodPais`);
ALTER TABLE `EnderecosUsuario` ADD CONSTRAINT `FK_Usuario_EnderecosUsuario` FOREIGN KEY (`CodUsuario`) REFERENCES `Usuarios` (`CodUsuario`);
ALTER TABLE `EnvioSolicitacao` ADD CONSTRAINT `FK_EmailDestinatario_EnvioSolicitacao` FOREIGN KEY (`CodEmailDestinat`) REFERENCES `EmailDestinatarios` (`CodEmailDestinat`);
ALTER TABLE `PedidoItens` ADD CONSTRAINT `FK_Pedido_PedidoIten` FOREIGN KEY (`CodPedido`) REFERENCES `Pedidos` (`CodPedido`);
ALTER TABLE `PedidoItens` ADD CONSTRAINT `FK_Servico_PedidoIten` FOREIGN KEY (`CodServico`) REFERENCES `Servicos` (`CodServico`);
ALTER TABLE `PedidoPagamentos` ADD CONSTRAINT `FK_Pedido_PedidoPagamento` FOREIGN KEY (`CodPedido`) REFERENCES `Pedidos` (`CodPedido`);
ALTER TABLE `PedidoPagamentos` ADD CONSTRAINT `FK_SituacaoPagamento_PedidoPagamento` FOREIGN KEY (`CodSituacaoPagto`) REFERENCES `SituacaoPagamento` (`CodSituacaoPagto`);
ALTER TABLE `PedidoPagamentos` ADD CONSTRAINT `FK_TiposPagamento_PedidoPagamento` FOREIGN KEY (`CodTipoPagto`) REFERENCES `TiposPagamento` (`CodTipoPagto`);
ALTER TABLE `Pedidos` ADD CONSTRAINT `FK_SituacaoPedido_Pedido` FOREIGN KEY (`CodSituacaoPedido`) REFERENCES `SituacaoPedido` (`CodSituacaoPedido`);
ALTER TABLE `Pedidos` ADD CONSTRAINT `FK_Usuario_Pedido` FOREIGN KEY (`CodUsuario`) REFERENCES `Usuarios` (`CodUsuario`);
ALTER TABLE `Permissao` ADD CONSTRAINT `FK_Manutencao_Permissao` FOREIGN KEY (`CodManutencao`) REFERENCES `Manutencao` (`CodManutencao`) ON DELETE CASCADE;
ALTER TABLE `Permissao` ADD CONSTRAINT `FK_UsuarioManutencao_Permissao` FOREIGN KEY (`CodUsuarioManutencao`) REFERENCES `UsuarioManutencao` (`CodUsuarioManutencao`) ON DELETE CASCADE;
ALTER TABLE `ServicoContratado` ADD CONSTRAINT `FK_PedidoIten_ServicoContratado` FOREIGN KEY (`CodPedidoItem`) REFERENCES `PedidoItens` (`CodPedidoItem`);
ALTER TABLE `Servicos` ADD CONSTRAINT `FK_TiposServico_Servico` FOREIGN KEY (`CodTipoServico`) REFERENCES `TiposServico` (`CodTipoServico`);
ALTER TABLE `TelefonesUsuario` ADD CONSTRAINT `FK_TiposTelefone_TelefonesUsuario` FOREIGN KEY (`CodTipoTel`) REFERENCES `TiposTelefone` (`CodTipoTel`);
ALTER TABLE `TelefonesUsuario` ADD CONSTRAINT `FK_Usuario_TelefonesUsuario` FOREIGN KEY (`CodUsuario`) REFERENCES `Usuarios` (`CodUsuario`);
ALTER TABLE `UsuarioEmails` ADD CONSTRAINT `FK_Usuario_UsuarioEmail` FOREIGN KEY (`CodUsuario`) REFERENCES `Usuarios` (`CodUsuario`);
ALTER TABLE `UsuarioPF` ADD CONSTRAINT `FK_Usuario_UsuarioPF` FOREIGN KEY (`CodUsuario`) REFERENCES `Usuarios` (`CodUsuario`) ON DELETE CASCADE;
ALTER TABLE `UsuarioPJ` ADD CONSTRAINT `FK_Usuario_UsuarioPJ` FOREIGN KEY (`CodUsuario`) REFERENCES `Usuarios` (`CodUsuario`) ON DELETE CASCADE;
ALTER TABLE `Usuarios` ADD CONSTRAINT `FK_TiposUsuario_Usuario` FOREIGN KEY (`CodTipoUsuario`) REFERENCES `TiposUsuario` (`CodTipoUsuario`);

-- Lookup rows, with the codes of the enums in src/Enumeracao.vb.
INSERT INTO `SituacaoPedido` (`CodSituacaoPedido`, `NomeSituacaoPedido`) VALUES
    (1, 'Pendente'), (2, 'Pago'), (3, 'Cancelado'), (4, 'Recusado');
INSERT INTO `TiposEndereco` (`CodTipoEnd`, `NomeTipoEnd`) VALUES
    (1, 'Residencial'), (2, 'Comercial');
INSERT INTO `TiposTelefone` (`CodTipoTel`, `NomeTipoTel`) VALUES
    (1, 'Celular'), (2, 'Residencial'), (3, 'Comercial');
INSERT INTO `TiposServico` (`CodTipoServico`, `NomeTipoServico`, `DataInclusao`, `DataAlteracao`) VALUES
    (1, 'Período', NOW(6), NOW(6)), (2, 'Crédito', NOW(6), NOW(6));
INSERT INTO `TiposUsuario` (`CodTipoUsuario`, `NomeTipoUsuario`) VALUES
    (1, 'Pessoa Física'), (2, 'Pessoa Jurídica');

-- Stored procedures of VallevikDataContext. Their parameters carry the names of its
-- ParameterAttributes; inside the bodies column names are qualified, since an unqualified name
-- is the parameter. Rows come from typed variables or a temporary table, so that each result
-- column has exactly the type its result class declares.
DELIMITER //

-- The user's balance over the services contracted in paid orders (2 Pago) through active items:
-- the credits left on credit plans (2 Credito) and the whole days left on the period plans
-- (1 Periodo) that have not ended.
CREATE PROCEDURE `procSaldoPorUsuario`(IN `CodUsuario` INT)
BEGIN
    DECLARE vPeriodo SMALLINT;
    DECLARE vCreditos SMALLINT;
    SELECT COALESCE(SUM(CASE WHEN s.CodTipoServico = 2 THEN sc.QtdCreditosContratados - sc.QtdCreditosUtilizados END), 0),
           COALESCE(DATEDIFF(MAX(CASE WHEN s.CodTipoServico = 1 AND sc.DataFimPeriodo >= NOW() THEN sc.DataFimPeriodo END), CURDATE()), 0)
      INTO vCreditos, vPeriodo
      FROM Pedidos p
      JOIN PedidoItens i ON i.CodPedido = p.CodPedido
      JOIN Servicos s ON s.CodServico = i.CodServico
      JOIN ServicoContratado sc ON sc.CodPedidoItem = i.CodPedidoItem
     WHERE p.CodUsuario = CodUsuario AND p.CodSituacaoPedido = 2 AND i.IndAtivo = 1;
    SELECT vPeriodo AS Periodo, 'Dia(s)' AS Intervalo, vCreditos AS Creditos;
END //

-- The user's current order: the pending one (1 Pendente) with the highest code.
CREATE PROCEDURE `procObterPedidoAtual`(IN `CodUsuario` INT)
BEGIN
    SELECT p.CodPedido, p.CodUsuario, p.CodSituacaoPedido, p.Valor, p.DataInclusao, p.DataAlteracao
      FROM Pedidos p
     WHERE p.CodUsuario = CodUsuario AND p.CodSituacaoPedido = 1
     ORDER BY p.CodPedido DESC
     LIMIT 1;
END //

-- A page of the user's e-mails, one row per e-mail and direction (1 Enviado, 2 Recebido).
CREATE PROCEDURE `procBuscarEmail`(IN `CodUsuario` INT, IN `Enviado` TINYINT(1), IN `Recebido` TINYINT(1),
    IN `Remetente` VARCHAR(255), IN `Destinatario` VARCHAR(255), IN `Assunto` VARCHAR(255),
    IN `ComAnexo` TINYINT(1), IN `SemAnexo` TINYINT(1), IN `Entregue` TINYINT(1), IN `Conteudo` TINYINT(1),
    IN `Anexo` TINYINT(1), IN `DataInicial` DATETIME, IN `DataFinal` DATETIME, IN `PageNumber` INT,
    IN `PageSize` INT, INOUT `Registros` INT)
BEGIN
    DROP TEMPORARY TABLE IF EXISTS tmpBuscarEmail;
    CREATE TEMPORARY TABLE tmpBuscarEmail (Linha INT, CodEmail INT, CodUsuario INT, DataEnvio DATETIME,
        RemetenteNome VARCHAR(255), RemetenteEmail VARCHAR(255), DestinatarioNome VARCHAR(255),
        DestinatarioEmail VARCHAR(255), Assunto VARCHAR(255), Destinatarios TINYINT UNSIGNED,
        Anexos TINYINT UNSIGNED, Entregue TINYINT(1), AnexoLido TINYINT(1), ConteudoLido TINYINT(1),
        Direcao TINYINT UNSIGNED);
    INSERT INTO tmpBuscarEmail
    SELECT ROW_NUMBER() OVER (ORDER BY b.DataEnvio DESC, b.CodEmail DESC, b.Direcao), b.*
      FROM (
        SELECT e.CodEmail, e.CodUsuario, e.DataEnvio, e.NomeRemetente AS RemetenteNome,
               e.EmailRemetente AS RemetenteEmail, d.NomeDestinatario AS DestinatarioNome,
               de.EnderecoEmail AS DestinatarioEmail, e.Assunto,
               (SELECT COUNT(*) FROM EmailDestinatarios t WHERE t.CodEmail = e.CodEmail) AS Destinatarios,
               (SELECT COUNT(*) FROM EmailAnexos a WHERE a.CodEmail = e.CodEmail) AS Anexos,
               COALESCE((SELECT MIN(COALESCE(t.indRecebimento, 0)) FROM EmailDestinatarios t WHERE t.CodEmail = e.CodEmail), 0) AS Entregue,
               COALESCE((SELECT MIN(COALESCE(t.IndLeituraAnexos, 0)) FROM EmailDestinatarios t WHERE t.CodEmail = e.CodEmail), 0) AS AnexoLido,
               COALESCE((SELECT MIN(COALESCE(t.IndLeituraConteudo, 0)) FROM EmailDestinatarios t WHERE t.CodEmail = e.CodEmail), 0) AS ConteudoLido,
               1 AS Direcao
          FROM Emails e
          LEFT JOIN EmailDestinatarios d ON d.CodEmailDestinat =
               (SELECT MIN(t.CodEmailDestinat) FROM EmailDestinatarios t WHERE t.CodEmail = e.CodEmail)
          LEFT JOIN DestinatarioEndEmail de ON de.CodDestinatEndEmail = d.CodDestinatEndEmail
         WHERE e.CodUsuario = CodUsuario
        UNION ALL
        SELECT e.CodEmail, e.CodUsuario, e.DataEnvio, e.NomeRemetente, e.EmailRemetente,
               d.NomeDestinatario, de.EnderecoEmail, e.Assunto,
               (SELECT COUNT(*) FROM EmailDestinatarios t WHERE t.CodEmail = e.CodEmail),
               (SELECT COUNT(*) FROM EmailAnexos a WHERE a.CodEmail = e.CodEmail),
               COALESCE(d.indRecebimento, 0), COALESCE(d.IndLeituraAnexos, 0), COALESCE(d.IndLeituraConteudo, 0),
               2
          FROM Emails e
          JOIN EmailDestinatarios d ON d.CodEmailDestinat =
               (SELECT MIN(t.CodEmailDestinat) FROM EmailDestinatarios t WHERE t.CodEmail = e.CodEmail AND t.CodUsuario = CodUsuario)
          JOIN DestinatarioEndEmail de ON de.CodDestinatEndEmail = d.CodDestinatEndEmail
      ) b
     WHERE (NOT (Enviado <=> 1 OR Recebido <=> 1) OR (b.Direcao = 1 AND Enviado <=> 1) OR (b.Direcao = 2 AND Recebido <=> 1))
       AND (COALESCE(Remetente, '') = '' OR LOCATE(Remetente, b.RemetenteNome) > 0 OR LOCATE(Remetente, b.RemetenteEmail) > 0)
       AND (COALESCE(Destinatario, '') = '' OR EXISTS (SELECT 1 FROM EmailDestinatarios t
                JOIN DestinatarioEndEmail te ON te.CodDestinatEndEmail = t.CodDestinatEndEmail
               WHERE t.CodEmail = b.CodEmail AND (LOCATE(Destinatario, t.NomeDestinatario) > 0 OR LOCATE(Destinatario, te.EnderecoEmail) > 0)))
       AND (COALESCE(Assunto, '') = '' OR LOCATE(Assunto, b.Assunto) > 0)
       AND (NOT (ComAnexo <=> 1 OR SemAnexo <=> 1) OR (ComAnexo <=> 1 AND b.Anexos > 0) OR (SemAnexo <=> 1 AND b.Anexos = 0))
       AND (NOT Entregue <=> 1 OR b.Entregue = 1)
       AND (NOT Conteudo <=> 1 OR b.ConteudoLido = 1)
       AND (NOT Anexo <=> 1 OR b.AnexoLido = 1)
       AND (DataInicial IS NULL OR b.DataEnvio >= DataInicial)
       AND (DataFinal IS NULL OR b.DataEnvio <= DataFinal);
    SELECT COUNT(*) INTO Registros FROM tmpBuscarEmail;
    SELECT * FROM tmpBuscarEmail
     WHERE PageNumber IS NULL OR PageSize IS NULL
        OR Linha BETWEEN (PageNumber - 1) * PageSize + 1 AND PageNumber * PageSize
     ORDER BY Linha;
END //

-- The same search with one row per recipient: every recipient of a sent e-mail, the user's own
-- row of a received one. Pendente = 1 keeps the recipients that have not received it.
CREATE PROCEDURE `procBuscarEmailDestinatarioIndividual`(IN `CodUsuario` INT, IN `Enviado` TINYINT(1),
    IN `Recebido` TINYINT(1), IN `Remetente` VARCHAR(255), IN `Destinatario` VARCHAR(255),
    IN `Assunto` VARCHAR(255), IN `ComAnexo` TINYINT(1), IN `SemAnexo` TINYINT(1), IN `Entregue` TINYINT(1),
    IN `Pendente` TINYINT(1), IN `Conteudo` TINYINT(1), IN `Anexo` TINYINT(1), IN `DataInicial` DATETIME,
    IN `DataFinal` DATETIME, IN `PageNumber` INT, IN `PageSize` INT, INOUT `Registros` INT)
BEGIN
    DROP TEMPORARY TABLE IF EXISTS tmpBuscarEmailDestinatario;
    CREATE TEMPORARY TABLE tmpBuscarEmailDestinatario (Linha INT, CodEmail BIGINT, CodUsuario INT,
        DataEnvio DATETIME, RemetenteNome VARCHAR(255), RemetenteEmail VARCHAR(255),
        DestinatarioNome VARCHAR(255), DestinatarioEmail VARCHAR(255), Assunto VARCHAR(255),
        Destinatarios TINYINT UNSIGNED, Anexos TINYINT UNSIGNED, Entregue TINYINT(1), AnexoLido TINYINT(1),
        ConteudoLido TINYINT(1), Direcao TINYINT UNSIGNED);
    INSERT INTO tmpBuscarEmailDestinatario
    SELECT ROW_NUMBER() OVER (ORDER BY b.DataEnvio DESC, b.CodEmail DESC, b.Direcao, b.CodEmailDestinat),
           b.CodEmail, b.CodUsuario, b.DataEnvio, b.RemetenteNome, b.RemetenteEmail, b.DestinatarioNome,
           b.DestinatarioEmail, b.Assunto, b.Destinatarios, b.Anexos, b.Entregue, b.AnexoLido, b.ConteudoLido, b.Direcao
      FROM (
        SELECT e.CodEmail, e.CodUsuario, e.DataEnvio, e.NomeRemetente AS RemetenteNome,
               e.EmailRemetente AS RemetenteEmail, d.NomeDestinatario AS DestinatarioNome,
               de.EnderecoEmail AS DestinatarioEmail, e.Assunto,
               (SELECT COUNT(*) FROM EmailDestinatarios t WHERE t.CodEmail = e.CodEmail) AS Destinatarios,
               (SELECT COUNT(*) FROM EmailAnexos a WHERE a.CodEmail = e.CodEmail) AS Anexos,
               COALESCE(d.indRecebimento, 0) AS Entregue, COALESCE(d.IndLeituraAnexos, 0) AS AnexoLido,
               COALESCE(d.IndLeituraConteudo, 0) AS ConteudoLido,
               1 AS Direcao, d.CodEmailDestinat
          FROM Emails e
          JOIN EmailDestinatarios d ON d.CodEmail = e.CodEmail
          JOIN DestinatarioEndEmail de ON de.CodDestinatEndEmail = d.CodDestinatEndEmail
         WHERE e.CodUsuario = CodUsuario
        UNION ALL
        SELECT e.CodEmail, e.CodUsuario, e.DataEnvio, e.NomeRemetente, e.EmailRemetente,
               d.NomeDestinatario, de.EnderecoEmail, e.Assunto,
               (SELECT COUNT(*) FROM EmailDestinatarios t WHERE t.CodEmail = e.CodEmail),
               (SELECT COUNT(*) FROM EmailAnexos a WHERE a.CodEmail = e.CodEmail),
               COALESCE(d.indRecebimento, 0), COALESCE(d.IndLeituraAnexos, 0), COALESCE(d.IndLeituraConteudo, 0),
               2, d.CodEmailDestinat
          FROM Emails e
          JOIN EmailDestinatarios d ON d.CodEmail = e.CodEmail AND d.CodUsuario = CodUsuario
          JOIN DestinatarioEndEmail de ON de.CodDestinatEndEmail = d.CodDestinatEndEmail
      ) b
     WHERE (NOT (Enviado <=> 1 OR Recebido <=> 1) OR (b.Direcao = 1 AND Enviado <=> 1) OR (b.Direcao = 2 AND Recebido <=> 1))
       AND (COALESCE(Remetente, '') = '' OR LOCATE(Remetente, b.RemetenteNome) > 0 OR LOCATE(Remetente, b.RemetenteEmail) > 0)
       AND (COALESCE(Destinatario, '') = '' OR LOCATE(Destinatario, b.DestinatarioNome) > 0 OR LOCATE(Destinatario, b.DestinatarioEmail) > 0)
       AND (COALESCE(Assunto, '') = '' OR LOCATE(Assunto, b.Assunto) > 0)
       AND (NOT (ComAnexo <=> 1 OR SemAnexo <=> 1) OR (ComAnexo <=> 1 AND b.Anexos > 0) OR (SemAnexo <=> 1 AND b.Anexos = 0))
       AND (NOT Entregue <=> 1 OR b.Entregue = 1)
       AND (NOT Pendente <=> 1 OR b.Entregue = 0)
       AND (NOT Conteudo <=> 1 OR b.ConteudoLido = 1)
       AND (NOT Anexo <=> 1 OR b.AnexoLido = 1)
       AND (DataInicial IS NULL OR b.DataEnvio >= DataInicial)
       AND (DataFinal IS NULL OR b.DataEnvio <= DataFinal);
    SELECT COUNT(*) INTO Registros FROM tmpBuscarEmailDestinatario;
    SELECT * FROM tmpBuscarEmailDestinatario
     WHERE PageNumber IS NULL OR PageSize IS NULL
        OR Linha BETWEEN (PageNumber - 1) * PageSize + 1 AND PageNumber * PageSize
     ORDER BY Linha;
END //

-- The maintenance resources that Permissao grants to an active maintenance user, by name: by the
-- user's code, and by the user's e-mail address.
CREATE PROCEDURE `procBuscarRecursosDisponiveis`(IN `CodUsuario` INT)
BEGIN
    SELECT m.CodManutencao, m.NomeManutencao, m.UrlManutencao
      FROM Manutencao m
      JOIN Permissao pe ON pe.CodManutencao = m.CodManutencao
      JOIN UsuarioManutencao u ON u.CodUsuarioManutencao = pe.CodUsuarioManutencao
     WHERE u.CodUsuarioManutencao = CodUsuario AND u.IndAtivo = 1
     ORDER BY m.NomeManutencao;
END //

CREATE PROCEDURE `procListarRecursosPorUsuario`(IN `EmailUsuario` VARCHAR(50))
BEGIN
    SELECT m.CodManutencao, m.NomeManutencao, m.UrlManutencao
      FROM Manutencao m
      JOIN Permissao pe ON pe.CodManutencao = m.CodManutencao
      JOIN UsuarioManutencao u ON u.CodUsuarioManutencao = pe.CodUsuarioManutencao
     WHERE u.EmailUsuario = EmailUsuario AND u.IndAtivo = 1
     ORDER BY m.NomeManutencao;
END //

DELIMITER ;
