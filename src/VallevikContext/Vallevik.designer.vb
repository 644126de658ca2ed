Option Strict On
Option Explicit On

Imports System
Imports System.Collections.Generic
Imports System.ComponentModel
Imports System.ComponentModel.DataAnnotations
Imports System.Data
Imports System.Data.Linq
Imports System.Data.Linq.Mapping
Imports System.Linq.Expressions


Namespace VallevikContext
<Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.EmailDestinatarios")>  _
Partial Public Class EmailDestinatario
	Implements INotifyPropertyChanging, INotifyPropertyChanged
	
	Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
	
	Private _CodEmailDestinat As Integer
	
	Private _CodEmail As Integer
	
	Private _CodTipoEmailDestinatario As System.Nullable(Of Byte)
	
	Private _CodDestinatEndEmail As Integer
	
	Private _CodUsuario As System.Nullable(Of Integer)
	
	Private _NomeDestinatario As String
	
	Private _indRecebimento As System.Nullable(Of Boolean)
	
	Private _IndLeituraConteudo As System.Nullable(Of Boolean)
	
	Private _IndLeituraAnexos As System.Nullable(Of Boolean)
	
	Private _DataRecebimento As System.Nullable(Of Date)
	
	Private _DataLeituraConteudo As System.Nullable(Of Date)
	
	Private _DataLeituraAnexos As System.Nullable(Of Date)
	
	Private _DataInclusao As Date
	
	Private _DataAlteracao As Date
	
	Private _EnvioSolicitacaos As EntitySet(Of EnvioSolicitacao)
	
	Private _DestinatarioEndEmail As EntityRef(Of DestinatarioEndEmail)
	
	Private _TiposEmailDestinatario As EntityRef(Of TiposEmailDestinatario)
	
	Private _Usuario As EntityRef(Of Usuario)
	
	Private _Email As EntityRef(Of Email)
	
	#Region "Construtores de Extensibilidade"
	Partial Private Sub OnCreated
    End Sub
	
	Partial Private Sub OnCodEmailDestinatChanging(value As Integer)
    End Sub
	
	Partial Private Sub OnCodEmailDestinatChanged
    End Sub
	
	Partial Private Sub OnCodEmailChanging(value As Integer)
    End Sub
	
	Partial Private Sub OnCodEmailChanged
    End Sub
	
	Partial Private Sub OnCodTipoEmailDestinatarioChanging(value As System.Nullable(Of Byte))
    End Sub
	
	Partial Private Sub OnCodTipoEmailDestinatarioChanged
    End Sub
	
	Partial Private Sub OnCodDestinatEndEmailChanging(value As Integer)
    End Sub
	
	Partial Private Sub OnCodDestinatEndEmailChanged
    End Sub
	
	Partial Private Sub OnCodUsuarioChanging(value As System.Nullable(Of Integer))
    End Sub
	
	Partial Private Sub OnCodUsuarioChanged
    End Sub
	
	Partial Private Sub OnNomeDestinatarioChanging(value As String)
    End Sub
	
	Partial Private Sub OnNomeDestinatarioChanged
    End Sub
	
	Partial Private Sub OnindRecebimentoChanging(value As System.Nullable(Of Boolean))
    End Sub
	
	Partial Private Sub OnindRecebimentoChanged
    End Sub
	
	Partial Private Sub OnIndLeituraConteudoChanging(value As System.Nullable(Of Boolean))
    End Sub
	
	Partial Private Sub OnIndLeituraConteudoChanged
    End Sub
	
	Partial Private Sub OnIndLeituraAnexosChanging(value As System.Nullable(Of Boolean))
    End Sub
	
	Partial Private Sub OnIndLeituraAnexosChanged
    End Sub
	
	Partial Private Sub OnDataRecebimentoChanging(value As System.Nullable(Of Date))
    End Sub
	
	Partial Private Sub OnDataRecebimentoChanged
    End Sub
	
	Partial Private Sub OnDataLeituraConteudoChanging(value As System.Nullable(Of Date))
    End Sub
	
	Partial Private Sub OnDataLeituraConteudoChanged
    End Sub
	
	Partial Private Sub OnDataLeituraAnexosChanging(value As System.Nullable(Of Date))
    End Sub
	
	Partial Private Sub OnDataLeituraAnexosChanged
    End Sub
	
	Partial Private Sub OnDataInclusaoChanging(value As Date)
    End Sub
	
	Partial Private Sub OnDataInclusaoChanged
    End Sub
	
	Partial Private Sub OnDataAlteracaoChanging(value As Date)
    End Sub
	
	Partial Private Sub OnDataAlteracaoChanged
    End Sub
	#End Region
	
	Public Sub New()
		MyBase.New
		Me._EnvioSolicitacaos = New EntitySet(Of EnvioSolicitacao)(AddressOf Me.attach_EnvioSolicitacaos, AddressOf Me.detach_EnvioSolicitacaos)
		Me._DestinatarioEndEmail = CType(Nothing,EntityRef(Of DestinatarioEndEmail))
		Me._TiposEmailDestinatario = CType(Nothing,EntityRef(Of TiposEmailDestinatario))
		Me._Usuario = CType(Nothing,EntityRef(Of Usuario))
		Me._Email = CType(Nothing,EntityRef(Of Email))
		OnCreated
	End Sub
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_CodEmailDestinat", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true)>  _
	Public Property CodEmailDestinat() As Integer
		Get
			Return Me._CodEmailDestinat
		End Get
		Set
			If ((Me._CodEmailDestinat = value)  _
						= false) Then
				Me.OnCodEmailDestinatChanging(value)
				Me.SendPropertyChanging
				Me._CodEmailDestinat = value
				Me.SendPropertyChanged("CodEmailDestinat")
				Me.OnCodEmailDestinatChanged
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_CodEmail", DbType:="Int NOT NULL")>  _
	Public Property CodEmail() As Integer
		Get
			Return Me._CodEmail
		End Get
		Set
			If ((Me._CodEmail = value)  _
						= false) Then
				If Me._Email.HasLoadedOrAssignedValue Then
					Throw New ForeignKeyReferenceAlreadyHasValueException
				End If
				Me.OnCodEmailChanging(value)
				Me.SendPropertyChanging
				Me._CodEmail = value
				Me.SendPropertyChanged("CodEmail")
				Me.OnCodEmailChanged
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_CodTipoEmailDestinatario", DbType:="TinyInt")>  _
	Public Property CodTipoEmailDestinatario() As System.Nullable(Of Byte)
		Get
			Return Me._CodTipoEmailDestinatario
		End Get
		Set
			If (Me._CodTipoEmailDestinatario.Equals(value) = false) Then
				If Me._TiposEmailDestinatario.HasLoadedOrAssignedValue Then
					Throw New ForeignKeyReferenceAlreadyHasValueException
				End If
				Me.OnCodTipoEmailDestinatarioChanging(value)
				Me.SendPropertyChanging
				Me._CodTipoEmailDestinatario = value
				Me.SendPropertyChanged("CodTipoEmailDestinatario")
				Me.OnCodTipoEmailDestinatarioChanged
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_CodDestinatEndEmail", DbType:="Int NOT NULL")>  _
	Public Property CodDestinatEndEmail() As Integer
		Get
			Return Me._CodDestinatEndEmail
		End Get
		Set
			If ((Me._CodDestinatEndEmail = value)  _
						= false) Then
				If Me._DestinatarioEndEmail.HasLoadedOrAssignedValue Then
					Throw New ForeignKeyReferenceAlreadyHasValueException
				End If
				Me.OnCodDestinatEndEmailChanging(value)
				Me.SendPropertyChanging
				Me._CodDestinatEndEmail = value
				Me.SendPropertyChanged("CodDestinatEndEmail")
				Me.OnCodDestinatEndEmailChanged
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_CodUsuario", DbType:="Int")>  _
	Public Property CodUsuario() As System.Nullable(Of Integer)
		Get
			Return Me._CodUsuario
		End Get
		Set
			If (Me._CodUsuario.Equals(value) = false) Then
				If Me._Usuario.HasLoadedOrAssignedValue Then
					Throw New ForeignKeyReferenceAlreadyHasValueException
				End If
				Me.OnCodUsuarioChanging(value)
				Me.SendPropertyChanging
				Me._CodUsuario = value
				Me.SendPropertyChanged("CodUsuario")
				Me.OnCodUsuarioChanged
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_NomeDestinatario", DbType:="VarChar(50) NOT NULL", CanBeNull:=false)>  _
	Public Property NomeDestinatario() As String
		Get
			Return Me._NomeDestinatario
		End Get
		Set
			If (String.Equals(Me._NomeDestinatario, value) = false) Then
				Me.OnNomeDestinatarioChanging(value)
				Me.SendPropertyChanging
				Me._NomeDestinatario = value
				Me.SendPropertyChanged("NomeDestinatario")
				Me.OnNomeDestinatarioChanged
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_indRecebimento", DbType:="Bit")>  _
	Public Property indRecebimento() As System.Nullable(Of Boolean)
		Get
			Return Me._indRecebimento
		End Get
		Set
			If (Me._indRecebimento.Equals(value) = false) Then
				Me.OnindRecebimentoChanging(value)
				Me.SendPropertyChanging
				Me._indRecebimento = value
				Me.SendPropertyChanged("indRecebimento")
				Me.OnindRecebimentoChanged
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_IndLeituraConteudo", DbType:="Bit")>  _
	Public Property IndLeituraConteudo() As System.Nullable(Of Boolean)
		Get
			Return Me._IndLeituraConteudo
		End Get
		Set
			If (Me._IndLeituraConteudo.Equals(value) = false) Then
				Me.OnIndLeituraConteudoChanging(value)
				Me.SendPropertyChanging
				Me._IndLeituraConteudo = value
				Me.SendPropertyChanged("IndLeituraConteudo")
				Me.OnIndLeituraConteudoChanged
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_IndLeituraAnexos", DbType:="Bit")>  _
	Public Property IndLeituraAnexos() As System.Nullable(Of Boolean)
		Get
			Return Me._IndLeituraAnexos
		End Get
		Set
			If (Me._IndLeituraAnexos.Equals(value) = false) Then
				Me.OnIndLeituraAnexosChanging(value)
				Me.SendPropertyChanging
				Me._IndLeituraAnexos = value
				Me.SendPropertyChanged("IndLeituraAnexos")
				Me.OnIndLeituraAnexosChanged
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_DataRecebimento", DbType:="DateTime")>  _
	Public Property DataRecebimento() As System.Nullable(Of Date)
		Get
			Return Me._DataRecebimento
		End Get
		Set
			If (Me._DataRecebimento.Equals(value) = false) Then
				Me.OnDataRecebimentoChanging(value)
				Me.SendPropertyChanging
				Me._DataRecebimento = value
				Me.SendPropertyChanged("DataRecebimento")
				Me.OnDataRecebimentoChanged
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_DataLeituraConteudo", DbType:="DateTime")>  _
	Public Property DataLeituraConteudo() As System.Nullable(Of Date)
		Get
			Return Me._DataLeituraConteudo
		End Get
		Set
			If (Me._DataLeituraConteudo.Equals(value) = false) Then
				Me.OnDataLeituraConteudoChanging(value)
				Me.SendPropertyChanging
				Me._DataLeituraConteudo = value
				Me.SendPropertyChanged("DataLeituraConteudo")
				Me.OnDataLeituraConteudoChanged
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_DataLeituraAnexos", DbType:="DateTime")>  _
	Public Property DataLeituraAnexos() As System.Nullable(Of Date)
		Get
			Return Me._DataLeituraAnexos
		End Get
		Set
			If (Me._DataLeituraAnexos.Equals(value) = false) Then
				Me.OnDataLeituraAnexosChanging(value)
				Me.SendPropertyChanging
				Me._DataLeituraAnexos = value
				Me.SendPropertyChanged("DataLeituraAnexos")
				Me.OnDataLeituraAnexosChanged
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_DataInclusao", DbType:="DateTime NOT NULL")>  _
	Public Property DataInclusao() As Date
		Get
			Return Me._DataInclusao
		End Get
		Set
			If ((Me._DataInclusao = value)  _
						= false) Then
				Me.OnDataInclusaoChanging(value)
				Me.SendPropertyChanging
				Me._DataInclusao = value
				Me.SendPropertyChanged("DataInclusao")
				Me.OnDataInclusaoChanged
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_DataAlteracao", DbType:="DateTime NOT NULL")>  _
	Public Property DataAlteracao() As Date
		Get
			Return Me._DataAlteracao
		End Get
		Set
			If ((Me._DataAlteracao = value)  _
						= false) Then
				Me.OnDataAlteracaoChanging(value)
				Me.SendPropertyChanging
				Me._DataAlteracao = value
				Me.SendPropertyChanged("DataAlteracao")
				Me.OnDataAlteracaoChanged
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="EmailDestinatario_EnvioSolicitacao", Storage:="_EnvioSolicitacaos", ThisKey:="CodEmailDestinat", OtherKey:="CodEmailDestinat")>  _
	Public Property EnvioSolicitacaos() As EntitySet(Of EnvioSolicitacao)
		Get
			Return Me._EnvioSolicitacaos
		End Get
		Set
			Me._EnvioSolicitacaos.Assign(value)
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="DestinatarioEndEmail_EmailDestinatario", Storage:="_DestinatarioEndEmail", ThisKey:="CodDestinatEndEmail", OtherKey:="CodDestinatEndEmail", IsForeignKey:=true)>  _
	Public Property DestinatarioEndEmail() As DestinatarioEndEmail
		Get
			Return Me._DestinatarioEndEmail.Entity
		End Get
		Set
			Dim previousValue As DestinatarioEndEmail = Me._DestinatarioEndEmail.Entity
			If ((Object.Equals(previousValue, value)  _
						= false)  _
						OrElse (Me._DestinatarioEndEmail.HasLoadedOrAssignedValue = false)) Then
				Me.SendPropertyChanging
				If (Not (previousValue) Is Nothing) Then
					Me._DestinatarioEndEmail.Entity = Nothing
					previousValue.EmailDestinatarios.Remove(Me)
				End If
				Me._DestinatarioEndEmail.Entity = value
				If (Not (value) Is Nothing) Then
					value.EmailDestinatarios.Add(Me)
					Me._CodDestinatEndEmail = value.CodDestinatEndEmail
				Else
					Me._CodDestinatEndEmail = CType(Nothing,Integer)
				End If
				Me.SendPropertyChanged("DestinatarioEndEmail")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="TiposEmailDestinatario_EmailDestinatario", Storage:="_TiposEmailDestinatario", ThisKey:="CodTipoEmailDestinatario", OtherKey:="CodTipoEmailDestinatario", IsForeignKey:=true)>  _
	Public Property TiposEmailDestinatario() As TiposEmailDestinatario
		Get
			Return Me._TiposEmailDestinatario.Entity
		End Get
		Set
			Dim previousValue As TiposEmailDestinatario = Me._TiposEmailDestinatario.Entity
			If ((Object.Equals(previousValue, value)  _
						= false)  _
						OrElse (Me._TiposEmailDestinatario.HasLoadedOrAssignedValue = false)) Then
				Me.SendPropertyChanging
				If (Not (previousValue) Is Nothing) Then
					Me._TiposEmailDestinatario.Entity = Nothing
					previousValue.EmailDestinatarios.Remove(Me)
				End If
				Me._TiposEmailDestinatario.Entity = value
				If (Not (value) Is Nothing) Then
					value.EmailDestinatarios.Add(Me)
					Me._CodTipoEmailDestinatario = value.CodTipoEmailDestinatario
				Else
					Me._CodTipoEmailDestinatario = CType(Nothing,System.Nullable(Of Byte))
				End If
				Me.SendPropertyChanged("TiposEmailDestinatario")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Usuario_EmailDestinatario", Storage:="_Usuario", ThisKey:="CodUsuario", OtherKey:="CodUsuario", IsForeignKey:=true)>  _
	Public Property Usuario() As Usuario
		Get
			Return Me._Usuario.Entity
		End Get
		Set
			Dim previousValue As Usuario = Me._Usuario.Entity
			If ((Object.Equals(previousValue, value)  _
						= false)  _
						OrElse (Me._Usuario.HasLoadedOrAssignedValue = false)) Then
				Me.SendPropertyChanging
				If (Not (previousValue) Is Nothing) Then
					Me._Usuario.Entity = Nothing
					previousValue.EmailDestinatarios.Remove(Me)
				End If
				Me._Usuario.Entity = value
				If (Not (value) Is Nothing) Then
					value.EmailDestinatarios.Add(Me)
					Me._CodUsuario = value.CodUsuario
				Else
					Me._CodUsuario = CType(Nothing,System.Nullable(Of Integer))
				End If
				Me.SendPropertyChanged("Usuario")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Email_EmailDestinatario", Storage:="_Email", ThisKey:="CodEmail", OtherKey:="CodEmail", IsForeignKey:=true)>  _
	Public Property Email() As Email
		Get
			Return Me._Email.Entity
		End Get
		Set
			Dim previousValue As Email = Me._Email.Entity
			If ((Object.Equals(previousValue, value)  _
						= false)  _
						OrElse (Me._Email.HasLoadedOrAssignedValue = false)) Then
				Me.SendPropertyChanging
				If (Not (previousValue) Is Nothing) Then
					Me._Email.Entity = Nothing
					previousValue.EmailDestinatarios.Remove(Me)
				End If
				Me._Email.Entity = value
				If (Not (value) Is Nothing) Then
					value.EmailDestinatarios.Add(Me)
					Me._CodEmail = value.CodEmail
				Else
					Me._CodEmail = CType(Nothing,Integer)
				End If
				Me.SendPropertyChanged("Email")
			End If
		End Set
	End Property
	
	Public Event PropertyChanging As PropertyChangingEventHandler Implements INotifyPropertyChanging.PropertyChanging
	
	Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged
	
	Protected Overridable Sub SendPropertyChanging
		If ((Me.PropertyChangingEvent Is Nothing)  _
					= false) Then
			RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
		End If
	End Sub
	
	Protected Overridable Sub SendPropertyChanged(propertyName As [String])
		If ((Me.PropertyChangedEvent Is Nothing)  _
					= false) Then
			RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
		End If
	End Sub
	
	Private Sub attach_EnvioSolicitacaos(entity As EnvioSolicitacao)
		Me.SendPropertyChanging
		entity.EmailDestinatario = Me
	End Sub
	
	Private Sub detach_EnvioSolicitacaos(entity As EnvioSolicitacao)
		Me.SendPropertyChanging
		entity.EmailDestinatario = Nothing
	End Sub
End Class

<MetadataType(GetType(EmailDestinatario_Metadata))>  _
Partial Public Class EmailDestinatario
End Class

Friend Partial Class EmailDestinatario_Metadata
	Private _CodEmailDestinat As Integer
	Private _CodEmail As Integer
	Private _CodTipoEmailDestinatario As Byte
	Private _CodDestinatEndEmail As Integer
	Private _CodUsuario As Integer
	Private _NomeDestinatario As String
	Private _indRecebimento As Boolean
	Private _IndLeituraConteudo As Boolean
	Private _IndLeituraAnexos As Boolean
	Private _DataRecebimento As Date
	Private _DataLeituraConteudo As Date
	Private _DataLeituraAnexos As Date
	Private _DataInclusao As Date
	Private _DataAlteracao As Date
	Private _EnvioSolicitacaos As Object
	Private _DestinatarioEndEmail As Object
	Private _Usuario As Object
	Private _Email As Object
	Private _TiposEmailDestinatario As Object
	
	Public Property CodEmailDestinat() As Integer
		Get
			Return Me._CodEmailDestinat
		End Get
		Set
			Me._CodEmailDestinat = value
		End Set
	End Property
	
	Public Property CodEmail() As Integer
		Get
			Return Me._CodEmail
		End Get
		Set
			Me._CodEmail = value
		End Set
	End Property
	
	Public Property CodTipoEmailDestinatario() As Byte
		Get
			Return Me._CodTipoEmailDestinatario
		End Get
		Set
			Me._CodTipoEmailDestinatario = value
		End Set
	End Property
	
	Public Property CodDestinatEndEmail() As Integer
		Get
			Return Me._CodDestinatEndEmail
		End Get
		Set
			Me._CodDestinatEndEmail = value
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
	
	<DisplayName("Nome Destinatário")>  _
	Public Property NomeDestinatario() As String
		Get
			Return Me._NomeDestinatario
		End Get
		Set
			Me._NomeDestinatario = value
		End Set
	End Property
	
	<DisplayName("Recebido")>  _
	Public Property indRecebimento() As Boolean
		Get
			Return Me._indRecebimento
		End Get
		Set
			Me._indRecebimento = value
		End Set
	End Property
	
	<DisplayName("Leitura Conteúdo")>  _
	Public Property IndLeituraConteudo() As Boolean
		Get
			Return Me._IndLeituraConteudo
		End Get
		Set
			Me._IndLeituraConteudo = value
		End Set
	End Property
	
	<DisplayName("Leitura Anexos")>  _
	Public Property IndLeituraAnexos() As Boolean
		Get
			Return Me._IndLeituraAnexos
		End Get
		Set
			Me._IndLeituraAnexos = value
		End Set
	End Property
	
	<DisplayName("Data Recebimento")>  _
	Public Property DataRecebimento() As Date
		Get
			Return Me._DataRecebimento
		End Get
		Set
			Me._DataRecebimento = value
		End Set
	End Property
	
	<DisplayName("Data Leitura Conteúdo")>  _
	Public Property DataLeituraConteudo() As Date
		Get
			Return Me._DataLeituraConteudo
		End Get
		Set
			Me._DataLeituraConteudo = value
		End Set
	End Property
	
	<DisplayName("Data Leitura Anexos")>  _
	Public Property DataLeituraAnexos() As Date
		Get
			Return Me._DataLeituraAnexos
		End Get
		Set
			Me._DataLeituraAnexos = value
		End Set
	End Property
	
	<DisplayName("Data Inclusão"), ScaffoldColumn(false)>  _
	Public Property DataInclusao() As Date
		Get
			Return Me._DataInclusao
		End Get
		Set
			Me._DataInclusao = value
		End Set
	End Property
	
	<ScaffoldColumn(false), DisplayName("Data Alteração")>  _
	Public Property DataAlteracao() As Date
		Get
			Return Me._DataAlteracao
		End Get
		Set
			Me._DataAlteracao = value
		End Set
	End Property
	
	<ScaffoldColumn(false)>  _
	Public Property EnvioSolicitacaos() As Object
		Get
			Return Me._EnvioSolicitacaos
		End Get
		Set
			Me._EnvioSolicitacaos = value
		End Set
	End Property
	
	<DisplayName("Email")>  _
	Public Property DestinatarioEndEmail() As Object
		Get
			Return Me._DestinatarioEndEmail
		End Get
		Set
			Me._DestinatarioEndEmail = value
		End Set
	End Property
	
	<ScaffoldColumn(false)>  _
	Public Property Usuario() As Object
		Get
			Return Me._Usuario
		End Get
		Set
			Me._Usuario = value
		End Set
	End Property
	
	<ScaffoldColumn(false)>  _
	Public Property Email() As Object
		Get
			Return Me._Email
		End Get
		Set
			Me._Email = value
		End Set
	End Property
	
	<ScaffoldColumn(false)>  _
	Public Property TiposEmailDestinatario() As Object
		Get
			Return Me._TiposEmailDestinatario
		End Get
		Set
			Me._TiposEmailDestinatario = value
		End Set
	End Property
End Class

End Namespace
