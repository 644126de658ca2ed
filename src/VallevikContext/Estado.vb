' Maps dbo.Estado rows for LINQ to SQL and holds the parent end of the Estado–EnderecosUsuario
' association. Scalar setters follow the same skip-if-unchanged pattern as EnderecosUsuario,
' raising a changing event before each write and a changed event after it. EnderecosUsuarios is an
' EntitySet whose attach and detach callbacks set or clear each address's Estado property. As a
' result, adding or removing an address in the set and assigning Estado on the address stay in
' agreement whichever side the caller uses.
Imports System.ComponentModel
Imports System.ComponentModel.DataAnnotations
Imports System.Data.Linq
Imports System.Data.Linq.Mapping

Namespace VallevikContext

    ''' <summary>
    ''' DisplayColumn makes SiglaEstado both the text shown for an Estado wherever it is referenced
    ''' and the ascending sort key.
    ''' </summary>
    <MetadataType(GetType(Estado_Metadata))>
    <DisplayColumn("SiglaEstado", "SiglaEstado", False)>
    <Table(Name:="dbo.Estado")>
    Public Class Estado
        Implements INotifyPropertyChanging, INotifyPropertyChanged

        Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)

        Private _CodEstado As Byte
        Private _NomeEstado As String
        Private _SiglaEstado As String
        Private _EnderecosUsuarios As EntitySet(Of EnderecosUsuario)

        Public Event PropertyChanging As PropertyChangingEventHandler Implements INotifyPropertyChanging.PropertyChanging
        Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged

        Public Sub New()
            MyBase.New()
            ' The callbacks are wired at construction so the set notifies each address as it is
            ' added or removed.
            Me._EnderecosUsuarios = New EntitySet(Of EnderecosUsuario)(AddressOf Me.attach_EnderecosUsuarios, AddressOf Me.detach_EnderecosUsuarios)
        End Sub

        ''' <summary>
        ''' Identity key filled in by the database on insert; addresses copy it through their Estado
        ''' setter.
        ''' </summary>
        <Column(Storage:="_CodEstado", AutoSync:=AutoSync.OnInsert, DbType:="TinyInt NOT NULL IDENTITY", IsPrimaryKey:=True, IsDbGenerated:=True)>
        Public Property CodEstado() As Byte
            Get
                Return Me._CodEstado
            End Get
            Set(ByVal value As Byte)
                If ((Me._CodEstado = value) = False) Then
                    Me.SendPropertyChanging()
                    Me._CodEstado = value
                    Me.SendPropertyChanged("CodEstado")
                End If
            End Set
        End Property

        <Column(Storage:="_NomeEstado", DbType:="VarChar(20) NOT NULL", CanBeNull:=False)>
        Public Property NomeEstado() As String
            Get
                Return Me._NomeEstado
            End Get
            Set(ByVal value As String)
                If (String.Equals(Me._NomeEstado, value) = False) Then
                    Me.SendPropertyChanging()
                    Me._NomeEstado = value
                    Me.SendPropertyChanged("NomeEstado")
                End If
            End Set
        End Property

        <Column(Storage:="_SiglaEstado", DbType:="Char(2) NOT NULL", CanBeNull:=False)>
        Public Property SiglaEstado() As String
            Get
                Return Me._SiglaEstado
            End Get
            Set(ByVal value As String)
                If (String.Equals(Me._SiglaEstado, value) = False) Then
                    Me.SendPropertyChanging()
                    Me._SiglaEstado = value
                    Me.SendPropertyChanged("SiglaEstado")
                End If
            End Set
        End Property

        ''' <summary>
        ''' No IsForeignKey here, because this is the parent side and the key lives in
        ''' EnderecosUsuario.CodEstado.
        ''' </summary>
        <Association(Name:="Estado_EnderecosUsuario", Storage:="_EnderecosUsuarios", ThisKey:="CodEstado", OtherKey:="CodEstado")>
        Public Property EnderecosUsuarios() As EntitySet(Of EnderecosUsuario)
            Get
                Return Me._EnderecosUsuarios
            End Get
            Set(ByVal value As EntitySet(Of EnderecosUsuario))
                ' Assign replaces the contents of the existing set instead of swapping in the
                ' caller's instance, so the attach and detach callbacks wired in the constructor
                ' stay in place.
                Me._EnderecosUsuarios.Assign(value)
            End Set
        End Property

        Protected Overridable Sub SendPropertyChanging()
            RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
        End Sub

        Protected Overridable Sub SendPropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
        End Sub

        ''' <summary>
        ''' Raises PropertyChanging on this Estado, then points the address at it; the address
        ''' setter's guard returns at once when it already references this Estado.
        ''' </summary>
        Private Sub attach_EnderecosUsuarios(ByVal entity As EnderecosUsuario)
            Me.SendPropertyChanging()
            entity.Estado = Me
        End Sub

        ''' <summary>
        ''' Clearing the address's Estado also resets its CodEstado to 0.
        ''' </summary>
        Private Sub detach_EnderecosUsuarios(ByVal entity As EnderecosUsuario)
            Me.SendPropertyChanging()
            entity.Estado = Nothing
        End Sub

    End Class

End Namespace
