Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.ComponentModel.DataAnnotations

Namespace VallevikContext

    Partial Class Servico
    End Class

    Friend Class Servico_Metadata
        Private _CodServico As Short
        Private _CodTipoServico As Byte
        Private _NomeServico As String
        Private _Preco As System.Decimal
        Private _Quantidade As Short
        Private _IndAtivo As Boolean
        Private _DataInclusao As Date
        Private _DataAlteracao As Date
        Private _PedidoItens
        Private _TiposServico

        Public Property CodServico() As Short
            Get
                Return _CodServico
            End Get
            Set(ByVal value As Short)
                _CodServico = value
            End Set
        End Property

        Public Property CodTipoServico() As Byte
            Get
                Return _CodTipoServico
            End Get
            Set(ByVal value As Byte)
                _CodTipoServico = value
            End Set
        End Property

        <DisplayName("Nome"), Catalyst.ComponentModel.DataAnnotations.Filter(FilterMode:=(Catalyst.ComponentModel.DataAnnotations.FilterControlMode.ContainsMode))> _
        Public Property NomeServico() As String
            Get
                Return _NomeServico
            End Get
            Set(ByVal value As String)
                _NomeServico = value
            End Set
        End Property

        <DisplayName("Preço"), RegularExpression("^\d[0-9,]{0,15}$", ErrorMessage:="Valor inválido.")> _
        Public Property Preco() As Decimal
            Get
                Return _Preco
            End Get
            Set(ByVal value As Decimal)
                _Preco = value
            End Set
        End Property

        <RegularExpression("^\d[0-9]{0,35}$", ErrorMessage:="Quantidade inválida.")> _
        Public Property Quantidade() As Short
            Get
                Return _Quantidade
            End Get
            Set(ByVal value As Short)
                _Quantidade = value
            End Set
        End Property

        <DisplayName("Ativo")> _
        Public Property IndAtivo() As Boolean
            Get
                Return _IndAtivo
            End Get
            Set(ByVal value As Boolean)
                _IndAtivo = value
            End Set
        End Property

        <DisplayName("Data Inclusão")> _
        Public Property DataInclusao() As Date
            Get
                Return _DataInclusao
            End Get
            Set(ByVal value As Date)
                _DataInclusao = value
            End Set
        End Property

        <DisplayName("Data Alteração")> _
        Public Property DataAlteracao() As Date
            Get
                Return _DataAlteracao
            End Get
            Set(ByVal value As Date)
                _DataAlteracao = value
            End Set
        End Property

        <ScaffoldColumn(False)> _
        Public Property PedidoItens
            Get
                Return _PedidoItens
            End Get
            Set(ByVal value)
                _PedidoItens = value
            End Set
        End Property

        <DisplayName("Tipo")> _
        Public Property TiposServico
            Get
                Return _TiposServico
            End Get
            Set(ByVal value)
                _TiposServico = value
            End Set
        End Property
    End Class

    Partial Class TelefonesUsuario
    End Class

    Friend Class TelefonesUsuario_Metadata
        Private _CodTelefoneUsu As Integer
        Private _CodUsuario As Integer
        Private _CodTipoTel As Byte
        Private _DDD As String
        Private _Telefone As String
        Private _DataInclusao As Date
        Private _DataAlteracao As Date
        Private _Ramal As String
        Private _Usuario
        Private _TiposTelefone

        <ScaffoldColumn(False)> _
        Public Property CodTelefoneUsu() As Integer
            Get
                Return _CodTelefoneUsu
            End Get
            Set(ByVal value As Integer)
                _CodTelefoneUsu = value
            End Set
        End Property

        <ScaffoldColumn(False)> _
        Public Property CodUsuario() As Integer
            Get
                Return _CodUsuario
            End Get
            Set(ByVal value As Integer)
                _CodUsuario = value
            End Set
        End Property

        <ScaffoldColumn(False)> _
        Public Property CodTipoTel() As Byte
            Get
                Return _CodTipoTel
            End Get
            Set(ByVal value As Byte)
                _CodTipoTel = value
            End Set
        End Property

        <RegularExpression("^\d{2}$", ErrorMessage:="DDD inválido.")> _
        Public Property DDD() As String
            Get
                Return _DDD
            End Get
            Set(ByVal value As String)
                _DDD = value
            End Set
        End Property

        <RegularExpression("^\d{8}$", ErrorMessage:="Telefone inválido.")> _
        Public Property Telefone() As String
            Get
                Return _Telefone
            End Get
            Set(ByVal value As String)
                _Telefone = value
            End Set
        End Property

        <DisplayName("Data Inclusão")> _
        Public Property DataInclusao() As Date
            Get
                Return _DataInclusao
            End Get
            Set(ByVal value As Date)
                _DataInclusao = value
            End Set
        End Property

        <DisplayName("Data Alteração")> _
        Public Property DataAlteracao() As Date
            Get
                Return _DataAlteracao
            End Get
            Set(ByVal value As Date)
                _DataAlteracao = value
            End Set
        End Property

        <RegularExpression("^(\d{0}|\d{1,5})$", ErrorMessage:="Ramal inválido.")> _
        Public Property Ramal() As String
            Get
                Return _Ramal
            End Get
            Set(ByVal value As String)
                _Ramal = value
            End Set
        End Property

        Public Property Usuario
            Get
                Return _Usuario
            End Get
            Set(ByVal value)
                _Usuario = value
            End Set
        End Property

        <DisplayName("Tipo")> _
        Public Property TiposTelefone
            Get
                Return _TiposTelefone
            End Get
            Set(ByVal value)
                _TiposTelefone = value
            End Set
        End Property
    End Class

    Partial Class UsuarioEmail
    End Class

    Friend Class UsuarioEmail_Metadata
        Private _CodUsuarioEmail As Integer
        Private _CodUsuario As Integer
        Private _EnderecoEmail As String
        Private _IndTitular As Boolean
        Private _indAtivo As Boolean
        Private _DataInclusao As Date
        Private _DataAlteracao As Date
        Private _Usuario

        Public Property CodUsuarioEmail() As Integer
            Get
                Return _CodUsuarioEmail
            End Get
            Set(ByVal value As Integer)
                _CodUsuarioEmail = value
            End Set
        End Property

        Public Property CodUsuario() As Integer
            Get
                Return _CodUsuario
            End Get
            Set(ByVal value As Integer)
                _CodUsuario = value
            End Set
        End Property

        <DisplayName("Email")> _
        Public Property EnderecoEmail() As String
            Get
                Return _EnderecoEmail
            End Get
            Set(ByVal value As String)
                _EnderecoEmail = value
            End Set
        End Property

        <DisplayName("Titular")> _
        Public Property IndTitular() As Boolean
            Get
                Return _IndTitular
            End Get
            Set(ByVal value As Boolean)
                _IndTitular = value
            End Set
        End Property

        <DisplayName("Ativo")> _
        Public Property indAtivo() As Boolean
            Get
                Return _indAtivo
            End Get
            Set(ByVal value As Boolean)
                _indAtivo = value
            End Set
        End Property

        <DisplayName("Data Inclusão")> _
        <ScaffoldColumn(False)> _
        Public Property DataInclusao() As Date
            Get
                Return _DataInclusao
            End Get
            Set(ByVal value As Date)
                _DataInclusao = value
            End Set
        End Property

        <DisplayName("Data Alteração")> _
        <ScaffoldColumn(False)> _
        Public Property DataAlteracao() As Date
            Get
                Return _DataAlteracao
            End Get
            Set(ByVal value As Date)
                _DataAlteracao = value
            End Set
        End Property

        <ScaffoldColumn(False)> _
        Public Property Usuario
            Get
                Return _Usuario
            End Get
            Set(ByVal value)
                _Usuario = value
            End Set
        End Property
    End Class

    Partial Class UsuarioManutencao
    End Class

    Friend Class UsuarioManutencao_Metadata
        Private _CodUsuarioManutencao As Integer
        Private _NomeUsuario As String
        Private _EmailUsuario As String
        Private _Senha As String
        Private _IndAtivo As Boolean
        Private _Permissaos

        Public Property CodUsuarioManutencao() As Integer
            Get
                Return _CodUsuarioManutencao
            End Get
            Set(ByVal value As Integer)
                _CodUsuarioManutencao = value
            End Set
        End Property

        <RegularExpression("^\w[\p{L} '-]{0,149}$", ErrorMessage:="O Nome deve possuir no máximo 150 caracteres, entre letras, espaços, hífens e apóstrofos.")> _
        <Catalyst.ComponentModel.DataAnnotations.Filter(FilterMode:=(Catalyst.ComponentModel.DataAnnotations.FilterControlMode.ContainsMode))> _
        <DisplayName("Nome")> _
        Public Property NomeUsuario() As String
            Get
                Return _NomeUsuario
            End Get
            Set(ByVal value As String)
                _NomeUsuario = value
            End Set
        End Property

        <Catalyst.ComponentModel.DataAnnotations.Filter(FilterMode:=(Catalyst.ComponentModel.DataAnnotations.FilterControlMode.ContainsMode))> _
        <RegularExpression("^([\w-]+(?:\.[\w-]+)*)@((?:[\w-]+\.)*\w[\w-]{0,66})\.([a-z]{2,6}(?:\.[a-z]{2})?)$", ErrorMessage:="O e-mail não é válido.")> _
        <DisplayName("Email")> _
        Public Property EmailUsuario() As String
            Get
                Return _EmailUsuario
            End Get
            Set(ByVal value As String)
                _EmailUsuario = value
            End Set
        End Property

        <ScaffoldColumn(False)> _
        Public Property Senha() As String
            Get
                Return _Senha
            End Get
            Set(ByVal value As String)
                _Senha = value
            End Set
        End Property

        <DisplayName("Ativo")> _
        Public Property IndAtivo() As Boolean
            Get
                Return _IndAtivo
            End Get
            Set(ByVal value As Boolean)
                _IndAtivo = value
            End Set
        End Property

        <DisplayName("Permissões")> _
        <ScaffoldColumn(False)> _
        Public Property Permissaos
            Get
                Return _Permissaos
            End Get
            Set(ByVal value)
                _Permissaos = value
            End Set
        End Property
    End Class

    Partial Class Usuario
    End Class

    Friend Class Usuario_Metadata
        Private _CodUsuario As Integer
        Private _CodTipoUsuario As Byte
        Private _NomeCompleto As String
        Private _Login As String
        Private _Senha As String
        Private _indAtivo As Boolean
        Private _DataInclusao As Date
        Private _DataAlteracao As Date
        Private _ConfirmacaoCadastro
        Private _EmailDestinatarios
        Private _Emails
        Private _EnderecosUsuarios
        Private _Pedidos
        Private _TelefonesUsuarios
        Private _UsuarioEmails
        Private _UsuarioPF
        Private _UsuarioPJ
        Private _TiposUsuario

        Public Property CodUsuario() As Integer
            Get
                Return _CodUsuario
            End Get
            Set(ByVal value As Integer)
                _CodUsuario = value
            End Set
        End Property

        <ScaffoldColumn(False)> _
        Public Property CodTipoUsuario() As Byte
            Get
                Return _CodTipoUsuario
            End Get
            Set(ByVal value As Byte)
                _CodTipoUsuario = value
            End Set
        End Property

        <DisplayName("Nome")> _
        <Catalyst.ComponentModel.DataAnnotations.Filter(FilterMode:=(Catalyst.ComponentModel.DataAnnotations.FilterControlMode.ContainsMode))> _
        Public Property NomeCompleto() As String
            Get
                Return _NomeCompleto
            End Get
            Set(ByVal value As String)
                _NomeCompleto = value
            End Set
        End Property

        Public Property Login() As String
            Get
                Return _Login
            End Get
            Set(ByVal value As String)
                _Login = value
            End Set
        End Property

        <ScaffoldColumn(False)> _
        Public Property Senha() As String
            Get
                Return _Senha
            End Get
            Set(ByVal value As String)
                _Senha = value
            End Set
        End Property

        <DisplayName("Ativo")> _
        Public Property indAtivo() As Boolean
            Get
                Return _indAtivo
            End Get
            Set(ByVal value As Boolean)
                _indAtivo = value
            End Set
        End Property

        <ScaffoldColumn(False)> _
        Public Property DataInclusao() As Date
            Get
                Return _DataInclusao
            End Get
            Set(ByVal value As Date)
                _DataInclusao = value
            End Set
        End Property

        <DisplayName("Data de Alteração")> _
        Public Property DataAlteracao() As Date
            Get
                Return _DataAlteracao
            End Get
            Set(ByVal value As Date)
                _DataAlteracao = value
            End Set
        End Property

        <DisplayName("Confirmação de Cadastro")> _
        <ScaffoldColumn(False)> _
        Public Property ConfirmacaoCadastro
            Get
                Return _ConfirmacaoCadastro
            End Get
            Set(ByVal value)
                _ConfirmacaoCadastro = value
            End Set
        End Property

        <ScaffoldColumn(False)> _
        Public Property EmailDestinatarios
            Get
                Return _EmailDestinatarios
            End Get
            Set(ByVal value)
                _EmailDestinatarios = value
            End Set
        End Property

        <DisplayName("E-mails")> _
        Public Property Emails
            Get
                Return _Emails
            End Get
            Set(ByVal value)
                _Emails = value
            End Set
        End Property

        <DisplayName("Endereços")> _
        Public Property EnderecosUsuarios
            Get
                Return _EnderecosUsuarios
            End Get
            Set(ByVal value)
                _EnderecosUsuarios = value
            End Set
        End Property

        Public Property Pedidos
            Get
                Return _Pedidos
            End Get
            Set(ByVal value)
                _Pedidos = value
            End Set
        End Property

        <DisplayName("Telefones")> _
        Public Property TelefonesUsuarios
            Get
                Return _TelefonesUsuarios
            End Get
            Set(ByVal value)
                _TelefonesUsuarios = value
            End Set
        End Property

        <DisplayName("E-mails do Usuário")> _
        Public Property UsuarioEmails
            Get
                Return _UsuarioEmails
            End Get
            Set(ByVal value)
                _UsuarioEmails = value
            End Set
        End Property

        <DisplayName("CPF")> _
        <DefaultValue("Nenhum CPF Cadastrado!")> _
        Public Property UsuarioPF
            Get
                Return _UsuarioPF
            End Get
            Set(ByVal value)
                _UsuarioPF = value
            End Set
        End Property

        <DisplayName("CNPJ")> _
        <DataType(DataType.Text)> _
        <DefaultValue("Sem nenhuma razão aparente!")> _
        Public Property UsuarioPJ
            Get
                Return _UsuarioPJ
            End Get
            Set(ByVal value)
                _UsuarioPJ = value
            End Set
        End Property

        <ScaffoldColumn(False)> _
        Public Property TiposUsuario
            Get
                Return _TiposUsuario
            End Get
            Set(ByVal value)
                _TiposUsuario = value
            End Set
        End Property
    End Class

End Namespace
