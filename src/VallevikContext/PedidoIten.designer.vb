Imports System
Imports System.ComponentModel
Imports System.ComponentModel.DataAnnotations
Imports Catalyst.ComponentModel.DataAnnotations

Namespace VallevikContext
Partial Public Class PedidoIten
End Class

Friend Class PedidoIten_Metadata
    
    Private _CodPedidoItem As Integer
    
    Private _CodPedido As Integer
    
    Private _CodServico As Short
    
    Private _Preco As Decimal
    
    Private _Quantidade As Short
    
    Private _DataInclusao As Date
    
    Private _DataAlteracao As Date
    
    Private _RenovarServico As Boolean
    
    Private _IndAtivo As Boolean
    
    Private _ServicoContratado As Integer
    
    Private _Emails As Object
    
    Private _Pedido As Object
    
    Private _Servico As Object
    
    Public Property CodPedidoItem() As Integer
        Get
            Return Me._CodPedidoItem
        End Get
        Set
            Me._CodPedidoItem = value
        End Set
    End Property
    
    Public Property CodPedido() As Integer
        Get
            Return Me._CodPedido
        End Get
        Set
            Me._CodPedido = value
        End Set
    End Property
    
    Public Property CodServico() As Short
        Get
            Return Me._CodServico
        End Get
        Set
            Me._CodServico = value
        End Set
    End Property
    
    <DisplayName("Preço")>  _
    Public Property Preco() As Decimal
        Get
            Return Me._Preco
        End Get
        Set
            Me._Preco = value
        End Set
    End Property
    
    Public Property Quantidade() As Short
        Get
            Return Me._Quantidade
        End Get
        Set
            Me._Quantidade = value
        End Set
    End Property
    
    <DisplayName("Data Inclusão"),  _
     ScaffoldColumn(false)>  _
    Public Property DataInclusao() As Date
        Get
            Return Me._DataInclusao
        End Get
        Set
            Me._DataInclusao = value
        End Set
    End Property
    
    <DisplayName("Data Alteração"),  _
     ScaffoldColumn(false)>  _
    Public Property DataAlteracao() As Date
        Get
            Return Me._DataAlteracao
        End Get
        Set
            Me._DataAlteracao = value
        End Set
    End Property
    
    <DisplayName("Renovar Serviço")>  _
    Public Property RenovarServico() As Boolean
        Get
            Return Me._RenovarServico
        End Get
        Set
            Me._RenovarServico = value
        End Set
    End Property
    
    <DisplayName("Ativo")>  _
    Public Property IndAtivo() As Boolean
        Get
            Return Me._IndAtivo
        End Get
        Set
            Me._IndAtivo = value
        End Set
    End Property
    
    <DisplayName("Serviço Contratado")>  _
    Public Property ServicoContratado() As Integer
        Get
            Return Me._ServicoContratado
        End Get
        Set
            Me._ServicoContratado = value
        End Set
    End Property
    
    <ScaffoldColumn(false)>  _
    Public Property Emails() As Object
        Get
            Return Me._Emails
        End Get
        Set
            Me._Emails = value
        End Set
    End Property
    
    <ScaffoldColumn(false)>  _
    Public Property Pedido() As Object
        Get
            Return Me._Pedido
        End Get
        Set
            Me._Pedido = value
        End Set
    End Property
    
    <DisplayName("Serviço")>  _
    Public Property Servico() As Object
        Get
            Return Me._Servico
        End Get
        Set
            Me._Servico = value
        End Set
    End Property
End Class
End Namespace
