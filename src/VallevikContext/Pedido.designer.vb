Imports System
Imports System.ComponentModel
Imports System.ComponentModel.DataAnnotations
Imports Catalyst.ComponentModel.DataAnnotations

Namespace VallevikContext
Partial Public Class Pedido
End Class

Friend Class Pedido_Metadata
    
    Private _CodPedido As Integer
    
    Private _CodUsuario As Integer
    
    Private _CodSituacaoPedido As Byte
    
    Private _Valor As Decimal
    
    Private _DataInclusao As Date
    
    Private _DataAlteracao As Date
    
    Private _PedidoItens As Object
    
    Private _PedidoPagamentos As Object
    
    Private _Usuario As Object
    
    Private _SituacaoPedido As Object
    
    <ScaffoldColumn(true),  _
     DisplayName("Código do Pedido"),  _
     Filter(FilterMode:=FilterControlMode.ajuste_Intervalo_2_Values)>  _
    Public Property CodPedido() As Integer
        Get
            Return Me._CodPedido
        End Get
        Set
            Me._CodPedido = value
        End Set
    End Property
    
    Public Property CodUsuario() As Integer
        Get
            Return Me._CodUsuario
        End Get
        Set
            Me._CodUsuario = value
        End Set
    End Property
    
    Public Property CodSituacaoPedido() As Byte
        Get
            Return Me._CodSituacaoPedido
        End Get
        Set
            Me._CodSituacaoPedido = value
        End Set
    End Property
    
    Public Property Valor() As Decimal
        Get
            Return Me._Valor
        End Get
        Set
            Me._Valor = value
        End Set
    End Property
    
    <ScaffoldColumn(false),  _
     DisplayName("Data Inclusão")>  _
    Public Property DataInclusao() As Date
        Get
            Return Me._DataInclusao
        End Get
        Set
            Me._DataInclusao = value
        End Set
    End Property
    
    <ScaffoldColumn(false),  _
     DisplayName("Data Alteração")>  _
    Public Property DataAlteracao() As Date
        Get
            Return Me._DataAlteracao
        End Get
        Set
            Me._DataAlteracao = value
        End Set
    End Property
    
    <DisplayName("Itens")>  _
    Public Property PedidoItens() As Object
        Get
            Return Me._PedidoItens
        End Get
        Set
            Me._PedidoItens = value
        End Set
    End Property
    
    <DisplayName("Pagamento")>  _
    Public Property PedidoPagamentos() As Object
        Get
            Return Me._PedidoPagamentos
        End Get
        Set
            Me._PedidoPagamentos = value
        End Set
    End Property
    
    <DisplayName("Cliente")>  _
    Public Property Usuario() As Object
        Get
            Return Me._Usuario
        End Get
        Set
            Me._Usuario = value
        End Set
    End Property
    
    <DisplayName("Situação"),  _
     Filter()>  _
    Public Property SituacaoPedido() As Object
        Get
            Return Me._SituacaoPedido
        End Get
        Set
            Me._SituacaoPedido = value
        End Set
    End Property
End Class
End Namespace
