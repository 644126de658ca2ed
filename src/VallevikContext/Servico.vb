' Maps rows of the dbo.Servicos table to objects for LINQ to SQL, with a database-generated key,
' name, optional price and quantity, an active flag and two timestamps. Each column setter checks
' whether the value really changed, then raises PropertyChanging before storing and
' PropertyChanged after, so the DataContext's change tracker and bound views see only real edits.
' The PedidoItens collection and the TiposServico reference are kept in step with the other side
' of each relationship through the attach/detach callbacks and the TiposServico setter. Once
' TiposServico has been loaded or assigned, CodTipoServico can no longer be set directly.
Imports System.Data.Linq.Mapping
Imports System.Data.Linq
Imports System.ComponentModel.DataAnnotations
Imports System.ComponentModel
Imports Catalyst.ComponentModel.DataAnnotations

Namespace VallevikContext
<Table(Name:="dbo.Servicos")> _
<MetadataType(GetType(Servico_Metadata))> _
<DisplayName("Serviços")> _
Public Class Servico
    Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged
	
	Private _CodServico As Short
	
	Private _CodTipoServico As Byte
	
	Private _NomeServico As String
	
	Private _Preco As System.Nullable(Of Decimal)
	
	Private _Quantidade As System.Nullable(Of Short)
	
	Private _IndAtivo As Boolean
	
	Private _DataInclusao As Date
	
	Private _DataAlteracao As Date
	
	Private _PedidoItens As EntitySet(Of PedidoIten)
	
	Private _TiposServico As EntityRef(Of TiposServico)
	
	''' <summary>
	''' One shared instance with an empty property name is reused for every changing notification,
	''' so none is allocated per edit and listeners are not told which property is about to change.
	''' </summary>
	Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
	
	Public Sub New()
		MyBase.New
		' The EntitySet calls attach_PedidoItens when an item is added and detach_PedidoItens when
		' one is removed, so each item's Servico reference follows the collection.
		Me._PedidoItens = New EntitySet(Of PedidoIten)(AddressOf Me.attach_PedidoItens, AddressOf Me.detach_PedidoItens)
		' Starts with no loaded or assigned value, which is what lets CodTipoServico be set
		' directly until the reference is first touched.
		Me._TiposServico = CType(Nothing,EntityRef(Of TiposServico))
	End Sub
	
	''' <summary>
	''' The server assigns this identity value and AutoSync.OnInsert reads it back after the insert,
	''' so a new object holds 0 until changes are submitted.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_CodServico", AutoSync:=AutoSync.OnInsert, DbType:="SmallInt NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true)>  _
	Public Property CodServico() As Short
		Get
			Return Me._CodServico
		End Get
		Set
			' Equal values return early, so assigning the current value raises no events and the
			' object is not marked as changed.
			If ((Me._CodServico = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._CodServico = value
				Me.SendPropertyChanged("CodServico")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_CodTipoServico", DbType:="TinyInt NOT NULL")>  _
	Public Property CodTipoServico() As Byte
		Get
			Return Me._CodTipoServico
		End Get
		Set
			If ((Me._CodTipoServico = value)  _
						= false) Then
				' After the reference is loaded or assigned, a new key would disagree with
				' TiposServico, so the change is refused; assign TiposServico instead and the key
				' follows it.
				If Me._TiposServico.HasLoadedOrAssignedValue Then
					Throw New ForeignKeyReferenceAlreadyHasValueException()
				End If
				Me.SendPropertyChanging
				Me._CodTipoServico = value
				Me.SendPropertyChanged("CodTipoServico")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_NomeServico", DbType:="VarChar(20) NOT NULL", CanBeNull:=false)>  _
	Public Property NomeServico() As String
		Get
			Return Me._NomeServico
		End Get
		Set
			' The shared String.Equals accepts Nothing on either side, so Nothing over Nothing is
			' no change while Nothing over "" is a change.
			If (String.Equals(Me._NomeServico, value) = false) Then
				Me.SendPropertyChanging
				Me._NomeServico = value
				Me.SendPropertyChanged("NomeServico")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Preco", DbType:="Money")>  _
	Public Property Preco() As System.Nullable(Of Decimal)
		Get
			Return Me._Preco
		End Get
		Set
			' Nullable.Equals treats two Nothing values as equal but Nothing and 0 as different,
			' so setting 0 over Nothing raises both events.
			If (Me._Preco.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._Preco = value
				Me.SendPropertyChanged("Preco")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Quantidade", DbType:="SmallInt")>  _
	Public Property Quantidade() As System.Nullable(Of Short)
		Get
			Return Me._Quantidade
		End Get
		Set
			If (Me._Quantidade.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._Quantidade = value
				Me.SendPropertyChanged("Quantidade")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_IndAtivo", DbType:="Bit NOT NULL")>  _
	Public Property IndAtivo() As Boolean
		Get
			Return Me._IndAtivo
		End Get
		Set
			If ((Me._IndAtivo = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._IndAtivo = value
				Me.SendPropertyChanged("IndAtivo")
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
	
	<Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Servico_PedidoIten", Storage:="_PedidoItens", ThisKey:="CodServico", OtherKey:="CodServico")>  _
	Public Property PedidoItens() As EntitySet(Of PedidoIten)
		Get
			Return Me._PedidoItens
		End Get
		Set
			' Assign replaces the collection's contents, and items leaving or entering it go
			' through the detach and attach callbacks.
			Me._PedidoItens.Assign(value)
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="TiposServico_Servico", Storage:="_TiposServico", ThisKey:="CodTipoServico", OtherKey:="CodTipoServico", IsForeignKey:=true)>  _
	Public Property TiposServico() As TiposServico
		Get
			Return Me._TiposServico.Entity
		End Get
		Set
			Dim previousValue As TiposServico = Me._TiposServico.Entity
			' The second test lets the first assignment through even when the value equals the
			' default Nothing, so that assignment marks the reference as assigned.
			If ((Object.Equals(previousValue, value) = false)  _
						OrElse (Me._TiposServico.HasLoadedOrAssignedValue = false)) Then
				Me.SendPropertyChanging
				If ((previousValue Is Nothing) _
							= false) Then
					' Clearing the reference before removing this object from the old parent means
					' any call back into this setter with Nothing finds no change and stops.
					Me._TiposServico.Entity = Nothing
					previousValue.Servicos.Remove(Me)
				End If
				Me._TiposServico.Entity = value
				If ((value Is Nothing) _
							= false) Then
					value.Servicos.Add(Me)
					' The key is copied from the new parent so the stored foreign key matches the
					' reference. Clearing the reference sets the key to 0, because Nothing
					' converted to Byte is 0.
					Me._CodTipoServico = value.CodTipoServico
				Else
					Me._CodTipoServico = CType(Nothing,Byte)
				End If
				Me.SendPropertyChanged("TiposServico")
			End If
		End Set
	End Property
	
	Public Event PropertyChanging As PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging
	
	Public Event PropertyChanged As PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
	
	''' <summary>
	''' PropertyChangingEvent is the hidden backing field of the event, so no args are passed when
	''' nobody is listening.
	''' </summary>
	Protected Overridable Sub SendPropertyChanging()
		If (Not (Me.PropertyChangingEvent) Is Nothing) Then
			RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
		End If
	End Sub
	
	Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
		If (Not (Me.PropertyChangedEvent) Is Nothing) Then
			RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
		End If
	End Sub
	
    Private Sub attach_PedidoItens(ByVal entity As PedidoIten)
        ' The changing notification comes first so the tracker records this object before the
        ' item's back-reference is repointed here.
        Me.SendPropertyChanging()
        entity.Servico = Me
    End Sub

    Private Sub detach_PedidoItens(ByVal entity As PedidoIten)
        Me.SendPropertyChanging()
        entity.Servico = Nothing
    End Sub

End Class
End Namespace
