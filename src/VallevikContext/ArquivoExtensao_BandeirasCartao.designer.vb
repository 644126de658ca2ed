Option Strict On
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Data.Linq
Imports System.Data.Linq.Mapping
Imports System.Linq.Expressions


Namespace VallevikContext

    <Table(Name:="dbo.ArquivoExtensao")> _
    Partial Public Class ArquivoExtensao
        Implements Global.System.ComponentModel.INotifyPropertyChanging, Global.System.ComponentModel.INotifyPropertyChanged

        Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)

        Private _CodExtensaoArquivo As Short

        Private _ExtensaoArquivo As String

        Private _EmailAnexos As EntitySet(Of EmailAnexo)

#Region "Extensibility Method Definitions"
        Partial Private Sub OnLoaded()
        End Sub
        Partial Private Sub OnValidate(ByVal action As ChangeAction)
        End Sub
        Partial Private Sub OnCreated()
        End Sub
        Partial Private Sub OnCodExtensaoArquivoChanging(ByVal value As Short)
        End Sub
        Partial Private Sub OnCodExtensaoArquivoChanged()
        End Sub
        Partial Private Sub OnExtensaoArquivoChanging(ByVal value As String)
        End Sub
        Partial Private Sub OnExtensaoArquivoChanged()
        End Sub
#End Region

        Public Sub New()
            MyBase.New()
            Me._EmailAnexos = New EntitySet(Of EmailAnexo)(AddressOf Me.attach_EmailAnexos, AddressOf Me.detach_EmailAnexos)
            OnCreated()
        End Sub

        <Column(Storage:="_CodExtensaoArquivo", AutoSync:=AutoSync.OnInsert, DbType:="SmallInt NOT NULL IDENTITY", IsPrimaryKey:=True, IsDbGenerated:=True)> _
        Public Property CodExtensaoArquivo() As Short
            Get
                Return Me._CodExtensaoArquivo
            End Get
            Set(ByVal value As Short)
                If ((Me._CodExtensaoArquivo = value) _
                            = False) Then
                    Me.OnCodExtensaoArquivoChanging(value)
                    Me.SendPropertyChanging()
                    Me._CodExtensaoArquivo = value
                    Me.SendPropertyChanged("CodExtensaoArquivo")
                    Me.OnCodExtensaoArquivoChanged()
                End If
            End Set
        End Property

        <Column(Storage:="_ExtensaoArquivo", DbType:="VarChar(10) NOT NULL", CanBeNull:=False)> _
        Public Property ExtensaoArquivo() As String
            Get
                Return Me._ExtensaoArquivo
            End Get
            Set(ByVal value As String)
                If (String.Equals(Me._ExtensaoArquivo, value) = False) Then
                    Me.OnExtensaoArquivoChanging(value)
                    Me.SendPropertyChanging()
                    Me._ExtensaoArquivo = value
                    Me.SendPropertyChanged("ExtensaoArquivo")
                    Me.OnExtensaoArquivoChanged()
                End If
            End Set
        End Property

        <Association(Name:="ArquivoExtensao_EmailAnexo", Storage:="_EmailAnexos", ThisKey:="CodExtensaoArquivo", OtherKey:="CodExtensaoArquivo")> _
        Public Property EmailAnexos() As EntitySet(Of EmailAnexo)
            Get
                Return Me._EmailAnexos
            End Get
            Set(ByVal value As EntitySet(Of EmailAnexo))
                Me._EmailAnexos.Assign(value)
            End Set
        End Property

        Public Event PropertyChanging As PropertyChangingEventHandler Implements Global.System.ComponentModel.INotifyPropertyChanging.PropertyChanging

        Public Event PropertyChanged As PropertyChangedEventHandler Implements Global.System.ComponentModel.INotifyPropertyChanged.PropertyChanged

        Protected Overridable Sub SendPropertyChanging()
            If ((Not (Me.PropertyChangingEvent) Is Nothing) _
                        = True) Then
                RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
            End If
        End Sub

        Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
            If ((Not (Me.PropertyChangedEvent) Is Nothing) _
                        = True) Then
                RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
            End If
        End Sub

        Private Sub attach_EmailAnexos(ByVal entity As EmailAnexo)
            Me.SendPropertyChanging()
            entity.ArquivoExtensao = Me
        End Sub

        Private Sub detach_EmailAnexos(ByVal entity As EmailAnexo)
            Me.SendPropertyChanging()
            entity.ArquivoExtensao = Nothing
        End Sub
    End Class

    <Table(Name:="dbo.BandeirasCartao")> _
    Partial Public Class BandeirasCartao
        Implements Global.System.ComponentModel.INotifyPropertyChanging, Global.System.ComponentModel.INotifyPropertyChanged

        Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)

        Private _CodBandeiraCartao As Byte

        Private _NomeBandeiraCartao As String

        Private _DetalheCartaos As EntitySet(Of DetalheCartao)

#Region "Extensibility Method Definitions"
        Partial Private Sub OnLoaded()
        End Sub
        Partial Private Sub OnValidate(ByVal action As ChangeAction)
        End Sub
        Partial Private Sub OnCreated()
        End Sub
        Partial Private Sub OnCodBandeiraCartaoChanging(ByVal value As Byte)
        End Sub
        Partial Private Sub OnCodBandeiraCartaoChanged()
        End Sub
        Partial Private Sub OnNomeBandeiraCartaoChanging(ByVal value As String)
        End Sub
        Partial Private Sub OnNomeBandeiraCartaoChanged()
        End Sub
#End Region

        Public Sub New()
            MyBase.New()
            Me._DetalheCartaos = New EntitySet(Of DetalheCartao)(AddressOf Me.attach_DetalheCartaos, AddressOf Me.detach_DetalheCartaos)
            OnCreated()
        End Sub

        <Column(Storage:="_CodBandeiraCartao", AutoSync:=AutoSync.OnInsert, DbType:="TinyInt NOT NULL IDENTITY", IsPrimaryKey:=True, IsDbGenerated:=True)> _
        Public Property CodBandeiraCartao() As Byte
            Get
                Return Me._CodBandeiraCartao
            End Get
            Set(ByVal value As Byte)
                If ((Me._CodBandeiraCartao = value) _
                            = False) Then
                    Me.OnCodBandeiraCartaoChanging(value)
                    Me.SendPropertyChanging()
                    Me._CodBandeiraCartao = value
                    Me.SendPropertyChanged("CodBandeiraCartao")
                    Me.OnCodBandeiraCartaoChanged()
                End If
            End Set
        End Property

        <Column(Storage:="_NomeBandeiraCartao", DbType:="VarChar(20) NOT NULL", CanBeNull:=False)> _
        Public Property NomeBandeiraCartao() As String
            Get
                Return Me._NomeBandeiraCartao
            End Get
            Set(ByVal value As String)
                If (String.Equals(Me._NomeBandeiraCartao, value) = False) Then
                    Me.OnNomeBandeiraCartaoChanging(value)
                    Me.SendPropertyChanging()
                    Me._NomeBandeiraCartao = value
                    Me.SendPropertyChanged("NomeBandeiraCartao")
                    Me.OnNomeBandeiraCartaoChanged()
                End If
            End Set
        End Property

        <Association(Name:="BandeirasCartao_DetalheCartao", Storage:="_DetalheCartaos", ThisKey:="CodBandeiraCartao", OtherKey:="CodBandeiraCartao")> _
        Public Property DetalheCartaos() As EntitySet(Of DetalheCartao)
            Get
                Return Me._DetalheCartaos
            End Get
            Set(ByVal value As EntitySet(Of DetalheCartao))
                Me._DetalheCartaos.Assign(value)
            End Set
        End Property

        Public Event PropertyChanging As PropertyChangingEventHandler Implements Global.System.ComponentModel.INotifyPropertyChanging.PropertyChanging

        Public Event PropertyChanged As PropertyChangedEventHandler Implements Global.System.ComponentModel.INotifyPropertyChanged.PropertyChanged

        Protected Overridable Sub SendPropertyChanging()
            If ((Not (Me.PropertyChangingEvent) Is Nothing) _
                        = True) Then
                RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
            End If
        End Sub

        Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
            If ((Not (Me.PropertyChangedEvent) Is Nothing) _
                        = True) Then
                RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
            End If
        End Sub

        Private Sub attach_DetalheCartaos(ByVal entity As DetalheCartao)
            Me.SendPropertyChanging()
            entity.BandeirasCartao = Me
        End Sub

        Private Sub detach_DetalheCartaos(ByVal entity As DetalheCartao)
            Me.SendPropertyChanging()
            entity.BandeirasCartao = Nothing
        End Sub
    End Class

End Namespace
