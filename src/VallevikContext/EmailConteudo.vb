' Maps dbo.EmailConteudo, the plain-text and HTML bodies of one Email, in a one-to-one link where
' CodEmail is both primary key and foreign key. Setters raise PropertyChanging before each write
' and PropertyChanged after it for DataContext change tracking. CodEmail and the Email reference
' are kept in step. Assigning Email copies its key and sets that Email's EmailConteudo to this
' object, while changing CodEmail directly is refused once the reference is loaded or assigned.
Imports System.Data.Linq
Imports System.Data.Linq.Mapping
Imports System.ComponentModel
Imports System.ComponentModel.DataAnnotations

Namespace VallevikContext

    <Table(Name:="dbo.EmailConteudo")>
    Public Class EmailConteudo
        Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged

        Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)

        Private _CodEmail As Integer

        Private _ConteudoTexto As String

        Private _ConteudoHtml As String

        Private _Email As EntityRef(Of Email)

        Public Sub New()
            MyBase.New
            ' Starts with no loaded or assigned Email, which is what allows CodEmail to be set
            ' directly.
            Me._Email = CType(Nothing, EntityRef(Of Email))
        End Sub

        <Column(Storage:="_CodEmail", DbType:="Int NOT NULL", IsPrimaryKey:=true)>  _
        Public Property CodEmail() As Integer
            Get
                Return Me._CodEmail
            End Get
            Set
                If ((Me._CodEmail = value)  _
                            = false) Then 
                    ' Throws if the Email reference is already loaded or assigned, since the key
                    ' would then contradict it; change Email instead.
                    If Me._Email.HasLoadedOrAssignedValue Then
                        Throw New ForeignKeyReferenceAlreadyHasValueException
                    End If
                    Me.SendPropertyChanging
                    Me._CodEmail = value
                    Me.SendPropertyChanged("CodEmail")
                End If
            End Set
        End Property

        ''' <summary>
        ''' Text columns are left out of the optimistic concurrency check because SQL Server cannot
        ''' compare them with =, so a concurrent edit to this column is not detected on update.
        ''' </summary>
        <Column(Storage:="_ConteudoTexto", DbType:="Text", UpdateCheck:=UpdateCheck.Never)>  _
        Public Property ConteudoTexto() As String
            Get
                Return Me._ConteudoTexto
            End Get
            Set
                If (String.Equals(Me._ConteudoTexto, value) = false) Then
                    Me.SendPropertyChanging
                    Me._ConteudoTexto = value
                    Me.SendPropertyChanged("ConteudoTexto")
                End If
            End Set
        End Property

        <Column(Storage:="_ConteudoHtml", DbType:="Text", UpdateCheck:=UpdateCheck.Never)>  _
        Public Property ConteudoHtml() As String
            Get
                Return Me._ConteudoHtml
            End Get
            Set
                ' The shared String.Equals handles Nothing, so setting a Nothing body to Nothing
                ' again raises no events.
                If (String.Equals(Me._ConteudoHtml, value) = false) Then
                    Me.SendPropertyChanging
                    Me._ConteudoHtml = value
                    Me.SendPropertyChanged("ConteudoHtml")
                End If
            End Set
        End Property

        <Association(Name:="Email_EmailConteudo", Storage:="_Email", ThisKey:="CodEmail", OtherKey:="CodEmail", IsForeignKey:=true)>  _
        Public Property Email() As Email
            Get
                Return Me._Email.Entity
            End Get
            Set
                Dim previousValue As Email = Me._Email.Entity
                ' Proceeds when the target differs or the reference has never been loaded or
                ' assigned, so the first assignment is always recorded.
                If ((Object.Equals(previousValue, value) = false)  _
                            OrElse (Me._Email.HasLoadedOrAssignedValue = false)) Then
                    Me.SendPropertyChanging
                    If (Not (previousValue) Is Nothing) Then 
                        Me._Email.Entity = Nothing
                        previousValue.EmailConteudo = Nothing
                    End If
                    Me._Email.Entity = value
                    If (Not (value) Is Nothing) Then 
                        value.EmailConteudo = Me
                        ' For example, an Email with CodEmail 12 sets this key to 12, and
                        ' assigning Nothing resets it to 0.
                        Me._CodEmail = value.CodEmail
                    Else 
                        Me._CodEmail = CType(Nothing, Integer)
                    End If
                    Me.SendPropertyChanged("Email")
                End If
            End Set
        End Property

        Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged

        Public Event PropertyChanging As PropertyChangingEventHandler Implements INotifyPropertyChanging.PropertyChanging

        Protected Overridable Sub SendPropertyChanging()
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
