' Metadata class for Estado, linked by Estado's MetadataType attribute and matched by property
' name; it declares no attributes, so Estado's members keep their default labels and scaffolding.
Imports System.ComponentModel.DataAnnotations
Namespace VallevikContext

    Friend Class Estado_Metadata

        Private _CodEstado As Byte
        Private _NomeEstado As String
        Private _SiglaEstado As String

        Public Property CodEstado() As Byte
            Get
                Return _CodEstado
            End Get
            Set(ByVal value As Byte)
                _CodEstado = value
            End Set
        End Property

        Public Property NomeEstado() As String
            Get
                Return _NomeEstado
            End Get
            Set(ByVal value As String)
                _NomeEstado = value
            End Set
        End Property


        Public Property SiglaEstado() As String
            Get
                Return _SiglaEstado
            End Get
            Set(ByVal value As String)
                _SiglaEstado = value
            End Set
        End Property


        ''' <summary>
        ''' Typed Object because only the name matters for matching.
        ''' </summary>
        Public Property EnderecosUsuarios As Object

    End Class

End Namespace
