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
	
	<Table(Name:="dbo.TiposServico")>  _
	Partial Public Class TiposServico
		Implements INotifyPropertyChanging, INotifyPropertyChanged
		
		Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
		
		Private _CodTipoServico As Byte
		
		Private _NomeTipoServico As String
		
		Private _DataInclusao As Date
		
		Private _DataAlteracao As Date
		
		Private _Servicos As EntitySet(Of Servico)
		
		#Region "Métodos de Extensibilidade"
		Partial Private Sub OnLoaded()
		End Sub
		
		Partial Private Sub OnValidate(action As ChangeAction)
		End Sub
		
		Partial Private Sub OnCreated()
		End Sub
		
		Partial Private Sub OnCodTipoServicoChanging(value As Byte)
		End Sub
		
		Partial Private Sub OnCodTipoServicoChanged()
		End Sub
		
		Partial Private Sub OnNomeTipoServicoChanging(value As String)
		End Sub
		
		Partial Private Sub OnNomeTipoServicoChanged()
		End Sub
		
		Partial Private Sub OnDataInclusaoChanging(value As Date)
		End Sub
		
		Partial Private Sub OnDataInclusaoChanged()
		End Sub
		
		Partial Private Sub OnDataAlteracaoChanging(value As Date)
		End Sub
		
		Partial Private Sub OnDataAlteracaoChanged()
		End Sub
		#End Region
		
		Public Sub New()
			MyBase.New
			Me._Servicos = New EntitySet(Of Servico)(AddressOf Me.attach_Servicos, AddressOf Me.detach_Servicos)
			OnCreated
		End Sub
		
		<Column(Storage:="_CodTipoServico", AutoSync:=AutoSync.OnInsert, DbType:="TinyInt NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true)>  _
		Public Property CodTipoServico() As Byte
			Get
				Return Me._CodTipoServico
			End Get
			Set
				If ((Me._CodTipoServico = value)  _
							= false) Then
					Me.OnCodTipoServicoChanging(value)
					Me.SendPropertyChanging
					Me._CodTipoServico = value
					Me.SendPropertyChanged("CodTipoServico")
					Me.OnCodTipoServicoChanged
				End If
				
			End Set
		End Property
		
		<Column(Storage:="_NomeTipoServico", DbType:="VarChar(50) NOT NULL", CanBeNull:=false)>  _
		Public Property NomeTipoServico() As String
			Get
				Return Me._NomeTipoServico
			End Get
			Set
				If (String.Equals(Me._NomeTipoServico, value) = false) Then
					Me.OnNomeTipoServicoChanging(value)
					Me.SendPropertyChanging
					Me._NomeTipoServico = value
					Me.SendPropertyChanged("NomeTipoServico")
					Me.OnNomeTipoServicoChanged
				End If
				
			End Set
		End Property
		
		<Column(Storage:="_DataInclusao", DbType:="DateTime NOT NULL")>  _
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
		
		<Column(Storage:="_DataAlteracao", DbType:="DateTime NOT NULL")>  _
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
		
		<Association(Name:="TiposServico_Servico", Storage:="_Servicos", ThisKey:="CodTipoServico", OtherKey:="CodTipoServico")>  _
		Public Property Servicos() As EntitySet(Of Servico)
			Get
				Return Me._Servicos
			End Get
			Set
				Me._Servicos.Assign(value)
			End Set
		End Property
		
		Public Event PropertyChanging As PropertyChangingEventHandler Implements INotifyPropertyChanging.PropertyChanging
		
		Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged
		
		Protected Overridable Sub SendPropertyChanging()
			If ((Not (Me.PropertyChangingEvent) Is Nothing)  _
						= true) Then
				RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
			End If
			
		End Sub
		
		Protected Overridable Sub SendPropertyChanged(propertyName As [String])
			If ((Not (Me.PropertyChangedEvent) Is Nothing)  _
						= true) Then
				RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
			End If
			
		End Sub
		
		Private Sub attach_Servicos(entity As Servico)
			Me.SendPropertyChanging
			entity.TiposServico = Me
		End Sub
		
		Private Sub detach_Servicos(entity As Servico)
			Me.SendPropertyChanging
			entity.TiposServico = Nothing
		End Sub
	End Class
	
	<Table(Name:="dbo.TiposTelefone")>  _
	Partial Public Class TiposTelefone
		Implements INotifyPropertyChanging, INotifyPropertyChanged
		
		Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
		
		Private _CodTipoTel As Byte
		
		Private _NomeTipoTel As String
		
		Private _TelefonesUsuarios As EntitySet(Of TelefonesUsuario)
		
		#Region "Métodos de Extensibilidade"
		Partial Private Sub OnLoaded()
		End Sub
		
		Partial Private Sub OnValidate(action As ChangeAction)
		End Sub
		
		Partial Private Sub OnCreated()
		End Sub
		
		Partial Private Sub OnCodTipoTelChanging(value As Byte)
		End Sub
		
		Partial Private Sub OnCodTipoTelChanged()
		End Sub
		
		Partial Private Sub OnNomeTipoTelChanging(value As String)
		End Sub
		
		Partial Private Sub OnNomeTipoTelChanged()
		End Sub
		#End Region
		
		Public Sub New()
			MyBase.New
			Me._TelefonesUsuarios = New EntitySet(Of TelefonesUsuario)(AddressOf Me.attach_TelefonesUsuarios, AddressOf Me.detach_TelefonesUsuarios)
			OnCreated
		End Sub
		
		<Column(Storage:="_CodTipoTel", AutoSync:=AutoSync.OnInsert, DbType:="TinyInt NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true)>  _
		Public Property CodTipoTel() As Byte
			Get
				Return Me._CodTipoTel
			End Get
			Set
				If ((Me._CodTipoTel = value)  _
							= false) Then
					Me.OnCodTipoTelChanging(value)
					Me.SendPropertyChanging
					Me._CodTipoTel = value
					Me.SendPropertyChanged("CodTipoTel")
					Me.OnCodTipoTelChanged
				End If
				
			End Set
		End Property
		
		<Column(Storage:="_NomeTipoTel", DbType:="VarChar(20) NOT NULL", CanBeNull:=false)>  _
		Public Property NomeTipoTel() As String
			Get
				Return Me._NomeTipoTel
			End Get
			Set
				If (String.Equals(Me._NomeTipoTel, value) = false) Then
					Me.OnNomeTipoTelChanging(value)
					Me.SendPropertyChanging
					Me._NomeTipoTel = value
					Me.SendPropertyChanged("NomeTipoTel")
					Me.OnNomeTipoTelChanged
				End If
				
			End Set
		End Property
		
		<Association(Name:="TiposTelefone_TelefonesUsuario", Storage:="_TelefonesUsuarios", ThisKey:="CodTipoTel", OtherKey:="CodTipoTel")>  _
		Public Property TelefonesUsuarios() As EntitySet(Of TelefonesUsuario)
			Get
				Return Me._TelefonesUsuarios
			End Get
			Set
				Me._TelefonesUsuarios.Assign(value)
			End Set
		End Property
		
		Public Event PropertyChanging As PropertyChangingEventHandler Implements INotifyPropertyChanging.PropertyChanging
		
		Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged
		
		Protected Overridable Sub SendPropertyChanging()
			If ((Not (Me.PropertyChangingEvent) Is Nothing)  _
						= true) Then
				RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
			End If
			
		End Sub
		
		Protected Overridable Sub SendPropertyChanged(propertyName As [String])
			If ((Not (Me.PropertyChangedEvent) Is Nothing)  _
						= true) Then
				RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
			End If
			
		End Sub
		
		Private Sub attach_TelefonesUsuarios(entity As TelefonesUsuario)
			Me.SendPropertyChanging
			entity.TiposTelefone = Me
		End Sub
		
		Private Sub detach_TelefonesUsuarios(entity As TelefonesUsuario)
			Me.SendPropertyChanging
			entity.TiposTelefone = Nothing
		End Sub
	End Class
	
	<Table(Name:="dbo.TiposUsuario")>  _
	Partial Public Class TiposUsuario
		Implements INotifyPropertyChanging, INotifyPropertyChanged
		
		Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
		
		Private _CodTipoUsuario As Byte
		
		Private _NomeTipoUsuario As String
		
		Private _Usuarios As EntitySet(Of Usuario)
		
		#Region "Métodos de Extensibilidade"
		Partial Private Sub OnLoaded()
		End Sub
		
		Partial Private Sub OnValidate(action As ChangeAction)
		End Sub
		
		Partial Private Sub OnCreated()
		End Sub
		
		Partial Private Sub OnCodTipoUsuarioChanging(value As Byte)
		End Sub
		
		Partial Private Sub OnCodTipoUsuarioChanged()
		End Sub
		
		Partial Private Sub OnNomeTipoUsuarioChanging(value As String)
		End Sub
		
		Partial Private Sub OnNomeTipoUsuarioChanged()
		End Sub
		#End Region
		
		Public Sub New()
			MyBase.New
			Me._Usuarios = New EntitySet(Of Usuario)(AddressOf Me.attach_Usuarios, AddressOf Me.detach_Usuarios)
			OnCreated
		End Sub
		
		<Column(Storage:="_CodTipoUsuario", AutoSync:=AutoSync.OnInsert, DbType:="TinyInt NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true)>  _
		Public Property CodTipoUsuario() As Byte
			Get
				Return Me._CodTipoUsuario
			End Get
			Set
				If ((Me._CodTipoUsuario = value)  _
							= false) Then
					Me.OnCodTipoUsuarioChanging(value)
					Me.SendPropertyChanging
					Me._CodTipoUsuario = value
					Me.SendPropertyChanged("CodTipoUsuario")
					Me.OnCodTipoUsuarioChanged
				End If
				
			End Set
		End Property
		
		<Column(Storage:="_NomeTipoUsuario", DbType:="VarChar(20) NOT NULL", CanBeNull:=false)>  _
		Public Property NomeTipoUsuario() As String
			Get
				Return Me._NomeTipoUsuario
			End Get
			Set
				If (String.Equals(Me._NomeTipoUsuario, value) = false) Then
					Me.OnNomeTipoUsuarioChanging(value)
					Me.SendPropertyChanging
					Me._NomeTipoUsuario = value
					Me.SendPropertyChanged("NomeTipoUsuario")
					Me.OnNomeTipoUsuarioChanged
				End If
				
			End Set
		End Property
		
		<Association(Name:="TiposUsuario_Usuario", Storage:="_Usuarios", ThisKey:="CodTipoUsuario", OtherKey:="CodTipoUsuario")>  _
		Public Property Usuarios() As EntitySet(Of Usuario)
			Get
				Return Me._Usuarios
			End Get
			Set
				Me._Usuarios.Assign(value)
			End Set
		End Property
		
		Public Event PropertyChanging As PropertyChangingEventHandler Implements INotifyPropertyChanging.PropertyChanging
		
		Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged
		
		Protected Overridable Sub SendPropertyChanging()
			If ((Not (Me.PropertyChangingEvent) Is Nothing)  _
						= true) Then
				RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
			End If
			
		End Sub
		
		Protected Overridable Sub SendPropertyChanged(propertyName As [String])
			If ((Not (Me.PropertyChangedEvent) Is Nothing)  _
						= true) Then
				RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
			End If
			
		End Sub
		
		Private Sub attach_Usuarios(entity As Usuario)
			Me.SendPropertyChanging
			entity.TiposUsuario = Me
		End Sub
		
		Private Sub detach_Usuarios(entity As Usuario)
			Me.SendPropertyChanging
			entity.TiposUsuario = Nothing
		End Sub
	End Class
	
	<Table(Name:="dbo.UsuarioEmails"), MetadataType(GetType(UsuarioEmail_Metadata))>  _
	Partial Public Class UsuarioEmail
		Implements INotifyPropertyChanging, INotifyPropertyChanged
		
		Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
		
		Private _CodUsuarioEmail As Integer
		
		Private _CodUsuario As Integer
		
		Private _EnderecoEmail As String
		
		Private _IndTitular As Boolean
		
		Private _indAtivo As Boolean
		
		Private _DataInclusao As Date
		
		Private _DataAlteracao As Date
		
		Private _Usuario As EntityRef(Of Usuario)
		
		#Region "Métodos de Extensibilidade"
		Partial Private Sub OnLoaded()
		End Sub
		
		Partial Private Sub OnValidate(action As ChangeAction)
		End Sub
		
		Partial Private Sub OnCreated()
		End Sub
		
		Partial Private Sub OnCodUsuarioEmailChanging(value As Integer)
		End Sub
		
		Partial Private Sub OnCodUsuarioEmailChanged()
		End Sub
		
		Partial Private Sub OnCodUsuarioChanging(value As Integer)
		End Sub
		
		Partial Private Sub OnCodUsuarioChanged()
		End Sub
		
		Partial Private Sub OnEnderecoEmailChanging(value As String)
		End Sub
		
		Partial Private Sub OnEnderecoEmailChanged()
		End Sub
		
		Partial Private Sub OnIndTitularChanging(value As Boolean)
		End Sub
		
		Partial Private Sub OnIndTitularChanged()
		End Sub
		
		Partial Private Sub OnindAtivoChanging(value As Boolean)
		End Sub
		
		Partial Private Sub OnindAtivoChanged()
		End Sub
		
		Partial Private Sub OnDataInclusaoChanging(value As Date)
		End Sub
		
		Partial Private Sub OnDataInclusaoChanged()
		End Sub
		
		Partial Private Sub OnDataAlteracaoChanging(value As Date)
		End Sub
		
		Partial Private Sub OnDataAlteracaoChanged()
		End Sub
		#End Region
		
		Public Sub New()
			MyBase.New
			Me._Usuario = New EntityRef(Of Usuario)
			OnCreated
		End Sub
		
		<Column(Storage:="_CodUsuarioEmail", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true)>  _
		Public Property CodUsuarioEmail() As Integer
			Get
				Return Me._CodUsuarioEmail
			End Get
			Set
				If ((Me._CodUsuarioEmail = value)  _
							= false) Then
					Me.OnCodUsuarioEmailChanging(value)
					Me.SendPropertyChanging
					Me._CodUsuarioEmail = value
					Me.SendPropertyChanged("CodUsuarioEmail")
					Me.OnCodUsuarioEmailChanged
				End If
				
			End Set
		End Property
		
		<Column(Storage:="_CodUsuario", DbType:="Int NOT NULL")>  _
		Public Property CodUsuario() As Integer
			Get
				Return Me._CodUsuario
			End Get
			Set
				If ((Me._CodUsuario = value)  _
							= false) Then
					If Me._Usuario.HasLoadedOrAssignedValue Then
						Throw New ForeignKeyReferenceAlreadyHasValueException()
					End If
					Me.OnCodUsuarioChanging(value)
					Me.SendPropertyChanging
					Me._CodUsuario = value
					Me.SendPropertyChanged("CodUsuario")
					Me.OnCodUsuarioChanged
				End If
				
			End Set
		End Property
		
		<Column(Storage:="_EnderecoEmail", DbType:="VarChar(255) NOT NULL", CanBeNull:=false)>  _
		Public Property EnderecoEmail() As String
			Get
				Return Me._EnderecoEmail
			End Get
			Set
				If (String.Equals(Me._EnderecoEmail, value) = false) Then
					Me.OnEnderecoEmailChanging(value)
					Me.SendPropertyChanging
					Me._EnderecoEmail = value
					Me.SendPropertyChanged("EnderecoEmail")
					Me.OnEnderecoEmailChanged
				End If
				
			End Set
		End Property
		
		<Column(Storage:="_IndTitular", DbType:="Bit NOT NULL")>  _
		Public Property IndTitular() As Boolean
			Get
				Return Me._IndTitular
			End Get
			Set
				If ((Me._IndTitular = value)  _
							= false) Then
					Me.OnIndTitularChanging(value)
					Me.SendPropertyChanging
					Me._IndTitular = value
					Me.SendPropertyChanged("IndTitular")
					Me.OnIndTitularChanged
				End If
				
			End Set
		End Property
		
		<Column(Storage:="_indAtivo", DbType:="Bit NOT NULL")>  _
		Public Property indAtivo() As Boolean
			Get
				Return Me._indAtivo
			End Get
			Set
				If ((Me._indAtivo = value)  _
							= false) Then
					Me.OnindAtivoChanging(value)
					Me.SendPropertyChanging
					Me._indAtivo = value
					Me.SendPropertyChanged("indAtivo")
					Me.OnindAtivoChanged
				End If
				
			End Set
		End Property
		
		<Column(Storage:="_DataInclusao", DbType:="DateTime NOT NULL")>  _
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
		
		<Column(Storage:="_DataAlteracao", DbType:="DateTime NOT NULL")>  _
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
		
		<Association(Name:="Usuario_UsuarioEmail", Storage:="_Usuario", ThisKey:="CodUsuario", OtherKey:="CodUsuario", IsForeignKey:=true)>  _
		Public Property Usuario() As Usuario
			Get
				Return Me._Usuario.Entity
			End Get
			Set
				Dim previousValue As Usuario = Me._Usuario.Entity
				If ((Object.Equals(previousValue, value)  _
							AndAlso Me._Usuario.HasLoadedOrAssignedValue)  _
							= false) Then
					Me.SendPropertyChanging
					If (Not (previousValue) Is Nothing) Then
						Me._Usuario.Entity = Nothing
						previousValue.UsuarioEmails.Remove(Me)
					End If
					Me._Usuario.Entity = value
					If (Not (value) Is Nothing) Then
						value.UsuarioEmails.Add(Me)
						Me._CodUsuario = value.CodUsuario
					Else
						Me._CodUsuario = CType(Nothing,Integer)
					End If
					Me.SendPropertyChanged("Usuario")
				End If
				
			End Set
		End Property
		
		Public Event PropertyChanging As PropertyChangingEventHandler Implements INotifyPropertyChanging.PropertyChanging
		
		Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged
		
		Protected Overridable Sub SendPropertyChanging()
			If ((Not (Me.PropertyChangingEvent) Is Nothing)  _
						= true) Then
				RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
			End If
			
		End Sub
		
		Protected Overridable Sub SendPropertyChanged(propertyName As [String])
			If ((Not (Me.PropertyChangedEvent) Is Nothing)  _
						= true) Then
				RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
			End If
			
		End Sub
	End Class
	
End Namespace
