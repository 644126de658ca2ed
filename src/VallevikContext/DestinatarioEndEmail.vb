' Maps a row of dbo.DestinatarioEndEmail, an e-mail address with inclusion and change dates. It
' exposes the EmailDestinatario rows that reference it through CodDestinatEndEmail. Scalar setters
' raise PropertyChanging before the write and PropertyChanged after it, so a DataContext can track
' edits. The child collection is an EntitySet whose attach and detach callbacks set or clear each
' child's DestinatarioEndEmail, so adding a child to the set or removing it also updates the
' child's own reference.
Imports System.Data.Linq
Imports System.Data.Linq.Mapping
Imports System.ComponentModel
Imports System.ComponentModel.DataAnnotations

Namespace VallevikContext

    <Table(Name:="dbo.DestinatarioEndEmail")>
    Public Class DestinatarioEndEmail
        Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged

        Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)

        Private _CodDestinatEndEmail As Integer

        Private _EnderecoEmail As String

        Private _DataInclusao As Date

        Private _DataAlteracao As Date

        Private _EmailDestinatarios As EntitySet(Of EmailDestinatario)

        Public Sub New()
            ' The callbacks run whenever an entity enters or leaves the set, so they are wired
            ' here before any child can be added.
            Me._EmailDestinatarios = New EntitySet(Of EmailDestinatario)(AddressOf Me.attach_EmailDestinatarios, AddressOf Me.detach_EmailDestinatarios)
        End Sub

        ''' <summary>
        ''' The database generates this key on insert and AutoSync.OnInsert reads it back, so a new
        ''' object holds 0 until it is saved.
        ''' </summary>
        <Column(Storage:="_CodDestinatEndEmail", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=True, IsDbGenerated:=True)>
        Public Property CodDestinatEndEmail() As Integer
            Get
                Return Me._CodDestinatEndEmail
            End Get
            Set(ByVal value As Integer)
                If ((Me._CodDestinatEndEmail = value) _
                            = False) Then
                    Me.SendPropertyChanging()
                    Me._CodDestinatEndEmail = value
                    Me.SendPropertyChanged("CodDestinatEndEmail")
                End If
            End Set
        End Property

        <Column(Storage:="_EnderecoEmail", DbType:="VarChar(255) NOT NULL", CanBeNull:=False)>
        Public Property EnderecoEmail() As String
            Get
                Return Me._EnderecoEmail
            End Get
            Set(ByVal value As String)
                ' The shared String.Equals handles Nothing on either side, so assigning Nothing to
                ' a field that is already Nothing raises no events; the mapping still declares the
                ' column non-null.
                If (String.Equals(Me._EnderecoEmail, value) = False) Then
                    Me.SendPropertyChanging()
                    Me._EnderecoEmail = value
                    Me.SendPropertyChanged("EnderecoEmail")
                End If
            End Set
        End Property

        <Column(Storage:="_DataInclusao", DbType:="DateTime NOT NULL")>
        Public Property DataInclusao() As Date
            Get
                Return Me._DataInclusao
            End Get
            Set(ByVal value As Date)
                If ((Me._DataInclusao = value) _
                            = False) Then
                    Me.SendPropertyChanging()
                    Me._DataInclusao = value
                    Me.SendPropertyChanged("DataInclusao")
                End If
            End Set
        End Property

        <Column(Storage:="_DataAlteracao", DbType:="DateTime NOT NULL")>
        Public Property DataAlteracao() As Date
            Get
                Return Me._DataAlteracao
            End Get
            Set(ByVal value As Date)
                If ((Me._DataAlteracao = value) _
                            = False) Then
                    Me.SendPropertyChanging()
                    Me._DataAlteracao = value
                    Me.SendPropertyChanged("DataAlteracao")
                End If
            End Set
        End Property

        <Association(Name:="DestinatarioEndEmail_EmailDestinatario", Storage:="_EmailDestinatarios", ThisKey:="CodDestinatEndEmail", OtherKey:="CodDestinatEndEmail")>
        Public Property EmailDestinatarios() As EntitySet(Of EmailDestinatario)
            Get
                Return Me._EmailDestinatarios
            End Get
            Set(ByVal value As EntitySet(Of EmailDestinatario))
                ' Assign replaces the set's contents with the given entities instead of swapping
                ' the set object, so the attach and detach callbacks still run for each entry.
                Me._EmailDestinatarios.Assign(value)
            End Set
        End Property

        Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged

        Public Event PropertyChanging As PropertyChangingEventHandler Implements INotifyPropertyChanging.PropertyChanging

        Protected Overridable Sub SendPropertyChanging()
            If ((Me.PropertyChangingEvent Is Nothing) _
                        = False) Then
                RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
            End If
        End Sub

        Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
            If ((Me.PropertyChangedEvent Is Nothing) _
                        = False) Then
                RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
            End If
        End Sub

        Private Sub attach_EmailDestinatarios(ByVal entity As EmailDestinatario)
            ' PropertyChanging is raised so this entity is marked as changed before the child's
            ' reference is pointed at it.
            Me.SendPropertyChanging()
            entity.DestinatarioEndEmail = Me
        End Sub

        Private Sub detach_EmailDestinatarios(ByVal entity As EmailDestinatario)
            Me.SendPropertyChanging()
            ' Clearing the child's reference keeps both sides consistent once the child leaves the
            ' set.
            entity.DestinatarioEndEmail = Nothing
        End Sub

    End Class

End Namespace
