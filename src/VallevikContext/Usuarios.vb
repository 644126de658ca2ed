' Maps dbo.UsuarioPF and dbo.UsuarioPJ rows for LINQ to SQL, each a one-to-one extension of a
' Usuario row that shares its CodUsuario as primary key. Both classes hold the link in an
' EntityRef and, on assignment, keep three things in step: their own reference, the Usuario's
' UsuarioPF or UsuarioPJ back-reference, and the CodUsuario key. Once the reference is loaded or
' assigned, the key can no longer be set directly, so a new owner must be given through Usuario.
' All setters raise change notifications around the store so a DataContext can track edits.
Imports System.ComponentModel
Imports System.Data.Linq.Mapping
Imports System.Data.Linq

Namespace VallevikContext
<Table(Name:="dbo.UsuarioPF")> _
Public Class UsuarioPF
	Implements INotifyPropertyChanging, INotifyPropertyChanged
	
	Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
	
	Private _CodUsuario As Integer
	
	Private _CPF As String
	
	Private _DataNasc As Date
	
	Private _Sexo As System.Nullable(Of Char)
	
	Private _DataInclusao As Date
	
	Private _DataAlteracao As Date
	
	''' <summary>
	''' Starts empty; HasLoadedOrAssignedValue stays False until the DataContext loads it or Usuario
	''' is set, and that flag decides whether CodUsuario may still be written.
	''' </summary>
	Private _Usuario As EntityRef(Of Usuario)
	
	Public Event PropertyChanging As PropertyChangingEventHandler Implements INotifyPropertyChanging.PropertyChanging
	Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged
	
	Public Sub New()
		MyBase.New
		Me._Usuario = New EntityRef(Of Usuario)()
	End Sub
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_CodUsuario", DbType:="Int NOT NULL", IsPrimaryKey:=true)>  _
	Public Property CodUsuario() As Integer
		Get
			Return Me._CodUsuario
		End Get
		Set
			If ((Me._CodUsuario = value)  _
						= false) Then
				' Once a Usuario is attached the key must come from it; changing the key alone
				' would leave it naming a different row than the reference, so this throws
				' instead.
				If Me._Usuario.HasLoadedOrAssignedValue Then
					Throw New System.Data.Linq.ForeignKeyReferenceAlreadyHasValueException()
				End If
				Me.SendPropertyChanging
				Me._CodUsuario = value
				Me.SendPropertyChanged("CodUsuario")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_CPF", DbType:="VarChar(255) NOT NULL", CanBeNull:=false)>  _
	Public Property CPF() As String
		Get
			Return Me._CPF
		End Get
		Set
			If (String.Equals(Me._CPF, value) = false) Then
				Me.SendPropertyChanging
				Me._CPF = value
				Me.SendPropertyChanged("CPF")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_DataNasc", DbType:="DateTime NOT NULL")>  _
	Public Property DataNasc() As Date
		Get
			Return Me._DataNasc
		End Get
		Set
			If ((Me._DataNasc = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._DataNasc = value
				Me.SendPropertyChanged("DataNasc")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Sexo", DbType:="NChar(1)")>  _
	Public Property Sexo() As System.Nullable(Of Char)
		Get
			Return Me._Sexo
		End Get
		Set
			' Nullable Equals treats two empty values as equal and an empty value against a set
			' one as different, so clearing Sexo raises notifications but assigning Nothing again
			' does not.
			If (Me._Sexo.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._Sexo = value
				Me.SendPropertyChanged("Sexo")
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
				Me.SendPropertyChanging
				Me._DataInclusao = value
				Me.SendPropertyChanged("DataInclusao")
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
				Me.SendPropertyChanging
				Me._DataAlteracao = value
				Me.SendPropertyChanged("DataAlteracao")
			End If
		End Set
	End Property
	
	''' <summary>
	''' DeleteOnNull makes setting Usuario to Nothing mark this row for deletion on submit, as the
	''' key column cannot be left pointing at no owner; DeleteRule records that deletes cascade from
	''' Usuario.
	''' </summary>
	<Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Usuario_UsuarioPF", Storage:="_Usuario", ThisKey:="CodUsuario", OtherKey:="CodUsuario", IsForeignKey:=true, DeleteOnNull:=true, DeleteRule:="CASCADE")>  _
	Public Property Usuario() As Usuario
		Get
			Return Me._Usuario.Entity
		End Get
		Set
			Dim previousValue As Usuario = Me._Usuario.Entity
			' The second test lets the first assignment through even when it equals the current
			' Nothing, so assigning Nothing to an unloaded reference still marks it as assigned.
			If ((Object.Equals(previousValue, value) = false)  _
						OrElse (Me._Usuario.HasLoadedOrAssignedValue = false)) Then
				Me.SendPropertyChanging
				' The old link is cut on this side before the previous Usuario drops its
				' UsuarioPF, so at that moment this object no longer points back at it.
				If ((previousValue Is Nothing)  _
							= false) Then
					Me._Usuario.Entity = Nothing
					previousValue.UsuarioPF = Nothing
				End If
				Me._Usuario.Entity = value
				If ((value Is Nothing)  _
							= false) Then
					value.UsuarioPF = Me
					' Written to the field, not through CodUsuario, whose setter would throw now
					' that the reference has a value; for a Usuario with CodUsuario 7 the key
					' becomes 7.
					Me._CodUsuario = value.CodUsuario
				Else
					' CType(Nothing, Integer) is 0, so detaching leaves the key at 0 while
					' DeleteOnNull queues the row for deletion.
					Me._CodUsuario = CType(Nothing,Integer)
				End If
				Me.SendPropertyChanged("Usuario")
			End If
		End Set
	End Property
	
	''' <summary>
	''' Fires before each store so a DataContext can capture original values; nothing is raised when
	''' no handler is subscribed.
	''' </summary>
	Protected Overridable Sub SendPropertyChanging()
		If ((Me.PropertyChangingEvent Is Nothing)  _
					= false) Then
			RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
		End If
	End Sub
	
	Protected Overridable Sub SendPropertyChanged(ByVal propertyName As String)
		If ((Me.PropertyChangedEvent Is Nothing)  _
					= false) Then
			RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
		End If
	End Sub
End Class

''' <summary>
''' Same one-to-one pattern as UsuarioPF, with RazaoSocial and CNPJ required and InscEstadual and
''' IndIsencaoInscEstl optional.
''' </summary>
<Table(Name:="dbo.UsuarioPJ")> _
Public Class UsuarioPJ
	Implements INotifyPropertyChanging, INotifyPropertyChanged
	
	Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
	
	Private _CodUsuario As Integer
	
	Private _RazaoSocial As String
	
	Private _CNPJ As String
	
	Private _InscEstadual As String
	
	''' <summary>
	''' Nullable Boolean mapped to a nullable Bit, giving three states: True, False and Nothing for
	''' NULL.
	''' </summary>
	Private _IndIsencaoInscEstl As System.Nullable(Of Boolean)
	
	Private _DataInclusao As Date
	
	Private _DataAlteracao As Date
	
	Private _Usuario As EntityRef(Of Usuario)
	
	Public Event PropertyChanging As PropertyChangingEventHandler Implements INotifyPropertyChanging.PropertyChanging
	Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged
	
	Public Sub New()
		MyBase.New
		Me._Usuario = New EntityRef(Of Usuario)()
	End Sub
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_CodUsuario", DbType:="Int NOT NULL", IsPrimaryKey:=true)>  _
	Public Property CodUsuario() As Integer
		Get
			Return Me._CodUsuario
		End Get
		Set
			If ((Me._CodUsuario = value)  _
						= false) Then
				' Same guard as in UsuarioPF: the key is fixed once a Usuario is loaded or
				' assigned, and only the Usuario setter may change it.
				If Me._Usuario.HasLoadedOrAssignedValue Then
					Throw New System.Data.Linq.ForeignKeyReferenceAlreadyHasValueException()
				End If
				Me.SendPropertyChanging
				Me._CodUsuario = value
				Me.SendPropertyChanged("CodUsuario")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_RazaoSocial", DbType:="VarChar(255) NOT NULL", CanBeNull:=false)>  _
	Public Property RazaoSocial() As String
		Get
			Return Me._RazaoSocial
		End Get
		Set
			If (String.Equals(Me._RazaoSocial, value) = false) Then
				Me.SendPropertyChanging
				Me._RazaoSocial = value
				Me.SendPropertyChanged("RazaoSocial")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_CNPJ", DbType:="VarChar(255) NOT NULL", CanBeNull:=false)>  _
	Public Property CNPJ() As String
		Get
			Return Me._CNPJ
		End Get
		Set
			If (String.Equals(Me._CNPJ, value) = false) Then
				Me.SendPropertyChanging
				Me._CNPJ = value
				Me.SendPropertyChanged("CNPJ")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_InscEstadual", DbType:="VarChar(255)")>  _
	Public Property InscEstadual() As String
		Get
			Return Me._InscEstadual
		End Get
		Set
			If (String.Equals(Me._InscEstadual, value) = false) Then
				Me.SendPropertyChanging
				Me._InscEstadual = value
				Me.SendPropertyChanged("InscEstadual")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_IndIsencaoInscEstl", DbType:="Bit")>  _
	Public Property IndIsencaoInscEstl() As System.Nullable(Of Boolean)
		Get
			Return Me._IndIsencaoInscEstl
		End Get
		Set
			If (Me._IndIsencaoInscEstl.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._IndIsencaoInscEstl = value
				Me.SendPropertyChanged("IndIsencaoInscEstl")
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
				Me.SendPropertyChanging
				Me._DataInclusao = value
				Me.SendPropertyChanged("DataInclusao")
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
				Me.SendPropertyChanging
				Me._DataAlteracao = value
				Me.SendPropertyChanged("DataAlteracao")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Usuario_UsuarioPJ", Storage:="_Usuario", ThisKey:="CodUsuario", OtherKey:="CodUsuario", IsForeignKey:=true, DeleteOnNull:=true, DeleteRule:="CASCADE")>  _
	Public Property Usuario() As Usuario
		Get
			Return Me._Usuario.Entity
		End Get
		Set
			Dim previousValue As Usuario = Me._Usuario.Entity
			' As in UsuarioPF, an unloaded reference accepts even an assignment equal to its
			' current Nothing, which marks it as assigned.
			If ((Object.Equals(previousValue, value) = false)  _
						OrElse (Me._Usuario.HasLoadedOrAssignedValue = false)) Then
				Me.SendPropertyChanging
				If ((previousValue Is Nothing)  _
							= false) Then
					Me._Usuario.Entity = Nothing
					' Clears the previous owner's UsuarioPJ back-reference only after this side's
					' link is gone.
					previousValue.UsuarioPJ = Nothing
				End If
				Me._Usuario.Entity = value
				If ((value Is Nothing)  _
							= false) Then
					value.UsuarioPJ = Me
					Me._CodUsuario = value.CodUsuario
				Else
					' The key falls back to 0 when the owner is removed, and DeleteOnNull then
					' queues this row for deletion.
					Me._CodUsuario = CType(Nothing,Integer)
				End If
				Me.SendPropertyChanged("Usuario")
			End If
		End Set
	End Property
	
	Protected Overridable Sub SendPropertyChanging()
		If ((Me.PropertyChangingEvent Is Nothing)  _
					= false) Then
			RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
		End If
	End Sub
	
	Protected Overridable Sub SendPropertyChanged(ByVal propertyName As String)
		If ((Me.PropertyChangedEvent Is Nothing)  _
					= false) Then
			RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
		End If
	End Sub
End Class

End Namespace
