' Maps one row of the dbo.Emails table to an object that LINQ to SQL can read, track and write
' back, and carries display hints for the same properties. Scalar properties store their values in
' private fields named in the Column attributes, and each setter raises PropertyChanging before
' the write and PropertyChanged after it. Association properties keep both ends of each link
' consistent. For the parent links, the setter also copies the parent's key into the matching
' foreign key field. Email_Metadata only carries DisplayName and ScaffoldColumn attributes, which
' MetadataType attaches to the Email properties of the same names.
Imports System.ComponentModel
Imports System.Data.Linq
Imports System.Data.Linq.Mapping
Imports System.ComponentModel.DataAnnotations

Namespace VallevikContext

    <Table(Name:="dbo.Emails")> _
    <MetadataType(GetType(Email_Metadata))> _
    Public Class Email
        Implements INotifyPropertyChanging, INotifyPropertyChanged

        ''' <summary>
        ''' A single shared instance with an empty property name is reused for every
        ''' PropertyChanging event, so no allocation happens per change. Handlers of
        ''' PropertyChanging cannot tell from it which property is about to change.
        ''' </summary>
        Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)

        Private _CodEmail As Integer

        Private _CodPedidoItem As Integer

        Private _CodUsuario As Integer

        Private _NomeRemetente As String

        Private _EmailRemetente As String

        Private _QtdCreditos As Global.System.Nullable(Of Short)

        Private _MensagemID As String

        Private _Assunto As String

        Private _DataEnvio As Date

        Private _Cabecalho As String

        Private _IPDestino As String

        Private _DataInclusao As Date

        Private _DataAlteracao As Date

        Private _indAtivo As Boolean

        ''' <summary>
        ''' The two EntitySet fields hold child rows whose CodEmail matches this row. The three
        ''' EntityRef fields hold a single related row, which is loaded or assigned on demand.
        ''' </summary>
        Private _EmailAnexos As EntitySet(Of EmailAnexo)

        Private _EmailConteudo As EntityRef(Of EmailConteudo)

        Private _EmailDestinatarios As EntitySet(Of EmailDestinatario)

        Private _PedidoIten As EntityRef(Of PedidoIten)

        Private _Usuario As EntityRef(Of Usuario)

        ''' <summary>
        ''' Each EntitySet is built with attach and detach callbacks, so any add or remove on those
        ''' collections also updates the child's back reference to this Email.
        ''' </summary>
        Public Sub New()
            MyBase.New()
            _EmailAnexos = New EntitySet(Of EmailAnexo)(AddressOf Me.attach_EmailAnexos, AddressOf Me.detach_EmailAnexos)
            _EmailConteudo = Nothing
            _EmailDestinatarios = New EntitySet(Of EmailDestinatario)(AddressOf Me.attach_EmailDestinatarios, AddressOf Me.detach_EmailDestinatarios)
            _PedidoIten = Nothing
            _Usuario = Nothing
        End Sub

        ''' <summary>
        ''' The database assigns the identity value on insert, and AutoSync.OnInsert reads it back
        ''' into _CodEmail once the insert is submitted. Until then a new Email keeps the default
        ''' value 0.
        ''' </summary>
        <Column(Storage:="_CodEmail", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=True, IsDbGenerated:=True)> _
        Public Property CodEmail() As Integer
            Get
                Return Me._CodEmail
            End Get
            Set(ByVal value As Integer)
                ' Equal values return early, so writing the current value again raises no events
                ' and does not mark the row as changed.
                If (Me._CodEmail <> value) Then
                    Me.SendPropertyChanging()
                    Me._CodEmail = value
                    Me.SendPropertyChanged("CodEmail")
                End If
            End Set
        End Property

        <Column(Storage:="_CodPedidoItem", DbType:="Int NOT NULL")> _
        Public Property CodPedidoItem() As Integer
            Get
                Return Me._CodPedidoItem
            End Get
            Set(ByVal value As Integer)
                If (Me._CodPedidoItem <> value) Then
                    ' The raw key cannot be changed once the PedidoIten reference is loaded or
                    ' assigned, because the key and the reference would then disagree. Such code
                    ' must set PedidoIten instead, and that path writes _CodPedidoItem directly.
                    If Me._PedidoIten.HasLoadedOrAssignedValue Then
                        Throw New ForeignKeyReferenceAlreadyHasValueException()
                    End If
                    Me.SendPropertyChanging()
                    Me._CodPedidoItem = value
                    Me.SendPropertyChanged("CodPedidoItem")
                End If
            End Set
        End Property

        <Column(Storage:="_CodUsuario", DbType:="Int NOT NULL")> _
        Public Property CodUsuario() As Integer
            Get
                Return Me._CodUsuario
            End Get
            Set(ByVal value As Integer)
                If (Me._CodUsuario <> value) Then
                    ' The same guard as for CodPedidoItem applies here: while the Usuario
                    ' reference is loaded or assigned, changing the key throws, and the Usuario
                    ' setter must be used.
                    If Me._Usuario.HasLoadedOrAssignedValue Then
                        Throw New ForeignKeyReferenceAlreadyHasValueException()
                    End If
                    Me.SendPropertyChanging()
                    Me._CodUsuario = value
                    Me.SendPropertyChanged("CodUsuario")
                End If
            End Set
        End Property

        <Column(Storage:="_NomeRemetente", DbType:="VarChar(50) NOT NULL", CanBeNull:=False)> _
        Public Property NomeRemetente() As String
            Get
                Return Me._NomeRemetente
            End Get
            Set(ByVal value As String)
                ' The shared String.Equals accepts Nothing on either side and compares ordinally
                ' with case sensitivity, so changing "Ana" to "ana" counts as a change and raises
                ' both events.
                If (String.Equals(Me._NomeRemetente, value) = False) Then
                    Me.SendPropertyChanging()
                    Me._NomeRemetente = value
                    Me.SendPropertyChanged("NomeRemetente")
                End If
            End Set
        End Property

        <Column(Storage:="_EmailRemetente", DbType:="VarChar(50) NOT NULL", CanBeNull:=False)> _
        Public Property EmailRemetente() As String
            Get
                Return Me._EmailRemetente
            End Get
            Set(ByVal value As String)
                If (String.Equals(Me._EmailRemetente, value) = False) Then
                    Me.SendPropertyChanging()
                    Me._EmailRemetente = value
                    Me.SendPropertyChanged("EmailRemetente")
                End If
            End Set
        End Property

        <Column(Storage:="_QtdCreditos", DbType:="SmallInt")> _
        Public Property QtdCreditos() As Global.System.Nullable(Of Short)
            Get
                Return Me._QtdCreditos
            End Get
            Set(ByVal value As Global.System.Nullable(Of Short))
                ' Nullable Equals compares Nothing against a value without throwing. For example,
                ' Nothing compared with 5 is False, so the setter proceeds, while Nothing compared
                ' with Nothing is True and the setter does nothing.
                If (Me._QtdCreditos.Equals(value) = False) Then
                    Me.SendPropertyChanging()
                    Me._QtdCreditos = value
                    Me.SendPropertyChanged("QtdCreditos")
                End If
            End Set
        End Property

        <Column(Storage:="_MensagemID", DbType:="VarChar(100)")> _
        Public Property MensagemID() As String
            Get
                Return Me._MensagemID
            End Get
            Set(ByVal value As String)
                If (String.Equals(Me._MensagemID, value) = False) Then
                    Me.SendPropertyChanging()
                    Me._MensagemID = value
                    Me.SendPropertyChanged("MensagemID")
                End If
            End Set
        End Property

        <Column(Storage:="_Assunto", DbType:="VarChar(255) NOT NULL", CanBeNull:=False)> _
        Public Property Assunto() As String
            Get
                Return Me._Assunto
            End Get
            Set(ByVal value As String)
                If (String.Equals(Me._Assunto, value) = False) Then
                    Me.SendPropertyChanging()
                    Me._Assunto = value
                    Me.SendPropertyChanged("Assunto")
                End If
            End Set
        End Property

        ''' <summary>
        ''' SmallDateTime stores values to the minute in SQL Server, so seconds in DataEnvio do not
        ''' round-trip, unlike the DateTime columns DataInclusao and DataAlteracao.
        ''' </summary>
        <Column(Storage:="_DataEnvio", DbType:="SmallDateTime NOT NULL")> _
        Public Property DataEnvio() As Date
            Get
                Return Me._DataEnvio
            End Get
            Set(ByVal value As Date)
                If (Me._DataEnvio <> value) Then
                    Me.SendPropertyChanging()
                    Me._DataEnvio = value
                    Me.SendPropertyChanged("DataEnvio")
                End If
            End Set
        End Property

        <Column(Storage:="_Cabecalho", DbType:="VarChar(MAX)")> _
        Public Property Cabecalho() As String
            Get
                Return Me._Cabecalho
            End Get
            Set(ByVal value As String)
                If (String.Equals(Me._Cabecalho, value) = False) Then
                    Me.SendPropertyChanging()
                    Me._Cabecalho = value
                    Me.SendPropertyChanged("Cabecalho")
                End If
            End Set
        End Property

        <Column(Storage:="_IPDestino", DbType:="VarChar(15)")> _
        Public Property IPDestino() As String
            Get
                Return Me._IPDestino
            End Get
            Set(ByVal value As String)
                If (String.Equals(Me._IPDestino, value) = False) Then
                    Me.SendPropertyChanging()
                    Me._IPDestino = value
                    Me.SendPropertyChanged("IPDestino")
                End If
            End Set
        End Property

        <Column(Storage:="_DataInclusao", DbType:="DateTime NOT NULL")> _
        Public Property DataInclusao() As Date
            Get
                Return Me._DataInclusao
            End Get
            Set(ByVal value As Date)
                If (Me._DataInclusao <> value) Then
                    Me.SendPropertyChanging()
                    Me._DataInclusao = value
                    Me.SendPropertyChanged("DataInclusao")
                End If
            End Set
        End Property

        <Column(Storage:="_DataAlteracao", DbType:="DateTime NOT NULL")> _
        Public Property DataAlteracao() As Date
            Get
                Return Me._DataAlteracao
            End Get
            Set(ByVal value As Date)
                If (Me._DataAlteracao <> value) Then
                    Me.SendPropertyChanging()
                    Me._DataAlteracao = value
                    Me.SendPropertyChanged("DataAlteracao")
                End If
            End Set
        End Property

        <Column(Storage:="_indAtivo", DbType:="Bit NOT NULL")> _
        Public Property indAtivo() As Boolean
            Get
                Return Me._indAtivo
            End Get
            Set(ByVal value As Boolean)
                If (Me._indAtivo <> value) Then
                    Me.SendPropertyChanging()
                    Me._indAtivo = value
                    Me.SendPropertyChanged("indAtivo")
                End If
            End Set
        End Property

        <Association(Name:="Email_EmailAnexo", Storage:="_EmailAnexos", ThisKey:="CodEmail", OtherKey:="CodEmail")> _
        Public Property EmailAnexos() As EntitySet(Of EmailAnexo)
            Get
                Return Me._EmailAnexos
            End Get
            Set(ByVal value As EntitySet(Of EmailAnexo))
                ' Assign replaces the current contents with the items of value rather than
                ' swapping the collection object. Each removed or added item goes through
                ' detach_EmailAnexos or attach_EmailAnexos.
                Me._EmailAnexos.Assign(value)
            End Set
        End Property

        ''' <summary>
        ''' This is a one-to-one link keyed on CodEmail where the other row holds the foreign key
        ''' (IsForeignKey False), so no key field of this row changes here.
        ''' </summary>
        <Association(Name:="Email_EmailConteudo", Storage:="_EmailConteudo", ThisKey:="CodEmail", OtherKey:="CodEmail", IsUnique:=True, IsForeignKey:=False)> _
        Public Property EmailConteudo() As EmailConteudo
            Get
                Return Me._EmailConteudo.Entity
            End Get
            Set(ByVal value As EmailConteudo)
                Dim previousValue As EmailConteudo = Me._EmailConteudo.Entity
                ' The setter also runs when the values are equal but the reference was never
                ' loaded or assigned. For example, assigning Nothing to an untouched reference
                ' still marks it as assigned and raises the events.
                If ((Object.Equals(previousValue, value) = False) _
                            OrElse (Me._EmailConteudo.HasLoadedOrAssignedValue = False)) Then
                    Me.SendPropertyChanging()
                    ' The old content is detached first, by clearing this side and then its Email.
                    ' Only after that is the new one linked, so at no point do two content rows
                    ' point at this Email through this reference.
                    If (Not (previousValue) Is Nothing) Then
                        Me._EmailConteudo.Entity = Nothing
                        previousValue.Email = Nothing
                    End If
                    Me._EmailConteudo.Entity = value
                    If (Not (value) Is Nothing) Then
                        ' Setting value.Email to this row keeps the other side of the one-to-one
                        ' link pointing back here.
                        value.Email = Me
                    End If
                    Me.SendPropertyChanged("EmailConteudo")
                End If
            End Set
        End Property

        <Association(Name:="Email_EmailDestinatario", Storage:="_EmailDestinatarios", ThisKey:="CodEmail", OtherKey:="CodEmail")> _
        Public Property EmailDestinatarios() As EntitySet(Of EmailDestinatario)
            Get
                Return Me._EmailDestinatarios
            End Get
            Set(ByVal value As EntitySet(Of EmailDestinatario))
                Me._EmailDestinatarios.Assign(value)
            End Set
        End Property

        <Association(Name:="PedidoIten_Email", Storage:="_PedidoIten", ThisKey:="CodPedidoItem", OtherKey:="CodPedidoItem", IsForeignKey:=True)> _
        Public Property PedidoIten() As PedidoIten
            Get
                Return Me._PedidoIten.Entity
            End Get
            Set(ByVal value As PedidoIten)
                ' The parent link follows the same order as EmailConteudo. It unlinks the old item
                ' from its Emails, sets the reference, then adds this email to the new item's
                ' Emails and copies the key.
                Dim previousValue As PedidoIten = Me._PedidoIten.Entity
                If ((Object.Equals(previousValue, value) = False) _
                            OrElse (Me._PedidoIten.HasLoadedOrAssignedValue = False)) Then
                    Me.SendPropertyChanging()
                    If (Not (previousValue) Is Nothing) Then
                        Me._PedidoIten.Entity = Nothing
                        previousValue.Emails.Remove(Me)
                    End If
                    Me._PedidoIten.Entity = value
                    If (Not (value) Is Nothing) Then
                        value.Emails.Add(Me)
                        ' The key is written to the field, not through CodPedidoItem, because that
                        ' setter would throw now that _PedidoIten has an assigned value. For
                        ' example, assigning an item whose CodPedidoItem is 42 leaves
                        ' _CodPedidoItem at 42.
                        Me._CodPedidoItem = value.CodPedidoItem
                    Else
                        ' Nothing assigned to an Integer becomes 0, so clearing the reference
                        ' leaves CodPedidoItem at 0 rather than an empty value.
                        Me._CodPedidoItem = Nothing
                    End If
                    Me.SendPropertyChanged("PedidoIten")
                End If
            End Set
        End Property

        <Association(Name:="Usuario_Email", Storage:="_Usuario", ThisKey:="CodUsuario", OtherKey:="CodUsuario", IsForeignKey:=True)> _
        Public Property Usuario() As Usuario
            Get
                Return Me._Usuario.Entity
            End Get
            Set(ByVal value As Usuario)
                Dim previousValue As Usuario = Me._Usuario.Entity
                If ((Object.Equals(previousValue, value) = False) _
                            OrElse (Me._Usuario.HasLoadedOrAssignedValue = False)) Then
                    Me.SendPropertyChanging()
                    If (Not (previousValue) Is Nothing) Then
                        Me._Usuario.Entity = Nothing
                        previousValue.Emails.Remove(Me)
                    End If
                    Me._Usuario.Entity = value
                    If (Not (value) Is Nothing) Then
                        value.Emails.Add(Me)
                        ' As with PedidoIten, the key is copied straight into the field. A user
                        ' with CodUsuario 7 therefore sets _CodUsuario to 7, and clearing the
                        ' reference sets it to 0.
                        Me._CodUsuario = value.CodUsuario
                    Else
                        Me._CodUsuario = Nothing
                    End If
                    Me.SendPropertyChanged("Usuario")
                End If
            End Set
        End Property

        Public Event PropertyChanging As PropertyChangingEventHandler Implements INotifyPropertyChanging.PropertyChanging

        Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged

        ''' <summary>
        ''' LINQ to SQL listens for PropertyChanging to record the original values before an entity
        ''' is modified, so every setter raises this event before it writes. Overrides must still
        ''' raise the event.
        ''' </summary>
        Protected Overridable Sub SendPropertyChanging()
            RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
        End Sub

        ''' <summary>
        ''' A new PropertyChangedEventArgs is built for each call, so it carries the name of the
        ''' property that changed, unlike the shared changing args.
        ''' </summary>
        Protected Overridable Sub SendPropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
        End Sub

        ''' <summary>
        ''' The EntitySet calls this when an attachment is added, including during Assign. The call
        ''' raises PropertyChanging on this Email before the child's Email is pointed here.
        ''' </summary>
        Private Sub attach_EmailAnexos(ByVal entity As EmailAnexo)
            Me.SendPropertyChanging()
            entity.Email = Me
        End Sub

        ''' <summary>
        ''' The EntitySet calls this when an attachment is removed. The call clears the child's
        ''' Email so the child no longer refers to this row.
        ''' </summary>
        Private Sub detach_EmailAnexos(ByVal entity As EmailAnexo)
            Me.SendPropertyChanging()
            entity.Email = Nothing
        End Sub

        ''' <summary>
        ''' This recipient callback mirrors attach_EmailAnexos: adding a recipient to
        ''' EmailDestinatarios points its Email at this row.
        ''' </summary>
        Private Sub attach_EmailDestinatarios(ByVal entity As EmailDestinatario)
            Me.SendPropertyChanging()
            entity.Email = Me
        End Sub

        ''' <summary>
        ''' Removing a recipient from EmailDestinatarios clears its Email through this callback.
        ''' </summary>
        Private Sub detach_EmailDestinatarios(ByVal entity As EmailDestinatario)
            Me.SendPropertyChanging()
            entity.Email = Nothing
        End Sub
    End Class

    ''' <summary>
    ''' Properties here are matched to Email's properties by name only. Their types need not agree,
    ''' as QtdCreditos (Short against Nullable) and the Object-typed associations show.
    ''' </summary>
    Friend Class Email_Metadata

        Public Property CodEmail() As Integer

        Public Property CodPedidoItem() As Integer

        Public Property CodUsuario() As Integer

        <DisplayName("Nome Remetente")> _
        Public Property NomeRemetente() As String

        <DisplayName("Email Remetente")> _
        Public Property EmailRemetente() As String

        <DisplayName("Qtd Créditos")> _
        Public Property QtdCreditos() As Short

        ''' <summary>
        ''' ScaffoldColumn(False) keeps MensagemID out of scaffolded views. The same attribute hides
        ''' IPDestino, the audit dates, Usuario and PedidoIten.
        ''' </summary>
        <ScaffoldColumn(False)> _
        Public Property MensagemID() As String

        <DisplayName("Assunto")> _
        Public Property Assunto() As String

        <DisplayName("Data Envio")> _
        Public Property DataEnvio() As Date

        <ScaffoldColumn(False)> _
        Public Property IPDestino() As String

        ''' <summary>
        ''' Attribute order has no effect. DataInclusao and DataAlteracao both get a display name
        ''' and are both hidden from scaffolding.
        ''' </summary>
        <DisplayName("Data Inclusão")> _
        <ScaffoldColumn(False)> _
        Public Property DataInclusao() As Date

        <ScaffoldColumn(False)> _
        <DisplayName("Data Alteração")> _
        Public Property DataAlteracao() As Date

        <DisplayName("Ativo")> _
        Public Property indAtivo() As Boolean

        ''' <summary>
        ''' The three child associations (attachments, content and recipients) keep their
        ''' scaffolding and receive only display names. The two parent references further down are
        ''' hidden.
        ''' </summary>
        <DisplayName("Anexos")> _
        Public Property EmailAnexos() As Object

        <DisplayName("Conteúdo")> _
        Public Property EmailConteudo() As Object

        <DisplayName("Destinatários")> _
        Public Property EmailDestinatarios() As Object

        <ScaffoldColumn(False)> _
        Public Property Usuario() As Object

        <ScaffoldColumn(False)> _
        Public Property PedidoIten() As Object

    End Class

End Namespace
