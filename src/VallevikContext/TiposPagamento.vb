' Maps dbo.TiposPagamento, a lookup row with a byte identity key and a name of up to twenty
' characters, to a LINQ to SQL entity. Its PedidoPagamentos collection holds the PedidoPagamento
' rows whose CodTipoPagto matches. Scalar setters notify before and after a real change only. The
' collection's attach and detach callbacks set or clear each child's TiposPagamento reference, so
' both sides of the link move together.
Namespace VallevikContext
    <Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.TiposPagamento")> _
    Public Class TiposPagamento
        Implements Global.System.ComponentModel.INotifyPropertyChanging, Global.System.ComponentModel.INotifyPropertyChanged

        ''' <summary>
        ''' The same argument instance is reused for every PropertyChanging raised by any
        ''' TiposPagamento, and it carries no property name.
        ''' </summary>
        Private Shared emptyChangingEventArgs As Global.System.ComponentModel.PropertyChangingEventArgs = New Global.System.ComponentModel.PropertyChangingEventArgs(String.Empty)

        Private _CodTipoPagto As Byte

        Private _NomeTipoPagto As String

        Private _PedidoPagamentos As Global.System.Data.Linq.EntitySet(Of PedidoPagamento)

        Public Sub New()
            MyBase.New()
            ' Adding to or removing from PedidoPagamentos invokes attach_PedidoPagamentos or
            ' detach_PedidoPagamentos.
            Me._PedidoPagamentos = New Global.System.Data.Linq.EntitySet(Of PedidoPagamento)(AddressOf Me.attach_PedidoPagamentos, AddressOf Me.detach_PedidoPagamentos)
        End Sub

        ''' <summary>
        ''' Identity key stored as TinyInt, limiting it to the Byte range 0 to 255; the value
        ''' produced on insert is synced back by AutoSync.OnInsert.
        ''' </summary>
        <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_CodTipoPagto", AutoSync:=Global.System.Data.Linq.Mapping.AutoSync.OnInsert, DbType:="TinyInt NOT NULL IDENTITY", IsPrimaryKey:=True, IsDbGenerated:=True)> _
        Public Property CodTipoPagto() As Byte
            Get
                Return Me._CodTipoPagto
            End Get
            Set(ByVal value As Byte)
                If (Me._CodTipoPagto <> value) Then
                    Me.SendPropertyChanging()
                    Me._CodTipoPagto = value
                    Me.SendPropertyChanged("CodTipoPagto")
                End If
            End Set
        End Property

        <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_NomeTipoPagto", DbType:="VarChar(20) NOT NULL", CanBeNull:=False)> _
        Public Property NomeTipoPagto() As String
            Get
                Return Me._NomeTipoPagto
            End Get
            Set(ByVal value As String)
                If (String.Equals(Me._NomeTipoPagto, value) = False) Then
                    Me.SendPropertyChanging()
                    Me._NomeTipoPagto = value
                    Me.SendPropertyChanged("NomeTipoPagto")
                End If
            End Set
        End Property

        ''' <summary>
        ''' One-to-many link matching each PedidoPagamento's CodTipoPagto to this row's key.
        ''' </summary>
        <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="TiposPagamento_PedidoPagamento", Storage:="_PedidoPagamentos", ThisKey:="CodTipoPagto", OtherKey:="CodTipoPagto")> _
        Public Property PedidoPagamentos() As Global.System.Data.Linq.EntitySet(Of PedidoPagamento)
            Get
                Return Me._PedidoPagamentos
            End Get
            Set(ByVal value As Global.System.Data.Linq.EntitySet(Of PedidoPagamento))
                ' Assign loads the given items into the existing set, so the callbacks from the
                ' constructor keep running for later changes.
                Me._PedidoPagamentos.Assign(value)
            End Set
        End Property

        Public Event PropertyChanging As Global.System.ComponentModel.PropertyChangingEventHandler Implements Global.System.ComponentModel.INotifyPropertyChanging.PropertyChanging

        Public Event PropertyChanged As Global.System.ComponentModel.PropertyChangedEventHandler Implements Global.System.ComponentModel.INotifyPropertyChanged.PropertyChanged

        Protected Overridable Sub SendPropertyChanging()
            If (Me.PropertyChangingEvent IsNot Nothing) Then
                RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
            End If
        End Sub

        Protected Overridable Sub SendPropertyChanged(ByVal propertyName As String)
            If (Me.PropertyChangedEvent IsNot Nothing) Then
                RaiseEvent PropertyChanged(Me, New Global.System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub

        Private Sub attach_PedidoPagamentos(ByVal entity As PedidoPagamento)
            ' The parent raises PropertyChanging first, then the added child's TiposPagamento is
            ' pointed at this row.
            Me.SendPropertyChanging()
            entity.TiposPagamento = Me
        End Sub

        Private Sub detach_PedidoPagamentos(ByVal entity As PedidoPagamento)
            Me.SendPropertyChanging()
            ' The child's TiposPagamento is cleared once it leaves this row's collection.
            entity.TiposPagamento = Nothing
        End Sub

    End Class

End Namespace
