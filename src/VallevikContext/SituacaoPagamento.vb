' Maps rows of the dbo.SituacaoPagamento table for LINQ to SQL: a database-generated byte key, a
' description, and the PedidoPagamento rows that share its CodSituacaoPagto. Setters notify before
' and after each real change for the change tracker. The attach/detach callbacks keep each
' payment's SituacaoPagamento reference in step with this object's collection.
Imports System.Data.Linq.Mapping
Imports System.Data.Linq
Imports System.ComponentModel.DataAnnotations
Imports System.ComponentModel
Imports Catalyst.ComponentModel.DataAnnotations

Namespace VallevikContext
<Table(Name:="dbo.SituacaoPagamento")> _
Public Class SituacaoPagamento
    Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged
	
	Private _CodSituacaoPagto As Byte
	
	Private _DescSituacaoPagto As String
	
	Private _PedidoPagamentos As EntitySet(Of PedidoPagamento)
	
	''' <summary>
	''' One shared empty-name instance is reused for every changing notification, so none is
	''' allocated per edit.
	''' </summary>
	Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
	
	Public Sub New()
		MyBase.New
		' Adding or removing a payment in this set runs the attach or detach callback, which
		' repoints that payment's SituacaoPagamento.
		Me._PedidoPagamentos = New EntitySet(Of PedidoPagamento)(AddressOf Me.attach_PedidoPagamentos, AddressOf Me.detach_PedidoPagamentos)
	End Sub
	
	''' <summary>
	''' Identity TinyInt key filled by the server and read back after insert by AutoSync.OnInsert,
	''' so new objects hold 0 until changes are submitted.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_CodSituacaoPagto", AutoSync:=AutoSync.OnInsert, DbType:="TinyInt NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true)>  _
	Public Property CodSituacaoPagto() As Byte
		Get
			Return Me._CodSituacaoPagto
		End Get
		Set
			If ((Me._CodSituacaoPagto = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._CodSituacaoPagto = value
				Me.SendPropertyChanged("CodSituacaoPagto")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_DescSituacaoPagto", DbType:="VarChar(255) NOT NULL", CanBeNull:=false)>  _
	Public Property DescSituacaoPagto() As String
		Get
			Return Me._DescSituacaoPagto
		End Get
		Set
			' The setter checks neither null nor length; the VarChar(255) NOT NULL limits apply
			' only when the row reaches the database.
			If (String.Equals(Me._DescSituacaoPagto, value) = false) Then
				Me.SendPropertyChanging
				Me._DescSituacaoPagto = value
				Me.SendPropertyChanged("DescSituacaoPagto")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="SituacaoPagamento_PedidoPagamento", Storage:="_PedidoPagamentos", ThisKey:="CodSituacaoPagto", OtherKey:="CodSituacaoPagto")>  _
	Public Property PedidoPagamentos() As EntitySet(Of PedidoPagamento)
		Get
			Return Me._PedidoPagamentos
		End Get
		Set
			' Assign swaps the whole contents, so each removed and added payment passes through
			' the detach and attach callbacks.
			Me._PedidoPagamentos.Assign(value)
		End Set
	End Property
	
	Public Event PropertyChanging As PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging
	
	Public Event PropertyChanged As PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
	
	Protected Overridable Sub SendPropertyChanging()
		' Listeners are checked through the event's hidden backing field, so nothing is raised
		' when no handler is attached.
		If (Not (Me.PropertyChangingEvent) Is Nothing) Then
			RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
		End If
	End Sub
	
	Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
		If (Not (Me.PropertyChangedEvent) Is Nothing) Then
			RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
		End If
	End Sub
	
    Private Sub attach_PedidoPagamentos(ByVal entity As PedidoPagamento)
        Me.SendPropertyChanging()
        ' The back-reference is set only after the changing notification, so the tracker sees this
        ' object before the payment moves to it.
        entity.SituacaoPagamento = Me
    End Sub

    Private Sub detach_PedidoPagamentos(ByVal entity As PedidoPagamento)
        Me.SendPropertyChanging()
        ' A removed payment is left with no SituacaoPagamento rather than a stale reference to
        ' this object.
        entity.SituacaoPagamento = Nothing
    End Sub

End Class
End Namespace
