' Maps one row of the dbo.PedidoItens table to an object that LINQ to SQL can load, track and
' save. Each column setter skips equal values, raises PropertyChanging before writing the field
' and PropertyChanged after, which is how a tracking DataContext learns that the row changed. The
' CodPedido and CodServico key columns stay in step with the Pedido and Servico references:
' assigning a reference copies its key into the field, and writing the key directly once a
' reference is loaded or assigned throws. The Emails collection and the ServicoContratado
' reference keep the back-reference on the other side pointing at this entity.
Option Strict On
Option Explicit On

Namespace VallevikContext
    ''' <summary>
    ''' MetadataTypeAttribute lets DataAnnotations consumers take per-property attributes from
    ''' PedidoIten_Metadata instead of from this class, while the Column and Association attributes
    ''' below bind each property to this table.
    ''' </summary>
    <System.Data.Linq.Mapping.TableAttribute(Name:="dbo.PedidoItens"),  _
     System.ComponentModel.DataAnnotations.MetadataTypeAttribute( _
          GetType(PedidoIten_Metadata))>  _
    Public Class PedidoIten
        Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' One shared args instance with an empty property name serves every PropertyChanging
        ''' raise, so no allocation happens per change but handlers cannot tell which property is
        ''' about to change.
        ''' </summary>
        Private Shared emptyChangingEventArgs As System.ComponentModel.PropertyChangingEventArgs = New System.ComponentModel.PropertyChangingEventArgs(String.Empty)
        
        Private _CodPedidoItem As Integer
        
        Private _CodPedido As Integer
        
        Private _CodServico As Short
        
        Private _Preco As System.Nullable(Of Decimal)
        
        Private _Quantidade As System.Nullable(Of Short)
        
        Private _DataInclusao As Date
        
        Private _DataAlteracao As Date
        
        Private _RenovarServico As Boolean
        
        Private _IndAtivo As Boolean
        
        ''' <summary>
        ''' EntityRef is a structure whose default value holds no entity and reports no loaded or
        ''' assigned value; the setters below test that state through HasLoadedOrAssignedValue.
        ''' </summary>
        Private _ServicoContratado As System.Data.Linq.EntityRef(Of ServicoContratado)
        
        Private _Emails As System.Data.Linq.EntitySet(Of Email)
        
        Private _Pedido As System.Data.Linq.EntityRef(Of Pedido)
        
        Private _Servico As System.Data.Linq.EntityRef(Of Servico)
        
        Public Sub New()
            MyBase.New
            ' Resetting each EntityRef to its default leaves the reference empty and unloaded
            ' until a DataContext fills it or a setter assigns it.
            Me._ServicoContratado = CType(Nothing,System.Data.Linq.EntityRef(Of ServicoContratado))
            ' The Emails set gets attach and detach callbacks, so adding an Email to it or
            ' removing one also sets or clears that Email's PedidoIten reference.
            Me._Emails = New System.Data.Linq.EntitySet(Of Email)(AddressOf Me.attach_Emails, AddressOf Me.detach_Emails)
            Me._Pedido = CType(Nothing,System.Data.Linq.EntityRef(Of Pedido))
            Me._Servico = CType(Nothing,System.Data.Linq.EntityRef(Of Servico))
        End Sub
        
        ''' <summary>
        ''' Identity primary key generated by the database; AutoSync.OnInsert makes LINQ to SQL read
        ''' the new value back into this property after insert, so a new entity holds 0 until then.
        ''' </summary>
        <System.Data.Linq.Mapping.ColumnAttribute(Storage:="_CodPedidoItem", AutoSync:=System.Data.Linq.Mapping.AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true)>  _
        Public Property CodPedidoItem() As Integer
            Get
                Return Me._CodPedidoItem
            End Get
            Set
                If ((Me._CodPedidoItem = value)  _
                            = false) Then
                    Me.SendPropertyChanging
                    Me._CodPedidoItem = value
                    Me.SendPropertyChanged("CodPedidoItem")
                End If
            End Set
        End Property
        
        <System.Data.Linq.Mapping.ColumnAttribute(Storage:="_CodPedido", DbType:="Int NOT NULL")>  _
        Public Property CodPedido() As Integer
            Get
                Return Me._CodPedido
            End Get
            Set
                If ((Me._CodPedido = value)  _
                            = false) Then
                    ' Once the Pedido reference is loaded or assigned, the key must be changed
                    ' through the Pedido property; writing it here would leave the key and the
                    ' referenced Pedido disagreeing, so the library exception is thrown and
                    ' nothing changes.
                    If Me._Pedido.HasLoadedOrAssignedValue Then
                        Throw New System.Data.Linq.ForeignKeyReferenceAlreadyHasValueException
                    End If
                    Me.SendPropertyChanging
                    Me._CodPedido = value
                    Me.SendPropertyChanged("CodPedido")
                End If
            End Set
        End Property
        
        <System.Data.Linq.Mapping.ColumnAttribute(Storage:="_CodServico", DbType:="SmallInt NOT NULL")>  _
        Public Property CodServico() As Short
            Get
                Return Me._CodServico
            End Get
            Set
                If ((Me._CodServico = value)  _
                            = false) Then
                    ' Same guard as CodPedido: with Servico loaded or assigned, change the key by
                    ' assigning Servico instead.
                    If Me._Servico.HasLoadedOrAssignedValue Then
                        Throw New System.Data.Linq.ForeignKeyReferenceAlreadyHasValueException
                    End If
                    Me.SendPropertyChanging
                    Me._CodServico = value
                    Me.SendPropertyChanged("CodServico")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' SmallMoney column, so the database limits the range and four-decimal scale of stored
        ''' values when changes are submitted; the property itself accepts any Decimal or Nothing.
        ''' </summary>
        <System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Preco", DbType:="SmallMoney")>  _
        Public Property Preco() As System.Nullable(Of Decimal)
            Get
                Return Me._Preco
            End Get
            Set
                ' Nullable Equals treats two Nothing values as equal and Nothing against a number
                ' as different; for example, going from Nothing to 10 raises both events, while
                ' Nothing to Nothing raises none.
                If (Me._Preco.Equals(value) = false) Then
                    Me.SendPropertyChanging
                    Me._Preco = value
                    Me.SendPropertyChanged("Preco")
                End If
            End Set
        End Property
        
        <System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Quantidade", DbType:="SmallInt")>  _
        Public Property Quantidade() As System.Nullable(Of Short)
            Get
                Return Me._Quantidade
            End Get
            Set
                ' Equals is used for the same reason as in Preco; a plain = on two nullables gives
                ' Nothing rather than True or False when either side is empty.
                If (Me._Quantidade.Equals(value) = false) Then
                    Me.SendPropertyChanging
                    Me._Quantidade = value
                    Me.SendPropertyChanged("Quantidade")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' DateTime NOT NULL maps to a non-nullable Date, so an unassigned value is Date's default
        ''' rather than Nothing.
        ''' </summary>
        <System.Data.Linq.Mapping.ColumnAttribute(Storage:="_DataInclusao", DbType:="DateTime NOT NULL")>  _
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
        
        <System.Data.Linq.Mapping.ColumnAttribute(Storage:="_DataAlteracao", DbType:="DateTime NOT NULL")>  _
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
        
        <System.Data.Linq.Mapping.ColumnAttribute(Storage:="_RenovarServico", DbType:="Bit NOT NULL")>  _
        Public Property RenovarServico() As Boolean
            Get
                Return Me._RenovarServico
            End Get
            Set
                If ((Me._RenovarServico = value)  _
                            = false) Then
                    Me.SendPropertyChanging
                    Me._RenovarServico = value
                    Me.SendPropertyChanged("RenovarServico")
                End If
            End Set
        End Property
        
        <System.Data.Linq.Mapping.ColumnAttribute(Storage:="_IndAtivo", DbType:="Bit NOT NULL")>  _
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
        
        ''' <summary>
        ''' One-to-one link whose key lives on the ServicoContratado side, matched on CodPedidoItem,
        ''' so assigning it changes no column of this row.
        ''' </summary>
        <System.Data.Linq.Mapping.AssociationAttribute(Name:="PedidoIten_ServicoContratado", Storage:="_ServicoContratado", ThisKey:="CodPedidoItem", OtherKey:="CodPedidoItem", IsUnique:=true, IsForeignKey:=false)>  _
        Public Property ServicoContratado() As ServicoContratado
            Get
                Return Me._ServicoContratado.Entity
            End Get
            Set
                Dim previousValue As ServicoContratado = Me._ServicoContratado.Entity
                ' The second test lets the first assignment through even when it equals the
                ' current value, for instance Nothing onto an unloaded reference, so the reference
                ' becomes marked as assigned.
                If ((Object.Equals(previousValue, value) = false)  _
                            OrElse (Me._ServicoContratado.HasLoadedOrAssignedValue = false)) Then
                    Me.SendPropertyChanging
                    If (Not (previousValue) Is Nothing) Then
                        ' Clearing this side before clearing the old partner's back-reference
                        ' means that, if the partner's setter calls back here with Nothing, the
                        ' equality test finds nothing to do and the calls stop.
                        Me._ServicoContratado.Entity = Nothing
                        previousValue.PedidoIten = Nothing
                    End If
                    Me._ServicoContratado.Entity = value
                    If (Not (value) Is Nothing) Then
                        ' This side already holds the new partner, so a call back into this setter
                        ' with the same value is a no-op.
                        value.PedidoIten = Me
                    End If
                    Me.SendPropertyChanged("ServicoContratado")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' One-to-many: each Email whose CodPedidoItem equals this entity's CodPedidoItem belongs
        ''' to this set.
        ''' </summary>
        <System.Data.Linq.Mapping.AssociationAttribute(Name:="PedidoIten_Email", Storage:="_Emails", ThisKey:="CodPedidoItem", OtherKey:="CodPedidoItem")>  _
        Public Property Emails() As System.Data.Linq.EntitySet(Of Email)
            Get
                Return Me._Emails
            End Get
            Set
                ' Assign refills the existing set rather than replacing the field, so the
                ' callbacks wired in the constructor stay in place.
                Me._Emails.Assign(value)
            End Set
        End Property
        
        ''' <summary>
        ''' Foreign-key side of this link: this row's CodPedido column holds the referenced Pedido's
        ''' CodPedido.
        ''' </summary>
        <System.Data.Linq.Mapping.AssociationAttribute(Name:="Pedido_PedidoIten", Storage:="_Pedido", ThisKey:="CodPedido", OtherKey:="CodPedido", IsForeignKey:=true)>  _
        Public Property Pedido() As Pedido
            Get
                Return Me._Pedido.Entity
            End Get
            Set
                Dim previousValue As Pedido = Me._Pedido.Entity
                If ((Object.Equals(previousValue, value) = false)  _
                            OrElse (Me._Pedido.HasLoadedOrAssignedValue = false)) Then
                    Me.SendPropertyChanging
                    If (Not (previousValue) Is Nothing) Then
                        Me._Pedido.Entity = Nothing
                        ' The old Pedido's PedidoItens collection drops this entity so that side
                        ' no longer lists it.
                        previousValue.PedidoItens.Remove(Me)
                    End If
                    Me._Pedido.Entity = value
                    If (Not (value) Is Nothing) Then
                        ' Added only after this reference is set, so an attach callback that
                        ' assigns Pedido back to this entity sees the same loaded value and does
                        ' nothing.
                        value.PedidoItens.Add(Me)
                        ' The field is written directly, bypassing the CodPedido setter and its
                        ' guard, so only a "Pedido" change is reported. Example: a Pedido whose
                        ' CodPedido is 42 sets CodPedido to 42; assigning Nothing resets it to 0.
                        Me._CodPedido = value.CodPedido
                    Else
                        Me._CodPedido = CType(Nothing,Integer)
                    End If
                    Me.SendPropertyChanged("Pedido")
                End If
            End Set
        End Property
        
        <System.Data.Linq.Mapping.AssociationAttribute(Name:="Servico_PedidoIten", Storage:="_Servico", ThisKey:="CodServico", OtherKey:="CodServico", IsForeignKey:=true)>  _
        Public Property Servico() As Servico
            Get
                Return Me._Servico.Entity
            End Get
            Set
                Dim previousValue As Servico = Me._Servico.Entity
                If ((Object.Equals(previousValue, value) = false)  _
                            OrElse (Me._Servico.HasLoadedOrAssignedValue = false)) Then
                    Me.SendPropertyChanging
                    If (Not (previousValue) Is Nothing) Then
                        Me._Servico.Entity = Nothing
                        previousValue.PedidoItens.Remove(Me)
                    End If
                    Me._Servico.Entity = value
                    If (Not (value) Is Nothing) Then
                        value.PedidoItens.Add(Me)
                        ' As with Pedido, the key is copied from the Servico and the CodServico
                        ' guard is bypassed; assigning Nothing resets CodServico to 0.
                        Me._CodServico = value.CodServico
                    Else
                        Me._CodServico = CType(Nothing,Short)
                    End If
                    Me.SendPropertyChanged("Servico")
                End If
            End Set
        End Property
        
        Public Event PropertyChanging As System.ComponentModel.PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Every setter calls this before writing, so listeners still see the old values; nothing
        ''' is raised when no handler is attached.
        ''' </summary>
        Protected Overridable Sub SendPropertyChanging()
            If ((Me.PropertyChangingEvent Is Nothing)  _
                        = false) Then
                RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
            End If
        End Sub
        
        ''' <summary>
        ''' Builds fresh args carrying the property name, only when a handler is attached.
        ''' </summary>
        Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
            If ((Me.PropertyChangedEvent Is Nothing)  _
                        = false) Then
                RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub
        
        ''' <summary>
        ''' Called by the Emails set when an Email is added: raises changing on this entity, then
        ''' points the Email's PedidoIten back at it.
        ''' </summary>
        Private Sub attach_Emails(ByVal entity As Email)
            Me.SendPropertyChanging
            entity.PedidoIten = Me
        End Sub
        
        ''' <summary>
        ''' Called when an Email leaves the set; clears that Email's PedidoIten reference.
        ''' </summary>
        Private Sub detach_Emails(ByVal entity As Email)
            Me.SendPropertyChanging
            entity.PedidoIten = Nothing
        End Sub
    End Class
End Namespace
