Option Explicit On
Option Strict On

Imports System
Imports System.Collections.Generic
Imports System.ComponentModel
Imports System.ComponentModel.DataAnnotations
Imports System.Data.Linq
Imports System.Data.Linq.Mapping
Imports System.Linq.Expressions




Namespace VallevikContext
	
	<Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.EmailAnexos"),  _
	 Global.System.ComponentModel.DataAnnotations.MetadataTypeAttribute(GetType(EmailAnexo_Metadata))>  _
	Partial Public Class EmailAnexo
		Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged
		
		''' <summary>
		''' Shared by all instances and reused for every PropertyChanging raise; it names no
		''' property, so listeners cannot tell which one is changing.
		''' </summary>
		Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
		
		''' <summary>
		''' Identity key that the database assigns on insert.
		''' </summary>
		Private _CodEmailAnexo As Integer
		
		''' <summary>
		''' Foreign key to the parent email. The Email setter keeps it in step with _Email.
		''' </summary>
		Private _CodEmail As Integer
		
		''' <summary>
		''' Foreign key to the file-extension row. The ArquivoExtensao setter keeps it in step with
		''' _ArquivoExtensao.
		''' </summary>
		Private _CodExtensaoArquivo As Short
		
		Private _NomeAnexo As String
		
		''' <summary>
		''' Binary wrapper around the attachment's bytes, mapped to an Image column.
		''' </summary>
		Private _Arquivo As System.Data.Linq.Binary
		
		Private _DataInclusao As Date
		
		Private _DataAlteracao As Date
		
		Private _ArquivoExtensao As EntityRef(Of ArquivoExtensao)
		
		''' <summary>
		''' This is the Email entity of this namespace, whose CodEmail and EmailAnexos members are
		''' used below, not the mail-sending Email class.
		''' </summary>
		Private _Email As EntityRef(Of Email)
		
    #Region "Extensibility Method Definitions"
    Partial Private Sub OnLoaded()
    End Sub
    Partial Private Sub OnValidate(ByVal action As System.Data.Linq.ChangeAction)
    End Sub
    Partial Private Sub OnCreated()
    End Sub
    Partial Private Sub OnCodEmailAnexoChanging(ByVal value As Integer)
    End Sub
    Partial Private Sub OnCodEmailAnexoChanged()
    End Sub
    Partial Private Sub OnCodEmailChanging(ByVal value As Integer)
    End Sub
    Partial Private Sub OnCodEmailChanged()
    End Sub
    Partial Private Sub OnCodExtensaoArquivoChanging(ByVal value As Short)
    End Sub
    Partial Private Sub OnCodExtensaoArquivoChanged()
    End Sub
    Partial Private Sub OnNomeAnexoChanging(ByVal value As String)
    End Sub
    Partial Private Sub OnNomeAnexoChanged()
    End Sub
    Partial Private Sub OnArquivoChanging(ByVal value As System.Data.Linq.Binary)
    End Sub
    Partial Private Sub OnArquivoChanged()
    End Sub
    Partial Private Sub OnDataInclusaoChanging(ByVal value As Date)
    End Sub
    Partial Private Sub OnDataInclusaoChanged()
    End Sub
    Partial Private Sub OnDataAlteracaoChanging(ByVal value As Date)
    End Sub
    Partial Private Sub OnDataAlteracaoChanged()
    End Sub
    #End Region
		
		''' <summary>
		''' Both references start empty and unassigned, so CodEmail and CodExtensaoArquivo can be
		''' set directly until a parent is attached or loaded.
		''' </summary>
		Public Sub New()
			MyBase.New
			Me._ArquivoExtensao = CType(Nothing,EntityRef(Of ArquivoExtensao))
			Me._Email = CType(Nothing,EntityRef(Of Email))
			OnCreated
		End Sub
		
		''' <summary>
		''' With IsDbGenerated and AutoSync.OnInsert, the DataContext leaves this value out of the
		''' INSERT and copies the generated identity back afterwards. A new attachment therefore
		''' reads 0 until it is submitted.
		''' </summary>
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_CodEmailAnexo", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true)>  _
		Public Property CodEmailAnexo() As Integer
			Get
				Return Me._CodEmailAnexo
			End Get
			Set
				' Setting it still raises both notifications. There is no reference check because
				' neither association here uses this key.
				If ((Me._CodEmailAnexo = value)  _
							= false) Then
					Me.OnCodEmailAnexoChanging(value)
					Me.SendPropertyChanging
					Me._CodEmailAnexo = value
					Me.SendPropertyChanged("CodEmailAnexo")
					Me.OnCodEmailAnexoChanged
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
					' Throws once the Email reference is loaded or assigned, so the key cannot
					' drift from the referenced row. Re-point the row through the Email property
					' instead.
					If Me._Email.HasLoadedOrAssignedValue Then
						Throw New System.Data.Linq.ForeignKeyReferenceAlreadyHasValueException()
					End If
					Me.OnCodEmailChanging(value)
					Me.SendPropertyChanging
					Me._CodEmail = value
					Me.SendPropertyChanged("CodEmail")
					Me.OnCodEmailChanged
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_CodExtensaoArquivo", DbType:="SmallInt NOT NULL")>  _
		Public Property CodExtensaoArquivo() As Short
			Get
				Return Me._CodExtensaoArquivo
			End Get
			Set
				If ((Me._CodExtensaoArquivo = value)  _
							= false) Then
					' Same guard for the extension key, checked against the ArquivoExtensao
					' reference.
					If Me._ArquivoExtensao.HasLoadedOrAssignedValue Then
						Throw New System.Data.Linq.ForeignKeyReferenceAlreadyHasValueException()
					End If
					Me.OnCodExtensaoArquivoChanging(value)
					Me.SendPropertyChanging
					Me._CodExtensaoArquivo = value
					Me.SendPropertyChanged("CodExtensaoArquivo")
					Me.OnCodExtensaoArquivoChanged
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_NomeAnexo", DbType:="VarChar(50) NOT NULL", CanBeNull:=false)>  _
		Public Property NomeAnexo() As String
			Get
				Return Me._NomeAnexo
			End Get
			Set
				If (String.Equals(Me._NomeAnexo, value) = false) Then
					Me.OnNomeAnexoChanging(value)
					Me.SendPropertyChanging
					Me._NomeAnexo = value
					Me.SendPropertyChanged("NomeAnexo")
					Me.OnNomeAnexoChanged
				End If
			End Set
		End Property
		
		''' <summary>
		''' UpdateCheck.Never leaves this column out of the optimistic-concurrency comparison that
		''' LINQ to SQL builds for updates, so the image bytes are not compared to detect conflicts.
		''' </summary>
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Arquivo", DbType:="Image NOT NULL", CanBeNull:=false, UpdateCheck:=UpdateCheck.Never)>  _
		Public Property Arquivo() As System.Data.Linq.Binary
			Get
				Return Me._Arquivo
			End Get
			Set
				' Object.Equals copes with Nothing on either side and otherwise defers to Binary's
				' own Equals. Reassigning equal content therefore need not register a change.
				If (Object.Equals(Me._Arquivo, value) = false) Then
					Me.OnArquivoChanging(value)
					Me.SendPropertyChanging
					Me._Arquivo = value
					Me.SendPropertyChanged("Arquivo")
					Me.OnArquivoChanged
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_DataInclusao", DbType:="DateTime NOT NULL")>  _
		Public Property DataInclusao() As Date
			Get
				Return Me._DataInclusao
			End Get
			Set
				' Compares full date-time values, so any difference, however small, fires the
				' notifications.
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
		
		<Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="ArquivoExtensao_EmailAnexo", Storage:="_ArquivoExtensao", ThisKey:="CodExtensaoArquivo", OtherKey:="CodExtensaoArquivo", IsForeignKey:=true)>  _
		Public Property ArquivoExtensao() As ArquivoExtensao
			Get
				Return Me._ArquivoExtensao.Entity
			End Get
			Set
				Dim previousValue As ArquivoExtensao = Me._ArquivoExtensao.Entity
				' Runs when a different extension is given or when the reference was never loaded
				' or assigned. Afterwards the reference counts as assigned, even if Nothing was
				' given.
				If (((Object.Equals(previousValue, value) = false)  _
							OrElse (Me._ArquivoExtensao.HasLoadedOrAssignedValue = false))) _
					Then
					Me.SendPropertyChanging
					If (Not (previousValue) Is Nothing) Then
						Me._ArquivoExtensao.Entity = Nothing
						' Leaves the old extension's EmailAnexos collection after clearing this
						' side, then joins the new one's collection below.
						previousValue.EmailAnexos.Remove(Me)
					End If
					Me._ArquivoExtensao.Entity = value
					If (Not (value) Is Nothing) Then
						value.EmailAnexos.Add(Me)
						' Writes the field directly, because the CodExtensaoArquivo property would
						' throw now that the reference is set. Example: an extension whose
						' CodExtensaoArquivo is 5 sets 5 here, and Nothing sets 0.
						Me._CodExtensaoArquivo = value.CodExtensaoArquivo
					Else
						Me._CodExtensaoArquivo = CType(Nothing,Short)
					End If
					Me.SendPropertyChanged("ArquivoExtensao")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Email_EmailAnexo", Storage:="_Email", ThisKey:="CodEmail", OtherKey:="CodEmail", IsForeignKey:=true)>  _
		Public Property Email() As Email
			Get
				Return Me._Email.Entity
			End Get
			Set
				Dim previousValue As Email = Me._Email.Entity
				If (((Object.Equals(previousValue, value) = false)  _
							OrElse (Me._Email.HasLoadedOrAssignedValue = false))) _
					Then
					Me.SendPropertyChanging
					If (Not (previousValue) Is Nothing) Then
						Me._Email.Entity = Nothing
						previousValue.EmailAnexos.Remove(Me)
					End If
					Me._Email.Entity = value
					If (Not (value) Is Nothing) Then
						value.EmailAnexos.Add(Me)
						' Same key copy for the parent email: an Email whose CodEmail is 42 sets
						' this row's CodEmail to 42, and detaching with Nothing sets 0.
						Me._CodEmail = value.CodEmail
					Else
						Me._CodEmail = CType(Nothing,Integer)
					End If
					Me.SendPropertyChanged("Email")
				End If
			End Set
		End Property
		
		Public Event PropertyChanging As System.ComponentModel.PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging
		
		Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
		
		Protected Overridable Sub SendPropertyChanging()
			If ((Not (Me.PropertyChangingEvent) Is Nothing)  _
						= true) Then
				' Raised only when a handler is attached, reusing the shared empty args.
				RaiseEvent PropertyChanging(Me, EmailAnexo.emptyChangingEventArgs)
			End If
		End Sub
		
		Protected Overridable Sub SendPropertyChanged(ByVal propertyName As String)
			If ((Not (Me.PropertyChangedEvent) Is Nothing)  _
						= true) Then
				' A new args object per call carries the name of the property that changed.
				RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
			End If
		End Sub
	End Class
	
	Partial Class EmailAnexo_Metadata
		
		''' <summary>
		''' An annotation-only companion class. The MetadataTypeAttribute on EmailAnexo points here,
		''' and its attributes are matched to EmailAnexo's properties by name.
		''' </summary>
		Private _CodEmailAnexo As Integer
		
		Private _CodEmail As Integer
		
		Private _CodExtensaoArquivo As Short
		
		Private _NomeAnexo As String
		
		Private _Arquivo As Object
		
		Private _DataInclusao As Date
		
		Private _DataAlteracao As Date
		
		Private _ArquivoExtensao As Object
		
		Private _Email As Object
		
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
		Public Sub New()
			MyBase.New
		End Sub
		
		''' <summary>
		''' Carries no attribute, so the identity key gets no display label or scaffold setting from
		''' here.
		''' </summary>
		Public Property CodEmailAnexo() As Integer
			Get
				Return Me._CodEmailAnexo
			End Get
			Set
				Me._CodEmailAnexo = value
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
		
		Public Property CodExtensaoArquivo() As Short
			Get
				Return Me._CodExtensaoArquivo
			End Get
			Set
				Me._CodExtensaoArquivo = value
			End Set
		End Property
		
		<Global.System.ComponentModel.DisplayNameAttribute("Nome")>  _
		Public Property NomeAnexo() As String
			Get
				Return Me._NomeAnexo
			End Get
			Set
				Me._NomeAnexo = value
			End Set
		End Property
		
		''' <summary>
		''' Keeps the raw file bytes out of generated forms and grids.
		''' </summary>
		<Global.System.ComponentModel.DataAnnotations.ScaffoldColumnAttribute(false)>  _
		Public Property Arquivo() As Object
			Get
				Return Me._Arquivo
			End Get
			Set
				Me._Arquivo = value
			End Set
		End Property
		
		''' <summary>
		''' Hidden from scaffolded views; the label applies only where a view shows the property
		''' anyway.
		''' </summary>
		<Global.System.ComponentModel.DataAnnotations.ScaffoldColumnAttribute(false),  _
		 Global.System.ComponentModel.DisplayNameAttribute("Data Inclusão")>  _
		Public Property DataInclusao() As Date
			Get
				Return Me._DataInclusao
			End Get
			Set
				Me._DataInclusao = value
			End Set
		End Property
		
		<Global.System.ComponentModel.DataAnnotations.ScaffoldColumnAttribute(false),  _
		 Global.System.ComponentModel.DisplayNameAttribute("Data Alteração")>  _
		Public Property DataAlteracao() As Date
			Get
				Return Me._DataAlteracao
			End Get
			Set
				Me._DataAlteracao = value
			End Set
		End Property
		
		''' <summary>
		''' Of the two navigation properties, only the file extension is left visible, labelled
		''' "Extensão".
		''' </summary>
		<Global.System.ComponentModel.DisplayNameAttribute("Extensão")>  _
		Public Property ArquivoExtensao() As Object
			Get
				Return Me._ArquivoExtensao
			End Get
			Set
				Me._ArquivoExtensao = value
			End Set
		End Property
		
		''' <summary>
		''' Hides the parent email navigation property from scaffolded views.
		''' </summary>
		<Global.System.ComponentModel.DataAnnotations.ScaffoldColumnAttribute(false)>  _
		Public Property Email() As Object
			Get
				Return Me._Email
			End Get
			Set
				Me._Email = value
			End Set
		End Property
	End Class
End Namespace
