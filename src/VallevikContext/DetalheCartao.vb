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
	
	<Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.DetalheCartao"),  _
	 Global.System.ComponentModel.DataAnnotations.MetadataTypeAttribute(GetType(DetalheCartao_Metadata))>  _
    Partial Public Class DetalheCartao
        Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged
		
		''' <summary>
		''' One shared PropertyChangingEventArgs with an empty property name is reused for every
		''' PropertyChanging raise. This avoids an allocation per set, but listeners are not told
		''' which property is changing.
		''' </summary>
		Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
        
        ''' <summary>
        ''' Serves as both the primary key and the foreign key to PedidoPagamento, so each payment
        ''' has at most one card-detail row.
        ''' </summary>
        Private _CodPagtoPedido As Integer
        
        ''' <summary>
        ''' Foreign key to BandeirasCartao. The BandeirasCartao setter keeps it in step with
        ''' _BandeirasCartao.
        ''' </summary>
        Private _CodBandeiraCartao As Byte
        
        Private _NomePortador As String
        
        Private _CPFPortador As String
        
        Private _NumeroCartao As String
        
        Private _CodSeguranca As System.Nullable(Of Integer)
        
        Private _DataValidade As Date
        
        Private _DataInclusao As Date
        
        Private _DataAlteracao As Date
        
        ''' <summary>
        ''' These EntityRef holders start with nothing loaded or assigned. Until that changes,
        ''' CodBandeiraCartao and CodPagtoPedido can be set directly.
        ''' </summary>
        Private _BandeirasCartao As EntityRef(Of BandeirasCartao)
        
        Private _PedidoPagamento As EntityRef(Of PedidoPagamento)
        
    #Region "Extensibility Method Definitions"
    Partial Private Sub OnLoaded()
    End Sub
    Partial Private Sub OnValidate(ByVal action As System.Data.Linq.ChangeAction)
    End Sub
    Partial Private Sub OnCreated()
    End Sub
    Partial Private Sub OnCodPagtoPedidoChanging(ByVal value As Integer)
    End Sub
    Partial Private Sub OnCodPagtoPedidoChanged()
    End Sub
    Partial Private Sub OnCodBandeiraCartaoChanging(ByVal value As Byte)
    End Sub
    Partial Private Sub OnCodBandeiraCartaoChanged()
    End Sub
    Partial Private Sub OnNomePortadorChanging(ByVal value As String)
    End Sub
    Partial Private Sub OnNomePortadorChanged()
    End Sub
    Partial Private Sub OnCPFPortadorChanging(ByVal value As String)
    End Sub
    Partial Private Sub OnCPFPortadorChanged()
    End Sub
    Partial Private Sub OnNumeroCartaoChanging(ByVal value As String)
    End Sub
    Partial Private Sub OnNumeroCartaoChanged()
    End Sub
    Partial Private Sub OnCodSegurancaChanging(ByVal value As System.Nullable(Of Integer))
    End Sub
    Partial Private Sub OnCodSegurancaChanged()
    End Sub
    Partial Private Sub OnDataValidadeChanging(ByVal value As Date)
    End Sub
    Partial Private Sub OnDataValidadeChanged()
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
		''' Resets both references to the default EntityRef (nothing loaded, nothing assigned), then
		''' runs the OnCreated hook that another part of the partial class may supply.
		''' </summary>
		Public Sub New()
			MyBase.New
			Me._BandeirasCartao = CType(Nothing,EntityRef(Of BandeirasCartao))
			Me._PedidoPagamento = CType(Nothing,EntityRef(Of PedidoPagamento))
			OnCreated
		End Sub
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_CodPagtoPedido", DbType:="Int NOT NULL", IsPrimaryKey:=true)>  _
		Public Property CodPagtoPedido() As Integer
			Get
				Return Me._CodPagtoPedido
			End Get
			Set
				' The setter body is skipped when the value is unchanged, so a no-op assignment
				' produces no notifications and no change-tracking entry.
				If ((Me._CodPagtoPedido = value)  _
							= false) Then
					' Once the PedidoPagamento reference has been loaded or assigned, the key
					' cannot be changed directly, because it would then disagree with the
					' referenced row. Change the link through the PedidoPagamento property
					' instead.
					If Me._PedidoPagamento.HasLoadedOrAssignedValue Then
						Throw New System.Data.Linq.ForeignKeyReferenceAlreadyHasValueException()
					End If
					' Order matters here. The Changing hook and PropertyChanging fire while the
					' old value is still stored, so a change tracker listening to PropertyChanging
					' can record the original. PropertyChanged and the Changed hook fire after the
					' store.
					Me.OnCodPagtoPedidoChanging(value)
					Me.SendPropertyChanging
					Me._CodPagtoPedido = value
					Me.SendPropertyChanged("CodPagtoPedido")
					Me.OnCodPagtoPedidoChanged
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_CodBandeiraCartao", DbType:="TinyInt NOT NULL")>  _
		Public Property CodBandeiraCartao() As Byte
			Get
				Return Me._CodBandeiraCartao
			End Get
			Set
				If ((Me._CodBandeiraCartao = value)  _
							= false) Then
					' Same guard as for CodPagtoPedido, this time against the card-brand
					' reference.
					If Me._BandeirasCartao.HasLoadedOrAssignedValue Then
						Throw New System.Data.Linq.ForeignKeyReferenceAlreadyHasValueException()
					End If
					Me.OnCodBandeiraCartaoChanging(value)
					Me.SendPropertyChanging
					Me._CodBandeiraCartao = value
					Me.SendPropertyChanged("CodBandeiraCartao")
					Me.OnCodBandeiraCartaoChanged
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_NomePortador", DbType:="VarChar(50) NOT NULL", CanBeNull:=false)>  _
		Public Property NomePortador() As String
			Get
				Return Me._NomePortador
			End Get
			Set
				' Follows the same pattern as the key setters, minus the reference check.
				' String.Equals compares ordinally and accepts Nothing on either side.
				If (String.Equals(Me._NomePortador, value) = false) Then
					Me.OnNomePortadorChanging(value)
					Me.SendPropertyChanging
					Me._NomePortador = value
					Me.SendPropertyChanged("NomePortador")
					Me.OnNomePortadorChanged
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_CPFPortador", DbType:="VarChar(20) NOT NULL", CanBeNull:=false)>  _
		Public Property CPFPortador() As String
			Get
				Return Me._CPFPortador
			End Get
			Set
				If (String.Equals(Me._CPFPortador, value) = false) Then
					Me.OnCPFPortadorChanging(value)
					Me.SendPropertyChanging
					Me._CPFPortador = value
					Me.SendPropertyChanged("CPFPortador")
					Me.OnCPFPortadorChanged
				End If
			End Set
		End Property
		
		''' <summary>
		''' Unlike the two string columns above, this one is declared nullable, with room for 19
		''' characters.
		''' </summary>
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_NumeroCartao", DbType:="VarChar(19)")>  _
		Public Property NumeroCartao() As String
			Get
				Return Me._NumeroCartao
			End Get
			Set
				If (String.Equals(Me._NumeroCartao, value) = false) Then
					Me.OnNumeroCartaoChanging(value)
					Me.SendPropertyChanging
					Me._NumeroCartao = value
					Me.SendPropertyChanged("NumeroCartao")
					Me.OnNumeroCartaoChanged
				End If
			End Set
		End Property
		
		''' <summary>
		''' Held only while the payment is authorized: a card security code is never stored.
		''' </summary>
		Public Property CodSeguranca() As System.Nullable(Of Integer)
			Get
				Return Me._CodSeguranca
			End Get
			Set
				' Nullable(Of Integer).Equals treats two empty values as equal and an empty versus
				' a filled value as different, so switching between Nothing and a number does
				' notify. The property has no ColumnAttribute, so LINQ to SQL neither reads it
				' from nor writes it to the table.
				If (Me._CodSeguranca.Equals(value) = false) Then
					Me.OnCodSegurancaChanging(value)
					Me.SendPropertyChanging
					Me._CodSeguranca = value
					Me.SendPropertyChanged("CodSeguranca")
					Me.OnCodSegurancaChanged
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_DataValidade", DbType:="DateTime NOT NULL")>  _
		Public Property DataValidade() As Date
			Get
				Return Me._DataValidade
			End Get
			Set
				' Date equality compares the full date and time, so a value that differs only in
				' seconds still counts as a change.
				If ((Me._DataValidade = value)  _
							= false) Then
					Me.OnDataValidadeChanging(value)
					Me.SendPropertyChanging
					Me._DataValidade = value
					Me.SendPropertyChanged("DataValidade")
					Me.OnDataValidadeChanged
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
		
		<Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="BandeirasCartao_DetalheCartao", Storage:="_BandeirasCartao", ThisKey:="CodBandeiraCartao", OtherKey:="CodBandeiraCartao", IsForeignKey:=true)>  _
		Public Property BandeirasCartao() As BandeirasCartao
			Get
				Return Me._BandeirasCartao.Entity
			End Get
			Set
				Dim previousValue As BandeirasCartao = Me._BandeirasCartao.Entity
				' The body runs when a different brand is given or when the reference was never
				' loaded or assigned. Afterwards the reference counts as assigned, even if Nothing
				' was given, and from then on CodBandeiraCartao can no longer be set directly.
				If (((Object.Equals(previousValue, value) = false)  _
							OrElse (Me._BandeirasCartao.HasLoadedOrAssignedValue = false))) _
					Then
					Me.SendPropertyChanging
					' This side's reference is cleared before the old brand's DetalheCartaos
					' collection is updated, so the row is already detached here when that
					' collection changes.
					If (Not (previousValue) Is Nothing) Then
						Me._BandeirasCartao.Entity = Nothing
						previousValue.DetalheCartaos.Remove(Me)
					End If
					Me._BandeirasCartao.Entity = value
					If (Not (value) Is Nothing) Then
						value.DetalheCartaos.Add(Me)
						' The key is written to the field, not the property, because the property
						' setter would throw now that the reference holds a value. Example:
						' assigning a brand whose CodBandeiraCartao is 3 sets this row's key to 3,
						' and assigning Nothing resets it to 0. Only "BandeirasCartao" is
						' announced, not the key.
						Me._CodBandeiraCartao = value.CodBandeiraCartao
					Else
						Me._CodBandeiraCartao = CType(Nothing,Byte)
					End If
					Me.SendPropertyChanged("BandeirasCartao")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="PedidoPagamento_DetalheCartao", Storage:="_PedidoPagamento", ThisKey:="CodPagtoPedido", OtherKey:="CodPagtoPedido", IsForeignKey:=true)>  _
		Public Property PedidoPagamento() As PedidoPagamento
			Get
				Return Me._PedidoPagamento.Entity
			End Get
			Set
				Dim previousValue As PedidoPagamento = Me._PedidoPagamento.Entity
				If (((Object.Equals(previousValue, value) = false)  _
							OrElse (Me._PedidoPagamento.HasLoadedOrAssignedValue = false))) _
					Then
					Me.SendPropertyChanging
					' This is a one-to-one link: the old payment's DetalheCartao is set to Nothing
					' and the new one's to Me, rather than editing a collection.
					If (Not (previousValue) Is Nothing) Then
						Me._PedidoPagamento.Entity = Nothing
						previousValue.DetalheCartao = Nothing
					End If
					Me._PedidoPagamento.Entity = value
					If (Not (value) Is Nothing) Then
						value.DetalheCartao = Me
						' CodPagtoPedido is also this row's primary key, so attaching a payment
						' sets the row's identity. Attaching Nothing resets it to 0.
						Me._CodPagtoPedido = value.CodPagtoPedido
					Else
						Me._CodPagtoPedido = CType(Nothing,Integer)
					End If
					Me.SendPropertyChanged("PedidoPagamento")
				End If
			End Set
		End Property
		
		Public Event PropertyChanging As System.ComponentModel.PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging
		
		Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
		
		Protected Overridable Sub SendPropertyChanging()
			' PropertyChangingEvent is the event's hidden delegate field; the event is raised only
			' when a handler is attached. The method is Overridable so a subclass can change how
			' notifications go out.
			If ((Not (Me.PropertyChangingEvent) Is Nothing)  _
						= true) Then
				RaiseEvent PropertyChanging(Me, DetalheCartao.emptyChangingEventArgs)
			End If
		End Sub
		
		Protected Overridable Sub SendPropertyChanged(ByVal propertyName As String)
			If ((Not (Me.PropertyChangedEvent) Is Nothing)  _
						= true) Then
				' Unlike SendPropertyChanging, each call builds fresh args carrying the property
				' name, so listeners learn which property changed.
				RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
			End If
		End Sub
	End Class
	
    Partial Class DetalheCartao_Metadata
        
        ''' <summary>
        ''' Holds annotations only. The MetadataTypeAttribute on DetalheCartao points to this class,
        ''' and the DisplayName and ScaffoldColumn attributes below are matched to the entity's
        ''' properties by name. The fields and accessors just give those properties a body.
        ''' </summary>
        Private _CodPagtoPedido As Integer
        
        Private _CodBandeiraCartao As Byte
        
        Private _NomePortador As String
        
        Private _CPFPortador As String
        
        Private _NumeroCartao As Integer
        
        Private _CodSeguranca As Integer
        
        Private _DataValidade As Date
        
        Private _DataInclusao As Date
        
        Private _DataAlteracao As Date
        
        Private _BandeirasCartao As Object
        
        Private _PedidoPagamento As Object
        
        ''' <summary>
        ''' DebuggerNonUserCode makes the debugger step over this empty constructor.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Carries no attribute, so the entity's CodPagtoPedido gets neither a display label nor a
        ''' scaffold setting from here.
        ''' </summary>
        Public Property CodPagtoPedido() As Integer
            Get
                Return Me._CodPagtoPedido
            End Get
            Set
                Me._CodPagtoPedido = value
            End Set
        End Property
        
        Public Property CodBandeiraCartao() As Byte
            Get
                Return Me._CodBandeiraCartao
            End Get
            Set
                Me._CodBandeiraCartao = value
            End Set
        End Property
        
        ''' <summary>
        ''' DisplayName supplies the label that a data-annotation UI shows for the entity's
        ''' NomePortador, here in Portuguese.
        ''' </summary>
        <Global.System.ComponentModel.DisplayNameAttribute("Nome Portador")>  _
        Public Property NomePortador() As String
            Get
                Return Me._NomePortador
            End Get
            Set
                Me._NomePortador = value
            End Set
        End Property
        
        <Global.System.ComponentModel.DisplayNameAttribute("CPF Portador")>  _
        Public Property CPFPortador() As String
            Get
                Return Me._CPFPortador
            End Get
            Set
                Me._CPFPortador = value
            End Set
        End Property
        
        <Global.System.ComponentModel.DisplayNameAttribute("Número")>  _
        Public Property NumeroCartao() As Integer
            Get
                Return Me._NumeroCartao
            End Get
            Set
                Me._NumeroCartao = value
            End Set
        End Property
        
        ''' <summary>
        ''' Gives CodSeguranca a display label, even though the entity property is not a mapped
        ''' column.
        ''' </summary>
        <Global.System.ComponentModel.DisplayNameAttribute("Código de Segurança")>  _
        Public Property CodSeguranca() As Integer
            Get
                Return Me._CodSeguranca
            End Get
            Set
                Me._CodSeguranca = value
            End Set
        End Property
        
        <Global.System.ComponentModel.DisplayNameAttribute("Data Validade")>  _
        Public Property DataValidade() As Date
            Get
                Return Me._DataValidade
            End Get
            Set
                Me._DataValidade = value
            End Set
        End Property
        
        <Global.System.ComponentModel.DisplayNameAttribute("Data Inclusão")>  _
        Public Property DataInclusao() As Date
            Get
                Return Me._DataInclusao
            End Get
            Set
                Me._DataInclusao = value
            End Set
        End Property
        
        <Global.System.ComponentModel.DisplayNameAttribute("Data Alteração")>  _
        Public Property DataAlteracao() As Date
            Get
                Return Me._DataAlteracao
            End Get
            Set
                Me._DataAlteracao = value
            End Set
        End Property
        
        ''' <summary>
        ''' Labels the navigation property that leads to the card's brand row.
        ''' </summary>
        <Global.System.ComponentModel.DisplayNameAttribute("Bandeira")>  _
        Public Property BandeirasCartao() As Object
            Get
                Return Me._BandeirasCartao
            End Get
            Set
                Me._BandeirasCartao = value
            End Set
        End Property
        
        ''' <summary>
        ''' ScaffoldColumn(false) keeps the payment navigation property out of automatically
        ''' generated forms and grids.
        ''' </summary>
        <Global.System.ComponentModel.DataAnnotations.ScaffoldColumnAttribute(false)>  _
        Public Property PedidoPagamento() As Object
            Get
                Return Me._PedidoPagamento
            End Get
            Set
                Me._PedidoPagamento = value
            End Set
        End Property
    End Class
End Namespace
