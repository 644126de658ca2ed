' Maps dbo.TiposEmailDestinatario, a lookup row with a byte identity key and a name of up to ten
' characters, to a LINQ to SQL entity that owns a set of EmailDestinatario rows. Scalar setters
' notify only on a real change. The EmailDestinatarios collection keeps each child's
' TiposEmailDestinatario reference in step through the attach and detach callbacks it is built
' with.
Namespace VallevikContext
    <Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.TiposEmailDestinatario")> _
    Public Class TiposEmailDestinatario
        Implements Global.System.ComponentModel.INotifyPropertyChanging, Global.System.ComponentModel.INotifyPropertyChanged

        ''' <summary>
        ''' Shared by all instances, so PropertyChanging is always raised with this same argument,
        ''' which names no property.
        ''' </summary>
        Private Shared emptyChangingEventArgs As Global.System.ComponentModel.PropertyChangingEventArgs = New Global.System.ComponentModel.PropertyChangingEventArgs(String.Empty)

        Private _CodTipoEmailDestinatario As Byte

        Private _NomeTipoEmailDestinatario As String

        Private _EmailDestinatarios As Global.System.Data.Linq.EntitySet(Of EmailDestinatario)

        Public Sub New()
            MyBase.New()
            ' LINQ to SQL calls attach_EmailDestinatarios when an item is added to the set and
            ' detach_EmailDestinatarios when one is removed.
            Me._EmailDestinatarios = New Global.System.Data.Linq.EntitySet(Of EmailDestinatario)(AddressOf Me.attach_EmailDestinatarios, AddressOf Me.detach_EmailDestinatarios)
        End Sub

        ''' <summary>
        ''' TinyInt identity, so keys fit a Byte (0 to 255); the database assigns the key, and
        ''' AutoSync.OnInsert writes it back here after insert.
        ''' </summary>
        <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_CodTipoEmailDestinatario", AutoSync:=Global.System.Data.Linq.Mapping.AutoSync.OnInsert, DbType:="TinyInt NOT NULL IDENTITY", IsPrimaryKey:=True, IsDbGenerated:=True)> _
        Public Property CodTipoEmailDestinatario() As Byte
            Get
                Return Me._CodTipoEmailDestinatario
            End Get
            Set(ByVal value As Byte)
                If (Me._CodTipoEmailDestinatario <> value) Then
                    Me.SendPropertyChanging()
                    Me._CodTipoEmailDestinatario = value
                    Me.SendPropertyChanged("CodTipoEmailDestinatario")
                End If
            End Set
        End Property

        <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_NomeTipoEmailDestinatario", DbType:="VarChar(10) NOT NULL", CanBeNull:=False)> _
        Public Property NomeTipoEmailDestinatario() As String
            Get
                Return Me._NomeTipoEmailDestinatario
            End Get
            Set(ByVal value As String)
                If (String.Equals(Me._NomeTipoEmailDestinatario, value) = False) Then
                    Me.SendPropertyChanging()
                    Me._NomeTipoEmailDestinatario = value
                    Me.SendPropertyChanged("NomeTipoEmailDestinatario")
                End If
            End Set
        End Property

        ''' <summary>
        ''' One-to-many link to the children whose CodTipoEmailDestinatario equals this row's key.
        ''' </summary>
        <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="TiposEmailDestinatario_EmailDestinatario", Storage:="_EmailDestinatarios", ThisKey:="CodTipoEmailDestinatario", OtherKey:="CodTipoEmailDestinatario")> _
        Public Property EmailDestinatarios() As Global.System.Data.Linq.EntitySet(Of EmailDestinatario)
            Get
                Return Me._EmailDestinatarios
            End Get
            Set(ByVal value As Global.System.Data.Linq.EntitySet(Of EmailDestinatario))
                ' Assign replaces the set's contents with the given items instead of swapping the
                ' set object, so the callbacks wired in the constructor stay in place.
                Me._EmailDestinatarios.Assign(value)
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

        Private Sub attach_EmailDestinatarios(ByVal entity As EmailDestinatario)
            ' Raises PropertyChanging on this parent so a tracking DataContext notes the
            ' collection change, then points the added child back at this row.
            Me.SendPropertyChanging()
            entity.TiposEmailDestinatario = Me
        End Sub

        Private Sub detach_EmailDestinatarios(ByVal entity As EmailDestinatario)
            Me.SendPropertyChanging()
            ' Clearing the child's reference breaks the link from the child's side as well.
            entity.TiposEmailDestinatario = Nothing
        End Sub

    End Class

End Namespace
