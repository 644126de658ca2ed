Imports System
Imports System.ComponentModel
Imports System.ComponentModel.DataAnnotations
Imports Catalyst.ComponentModel.DataAnnotations

Namespace VallevikContext
Partial Public Class PedidoPagamento
End Class

Friend Class PedidoPagamento_Metadata
    
    Private _CodPagtoPedido As Integer
    
    Private _CodPedido As Integer
    
    Private _CodTipoPagto As Byte
    
    Private _CodSituacaoPagto As Byte
    
    Private _Valor As Decimal
    
    Private _DataInclusao As Date
    
    Private _DataAlteracao As Date
    
    Private _DetalheCartao As Object
    
    Private _Pedido As Object
    
    Private _SituacaoPagamento As Object
    
    Private _TiposPagamento As Object
    
    Public Property CodPagtoPedido() As Integer
        Get
            Return Me._CodPagtoPedido
        End Get
        Set
            Me._CodPagtoPedido = value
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
    
    Public Property CodTipoPagto() As Byte
        Get
            Return Me._CodTipoPagto
        End Get
        Set
            Me._CodTipoPagto = value
        End Set
    End Property
    
    Public Property CodSituacaoPagto() As Byte
        Get
            Return Me._CodSituacaoPagto
        End Get
        Set
            Me._CodSituacaoPagto = value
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
    
    <DisplayName("Portador")>  _
    Public Property DetalheCartao() As Object
        Get
            Return Me._DetalheCartao
        End Get
        Set
            Me._DetalheCartao = value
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
    
    <DisplayName("Situação")>  _
    Public Property SituacaoPagamento() As Object
        Get
            Return Me._SituacaoPagamento
        End Get
        Set
            Me._SituacaoPagamento = value
        End Set
    End Property
    
    <DisplayName("Tipo")>  _
    Public Property TiposPagamento() As Object
        Get
            Return Me._TiposPagamento
        End Get
        Set
            Me._TiposPagamento = value
        End Set
    End Property
End Class
End Namespace
