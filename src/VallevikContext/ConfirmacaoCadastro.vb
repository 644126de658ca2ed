' Maps a row of dbo.ConfirmacaoCadastro for LINQ to SQL, with one confirmation record per user.
' CodUsuario is both the primary key and the foreign key to Usuario, alongside a Guid identifier,
' the send date and an optional confirmation date. Every setter raises PropertyChanging before
' writing its field and PropertyChanged after, which is how a DataContext tracks edits. The key
' and the Usuario reference are kept in step: assigning Usuario copies its key, and the key cannot
' change once the reference is loaded or assigned.
Imports System.Data.Linq
Imports System.Data.Linq.Mapping
Imports System.ComponentModel
Imports System.ComponentModel.DataAnnotations

Namespace VallevikContext

    <Table(Name:="dbo.ConfirmacaoCadastro")>
    Public Class ConfirmacaoCadastro
        Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged

        ''' <summary>
        ''' One shared instance serves every PropertyChanging raise, since the event carries no
        ''' property name, so no allocation is made per change.
        ''' </summary>
        Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)

        Private _CodUsuario As Integer

        Private _Identificador As System.Guid

        Private _DataEnvioSolic As Date

        Private _DataConfirmacao As Nullable(Of Date)

        Private _Usuario As EntityRef(Of Usuario)

        Public Sub New()
            MyBase.New
            ' A default EntityRef has no loaded or assigned value, so CodUsuario may be set
            ' directly until Usuario is read or assigned.
            Me._Usuario = CType(Nothing, EntityRef(Of Usuario))
        End Sub

        <Column(Storage:="_CodUsuario", DbType:="Int NOT NULL", IsPrimaryKey:=true)>  _
        Public Property CodUsuario() As Integer
            Get
                Return Me._CodUsuario
            End Get
            Set
                ' Equal values are a no-op with no events. Otherwise, changing the key after the
                ' Usuario reference is loaded or assigned throws, because key and reference would
                ' disagree; assign Usuario instead.
                If ((Me._CodUsuario = value)  _
                            = false) Then 
                    If Me._Usuario.HasLoadedOrAssignedValue Then
                        Throw New ForeignKeyReferenceAlreadyHasValueException
                    End If
                    Me.SendPropertyChanging
                    Me._CodUsuario = value
                    Me.SendPropertyChanged("CodUsuario")
                End If
            End Set
        End Property

        <Column(Storage:="_Identificador", DbType:="UniqueIdentifier NOT NULL")>  _
        Public Property Identificador() As System.Guid
            Get
                Return Me._Identificador
            End Get
            Set
                If ((Me._Identificador = value)  _
                            = false) Then
                    Me.SendPropertyChanging
                    Me._Identificador = value
                    Me.SendPropertyChanged("Identificador")
                End If
            End Set
        End Property

        <Column(Storage:="_DataEnvioSolic", DbType:="DateTime NOT NULL")>  _
        Public Property DataEnvioSolic() As Date
            Get
                Return Me._DataEnvioSolic
            End Get
            Set
                If ((Me._DataEnvioSolic = value)  _
                            = false) Then
                    Me.SendPropertyChanging
                    Me._DataEnvioSolic = value
                    Me.SendPropertyChanged("DataEnvioSolic")
                End If
            End Set
        End Property

        <Column(Storage:="_DataConfirmacao", DbType:="DateTime")>  _
        Public Property DataConfirmacao() As Nullable(Of Date)
            Get
                Return Me._DataConfirmacao
            End Get
            Set
                ' Nullable.Equals is used because VB's = on a Nullable yields Nothing when either
                ' side is Nothing, while Equals treats two Nothing values as equal.
                If (Me._DataConfirmacao.Equals(value) = false) Then
                    Me.SendPropertyChanging
                    Me._DataConfirmacao = value
                    Me.SendPropertyChanged("DataConfirmacao")
                End If
            End Set
        End Property

        <Association(Name:="Usuario_ConfirmacaoCadastro", Storage:="_Usuario", ThisKey:="CodUsuario", OtherKey:="CodUsuario", IsForeignKey:=true)>  _
        Public Property Usuario() As Usuario
            Get
                Return Me._Usuario.Entity
            End Get
            Set
                Dim previousValue As Usuario = Me._Usuario.Entity
                ' Runs when the target differs, or when the reference was never loaded or
                ' assigned, so even assigning Nothing to a fresh object is recorded as an explicit
                ' value.
                If ((Object.Equals(previousValue, value) = false)  _
                            OrElse (Me._Usuario.HasLoadedOrAssignedValue = false)) Then
                    Me.SendPropertyChanging
                    ' This side's reference is cleared before the old user's back-reference, so
                    ' neither object points at the other afterwards.
                    If (Not (previousValue) Is Nothing) Then 
                        Me._Usuario.Entity = Nothing
                        previousValue.ConfirmacaoCadastro = Nothing
                    End If
                    Me._Usuario.Entity = value
                    If (Not (value) Is Nothing) Then 
                        value.ConfirmacaoCadastro = Me
                        ' The key follows the new entity: a user whose CodUsuario is 7 sets this
                        ' key to 7, and assigning Nothing resets it to 0.
                        Me._CodUsuario = value.CodUsuario
                    Else 
                        Me._CodUsuario = CType(Nothing, Integer)
                    End If
                    Me.SendPropertyChanged("Usuario")
                End If
            End Set
        End Property

        Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged

        Public Event PropertyChanging As PropertyChangingEventHandler Implements INotifyPropertyChanging.PropertyChanging

        Protected Overridable Sub SendPropertyChanging()
            ' PropertyChangingEvent is the event's hidden backing field and is Nothing while no
            ' handler is attached, so the raise is skipped then.
            If ((Me.PropertyChangingEvent Is Nothing) _
                        = false) Then
                RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
            End If
        End Sub

        Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
            If ((Me.PropertyChangedEvent Is Nothing) _
                        = false) Then
                RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class

End Namespace
