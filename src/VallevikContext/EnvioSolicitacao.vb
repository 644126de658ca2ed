' Maps dbo.EnvioSolicitacao, one sent request for an EmailDestinatario, with a database-generated
' key, a Guid identifier, the send date and an optional confirmation date. Many rows may point at
' one EmailDestinatario through CodEmailDestinat. The EmailDestinatario setter moves this object
' between the parents' EnvioSolicitacaos collections and copies the parent's key. Setters raise
' PropertyChanging before each write and PropertyChanged after it so a DataContext can track
' edits, and the foreign key cannot be set directly once the reference is loaded or assigned.
Imports System.Data.Linq
Imports System.Data.Linq.Mapping
Imports System.ComponentModel
Imports System.ComponentModel.DataAnnotations

Namespace VallevikContext

    <Table(Name:="dbo.EnvioSolicitacao")>
    Public Class EnvioSolicitacao
        Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged

        Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)

        Private _CodEnvioSolic As Integer

        Private _CodEmailDestinat As Integer

        Private _Identificador As System.Guid

        Private _DataEnvioSolic As Date

        Private _DataConfirmacao As Nullable(Of Date)

        Private _EmailDestinatario As EntityRef(Of EmailDestinatario)

        Public Sub New()
            MyBase.New
            Me._EmailDestinatario = CType(Nothing, EntityRef(Of EmailDestinatario))
        End Sub

        ''' <summary>
        ''' Filled by the database on insert and read back by AutoSync.OnInsert; until the first
        ''' save it holds 0.
        ''' </summary>
        <Column(Storage:="_CodEnvioSolic", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true)> _
        Public Property CodEnvioSolic() As Integer
            Get
                Return Me._CodEnvioSolic
            End Get
            Set
                If ((Me._CodEnvioSolic = value) _
                            = false) Then
                    Me.SendPropertyChanging
                    Me._CodEnvioSolic = value
                    Me.SendPropertyChanged("CodEnvioSolic")
                End If
            End Set
        End Property

        <Column(Storage:="_CodEmailDestinat", DbType:="Int NOT NULL")>  _
        Public Property CodEmailDestinat() As Integer
            Get
                Return Me._CodEmailDestinat
            End Get
            Set
                If ((Me._CodEmailDestinat = value) _
                            = false) Then
                    ' Changing the foreign key while the reference is loaded or assigned throws,
                    ' because key and reference would disagree; assign EmailDestinatario instead.
                    If Me._EmailDestinatario.HasLoadedOrAssignedValue Then
                        Throw New ForeignKeyReferenceAlreadyHasValueException
                    End If
                    Me.SendPropertyChanging
                    Me._CodEmailDestinat = value
                    Me.SendPropertyChanged("CodEmailDestinat")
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

        ''' <summary>
        ''' SmallDateTime stores whole minutes only, so seconds are rounded on save and the value
        ''' read back can differ from the one set.
        ''' </summary>
        <Column(Storage:="_DataEnvioSolic", DbType:="SmallDateTime NOT NULL")>  _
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

        <Column(Storage:="_DataConfirmacao", DbType:="SmallDateTime")>  _
        Public Property DataConfirmacao() As Nullable(Of Date)
            Get
                Return Me._DataConfirmacao
            End Get
            Set
                ' Nullable.Equals is used because = on two Nullable values yields Nothing if
                ' either side is Nothing, while Equals treats two Nothing values as equal.
                If (Me._DataConfirmacao.Equals(value) = false) Then
                    Me.SendPropertyChanging
                    Me._DataConfirmacao = value
                    Me.SendPropertyChanged("DataConfirmacao")
                End If
            End Set
        End Property

        <Association(Name:="EmailDestinatario_EnvioSolicitacao", Storage:="_EmailDestinatario", ThisKey:="CodEmailDestinat", OtherKey:="CodEmailDestinat", IsForeignKey:=true)>  _
        Public Property EmailDestinatario() As EmailDestinatario
            Get
                Return Me._EmailDestinatario.Entity
            End Get
            Set
                Dim previousValue As EmailDestinatario = Me._EmailDestinatario.Entity
                ' Runs when the parent changes or was never loaded or assigned, so even a first
                ' assignment of Nothing is recorded.
                If ((Object.Equals(previousValue, value) = false)  _
                            OrElse (Me._EmailDestinatario.HasLoadedOrAssignedValue = false)) Then
                    Me.SendPropertyChanging
                    ' The reference is cleared before this object is removed from the old parent's
                    ' collection, so it no longer points at that parent during the removal.
                    If (Not (previousValue) Is Nothing) Then 
                        Me._EmailDestinatario.Entity = Nothing
                        previousValue.EnvioSolicitacaos.Remove(Me)
                    End If
                    Me._EmailDestinatario.Entity = value
                    If (Not (value) Is Nothing) Then 
                        ' Adding to the new parent's EnvioSolicitacaos keeps both sides
                        ' consistent. The key is then copied: a parent with CodEmailDestinat 5
                        ' sets this key to 5, and Nothing resets it to 0.
                        value.EnvioSolicitacaos.Add(Me)
                        Me._CodEmailDestinat = value.CodEmailDestinat
                    Else 
                        Me._CodEmailDestinat = CType(Nothing, Integer)
                    End If
                    Me.SendPropertyChanged("EmailDestinatario")
                End If
            End Set
        End Property

        Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged

        Public Event PropertyChanging As PropertyChangingEventHandler Implements INotifyPropertyChanging.PropertyChanging

        Protected Overridable Sub SendPropertyChanging()
            ' PropertyChangingEvent is VB's hidden backing field for the event and is Nothing
            ' while nobody listens, so the raise is skipped then.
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
