' Supplies display metadata for EnderecosUsuario. The entity's MetadataType attribute points here,
' and DataAnnotations readers match these properties to the entity's by name, taking the
' DisplayName and ScaffoldColumn attributes found on them. The fields and their values play no
' part in that lookup; only the attributes matter. A property renamed on one class and not the
' other therefore silently loses its metadata.
Imports System.ComponentModel
Imports System.ComponentModel.DataAnnotations
Namespace VallevikContext

    Friend Class EnderecosUsuario_Metadata

        ''' <summary>
        ''' Backing fields mirror the entity's column types, though only the property names take
        ''' part in matching.
        ''' </summary>
        Private _CodEndUsu As Short
        Private _CodUsuario As Int32
        Private _CodTipoEnd As Byte
        Private _CodPais As Short
        Private _CodEstado As Byte
        Private _Logradouro As String
        Private _Numero As String
        Private _Complemento As String
        Private _Bairro As String
        Private _Cidade As String
        Private _CEP As String
        Private _DataInclusao As DateTime
        Private _DataAlteracao As DateTime

        Public Property CodEndUsu() As Short
            Get
                Return _CodEndUsu
            End Get
            Set(ByVal value As Short)
                _CodEndUsu = value
            End Set
        End Property

        Public Property CodUsuario() As Int32
            Get
                Return _CodUsuario
            End Get
            Set(ByVal value As Int32)
                _CodUsuario = value
            End Set
        End Property

        Public Property CodTipoEnd() As Byte
            Get
                Return _CodTipoEnd
            End Get
            Set(ByVal value As Byte)
                _CodTipoEnd = value
            End Set
        End Property

        Public Property CodPais() As Short
            Get
                Return _CodPais
            End Get
            Set(ByVal value As Short)
                _CodPais = value
            End Set
        End Property

        Public Property CodEstado() As Byte
            Get
                Return _CodEstado
            End Get
            Set(ByVal value As Byte)
                _CodEstado = value
            End Set
        End Property

        Public Property Logradouro() As String
            Get
                Return _Logradouro
            End Get
            Set(ByVal value As String)
                _Logradouro = value
            End Set
        End Property

        ''' <summary>
        ''' Only members whose label or visibility should differ carry attributes; the rest keep
        ''' their property name as label.
        ''' </summary>
        <DisplayName("Número")>
        Public Property Numero() As String
            Get
                Return _Numero
            End Get
            Set(ByVal value As String)
                _Numero = value
            End Set
        End Property

        Public Property Complemento() As String
            Get
                Return _Complemento
            End Get
            Set(ByVal value As String)
                _Complemento = value
            End Set
        End Property

        Public Property Bairro() As String
            Get
                Return _Bairro
            End Get
            Set(ByVal value As String)
                _Bairro = value
            End Set
        End Property

        Public Property Cidade() As String
            Get
                Return _Cidade
            End Get
            Set(ByVal value As String)
                _Cidade = value
            End Set
        End Property

        Public Property CEP() As String
            Get
                Return _CEP
            End Get
            Set(ByVal value As String)
                _CEP = value
            End Set
        End Property

        ''' <summary>
        ''' ScaffoldColumn(False) keeps both timestamps out of scaffolded forms and grids, so they
        ''' are not offered for editing there.
        ''' </summary>
        <ScaffoldColumn(False)>
        <DisplayName("Data Inclusão")>
        Public Property DataInclusao() As DateTime
            Get
                Return _DataInclusao
            End Get
            Set(ByVal value As DateTime)
                _DataInclusao = value
            End Set
        End Property

        <DisplayName("Data Alteração")>
        <ScaffoldColumn(False)>
        Public Property DataAlteracao() As DateTime
            Get
                Return _DataAlteracao
            End Get
            Set(ByVal value As DateTime)
                _DataAlteracao = value
            End Set
        End Property

        ''' <summary>
        ''' The association properties are typed Object because only the name is matched. Usuario is
        ''' hidden from scaffolding, while the other three get labels for their foreign key fields.
        ''' </summary>
        <ScaffoldColumn(False)>
        Public Property Usuario As Object

        ''' <summary>
        ''' UF labels the Estado association; combined with Estado's DisplayColumn, an entry shows
        ''' Estado's SiglaEstado.
        ''' </summary>
        <DisplayName("UF")>
        Public Property Estado As Object

        <DisplayName("País")>
        Public Property Pai As Object

        <DisplayName("Tipo")>
        Public Property TiposEndereco As Object

    End Class

End Namespace
