' Maps one row of dbo.Usuarios to a LINQ to SQL entity and links it to a TiposUsuario, to
' one-to-one partner records and to child collections. Column setters compare values and, only on
' a difference, raise PropertyChanging, write the field and raise PropertyChanged. CodTipoUsuario
' is kept in step with the TiposUsuario reference, and direct writes to it throw once that
' reference is loaded or assigned. Every collection is created in the constructor with attach and
' detach callbacks that set or clear the child's Usuario reference, and the one-to-one setters
' update the partner's Usuario the same way.
Option Strict On
Option Explicit On

Namespace VallevikContext
    ''' <summary>
    ''' DisplayName supplies the label that ComponentModel-aware UI shows for this type, and
    ''' MetadataTypeAttribute points DataAnnotations consumers to Usuario_Metadata for per-property
    ''' attributes.
    ''' </summary>
    <System.Data.Linq.Mapping.TableAttribute(Name:="dbo.Usuarios"),  _
     System.ComponentModel.DisplayName("Usuários"),  _
     System.ComponentModel.DataAnnotations.MetadataTypeAttribute( _
          GetType(Usuario_Metadata))>  _
    Public Class Usuario
        Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' A single shared instance with an empty property name is reused for every
        ''' PropertyChanging raise, so handlers learn that this entity is changing but not which
        ''' property.
        ''' </summary>
        Private Shared emptyChangingEventArgs As System.ComponentModel.PropertyChangingEventArgs = New System.ComponentModel.PropertyChangingEventArgs(String.Empty)
        
        Private _CodUsuario As Integer
        
        Private _CodTipoUsuario As Byte
        
        Private _NomeCompleto As String
        
        Private _Login As String
        
        Private _Senha As String
        
        Private _indAtivo As Boolean
        
        Private _DataInclusao As Date
        
        Private _DataAlteracao As Date
        
        ''' <summary>
        ''' The EntityRef fields start empty and unloaded; their HasLoadedOrAssignedValue decides
        ''' whether the key guard and the first-assignment test in the setters apply.
        ''' </summary>
        Private _ConfirmacaoCadastro As System.Data.Linq.EntityRef(Of ConfirmacaoCadastro)
        
        Private _EmailDestinatarios As System.Data.Linq.EntitySet(Of EmailDestinatario)
        
        Private _EnderecosUsuarios As System.Data.Linq.EntitySet(Of EnderecosUsuario)
        
        Private _Pedidos As System.Data.Linq.EntitySet(Of Pedido)
        
        Private _TelefonesUsuarios As System.Data.Linq.EntitySet(Of TelefonesUsuario)
        
        Private _UsuarioEmails As System.Data.Linq.EntitySet(Of UsuarioEmail)
        
        Private _UsuarioPF As System.Data.Linq.EntityRef(Of UsuarioPF)
        
        Private _UsuarioPJ As System.Data.Linq.EntityRef(Of UsuarioPJ)
        
        Private _Emails As System.Data.Linq.EntitySet(Of Email)
        
        Private _TiposUsuario As System.Data.Linq.EntityRef(Of TiposUsuario)
        
        Public Sub New()
            MyBase.New
            Me._ConfirmacaoCadastro = CType(Nothing,System.Data.Linq.EntityRef(Of ConfirmacaoCadastro))
            ' Each child collection is given callbacks, so adding a child here sets its Usuario to
            ' this entity and removing one clears it.
            Me._EmailDestinatarios = New System.Data.Linq.EntitySet(Of EmailDestinatario)(AddressOf Me.attach_EmailDestinatarios, AddressOf Me.detach_EmailDestinatarios)
            Me._EnderecosUsuarios = New System.Data.Linq.EntitySet(Of EnderecosUsuario)(AddressOf Me.attach_EnderecosUsuarios, AddressOf Me.detach_EnderecosUsuarios)
            Me._Pedidos = New System.Data.Linq.EntitySet(Of Pedido)(AddressOf Me.attach_Pedidos, AddressOf Me.detach_Pedidos)
            Me._TelefonesUsuarios = New System.Data.Linq.EntitySet(Of TelefonesUsuario)(AddressOf Me.attach_TelefonesUsuarios, AddressOf Me.detach_TelefonesUsuarios)
            Me._UsuarioEmails = New System.Data.Linq.EntitySet(Of UsuarioEmail)(AddressOf Me.attach_UsuarioEmails, AddressOf Me.detach_UsuarioEmails)
            Me._UsuarioPF = CType(Nothing,System.Data.Linq.EntityRef(Of UsuarioPF))
            Me._UsuarioPJ = CType(Nothing,System.Data.Linq.EntityRef(Of UsuarioPJ))
            Me._Emails = New System.Data.Linq.EntitySet(Of Email)(AddressOf Me.attach_Emails, AddressOf Me.detach_Emails)
            ' TiposUsuario starts unloaded, which is what allows CodTipoUsuario to be written
            ' directly on a new entity.
            Me._TiposUsuario = CType(Nothing,System.Data.Linq.EntityRef(Of TiposUsuario))
        End Sub
        
        ''' <summary>
        ''' Identity primary key generated by the database; AutoSync.OnInsert copies the generated
        ''' value back after insert, and every association below except TiposUsuario matches on it.
        ''' </summary>
        <System.Data.Linq.Mapping.ColumnAttribute(Storage:="_CodUsuario", AutoSync:=System.Data.Linq.Mapping.AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true)>  _
        Public Property CodUsuario() As Integer
            Get
                Return Me._CodUsuario
            End Get
            Set
                If ((Me._CodUsuario = value)  _
                            = false) Then
                    Me.SendPropertyChanging
                    Me._CodUsuario = value
                    Me.SendPropertyChanged("CodUsuario")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' TinyInt column mapped to Byte, so only values 0 to 255 can be held.
        ''' </summary>
        <System.Data.Linq.Mapping.ColumnAttribute(Storage:="_CodTipoUsuario", DbType:="TinyInt NOT NULL")>  _
        Public Property CodTipoUsuario() As Byte
            Get
                Return Me._CodTipoUsuario
            End Get
            Set
                If ((Me._CodTipoUsuario = value)  _
                            = false) Then
                    ' With TiposUsuario loaded or assigned, changing the key here would contradict
                    ' the referenced entity, so the library exception is thrown and the field
                    ' keeps its value; assign TiposUsuario instead.
                    If Me._TiposUsuario.HasLoadedOrAssignedValue Then
                        Throw New System.Data.Linq.ForeignKeyReferenceAlreadyHasValueException
                    End If
                    Me.SendPropertyChanging
                    Me._CodTipoUsuario = value
                    Me.SendPropertyChanged("CodTipoUsuario")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' CanBeNull false marks the VarChar(50) column non-nullable in the mapping, while the
        ''' setter itself accepts any string, including Nothing.
        ''' </summary>
        <System.Data.Linq.Mapping.ColumnAttribute(Storage:="_NomeCompleto", DbType:="VarChar(50) NOT NULL", CanBeNull:=false)>  _
        Public Property NomeCompleto() As String
            Get
                Return Me._NomeCompleto
            End Get
            Set
                ' The shared String.Equals handles Nothing on either side and compares ordinally,
                ' so a change of case alone, such as "abc" to "ABC", still raises both events.
                If (String.Equals(Me._NomeCompleto, value) = false) Then
                    Me.SendPropertyChanging
                    Me._NomeCompleto = value
                    Me.SendPropertyChanged("NomeCompleto")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' The column holds at most 20 characters, a limit applied by the database when changes are
        ''' submitted, not by this setter.
        ''' </summary>
        <System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Login", DbType:="VarChar(20) NOT NULL", CanBeNull:=false)>  _
        Public Property Login() As String
            Get
                Return Me._Login
            End Get
            Set
                If (String.Equals(Me._Login, value) = false) Then
                    Me.SendPropertyChanging
                    Me._Login = value
                    Me.SendPropertyChanged("Login")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Stored in a VarChar(200) column; the setter compares and stores the string exactly as
        ''' given.
        ''' </summary>
        <System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Senha", DbType:="VarChar(200) NOT NULL", CanBeNull:=false)>  _
        Public Property Senha() As String
            Get
                Return Me._Senha
            End Get
            Set
                If (String.Equals(Me._Senha, value) = false) Then
                    Me.SendPropertyChanging
                    Me._Senha = value
                    Me.SendPropertyChanged("Senha")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Bit NOT NULL column mapped to Boolean, so a new entity holds False until it is set.
        ''' </summary>
        <System.Data.Linq.Mapping.ColumnAttribute(Storage:="_indAtivo", DbType:="Bit NOT NULL")>  _
        Public Property indAtivo() As Boolean
            Get
                Return Me._indAtivo
            End Get
            Set
                If ((Me._indAtivo = value)  _
                            = false) Then
                    Me.SendPropertyChanging
                    Me._indAtivo = value
                    Me.SendPropertyChanged("indAtivo")
                End If
            End Set
        End Property
        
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
        
        ''' <summary>
        ''' One-to-one link keyed on CodUsuario with the key on the ConfirmacaoCadastro side, so
        ''' assigning it changes no column of this row.
        ''' </summary>
        <System.Data.Linq.Mapping.AssociationAttribute(Name:="Usuario_ConfirmacaoCadastro", Storage:="_ConfirmacaoCadastro", ThisKey:="CodUsuario", OtherKey:="CodUsuario", IsUnique:=true, IsForeignKey:=false)>  _
        Public Property ConfirmacaoCadastro() As ConfirmacaoCadastro
            Get
                Return Me._ConfirmacaoCadastro.Entity
            End Get
            Set
                Dim previousValue As ConfirmacaoCadastro = Me._ConfirmacaoCadastro.Entity
                ' The HasLoadedOrAssignedValue test lets the very first assignment run even if it
                ' equals the current value, for instance Nothing onto an unloaded reference, which
                ' marks the reference as assigned.
                If ((Object.Equals(previousValue, value) = false)  _
                            OrElse (Me._ConfirmacaoCadastro.HasLoadedOrAssignedValue = false)) Then
                    Me.SendPropertyChanging
                    If (Not (previousValue) Is Nothing) Then
                        ' This side is cleared before the old partner's Usuario is cleared, so a
                        ' call from the partner back into this setter with Nothing finds equal,
                        ' loaded values and stops.
                        Me._ConfirmacaoCadastro.Entity = Nothing
                        previousValue.Usuario = Nothing
                    End If
                    Me._ConfirmacaoCadastro.Entity = value
                    If (Not (value) Is Nothing) Then
                        ' The new partner's Usuario is pointed here only after this side already
                        ' holds it, so any call back into this setter is a no-op.
                        value.Usuario = Me
                    End If
                    Me.SendPropertyChanged("ConfirmacaoCadastro")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Each one-to-many collection below matches child rows whose CodUsuario equals this
        ''' entity's CodUsuario.
        ''' </summary>
        <System.Data.Linq.Mapping.AssociationAttribute(Name:="Usuario_EmailDestinatario", Storage:="_EmailDestinatarios", ThisKey:="CodUsuario", OtherKey:="CodUsuario")>  _
        Public Property EmailDestinatarios() As System.Data.Linq.EntitySet(Of EmailDestinatario)
            Get
                Return Me._EmailDestinatarios
            End Get
            Set
                ' Assign refills the existing set instead of replacing the field, so the callbacks
                ' attached in the constructor keep working.
                Me._EmailDestinatarios.Assign(value)
            End Set
        End Property
        
        <System.Data.Linq.Mapping.AssociationAttribute(Name:="Usuario_EnderecosUsuario", Storage:="_EnderecosUsuarios", ThisKey:="CodUsuario", OtherKey:="CodUsuario")>  _
        Public Property EnderecosUsuarios() As System.Data.Linq.EntitySet(Of EnderecosUsuario)
            Get
                Return Me._EnderecosUsuarios
            End Get
            Set
                Me._EnderecosUsuarios.Assign(value)
            End Set
        End Property
        
        <System.Data.Linq.Mapping.AssociationAttribute(Name:="Usuario_Pedido", Storage:="_Pedidos", ThisKey:="CodUsuario", OtherKey:="CodUsuario")>  _
        Public Property Pedidos() As System.Data.Linq.EntitySet(Of Pedido)
            Get
                Return Me._Pedidos
            End Get
            Set
                Me._Pedidos.Assign(value)
            End Set
        End Property
        
        <System.Data.Linq.Mapping.AssociationAttribute(Name:="Usuario_TelefonesUsuario", Storage:="_TelefonesUsuarios", ThisKey:="CodUsuario", OtherKey:="CodUsuario")>  _
        Public Property TelefonesUsuarios() As System.Data.Linq.EntitySet(Of TelefonesUsuario)
            Get
                Return Me._TelefonesUsuarios
            End Get
            Set
                Me._TelefonesUsuarios.Assign(value)
            End Set
        End Property
        
        <System.Data.Linq.Mapping.AssociationAttribute(Name:="Usuario_UsuarioEmail", Storage:="_UsuarioEmails", ThisKey:="CodUsuario", OtherKey:="CodUsuario")>  _
        Public Property UsuarioEmails() As System.Data.Linq.EntitySet(Of UsuarioEmail)
            Get
                Return Me._UsuarioEmails
            End Get
            Set
                Me._UsuarioEmails.Assign(value)
            End Set
        End Property
        
        ''' <summary>
        ''' UsuarioPF and UsuarioPJ are separate one-to-one references handled like
        ''' ConfirmacaoCadastro; setting one leaves the other untouched.
        ''' </summary>
        <System.Data.Linq.Mapping.AssociationAttribute(Name:="Usuario_UsuarioPF", Storage:="_UsuarioPF", ThisKey:="CodUsuario", OtherKey:="CodUsuario", IsUnique:=true, IsForeignKey:=false)>  _
        Public Property UsuarioPF() As UsuarioPF
            Get
                Return Me._UsuarioPF.Entity
            End Get
            Set
                Dim previousValue As UsuarioPF = Me._UsuarioPF.Entity
                If ((Object.Equals(previousValue, value) = false)  _
                            OrElse (Me._UsuarioPF.HasLoadedOrAssignedValue = false)) Then
                    Me.SendPropertyChanging
                    If (Not (previousValue) Is Nothing) Then
                        Me._UsuarioPF.Entity = Nothing
                        ' Releases the old UsuarioPF so it no longer refers to this entity.
                        previousValue.Usuario = Nothing
                    End If
                    Me._UsuarioPF.Entity = value
                    If (Not (value) Is Nothing) Then
                        value.Usuario = Me
                    End If
                    Me.SendPropertyChanged("UsuarioPF")
                End If
            End Set
        End Property
        
        <System.Data.Linq.Mapping.AssociationAttribute(Name:="Usuario_UsuarioPJ", Storage:="_UsuarioPJ", ThisKey:="CodUsuario", OtherKey:="CodUsuario", IsUnique:=true, IsForeignKey:=false)>  _
        Public Property UsuarioPJ() As UsuarioPJ
            Get
                Return Me._UsuarioPJ.Entity
            End Get
            Set
                Dim previousValue As UsuarioPJ = Me._UsuarioPJ.Entity
                If ((Object.Equals(previousValue, value) = false)  _
                            OrElse (Me._UsuarioPJ.HasLoadedOrAssignedValue = false)) Then
                    Me.SendPropertyChanging
                    If (Not (previousValue) Is Nothing) Then
                        Me._UsuarioPJ.Entity = Nothing
                        previousValue.Usuario = Nothing
                    End If
                    Me._UsuarioPJ.Entity = value
                    If (Not (value) Is Nothing) Then
                        value.Usuario = Me
                    End If
                    Me.SendPropertyChanged("UsuarioPJ")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Emails is a separate association from UsuarioEmails: it matches Email rows on
        ''' CodUsuario.
        ''' </summary>
        <System.Data.Linq.Mapping.AssociationAttribute(Name:="Usuario_Email", Storage:="_Emails", ThisKey:="CodUsuario", OtherKey:="CodUsuario")>  _
        Public Property Emails() As System.Data.Linq.EntitySet(Of Email)
            Get
                Return Me._Emails
            End Get
            Set
                Me._Emails.Assign(value)
            End Set
        End Property
        
        ''' <summary>
        ''' Foreign-key side of this link: CodTipoUsuario on this row holds the referenced
        ''' TiposUsuario's CodTipoUsuario.
        ''' </summary>
        <System.Data.Linq.Mapping.AssociationAttribute(Name:="TiposUsuario_Usuario", Storage:="_TiposUsuario", ThisKey:="CodTipoUsuario", OtherKey:="CodTipoUsuario", IsForeignKey:=true)>  _
        Public Property TiposUsuario() As TiposUsuario
            Get
                Return Me._TiposUsuario.Entity
            End Get
            Set
                Dim previousValue As TiposUsuario = Me._TiposUsuario.Entity
                If ((Object.Equals(previousValue, value) = false)  _
                            OrElse (Me._TiposUsuario.HasLoadedOrAssignedValue = false)) Then
                    Me.SendPropertyChanging
                    If (Not (previousValue) Is Nothing) Then
                        Me._TiposUsuario.Entity = Nothing
                        ' The old TiposUsuario's Usuarios collection drops this entity before the
                        ' new one adds it.
                        previousValue.Usuarios.Remove(Me)
                    End If
                    Me._TiposUsuario.Entity = value
                    If (Not (value) Is Nothing) Then
                        ' Added after this reference is set, so an attach callback that assigns
                        ' TiposUsuario back to this entity sees no change.
                        value.Usuarios.Add(Me)
                        ' The key field is written directly, skipping the CodTipoUsuario guard and
                        ' reporting only a "TiposUsuario" change. Example: a TiposUsuario with
                        ' CodTipoUsuario 3 sets the key to 3; assigning Nothing resets it to 0.
                        Me._CodTipoUsuario = value.CodTipoUsuario
                    Else
                        Me._CodTipoUsuario = CType(Nothing,Byte)
                    End If
                    Me.SendPropertyChanged("TiposUsuario")
                End If
            End Set
        End Property
        
        Public Event PropertyChanging As System.ComponentModel.PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Called by every setter before the field changes, so a listener that snapshots the entity
        ''' sees the old values; skipped when no handler is attached.
        ''' </summary>
        Protected Overridable Sub SendPropertyChanging()
            If ((Me.PropertyChangingEvent Is Nothing)  _
                        = false) Then
                RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
            End If
        End Sub
        
        ''' <summary>
        ''' Allocates new args naming the property that has just changed, only when a handler is
        ''' attached.
        ''' </summary>
        Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
            If ((Me.PropertyChangedEvent Is Nothing)  _
                        = false) Then
                RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub
        
        ''' <summary>
        ''' Runs when an EmailDestinatario is added to EmailDestinatarios: reports this entity as
        ''' changing, then sets the child's Usuario to it.
        ''' </summary>
        Private Sub attach_EmailDestinatarios(ByVal entity As EmailDestinatario)
            Me.SendPropertyChanging
            entity.Usuario = Me
        End Sub
        
        ''' <summary>
        ''' Runs when an EmailDestinatario leaves the set: clears its Usuario.
        ''' </summary>
        Private Sub detach_EmailDestinatarios(ByVal entity As EmailDestinatario)
            Me.SendPropertyChanging
            entity.Usuario = Nothing
        End Sub
        
        ''' <summary>
        ''' Same attach pattern for EnderecosUsuarios; the remaining attach and detach pairs follow
        ''' it for their own collections.
        ''' </summary>
        Private Sub attach_EnderecosUsuarios(ByVal entity As EnderecosUsuario)
            Me.SendPropertyChanging
            entity.Usuario = Me
        End Sub
        
        Private Sub detach_EnderecosUsuarios(ByVal entity As EnderecosUsuario)
            Me.SendPropertyChanging
            entity.Usuario = Nothing
        End Sub
        
        Private Sub attach_Pedidos(ByVal entity As Pedido)
            Me.SendPropertyChanging
            entity.Usuario = Me
        End Sub
        
        ''' <summary>
        ''' Removing a Pedido from Pedidos clears that Pedido's Usuario reference.
        ''' </summary>
        Private Sub detach_Pedidos(ByVal entity As Pedido)
            Me.SendPropertyChanging
            entity.Usuario = Nothing
        End Sub
        
        Private Sub attach_TelefonesUsuarios(ByVal entity As TelefonesUsuario)
            Me.SendPropertyChanging
            entity.Usuario = Me
        End Sub
        
        Private Sub detach_TelefonesUsuarios(ByVal entity As TelefonesUsuario)
            Me.SendPropertyChanging
            entity.Usuario = Nothing
        End Sub
        
        Private Sub attach_UsuarioEmails(ByVal entity As UsuarioEmail)
            Me.SendPropertyChanging
            entity.Usuario = Me
        End Sub
        
        Private Sub detach_UsuarioEmails(ByVal entity As UsuarioEmail)
            Me.SendPropertyChanging
            entity.Usuario = Nothing
        End Sub
        
        ''' <summary>
        ''' This last pair serves the Emails set wired in the constructor.
        ''' </summary>
        Private Sub attach_Emails(ByVal entity As Email)
            Me.SendPropertyChanging
            entity.Usuario = Me
        End Sub
        
        Private Sub detach_Emails(ByVal entity As Email)
            Me.SendPropertyChanging
            entity.Usuario = Nothing
        End Sub
    End Class
End Namespace
