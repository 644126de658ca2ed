' Maps rows of dbo.Pais to objects for LINQ to SQL, keyed by a SmallInt code with a required name
' of up to 50 characters. Each setter raises PropertyChanging before storing a new value and
' PropertyChanged after it, so a tracking DataContext can record edits. The EnderecosUsuarios
' collection stays in step with each child's Pai reference through attach and detach callbacks
' handed to its EntitySet.
Imports System.ComponentModel
Imports System.Data.Linq.Mapping
Imports System.Data.Linq

Namespace VallevikContext
<Table(Name:="dbo.Pais")> _
Public Class Pai
	Implements INotifyPropertyChanging, INotifyPropertyChanged
	
	''' <summary>
	''' Shared by every instance and raised with an empty property name, so no args object is built
	''' per change; listeners learn only that something is about to change, not what.
	''' </summary>
	Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
	
	Private _CodPais As Short
	
	Private _NomePais As String
	
	Private _EnderecosUsuarios As EntitySet(Of EnderecosUsuario)
	
	Public Event PropertyChanging As PropertyChangingEventHandler Implements INotifyPropertyChanging.PropertyChanging
	Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged
	
	Public Sub New()
		MyBase.New
		' The two callbacks run when an EnderecosUsuario is added to or removed from the set, so
		' the child's Pai reference follows its membership in this collection.
		Me._EnderecosUsuarios = New EntitySet(Of EnderecosUsuario)(AddressOf Me.attach_EnderecosUsuarios, AddressOf Me.detach_EnderecosUsuarios)
	End Sub
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_CodPais", DbType:="SmallInt NOT NULL", IsPrimaryKey:=true)>  _
	Public Property CodPais() As Short
		Get
			Return Me._CodPais
		End Get
		Set
			If ((Me._CodPais = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._CodPais = value
				Me.SendPropertyChanged("CodPais")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_NomePais", DbType:="VarChar(50) NOT NULL", CanBeNull:=false)>  _
	Public Property NomePais() As String
		Get
			Return Me._NomePais
		End Get
		Set
			If (String.Equals(Me._NomePais, value) = false) Then
				Me.SendPropertyChanging
				Me._NomePais = value
				Me.SendPropertyChanged("NomePais")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Pai_EnderecosUsuario", Storage:="_EnderecosUsuarios", ThisKey:="CodPais", OtherKey:="CodPais")>  _
	Public Property EnderecosUsuarios() As EntitySet(Of EnderecosUsuario)
		Get
			Return Me._EnderecosUsuarios
		End Get
		Set
			' Assign fills the existing set with the contents of value instead of replacing the
			' set object, so the attach and detach callbacks stay wired.
			Me._EnderecosUsuarios.Assign(value)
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
	
	Private Sub attach_EnderecosUsuarios(ByVal entity As EnderecosUsuario)
		' Announced on this object before the child is relinked, so a change tracker sees this
		' side of the association change too.
		Me.SendPropertyChanging
		entity.Pai = Me
	End Sub
	
	Private Sub detach_EnderecosUsuarios(ByVal entity As EnderecosUsuario)
		Me.SendPropertyChanging
		entity.Pai = Nothing
	End Sub
End Class
End Namespace
