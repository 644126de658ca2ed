''' <summary>
''' The enums are nested, so callers write Enumeracao.EnumStatusEmail and so on. Each member has
''' an explicit number; changing a number changes what any saved Int32 value means.
''' </summary>
Public Class Enumeracao

    Public Enum EnumAmbiente As Int32
        Desenvolvimento = 1
        Homologacao = 2
        Producao = 3
    End Enum

    Public Enum EnumChaveResource As Int32
        ''' <summary>
        ''' This enum starts at 0, unlike most others, so Default_Banner is also the default
        ''' value.
        ''' </summary>
        Default_Banner = 0
        Default_BlocoEsquerda_Conteudo = 1
        Default_BlocoEsquerda_Titulo = 2
        Default_BlocoDireita_Titulo = 3
        Default_BlocoDireita_Conteudo = 4
    End Enum

    'Enumeração com as opções de direções dos emails
    Public Enum EnumDirecaoEmail As Int32
        ''' <summary>
        ''' 0 is not a member here or in the enums below except EnumTipoServico, so an unset
        ''' variable holds no named value.
        ''' </summary>
        Enviado = 1
        Recebido = 2
    End Enum


    'Enumeração com as opções de retorno da funcionalidade recuperar senha
    Public Enum EnumRetornoRecuperarSenha As Int32
        Sucesso = 1
        EmailNaoEncontrado = 2
        ErroEnviarEmail = 3
        EmailNaoInformado = 4
    End Enum

    'Enumeração de Situações do Pedido
    Public Enum EnumSituacaoPedido As Int32
        Pendente = 1
        Pago = 2
        Cancelado = 3
        Recusado = 4
    End Enum

    'Enumeração com as opções de status dos anexos dos emails
    Public Enum EnumStatusAnexoEmail As Int32
        SemAnexos = 1
        ComAnexos = 2
    End Enum


    'Enumeração com as opções de envio de emails
    Public Enum EnumStatusEmail As Int32
        Pendente = 1
        Entregue = 2
        ConfirmadoConteudo = 3
        ConfirmadoAnexos = 4
        ConfirmadoConteudoMaisAnexos = 5
    End Enum

    'Enumeração dos Tipos de Endereços
    Public Enum EnumTipoEndereco As Int32
        Residencial = 1
        Comercial = 2
    End Enum

    'Enumeração de Tipo de Pessoa
    Public Enum EnumTipoPessoa As Int32
        PessoaFisica = 1
        PessoaJuridica = 2
    End Enum

    Public Enum EnumTipoServico As Int32
        ''' <summary>
        ''' SemPlano is 0, so an uninitialised EnumTipoServico reads as no plan.
        ''' </summary>
        SemPlano = 0
        Periodo = 1
        Credito = 2
    End Enum

    'Enumeração dos tipos de telefone
    Public Enum EnumTipoTelefone As Int32
        Celular = 1
        Residencial = 2
        Comercial = 3
    End Enum

End Class
