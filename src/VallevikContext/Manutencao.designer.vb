Option Strict On
Option Explicit On

Imports System
Imports System.Collections.Generic
Imports System.ComponentModel
Imports System.Data
Imports System.Data.Linq
Imports System.Data.Linq.Mapping
Imports System.Linq.Expressions


Namespace VallevikContext
<Table(Name:="dbo.Permissao")>  _
Public Class Permissao
    Implements INotifyPropertyChanging, INotifyPropertyChanged
    
    Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
    
    Private _CodUsuarioManutencao As Integer
    
    Private _CodManutencao As Integer
    
    Private _Manutencao As EntityRef(Of Manutencao)
    
    Private _UsuarioManutencao As EntityRef(Of UsuarioManutencao)
    
    Public Sub New()
        MyBase.New
        Me._Manutencao = New EntityRef(Of Manutencao)
        Me._UsuarioManutencao = New EntityRef(Of UsuarioManutencao)
    End Sub
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_CodUsuarioManutencao", DbType:="Int NOT NULL", IsPrimaryKey:=true)>  _
    Public Property CodUsuarioManutencao() As Integer
        Get
            Return Me._CodUsuarioManutencao
        End Get
        Set
            If ((Me._CodUsuarioManutencao = value)  _
                        = false) Then
                If Me._UsuarioManutencao.HasLoadedOrAssignedValue Then
                    Throw New ForeignKeyReferenceAlreadyHasValueException()
                End If
                Me.SendPropertyChanging
                Me._CodUsuarioManutencao = value
                Me.SendPropertyChanged("CodUsuarioManutencao")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_CodManutencao", DbType:="Int NOT NULL", IsPrimaryKey:=true)>  _
    Public Property CodManutencao() As Integer
        Get
            Return Me._CodManutencao
        End Get
        Set
            If ((Me._CodManutencao = value)  _
                        = false) Then
                If Me._Manutencao.HasLoadedOrAssignedValue Then
                    Throw New ForeignKeyReferenceAlreadyHasValueException()
                End If
                Me.SendPropertyChanging
                Me._CodManutencao = value
                Me.SendPropertyChanged("CodManutencao")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Manutencao_Permissao", Storage:="_Manutencao", ThisKey:="CodManutencao", OtherKey:="CodManutencao", IsForeignKey:=true, DeleteRule:="CASCADE", DeleteOnNull:=true)>  _
    Public Property Manutencao() As Manutencao
        Get
            Return Me._Manutencao.Entity
        End Get
        Set
            Dim previousValue As Manutencao = Me._Manutencao.Entity
            If ((Object.Equals(previousValue, value) = false)  _
                        OrElse (Me._Manutencao.HasLoadedOrAssignedValue = false)) Then
                Me.SendPropertyChanging
                If ((previousValue Is Nothing)  _
                            = false) Then
                    Me._Manutencao.Entity = Nothing
                    previousValue.Permissaos.Remove(Me)
                End If
                Me._Manutencao.Entity = value
                If ((value Is Nothing)  _
                            = false) Then
                    value.Permissaos.Add(Me)
                    Me._CodManutencao = value.CodManutencao
                Else
                    Me._CodManutencao = Nothing
                End If
                Me.SendPropertyChanged("Manutencao")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="UsuarioManutencao_Permissao", Storage:="_UsuarioManutencao", ThisKey:="CodUsuarioManutencao", OtherKey:="CodUsuarioManutencao", IsForeignKey:=true, DeleteRule:="CASCADE", DeleteOnNull:=true)>  _
    Public Property UsuarioManutencao() As UsuarioManutencao
        Get
            Return Me._UsuarioManutencao.Entity
        End Get
        Set
            Dim previousValue As UsuarioManutencao = Me._UsuarioManutencao.Entity
            If ((Object.Equals(previousValue, value) = false)  _
                        OrElse (Me._UsuarioManutencao.HasLoadedOrAssignedValue = false)) Then
                Me.SendPropertyChanging
                If ((previousValue Is Nothing)  _
                            = false) Then
                    Me._UsuarioManutencao.Entity = Nothing
                    previousValue.Permissaos.Remove(Me)
                End If
                Me._UsuarioManutencao.Entity = value
                If ((value Is Nothing)  _
                            = false) Then
                    value.Permissaos.Add(Me)
                    Me._CodUsuarioManutencao = value.CodUsuarioManutencao
                Else
                    Me._CodUsuarioManutencao = Nothing
                End If
                Me.SendPropertyChanged("UsuarioManutencao")
            End If
        End Set
    End Property
    
    Public Event PropertyChanging As PropertyChangingEventHandler Implements INotifyPropertyChanging.PropertyChanging
    
    Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged
    
    Protected Overridable Sub SendPropertyChanging()
        If ((Me.PropertyChangingEvent Is Nothing)  _
                    = false) Then
            RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
        End If
    End Sub
    
    Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
        If ((Me.PropertyChangedEvent Is Nothing)  _
                    = false) Then
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
        End If
    End Sub
End Class

<Table(Name:="dbo.Manutencao")>  _
Public Class Manutencao
    Implements INotifyPropertyChanging, INotifyPropertyChanged
    
    Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
    
    Private _CodManutencao As Integer
    
    Private _NomeManutencao As String
    
    Private _UrlManutencao As String
    
    Private _Permissaos As EntitySet(Of Permissao)
    
    Public Sub New()
        MyBase.New
        Me._Permissaos = New EntitySet(Of Permissao)(AddressOf Me.attach_Permissaos, AddressOf Me.detach_Permissaos)
    End Sub
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_CodManutencao", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true)>  _
    Public Property CodManutencao() As Integer
        Get
            Return Me._CodManutencao
        End Get
        Set
            If ((Me._CodManutencao = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._CodManutencao = value
                Me.SendPropertyChanged("CodManutencao")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_NomeManutencao", DbType:="VarChar(150) NOT NULL", CanBeNull:=false)>  _
    Public Property NomeManutencao() As String
        Get
            Return Me._NomeManutencao
        End Get
        Set
            If (String.Equals(Me._NomeManutencao, value) = false) Then
                Me.SendPropertyChanging
                Me._NomeManutencao = value
                Me.SendPropertyChanged("NomeManutencao")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_UrlManutencao", DbType:="VarChar(150) NOT NULL", CanBeNull:=false)>  _
    Public Property UrlManutencao() As String
        Get
            Return Me._UrlManutencao
        End Get
        Set
            If (String.Equals(Me._UrlManutencao, value) = false) Then
                Me.SendPropertyChanging
                Me._UrlManutencao = value
                Me.SendPropertyChanged("UrlManutencao")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Manutencao_Permissao", Storage:="_Permissaos", ThisKey:="CodManutencao", OtherKey:="CodManutencao")>  _
    Public Property Permissaos() As EntitySet(Of Permissao)
        Get
            Return Me._Permissaos
        End Get
        Set
            Me._Permissaos.Assign(value)
        End Set
    End Property
    
    Public Event PropertyChanging As PropertyChangingEventHandler Implements INotifyPropertyChanging.PropertyChanging
    
    Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged
    
    Protected Overridable Sub SendPropertyChanging()
        If ((Me.PropertyChangingEvent Is Nothing)  _
                    = false) Then
            RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
        End If
    End Sub
    
    Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
        If ((Me.PropertyChangedEvent Is Nothing)  _
                    = false) Then
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
        End If
    End Sub
    
    Private Sub attach_Permissaos(ByVal entity As Permissao)
        Me.SendPropertyChanging
        entity.Manutencao = Me
    End Sub
    
    Private Sub detach_Permissaos(ByVal entity As Permissao)
        Me.SendPropertyChanging
        entity.Manutencao = Nothing
    End Sub
End Class
End Namespace
