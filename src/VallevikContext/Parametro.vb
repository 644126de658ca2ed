' Maps rows of dbo.Parametros for LINQ to SQL as a named setting: a name of up to 20 characters,
' an optional value of up to 10 characters and two SmallDateTime timestamps. The key is an
' identity column filled in by the database, and data-annotation attributes for the properties are
' read from Parametro_Metadata through the MetadataType attribute. Every setter compares first
' and, only when the value differs, raises PropertyChanging, stores, then raises PropertyChanged,
' which is what lets a DataContext track edits.
Imports System.ComponentModel
Imports System.Data.Linq.Mapping
Imports System.Data.Linq
Imports System.ComponentModel.DataAnnotations

Namespace VallevikContext


<Table(Name:="dbo.Parametros")> _
<MetadataType(GetType(Parametro_Metadata))> _
Public Class Parametro
	Implements INotifyPropertyChanging, INotifyPropertyChanged
	
	Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
	
	Private _CodParametro As Short
	
	Private _NomeParametro As String
	
	Private _ValorParametro As String
	
	Private _DataInclusao As Date
	
	Private _DataAlteracao As Date
	
	Public Event PropertyChanging As PropertyChangingEventHandler Implements INotifyPropertyChanging.PropertyChanging
	Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged
	
	''' <summary>
	''' IsDbGenerated with AutoSync.OnInsert means the identity value is produced by the database
	''' and read back into this property after an insert, so a value set here beforehand is not the
	''' one stored.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_CodParametro", AutoSync:=AutoSync.OnInsert, DbType:="SmallInt NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true)>  _
	Public Property CodParametro() As Short
		Get
			Return Me._CodParametro
		End Get
		Set
			If ((Me._CodParametro = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._CodParametro = value
				Me.SendPropertyChanged("CodParametro")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_NomeParametro", DbType:="VarChar(20) NOT NULL", CanBeNull:=false)>  _
	Public Property NomeParametro() As String
		Get
			Return Me._NomeParametro
		End Get
		Set
			' The shared String.Equals accepts Nothing on either side, so going from Nothing to a
			' string or back counts as a change without throwing.
			If (String.Equals(Me._NomeParametro, value) = false) Then
				Me.SendPropertyChanging
				Me._NomeParametro = value
				Me.SendPropertyChanged("NomeParametro")
			End If
		End Set
	End Property
	
	''' <summary>
	''' Neither NOT NULL nor CanBeNull:=False is given here, so ValorParametro may be Nothing and
	''' maps to NULL.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ValorParametro", DbType:="VarChar(10)")>  _
	Public Property ValorParametro() As String
		Get
			Return Me._ValorParametro
		End Get
		Set
			If (String.Equals(Me._ValorParametro, value) = false) Then
				Me.SendPropertyChanging
				Me._ValorParametro = value
				Me.SendPropertyChanged("ValorParametro")
			End If
		End Set
	End Property
	
	''' <summary>
	''' SmallDateTime holds minutes only, so seconds set here are not kept exactly once the row is
	''' stored.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_DataInclusao", DbType:="SmallDateTime NOT NULL")>  _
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
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_DataAlteracao", DbType:="SmallDateTime NOT NULL")>  _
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
	
	Protected Overridable Sub SendPropertyChanging()
		If ((Me.PropertyChangingEvent Is Nothing)  _
					= false) Then
			' Raised with the shared empty-name args, so handlers cannot tell which property is
			' about to change.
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
