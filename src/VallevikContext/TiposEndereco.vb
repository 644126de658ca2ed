' Maps dbo.TiposEndereco, a lookup row holding a byte identity key and a name of up to twenty
' characters, for LINQ to SQL. The row owns the EnderecosUsuario rows that share its CodTipoEnd.
' Scalar setters raise PropertyChanging and PropertyChanged only when the value differs. Adding or
' removing an item in EnderecosUsuarios runs a callback that sets or clears that item's
' TiposEndereco reference.
Namespace VallevikContext
    <Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.TiposEndereco")> _
    Public Class TiposEndereco
        Implements Global.System.ComponentModel.INotifyPropertyChanging, Global.System.ComponentModel.INotifyPropertyChanged

        ''' <summary>
        ''' One shared, name-less argument object used by every instance for PropertyChanging.
        ''' </summary>
        Private Shared emptyChangingEventArgs As Global.System.ComponentModel.PropertyChangingEventArgs = New Global.System.ComponentModel.PropertyChangingEventArgs(String.Empty)

        Private _CodTipoEnd As Byte

        Private _NomeTipoEnd As String

        Private _EnderecosUsuarios As Global.System.Data.Linq.EntitySet(Of EnderecosUsuario)

        Public Sub New()
            MyBase.New()
            ' The constructor wires the add and remove callbacks, so the collection and each
            ' child's TiposEndereco reference change together.
            Me._EnderecosUsuarios = New Global.System.Data.Linq.EntitySet(Of EnderecosUsuario)(AddressOf Me.attach_EnderecosUsuarios, AddressOf Me.detach_EnderecosUsuarios)
        End Sub

        ''' <summary>
        ''' The database fills this TinyInt identity on insert, and AutoSync.OnInsert copies the
        ''' generated value back into the Byte field.
        ''' </summary>
        <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_CodTipoEnd", AutoSync:=Global.System.Data.Linq.Mapping.AutoSync.OnInsert, DbType:="TinyInt NOT NULL IDENTITY", IsPrimaryKey:=True, IsDbGenerated:=True)> _
        Public Property CodTipoEnd() As Byte
            Get
                Return Me._CodTipoEnd
            End Get
            Set(ByVal value As Byte)
                If (Me._CodTipoEnd <> value) Then
                    Me.SendPropertyChanging()
                    Me._CodTipoEnd = value
                    Me.SendPropertyChanged("CodTipoEnd")
                End If
            End Set
        End Property

        <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_NomeTipoEnd", DbType:="VarChar(20) NOT NULL", CanBeNull:=False)> _
        Public Property NomeTipoEnd() As String
            Get
                Return Me._NomeTipoEnd
            End Get
            Set(ByVal value As String)
                If (String.Equals(Me._NomeTipoEnd, value) = False) Then
                    Me.SendPropertyChanging()
                    Me._NomeTipoEnd = value
                    Me.SendPropertyChanged("NomeTipoEnd")
                End If
            End Set
        End Property

        ''' <summary>
        ''' Children are matched where their CodTipoEnd equals this row's CodTipoEnd.
        ''' </summary>
        <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="TiposEndereco_EnderecosUsuario", Storage:="_EnderecosUsuarios", ThisKey:="CodTipoEnd", OtherKey:="CodTipoEnd")> _
        Public Property EnderecosUsuarios() As Global.System.Data.Linq.EntitySet(Of EnderecosUsuario)
            Get
                Return Me._EnderecosUsuarios
            End Get
            Set(ByVal value As Global.System.Data.Linq.EntitySet(Of EnderecosUsuario))
                ' Copies the given items into the existing set rather than replacing it, keeping
                ' the attach and detach callbacks.
                Me._EnderecosUsuarios.Assign(value)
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

        Private Sub attach_EnderecosUsuarios(ByVal entity As EnderecosUsuario)
            ' Announces a pending change on this parent before the child's reference is redirected
            ' to it.
            Me.SendPropertyChanging()
            entity.TiposEndereco = Me
        End Sub

        Private Sub detach_EnderecosUsuarios(ByVal entity As EnderecosUsuario)
            Me.SendPropertyChanging()
            ' The removed child ends with no TiposEndereco reference.
            entity.TiposEndereco = Nothing
        End Sub

    End Class

End Namespace
