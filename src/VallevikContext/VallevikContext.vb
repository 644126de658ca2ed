' Maps database tables and query result rows to classes using LINQ to SQL attributes. The two
' table entities, ServicoContratado and UsuarioManutencao, raise PropertyChanging before each
' field write and PropertyChanged after it, so change tracking sees every edit. ServicoContratado
' keeps its CodPedidoItem key and its PedidoIten reference in step, and sets the back-reference on
' the other side. UsuarioManutencao owns an EntitySet of Permissao, and its attach and detach
' callbacks point each member back at the owner. The four result classes have no Table mapping and
' send no notifications: they only hold row values mapped by each Column's Storage field.
Imports System.ComponentModel
Imports System.ComponentModel.DataAnnotations
Imports System.Data.Linq
Imports System.Data.Linq.Mapping


Namespace VallevikContext

    ''' <summary>
    ''' Each instance is one row of dbo.ServicoContratado, keyed by the same CodPedidoItem that
    ''' links it to a single PedidoIten.
    ''' </summary>
    <Table(Name:="dbo.ServicoContratado")>  _
    Public Class ServicoContratado
        Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' One shared, read-only-in-practice instance is reused for every PropertyChanging event,
        ''' so no object is allocated per edit; because its property name is empty, listeners learn
        ''' that the entity is about to change but not which property.
        ''' </summary>
        Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
        
        ''' <summary>
        ''' This field is both the primary key and the foreign key of the PedidoIten association;
        ''' the PedidoIten setter writes it directly so that the CodPedidoItem guard is not
        ''' triggered.
        ''' </summary>
        Private _CodPedidoItem As Integer
        
        ''' <summary>
        ''' Both credit counts are SmallInt columns held as Short, so values must lie between -32768
        ''' and 32767; nothing here checks that the used count stays within the contracted count.
        ''' </summary>
        Private _QtdCreditosContratados As Short
        
        Private _QtdCreditosUtilizados As Short
        
        Private _DataInicioPeriodo As System.Nullable(Of Date)
        
        Private _DataFimPeriodo As System.Nullable(Of Date)
        
        Private _DataInclusao As Date
        
        Private _DataAlteracao As Date
        
        ''' <summary>
        ''' Holds the associated PedidoIten, either loaded from the database or assigned in code;
        ''' HasLoadedOrAssignedValue tells the two setters which state it is in.
        ''' </summary>
        Private _PedidoIten As EntityRef(Of PedidoIten)
        
        Public Sub New()
            MyBase.New
            ' Sets the EntityRef structure to its default value: empty, with
            ' HasLoadedOrAssignedValue false, so the key can still be set directly until a
            ' PedidoIten is loaded or assigned.
            Me._PedidoIten = CType(Nothing,EntityRef(Of PedidoIten))
        End Sub
        
        <Column(Storage:="_CodPedidoItem", DbType:="Int NOT NULL", IsPrimaryKey:=true)>  _
        Public Property CodPedidoItem() As Integer
            Get
                Return Me._CodPedidoItem
            End Get
            Set
                ' Equal values return early, so setting the same key raises no events and marks
                ' nothing as changed.
                If ((Me._CodPedidoItem = value)  _
                            = false) Then
                    ' Once a PedidoIten is loaded or assigned, a direct key change would leave the
                    ' key and the reference pointing at different rows; the key must then change
                    ' through the PedidoIten property, and this path throws instead.
                    If Me._PedidoIten.HasLoadedOrAssignedValue Then
                        Throw New ForeignKeyReferenceAlreadyHasValueException()
                    End If
                    ' PropertyChanging comes before the write so that a tracker listening to it
                    ' can record the entity's original state before the field changes.
                    Me.SendPropertyChanging
                    Me._CodPedidoItem = value
                    Me.SendPropertyChanged("CodPedidoItem")
                End If
            End Set
        End Property
        
        <Column(Storage:="_QtdCreditosContratados", DbType:="SmallInt NOT NULL")>  _
        Public Property QtdCreditosContratados() As Short
            Get
                Return Me._QtdCreditosContratados
            End Get
            Set
                ' The same compare, notify, assign and notify pattern as CodPedidoItem applies,
                ' without the foreign key guard.
                If ((Me._QtdCreditosContratados = value)  _
                            = false) Then
                    Me.SendPropertyChanging
                    Me._QtdCreditosContratados = value
                    Me.SendPropertyChanged("QtdCreditosContratados")
                End If
            End Set
        End Property
        
        <Column(Storage:="_QtdCreditosUtilizados", DbType:="SmallInt NOT NULL")>  _
        Public Property QtdCreditosUtilizados() As Short
            Get
                Return Me._QtdCreditosUtilizados
            End Get
            Set
                ' QtdCreditosUtilizados is independent of QtdCreditosContratados here, so any
                ' ordering between the two counts must be enforced by the callers.
                If ((Me._QtdCreditosUtilizados = value)  _
                            = false) Then
                    Me.SendPropertyChanging
                    Me._QtdCreditosUtilizados = value
                    Me.SendPropertyChanged("QtdCreditosUtilizados")
                End If
            End Set
        End Property
        
        <Column(Storage:="_DataInicioPeriodo", DbType:="DateTime")>  _
        Public Property DataInicioPeriodo() As System.Nullable(Of Date)
            Get
                Return Me._DataInicioPeriodo
            End Get
            Set
                ' Nullable Equals treats two Nothing values as equal and Nothing against a date as
                ' different, so clearing a set date or setting a cleared one both count as
                ' changes.
                If (Me._DataInicioPeriodo.Equals(value) = false) Then
                    Me.SendPropertyChanging
                    Me._DataInicioPeriodo = value
                    Me.SendPropertyChanged("DataInicioPeriodo")
                End If
            End Set
        End Property
        
        <Column(Storage:="_DataFimPeriodo", DbType:="DateTime")>  _
        Public Property DataFimPeriodo() As System.Nullable(Of Date)
            Get
                Return Me._DataFimPeriodo
            End Get
            Set
                ' Like DataInicioPeriodo, this column accepts NULL; no check relates the end of
                ' the period to its start.
                If (Me._DataFimPeriodo.Equals(value) = false) Then
                    Me.SendPropertyChanging
                    Me._DataFimPeriodo = value
                    Me.SendPropertyChanged("DataFimPeriodo")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' SmallDateTime in SQL Server covers 1900-01-01 through 2079-06-06 at minute precision,
        ''' and a Date left at its default of 0001-01-01 lies outside that range, so this field
        ''' needs a real value before the row is written.
        ''' </summary>
        <Column(Storage:="_DataInclusao", DbType:="SmallDateTime NOT NULL")>  _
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
        
        ''' <summary>
        ''' The same SmallDateTime range and precision apply here; seconds in the assigned value are
        ''' not kept by the column.
        ''' </summary>
        <Column(Storage:="_DataAlteracao", DbType:="SmallDateTime NOT NULL")>  _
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
        ''' Keys the one-to-one link by CodPedidoItem on both sides, and marks this side as the
        ''' foreign key holder, so saving this row depends on the referenced PedidoIten.
        ''' </summary>
        <Association(Name:="PedidoIten_ServicoContratado", Storage:="_PedidoIten", ThisKey:="CodPedidoItem", OtherKey:="CodPedidoItem", IsForeignKey:=true)>  _
        Public Property PedidoIten() As PedidoIten
            Get
                Return Me._PedidoIten.Entity
            End Get
            Set
                ' The old value is captured first so that the old PedidoIten can still be detached
                ' after this side's reference is overwritten.
                Dim previousValue As PedidoIten = Me._PedidoIten.Entity
                ' The body also runs when nothing is loaded or assigned, so assigning Nothing the
                ' first time still marks the reference as assigned and raises the events.
                If ((Object.Equals(previousValue, value) = false)  _
                            OrElse (Me._PedidoIten.HasLoadedOrAssignedValue = false)) Then
                    Me.SendPropertyChanging
                    ' This side is cleared before the old item's back-reference, so the old item
                    ' is fully unlinked before the new one is attached.
                    If (Not (previousValue) Is Nothing) Then
                        Me._PedidoIten.Entity = Nothing
                        previousValue.ServicoContratado = Nothing
                    End If
                    ' From here HasLoadedOrAssignedValue is true, which is why the key below is
                    ' written to the field: calling the CodPedidoItem property would now throw.
                    Me._PedidoIten.Entity = value
                    If (Not (value) Is Nothing) Then
                        ' Sets the back-reference and copies the key; for example, assigning an
                        ' item whose CodPedidoItem is 7 sets _CodPedidoItem to 7 and makes that
                        ' item's ServicoContratado this instance.
                        value.ServicoContratado = Me
                        Me._CodPedidoItem = value.CodPedidoItem
                    Else
                        ' Clearing the reference sets the key to the Integer default, so after
                        ' assigning Nothing the key reads 0.
                        Me._CodPedidoItem = CType(Nothing,Integer)
                    End If
                    Me.SendPropertyChanged("PedidoIten")
                End If
            End Set
        End Property
        
        Public Event PropertyChanging As PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging
        
        Public Event PropertyChanged As PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Overridable so a derived class can add behaviour around change notification; every
        ''' setter above calls it before writing a field.
        ''' </summary>
        Protected Overridable Sub SendPropertyChanging()
            ' PropertyChangingEvent is the backing field VB generates for the event; it is Nothing
            ' while no handler is attached, and in that case nothing is raised.
            If ((Me.PropertyChangingEvent Is Nothing)  _
                        = false) Then
                RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
            End If
        End Sub
        
        ''' <summary>
        ''' A new PropertyChangedEventArgs carries the property name, unlike the shared empty args
        ''' used for PropertyChanging; with no subscribers, no args object is created.
        ''' </summary>
        Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
            If ((Me.PropertyChangedEvent Is Nothing)  _
                        = false) Then
                RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class
    
    ''' <summary>
    ''' A plain row holder with no Table mapping and no change events; rows are filled through the
    ''' Storage fields named in each Column attribute.
    ''' </summary>
    Public Class procSaldoPorUsuarioResult
        
        Private _Periodo As Short
        
        Private _Intervalo As String
        
        Private _Creditos As Short
        
        ''' <summary>
        ''' Periodo and Creditos are SmallInt NOT NULL columns held as Short, so a NULL in either
        ''' would not fit this type.
        ''' </summary>
        <Column(Storage:="_Periodo", DbType:="SmallInt NOT NULL")>  _
        Public Property Periodo() As Short
            Get
                Return Me._Periodo
            End Get
            Set
                If ((Me._Periodo = value)  _
                            = false) Then
                    Me._Periodo = value
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' The column is at most six characters and declared non-null; the setter itself still
        ''' accepts Nothing.
        ''' </summary>
        <Column(Storage:="_Intervalo", DbType:="VarChar(6) NOT NULL", CanBeNull:=false)>  _
        Public Property Intervalo() As String
            Get
                Return Me._Intervalo
            End Get
            Set
                ' String.Equals accepts Nothing on either side, so comparing against an unset
                ' field does not throw.
                If (String.Equals(Me._Intervalo, value) = false) Then
                    Me._Intervalo = value
                End If
            End Set
        End Property
        
        <Column(Storage:="_Creditos", DbType:="SmallInt NOT NULL")>  _
        Public Property Creditos() As Short
            Get
                Return Me._Creditos
            End Get
            Set
                If ((Me._Creditos = value)  _
                            = false) Then
                    Me._Creditos = value
                End If
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' A row holder of the same kind, with non-nullable types throughout because every mapped
    ''' column is NOT NULL.
    ''' </summary>
    Public Class procObterPedidoAtualResult
        
        Private _CodPedido As Integer
        
        Private _CodUsuario As Integer
        
        Private _CodSituacaoPedido As Byte
        
        Private _Valor As Decimal
        
        Private _DataInclusao As Date
        
        Private _DataAlteracao As Date
        
        <Column(Storage:="_CodPedido", DbType:="Int NOT NULL")>  _
        Public Property CodPedido() As Integer
            Get
                Return Me._CodPedido
            End Get
            Set
                If ((Me._CodPedido = value)  _
                            = false) Then
                    Me._CodPedido = value
                End If
            End Set
        End Property
        
        <Column(Storage:="_CodUsuario", DbType:="Int NOT NULL")>  _
        Public Property CodUsuario() As Integer
            Get
                Return Me._CodUsuario
            End Get
            Set
                If ((Me._CodUsuario = value)  _
                            = false) Then
                    Me._CodUsuario = value
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' A TinyInt column held as Byte, so its values range from 0 to 255.
        ''' </summary>
        <Column(Storage:="_CodSituacaoPedido", DbType:="TinyInt NOT NULL")>  _
        Public Property CodSituacaoPedido() As Byte
            Get
                Return Me._CodSituacaoPedido
            End Get
            Set
                If ((Me._CodSituacaoPedido = value)  _
                            = false) Then
                    Me._CodSituacaoPedido = value
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Money maps to Decimal, which keeps the four decimal places of the column without
        ''' floating-point rounding.
        ''' </summary>
        <Column(Storage:="_Valor", DbType:="Money NOT NULL")>  _
        Public Property Valor() As Decimal
            Get
                Return Me._Valor
            End Get
            Set
                If ((Me._Valor = value)  _
                            = false) Then
                    Me._Valor = value
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Unlike ServicoContratado, these dates are DateTime columns, so seconds and fractions are
        ''' kept.
        ''' </summary>
        <Column(Storage:="_DataInclusao", DbType:="DateTime NOT NULL")>  _
        Public Property DataInclusao() As Date
            Get
                Return Me._DataInclusao
            End Get
            Set
                If ((Me._DataInclusao = value)  _
                            = false) Then
                    Me._DataInclusao = value
                End If
            End Set
        End Property
        
        <Column(Storage:="_DataAlteracao", DbType:="DateTime NOT NULL")>  _
        Public Property DataAlteracao() As Date
            Get
                Return Me._DataAlteracao
            End Get
            Set
                If ((Me._DataAlteracao = value)  _
                            = false) Then
                    Me._DataAlteracao = value
                End If
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Every field is nullable, so a NULL in any column becomes Nothing instead of failing to fit a
    ''' value type.
    ''' </summary>
    Public Class procBuscarEmailResult
        
        Private _Linha As System.Nullable(Of Integer)
        
        Private _CodEmail As System.Nullable(Of Integer)
        
        Private _CodUsuario As System.Nullable(Of Integer)
        
        Private _DataEnvio As System.Nullable(Of Date)
        
        Private _RemetenteNome As String
        
        Private _RemetenteEmail As String
        
        Private _DestinatarioNome As String
        
        Private _DestinatarioEmail As String
        
        Private _Assunto As String
        
        Private _Destinatarios As System.Nullable(Of Byte)
        
        Private _Anexos As System.Nullable(Of Byte)
        
        Private _Entregue As System.Nullable(Of Boolean)
        
        Private _AnexoLido As System.Nullable(Of Boolean)
        
        Private _ConteudoLido As System.Nullable(Of Boolean)
        
        Private _Direcao As System.Nullable(Of Byte)
        
        ''' <summary>
        ''' The setters compare with Nullable Equals, so two Nothing values count as equal and the
        ''' field is left untouched.
        ''' </summary>
        <Column(Storage:="_Linha", DbType:="Int")>  _
        Public Property Linha() As System.Nullable(Of Integer)
            Get
                Return Me._Linha
            End Get
            Set
                If (Me._Linha.Equals(value) = false) Then
                    Me._Linha = value
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' CodEmail is an Int here, held as Nullable(Of Integer).
        ''' </summary>
        <Column(Storage:="_CodEmail", DbType:="Int")>  _
        Public Property CodEmail() As System.Nullable(Of Integer)
            Get
                Return Me._CodEmail
            End Get
            Set
                If (Me._CodEmail.Equals(value) = false) Then
                    Me._CodEmail = value
                End If
            End Set
        End Property
        
        <Column(Storage:="_CodUsuario", DbType:="Int")>  _
        Public Property CodUsuario() As System.Nullable(Of Integer)
            Get
                Return Me._CodUsuario
            End Get
            Set
                If (Me._CodUsuario.Equals(value) = false) Then
                    Me._CodUsuario = value
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' SmallDateTime values come back at minute precision.
        ''' </summary>
        <Column(Storage:="_DataEnvio", DbType:="SmallDateTime")>  _
        Public Property DataEnvio() As System.Nullable(Of Date)
            Get
                Return Me._DataEnvio
            End Get
            Set
                If (Me._DataEnvio.Equals(value) = false) Then
                    Me._DataEnvio = value
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' The four name and address fields and Assunto share the VarChar(255) type and the
        ''' String.Equals compare.
        ''' </summary>
        <Column(Storage:="_RemetenteNome", DbType:="VarChar(255)")>  _
        Public Property RemetenteNome() As String
            Get
                Return Me._RemetenteNome
            End Get
            Set
                If (String.Equals(Me._RemetenteNome, value) = false) Then
                    Me._RemetenteNome = value
                End If
            End Set
        End Property
        
        <Column(Storage:="_RemetenteEmail", DbType:="VarChar(255)")>  _
        Public Property RemetenteEmail() As String
            Get
                Return Me._RemetenteEmail
            End Get
            Set
                If (String.Equals(Me._RemetenteEmail, value) = false) Then
                    Me._RemetenteEmail = value
                End If
            End Set
        End Property
        
        <Column(Storage:="_DestinatarioNome", DbType:="VarChar(255)")>  _
        Public Property DestinatarioNome() As String
            Get
                Return Me._DestinatarioNome
            End Get
            Set
                If (String.Equals(Me._DestinatarioNome, value) = false) Then
                    Me._DestinatarioNome = value
                End If
            End Set
        End Property
        
        <Column(Storage:="_DestinatarioEmail", DbType:="VarChar(255)")>  _
        Public Property DestinatarioEmail() As String
            Get
                Return Me._DestinatarioEmail
            End Get
            Set
                If (String.Equals(Me._DestinatarioEmail, value) = false) Then
                    Me._DestinatarioEmail = value
                End If
            End Set
        End Property
        
        <Column(Storage:="_Assunto", DbType:="VarChar(255)")>  _
        Public Property Assunto() As String
            Get
                Return Me._Assunto
            End Get
            Set
                If (String.Equals(Me._Assunto, value) = false) Then
                    Me._Assunto = value
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Destinatarios and Anexos are TinyInt columns, so each holds a count from 0 to 255 or
        ''' Nothing.
        ''' </summary>
        <Column(Storage:="_Destinatarios", DbType:="TinyInt")>  _
        Public Property Destinatarios() As System.Nullable(Of Byte)
            Get
                Return Me._Destinatarios
            End Get
            Set
                If (Me._Destinatarios.Equals(value) = false) Then
                    Me._Destinatarios = value
                End If
            End Set
        End Property
        
        <Column(Storage:="_Anexos", DbType:="TinyInt")>  _
        Public Property Anexos() As System.Nullable(Of Byte)
            Get
                Return Me._Anexos
            End Get
            Set
                If (Me._Anexos.Equals(value) = false) Then
                    Me._Anexos = value
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Entregue, AnexoLido and ConteudoLido are Bit columns held as three-state values: True,
        ''' False, or Nothing for NULL.
        ''' </summary>
        <Column(Storage:="_Entregue", DbType:="Bit")>  _
        Public Property Entregue() As System.Nullable(Of Boolean)
            Get
                Return Me._Entregue
            End Get
            Set
                If (Me._Entregue.Equals(value) = false) Then
                    Me._Entregue = value
                End If
            End Set
        End Property
        
        <Column(Storage:="_AnexoLido", DbType:="Bit")>  _
        Public Property AnexoLido() As System.Nullable(Of Boolean)
            Get
                Return Me._AnexoLido
            End Get
            Set
                If (Me._AnexoLido.Equals(value) = false) Then
                    Me._AnexoLido = value
                End If
            End Set
        End Property
        
        <Column(Storage:="_ConteudoLido", DbType:="Bit")>  _
        Public Property ConteudoLido() As System.Nullable(Of Boolean)
            Get
                Return Me._ConteudoLido
            End Get
            Set
                If (Me._ConteudoLido.Equals(value) = false) Then
                    Me._ConteudoLido = value
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Direcao is a TinyInt held as Nullable(Of Byte); its meaning is not defined in this
        ''' class.
        ''' </summary>
        <Column(Storage:="_Direcao", DbType:="TinyInt")>  _
        Public Property Direcao() As System.Nullable(Of Byte)
            Get
                Return Me._Direcao
            End Get
            Set
                If (Me._Direcao.Equals(value) = false) Then
                    Me._Direcao = value
                End If
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Has the same columns as procBuscarEmailResult except CodEmail, which is a BigInt held as
    ''' Long, so the two result types cannot be used in place of each other.
    ''' </summary>
    Public Class procBuscarEmailDestinatarioIndividualResult
        
        Private _Linha As System.Nullable(Of Integer)
        
        Private _CodEmail As System.Nullable(Of Long)
        
        Private _CodUsuario As System.Nullable(Of Integer)
        
        Private _DataEnvio As System.Nullable(Of Date)
        
        Private _RemetenteNome As String
        
        Private _RemetenteEmail As String
        
        Private _DestinatarioNome As String
        
        Private _DestinatarioEmail As String
        
        Private _Assunto As String
        
        Private _Destinatarios As System.Nullable(Of Byte)
        
        Private _Anexos As System.Nullable(Of Byte)
        
        Private _Entregue As System.Nullable(Of Boolean)
        
        Private _AnexoLido As System.Nullable(Of Boolean)
        
        Private _ConteudoLido As System.Nullable(Of Boolean)
        
        Private _Direcao As System.Nullable(Of Byte)
        
        <Column(Storage:="_Linha", DbType:="Int")>  _
        Public Property Linha() As System.Nullable(Of Integer)
            Get
                Return Me._Linha
            End Get
            Set
                If (Me._Linha.Equals(value) = false) Then
                    Me._Linha = value
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' A BigInt can exceed the Integer range, which is why this key is held as Long.
        ''' </summary>
        <Column(Storage:="_CodEmail", DbType:="BigInt")>  _
        Public Property CodEmail() As System.Nullable(Of Long)
            Get
                Return Me._CodEmail
            End Get
            Set
                If (Me._CodEmail.Equals(value) = false) Then
                    Me._CodEmail = value
                End If
            End Set
        End Property
        
        <Column(Storage:="_CodUsuario", DbType:="Int")>  _
        Public Property CodUsuario() As System.Nullable(Of Integer)
            Get
                Return Me._CodUsuario
            End Get
            Set
                If (Me._CodUsuario.Equals(value) = false) Then
                    Me._CodUsuario = value
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Like the other result class, DataEnvio is SmallDateTime, nullable, and kept at minute
        ''' precision.
        ''' </summary>
        <Column(Storage:="_DataEnvio", DbType:="SmallDateTime")>  _
        Public Property DataEnvio() As System.Nullable(Of Date)
            Get
                Return Me._DataEnvio
            End Get
            Set
                If (Me._DataEnvio.Equals(value) = false) Then
                    Me._DataEnvio = value
                End If
            End Set
        End Property
        
        <Column(Storage:="_RemetenteNome", DbType:="VarChar(255)")>  _
        Public Property RemetenteNome() As String
            Get
                Return Me._RemetenteNome
            End Get
            Set
                If (String.Equals(Me._RemetenteNome, value) = false) Then
                    Me._RemetenteNome = value
                End If
            End Set
        End Property
        
        <Column(Storage:="_RemetenteEmail", DbType:="VarChar(255)")>  _
        Public Property RemetenteEmail() As String
            Get
                Return Me._RemetenteEmail
            End Get
            Set
                If (String.Equals(Me._RemetenteEmail, value) = false) Then
                    Me._RemetenteEmail = value
                End If
            End Set
        End Property
        
        <Column(Storage:="_DestinatarioNome", DbType:="VarChar(255)")>  _
        Public Property DestinatarioNome() As String
            Get
                Return Me._DestinatarioNome
            End Get
            Set
                If (String.Equals(Me._DestinatarioNome, value) = false) Then
                    Me._DestinatarioNome = value
                End If
            End Set
        End Property
        
        <Column(Storage:="_DestinatarioEmail", DbType:="VarChar(255)")>  _
        Public Property DestinatarioEmail() As String
            Get
                Return Me._DestinatarioEmail
            End Get
            Set
                If (String.Equals(Me._DestinatarioEmail, value) = false) Then
                    Me._DestinatarioEmail = value
                End If
            End Set
        End Property
        
        <Column(Storage:="_Assunto", DbType:="VarChar(255)")>  _
        Public Property Assunto() As String
            Get
                Return Me._Assunto
            End Get
            Set
                If (String.Equals(Me._Assunto, value) = false) Then
                    Me._Assunto = value
                End If
            End Set
        End Property
        
        <Column(Storage:="_Destinatarios", DbType:="TinyInt")>  _
        Public Property Destinatarios() As System.Nullable(Of Byte)
            Get
                Return Me._Destinatarios
            End Get
            Set
                If (Me._Destinatarios.Equals(value) = false) Then
                    Me._Destinatarios = value
                End If
            End Set
        End Property
        
        <Column(Storage:="_Anexos", DbType:="TinyInt")>  _
        Public Property Anexos() As System.Nullable(Of Byte)
            Get
                Return Me._Anexos
            End Get
            Set
                If (Me._Anexos.Equals(value) = false) Then
                    Me._Anexos = value
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' The three Bit flags behave as in procBuscarEmailResult: Nothing stands for NULL.
        ''' </summary>
        <Column(Storage:="_Entregue", DbType:="Bit")>  _
        Public Property Entregue() As System.Nullable(Of Boolean)
            Get
                Return Me._Entregue
            End Get
            Set
                If (Me._Entregue.Equals(value) = false) Then
                    Me._Entregue = value
                End If
            End Set
        End Property
        
        <Column(Storage:="_AnexoLido", DbType:="Bit")>  _
        Public Property AnexoLido() As System.Nullable(Of Boolean)
            Get
                Return Me._AnexoLido
            End Get
            Set
                If (Me._AnexoLido.Equals(value) = false) Then
                    Me._AnexoLido = value
                End If
            End Set
        End Property
        
        <Column(Storage:="_ConteudoLido", DbType:="Bit")>  _
        Public Property ConteudoLido() As System.Nullable(Of Boolean)
            Get
                Return Me._ConteudoLido
            End Get
            Set
                If (Me._ConteudoLido.Equals(value) = false) Then
                    Me._ConteudoLido = value
                End If
            End Set
        End Property
        
        <Column(Storage:="_Direcao", DbType:="TinyInt")>  _
        Public Property Direcao() As System.Nullable(Of Byte)
            Get
                Return Me._Direcao
            End Get
            Set
                If (Me._Direcao.Equals(value) = false) Then
                    Me._Direcao = value
                End If
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Validation and display annotations for the properties are read from
    ''' UsuarioManutencao_Metadata through MetadataTypeAttribute, and DisplayName supplies the label
    ''' shown for the class.
    ''' </summary>
    <MetadataTypeAttribute(GetType(UsuarioManutencao_Metadata)),  _
     Table(Name:="dbo.UsuarioManutencao"),  _
     DisplayName("Usuários - Manutenção")>  _
    Public Class UsuarioManutencao
        Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' As in ServicoContratado, one shared empty-name args instance serves every
        ''' PropertyChanging event.
        ''' </summary>
        Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
        
        Private _CodUsuarioManutencao As Integer
        
        Private _NomeUsuario As String
        
        Private _EmailUsuario As String
        
        Private _Senha As String
        
        Private _IndAtivo As Boolean

        ''' <summary>
        ''' Holds the Permissao rows whose CodUsuarioManutencao matches this user, per the
        ''' association below.
        ''' </summary>
        Private _Permissaos As EntitySet(Of Permissao)

        Public Sub New()
            MyBase.New
            ' The two callbacks run whenever a Permissao is added to or removed from the set, and
            ' they keep each member's UsuarioManutencao reference in step with membership.
            Me._Permissaos = New EntitySet(Of Permissao)(AddressOf Me.attach_Permissaos, AddressOf Me.detach_Permissaos)
        End Sub

        ''' <summary>
        ''' The database assigns the value through IDENTITY on insert, and AutoSync OnInsert reads
        ''' it back into this field once the insert completes, so a new instance reads 0 until then.
        ''' </summary>
        <Column(Storage:="_CodUsuarioManutencao", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true)>  _
        Public Property CodUsuarioManutencao() As Integer
            Get
                Return Me._CodUsuarioManutencao
            End Get
            Set
                ' The setter still notifies, so a value read back from the database goes through
                ' the same change path as an edit.
                If ((Me._CodUsuarioManutencao = value) = false) Then
                    Me.SendPropertyChanging()
                    Me._CodUsuarioManutencao = value
                    Me.SendPropertyChanged("CodUsuarioManutencao")
                End If
            End Set
        End Property

        ''' <summary>
        ''' CanBeNull False and NOT NULL mark the column as required; the setter itself accepts
        ''' Nothing without complaint.
        ''' </summary>
        <Column(Storage:="_NomeUsuario", DbType:="VarChar(250) NOT NULL", CanBeNull:=false)>  _
        Public Property NomeUsuario() As String
            Get
                Return Me._NomeUsuario
            End Get
            Set
                If (String.Equals(Me._NomeUsuario, value) = false) Then
                    Me.SendPropertyChanging()
                    Me._NomeUsuario = value
                    Me.SendPropertyChanged("NomeUsuario")
                End If
            End Set
        End Property

        ''' <summary>
        ''' The same compare and notify pattern as NomeUsuario applies, with the column limited to
        ''' 250 characters.
        ''' </summary>
        <Column(Storage:="_EmailUsuario", DbType:="VarChar(250) NOT NULL", CanBeNull:=false)>  _
        Public Property EmailUsuario() As String
            Get
                Return Me._EmailUsuario
            End Get
            Set
                If (String.Equals(Me._EmailUsuario, value) = false) Then
                    Me.SendPropertyChanging()
                    Me._EmailUsuario = value
                    Me.SendPropertyChanged("EmailUsuario")
                End If
            End Set
        End Property

        ''' <summary>
        ''' Stores exactly the string assigned, up to 150 characters; nothing in this class
        ''' transforms the value.
        ''' </summary>
        <Column(Storage:="_Senha", DbType:="VarChar(150) NOT NULL", CanBeNull:=false)>  _
        Public Property Senha() As String
            Get
                Return Me._Senha
            End Get
            Set
                If (String.Equals(Me._Senha, value) = false) Then
                    Me.SendPropertyChanging()
                    Me._Senha = value
                    Me.SendPropertyChanged("Senha")
                End If
            End Set
        End Property

        ''' <summary>
        ''' A Bit NOT NULL column held as Boolean, defaulting to False on a new instance until it is
        ''' set.
        ''' </summary>
        <Column(Storage:="_IndAtivo", DbType:="Bit NOT NULL")>  _
        Public Property IndAtivo() As Boolean
            Get
                Return Me._IndAtivo
            End Get
            Set
                If ((Me._IndAtivo = value) = false) Then
                    Me.SendPropertyChanging()
                    Me._IndAtivo = value
                    Me.SendPropertyChanged("IndAtivo")
                End If
            End Set
        End Property

        ''' <summary>
        ''' The user holds the key, and each Permissao carries CodUsuarioManutencao as its foreign
        ''' key; unlike the PedidoIten link, this side is not IsForeignKey.
        ''' </summary>
        <Association(Name:="UsuarioManutencao_Permissao", Storage:="_Permissaos", ThisKey:="CodUsuarioManutencao", OtherKey:="CodUsuarioManutencao")>  _
        Public Property Permissaos() As EntitySet(Of Permissao)
            Get
                Return Me._Permissaos
            End Get
            Set
                ' Assign replaces the set's contents with the given items instead of replacing the
                ' EntitySet, so the attach and detach callbacks stay wired.
                Me._Permissaos.Assign(value)
            End Set
        End Property
        
        Public Event PropertyChanging As PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging
        
        Public Event PropertyChanged As PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Called by every setter and by both set callbacks, so any membership change also marks
        ''' this user as changing.
        ''' </summary>
        Protected Overridable Sub SendPropertyChanging()
            If ((Me.PropertyChangingEvent Is Nothing)  _
                        = false) Then
                RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
            End If
        End Sub
        
        ''' <summary>
        ''' Raises PropertyChanged with the property's name once the field holds its new value.
        ''' </summary>
        Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
            If ((Me.PropertyChangedEvent Is Nothing)  _
                        = false) Then
                RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
            End If
        End Sub

        ''' <summary>
        ''' Sets the back-reference on an added Permissao, whose own setter can update its key;
        ''' notifying first lets the tracker see this user as changing.
        ''' </summary>
        Private Sub attach_Permissaos(ByVal entity As Permissao)
            Me.SendPropertyChanging
            entity.UsuarioManutencao = Me
        End Sub

        ''' <summary>
        ''' Clears the back-reference on a removed Permissao, so the removed item no longer points
        ''' at this user.
        ''' </summary>
        Private Sub detach_Permissaos(ByVal entity As Permissao)
            Me.SendPropertyChanging
            entity.UsuarioManutencao = Nothing
        End Sub
    End Class

End Namespace
