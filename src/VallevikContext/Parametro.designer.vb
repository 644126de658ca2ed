Imports System
Imports System.ComponentModel
Imports System.ComponentModel.DataAnnotations
Imports Catalyst.ComponentModel.DataAnnotations

Namespace VallevikContext
Partial Public Class Parametro
End Class

Friend Class Parametro_Metadata
    
    Private _CodParametro As Short
    
    Private _NomeParametro As String
    
    Private _ValorParametro As String
    
    Private _DataInclusao As Date
    
    Private _DataAlteracao As Date
    
    Public Property CodParametro() As Short
        Get
            Return Me._CodParametro
        End Get
        Set
            Me._CodParametro = value
        End Set
    End Property
    
    <DisplayName("Parâmetro")>  _
    Public Property NomeParametro() As String
        Get
            Return Me._NomeParametro
        End Get
        Set
            Me._NomeParametro = value
        End Set
    End Property
    
    <DisplayName("Valor")>  _
    Public Property ValorParametro() As String
        Get
            Return Me._ValorParametro
        End Get
        Set
            Me._ValorParametro = value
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
    
    <ScaffoldColumn(false)>  _
    Public Property DataAlteracao() As Date
        Get
            Return Me._DataAlteracao
        End Get
        Set
            Me._DataAlteracao = value
        End Set
    End Property
End Class
End Namespace
