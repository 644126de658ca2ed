' Maps one row of dbo.EnderecosUsuario to an object that LINQ to SQL can track, insert and update.
' Each scalar setter skips unchanged values and otherwise raises PropertyChanging before the write
' and PropertyChanged after it, which is how a change-tracking context learns the entity is dirty.
' Four foreign key codes each pair with an EntityRef association property: Estado, TiposEndereco,
' Pai and Usuario. Setting an association moves this address between the parents'
' EnderecosUsuarios collections and copies the parent's key into the code field. Setting a code
' directly is refused once its association holds an entity. Display labels and hidden columns come
' from EnderecosUsuario_Metadata through the MetadataType attribute.
Imports System.ComponentModel
Imports System.ComponentModel.DataAnnotations
Imports System.Data.Linq
Imports System.Data.Linq.Mapping

Namespace VallevikContext

    ''' <summary>
    ''' MetadataType lets DataAnnotations readers pick up the labels and scaffolding flags declared
    ''' on EnderecosUsuario_Metadata by matching property names.
    ''' </summary>
    <MetadataType(GetType(EnderecosUsuario_Metadata))>
    <Table(Name:="dbo.EnderecosUsuario")>
    <DisplayName("Endereço de Usuário")>
    Public Class EnderecosUsuario
        Implements INotifyPropertyChanging, INotifyPropertyChanged

        ''' <summary>
        ''' One shared instance with an empty property name is reused for every PropertyChanging
        ''' event, so listeners learn that the entity is about to change but not which property;
        ''' PropertyChanged, by contrast, carries the name.
        ''' </summary>
        Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)

        ''' <summary>
        ''' Backing fields named in each Column attribute's Storage; the framework reads and writes
        ''' these fields directly when materializing rows, bypassing the setters and their events.
        ''' </summary>
        Private _CodEndUsu As Short
        Private _CodUsuario As Integer
        Private _CodTipoEnd As Byte
        Private _CodPais As Short
        Private _CodEstado As Byte
        Private _Logradouro As String
        Private _Numero As String
        Private _Complemento As String
        Private _Bairro As String
        Private _Cidade As String
        Private _CEP As String
        Private _DataInclusao As DateTime
        Private _DataAlteracao As DateTime
        ''' <summary>
        ''' Each EntityRef holds the lazily loaded or explicitly assigned parent for one foreign
        ''' key; its HasLoadedOrAssignedValue flag is what both the code setters and the association
        ''' setters test.
        ''' </summary>
        Private _Estado As EntityRef(Of Estado)
        Private _TiposEndereco As EntityRef(Of TiposEndereco)
        Private _Pai As EntityRef(Of Pai)
        Private _Usuario As EntityRef(Of Usuario)

        Public Event PropertyChanging As PropertyChangingEventHandler Implements INotifyPropertyChanging.PropertyChanging
        Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged

        Public Sub New()
            MyBase.New()
            ' EntityRef is a structure, so these assignments reset each reference to its empty
            ' default: no entity, nothing loaded or assigned. This leaves the code properties free
            ' to be set until an association is used.
            Me._Estado = CType(Nothing, EntityRef(Of Estado))
            Me._TiposEndereco = CType(Nothing, EntityRef(Of TiposEndereco))
            Me._Pai = CType(Nothing, EntityRef(Of Pai))
            Me._Usuario = CType(Nothing, EntityRef(Of Usuario))
        End Sub

        ''' <summary>
        ''' Identity primary key: the database generates it and AutoSync.OnInsert reads it back into
        ''' _CodEndUsu after the insert, so a new address holds its default of 0 until the insert is
        ''' submitted.
        ''' </summary>
        <Column(Storage:="_CodEndUsu", AutoSync:=AutoSync.OnInsert, DbType:="SmallInt NOT NULL IDENTITY", IsPrimaryKey:=True, IsDbGenerated:=True)>
        Public Property CodEndUsu() As Short
            Get
                Return Me._CodEndUsu
            End Get
            Set(ByVal value As Short)
                ' Raising events only on a real change keeps an assignment of the same value from
                ' marking the entity modified.
                If ((Me._CodEndUsu = value) = False) Then
                    Me.SendPropertyChanging()
                    Me._CodEndUsu = value
                    Me.SendPropertyChanged("CodEndUsu")
                End If
            End Set
        End Property

        ''' <summary>
        ''' Foreign key to Usuario, kept in step with the Usuario association below.
        ''' </summary>
        <Column(Storage:="_CodUsuario", DbType:="Int NOT NULL")>
        Public Property CodUsuario() As Integer
            Get
                Return Me._CodUsuario
            End Get
            Set(ByVal value As Integer)
                If ((Me._CodUsuario = value) = False) Then
                    ' Once a Usuario entity is loaded or assigned, the code may only change
                    ' through the Usuario property, so the key and the referenced object cannot
                    ' disagree. The check sits inside the equality test, so writing the same code
                    ' again never throws.
                    If Me._Usuario.HasLoadedOrAssignedValue Then
                        Throw New ForeignKeyReferenceAlreadyHasValueException()
                    End If
                    Me.SendPropertyChanging()
                    Me._CodUsuario = value
                    Me.SendPropertyChanged("CodUsuario")
                End If
            End Set
        End Property

        ''' <summary>
        ''' Same rule as CodUsuario, guarded by the TiposEndereco reference; CodPais and CodEstado
        ''' below follow it with Pai and Estado.
        ''' </summary>
        <Column(Storage:="_CodTipoEnd", DbType:="TinyInt NOT NULL")>
        Public Property CodTipoEnd() As Byte
            Get
                Return Me._CodTipoEnd
            End Get
            Set(ByVal value As Byte)
                If ((Me._CodTipoEnd = value) = False) Then
                    If Me._TiposEndereco.HasLoadedOrAssignedValue Then
                        Throw New ForeignKeyReferenceAlreadyHasValueException()
                    End If
                    Me.SendPropertyChanging()
                    Me._CodTipoEnd = value
                    Me.SendPropertyChanged("CodTipoEnd")
                End If
            End Set
        End Property

        <Column(Storage:="_CodPais", DbType:="SmallInt NOT NULL")>
        Public Property CodPais() As Short
            Get
                Return Me._CodPais
            End Get
            Set(ByVal value As Short)
                If ((Me._CodPais = value) = False) Then
                    If Me._Pai.HasLoadedOrAssignedValue Then
                        Throw New ForeignKeyReferenceAlreadyHasValueException()
                    End If
                    Me.SendPropertyChanging()
                    Me._CodPais = value
                    Me.SendPropertyChanged("CodPais")
                End If
            End Set
        End Property

        <Column(Storage:="_CodEstado", DbType:="TinyInt NOT NULL")>
        Public Property CodEstado() As Byte
            Get
                Return Me._CodEstado
            End Get
            Set(ByVal value As Byte)
                If ((Me._CodEstado = value) = False) Then
                    If Me._Estado.HasLoadedOrAssignedValue Then
                        Throw New ForeignKeyReferenceAlreadyHasValueException()
                    End If
                    Me.SendPropertyChanging()
                    Me._CodEstado = value
                    Me.SendPropertyChanged("CodEstado")
                End If
            End Set
        End Property

        ''' <summary>
        ''' CanBeNull:=False marks the member as mapping a NOT NULL column, but the setter itself
        ''' accepts Nothing, so keeping a value present is left to the caller.
        ''' </summary>
        <Column(Storage:="_Logradouro", DbType:="VarChar(255) NOT NULL", CanBeNull:=False)>
        Public Property Logradouro() As String
            Get
                Return Me._Logradouro
            End Get
            Set(ByVal value As String)
                ' The shared String.Equals compares ordinally and treats two Nothing values as
                ' equal. Setting Nothing over Nothing therefore raises no events, while changing
                ' only the letter case does.
                If (String.Equals(Me._Logradouro, value) = False) Then
                    Me.SendPropertyChanging()
                    Me._Logradouro = value
                    Me.SendPropertyChanged("Logradouro")
                End If
            End Set
        End Property

        <Column(Storage:="_Numero", DbType:="VarChar(10) NOT NULL", CanBeNull:=False)>
        Public Property Numero() As String
            Get
                Return Me._Numero
            End Get
            Set(ByVal value As String)
                If (String.Equals(Me._Numero, value) = False) Then
                    Me.SendPropertyChanging()
                    Me._Numero = value
                    Me.SendPropertyChanged("Numero")
                End If
            End Set
        End Property

        ''' <summary>
        ''' Complemento is the only text column here without NOT NULL and without CanBeNull:=False,
        ''' so Nothing maps to NULL.
        ''' </summary>
        <Column(Storage:="_Complemento", DbType:="VarChar(50)")>
        Public Property Complemento() As String
            Get
                Return Me._Complemento
            End Get
            Set(ByVal value As String)
                If (String.Equals(Me._Complemento, value) = False) Then
                    Me.SendPropertyChanging()
                    Me._Complemento = value
                    Me.SendPropertyChanged("Complemento")
                End If
            End Set
        End Property

        <Column(Storage:="_Bairro", DbType:="VarChar(50) NOT NULL", CanBeNull:=False)>
        Public Property Bairro() As String
            Get
                Return Me._Bairro
            End Get
            Set(ByVal value As String)
                If (String.Equals(Me._Bairro, value) = False) Then
                    Me.SendPropertyChanging()
                    Me._Bairro = value
                    Me.SendPropertyChanged("Bairro")
                End If
            End Set
        End Property

        <Column(Storage:="_Cidade", DbType:="VarChar(50) NOT NULL", CanBeNull:=False)>
        Public Property Cidade() As String
            Get
                Return Me._Cidade
            End Get
            Set(ByVal value As String)
                If (String.Equals(Me._Cidade, value) = False) Then
                    Me.SendPropertyChanging()
                    Me._Cidade = value
                    Me.SendPropertyChanged("Cidade")
                End If
            End Set
        End Property

        ''' <summary>
        ''' Char(8) is fixed width: a shorter value comes back from the database padded with spaces,
        ''' which the ordinal comparison in this setter then treats as different from the unpadded
        ''' string.
        ''' </summary>
        <Column(Storage:="_CEP", DbType:="Char(8) NOT NULL", CanBeNull:=False)>
        Public Property CEP() As String
            Get
                Return Me._CEP
            End Get
            Set(ByVal value As String)
                If (String.Equals(Me._CEP, value) = False) Then
                    Me.SendPropertyChanging()
                    Me._CEP = value
                    Me.SendPropertyChanged("CEP")
                End If
            End Set
        End Property

        ''' <summary>
        ''' The inclusion and change timestamps are plain columns with no generation attribute, and
        ''' nothing in this class sets them. DateTime equality compares ticks only, so the same
        ''' instant with a different Kind counts as unchanged.
        ''' </summary>
        <Column(Storage:="_DataInclusao", DbType:="DateTime NOT NULL")>
        Public Property DataInclusao() As DateTime
            Get
                Return Me._DataInclusao
            End Get
            Set(ByVal value As DateTime)
                If ((Me._DataInclusao = value) = False) Then
                    Me.SendPropertyChanging()
                    Me._DataInclusao = value
                    Me.SendPropertyChanged("DataInclusao")
                End If
            End Set
        End Property

        <Column(Storage:="_DataAlteracao", DbType:="DateTime NOT NULL")>
        Public Property DataAlteracao() As DateTime
            Get
                Return Me._DataAlteracao
            End Get
            Set(ByVal value As DateTime)
                If ((Me._DataAlteracao = value) = False) Then
                    Me.SendPropertyChanging()
                    Me._DataAlteracao = value
                    Me.SendPropertyChanged("DataAlteracao")
                End If
            End Set
        End Property

        ''' <summary>
        ''' Association to the Estado parent: ThisKey/OtherKey join CodEstado to Estado.CodEstado,
        ''' and IsForeignKey marks this side as the one holding the key.
        ''' </summary>
        <Association(Name:="Estado_EnderecosUsuario", Storage:="_Estado", ThisKey:="CodEstado", OtherKey:="CodEstado", IsForeignKey:=True)>
        Public Property Estado() As Estado
            Get
                Return Me._Estado.Entity
            End Get
            Set(ByVal value As Estado)
                ' The old parent is read before anything changes so that it can be unlinked
                ' afterwards.
                Dim previousValue As Estado = Me._Estado.Entity
                ' Runs when the parent changes, or when the reference was never loaded or
                ' assigned, so a first assignment of Nothing still marks the reference assigned
                ' and raises events. It also stops re-entry: when Estado's collection calls back
                ' into this setter during Add or Remove, the reference already holds the target
                ' value, so the callback does nothing.
                If ((Object.Equals(previousValue, value) = False) OrElse (Me._Estado.HasLoadedOrAssignedValue = False)) Then
                    Me.SendPropertyChanging()
                    If ((previousValue Is Nothing) = False) Then
                        ' The reference is cleared before Remove so that the collection's detach
                        ' callback finds nothing left to undo.
                        Me._Estado.Entity = Nothing
                        previousValue.EnderecosUsuarios.Remove(Me)
                    End If
                    Me._Estado.Entity = value
                    If ((value Is Nothing) = False) Then
                        ' Adding to the new parent's collection keeps the other side of the
                        ' relationship in step; for Estado this runs its attach callback, which
                        ' the guard above turns into a no-op.
                        value.EnderecosUsuarios.Add(Me)
                        ' Copying the parent's key keeps the code column consistent. For example,
                        ' assigning an Estado whose CodEstado is 5 sets _CodEstado to 5 without
                        ' going through CodEstado's setter, so no exception is thrown and no
                        ' separate CodEstado event is raised.
                        Me._CodEstado = value.CodEstado
                    Else
                        ' Clearing the association resets the code to the Byte default of 0, so
                        ' the row points at key 0 unless a new parent is set.
                        Me._CodEstado = CType(Nothing, Byte)
                    End If
                    Me.SendPropertyChanged("Estado")
                End If
            End Set
        End Property

        ''' <summary>
        ''' Same pattern as Estado, linking CodTipoEnd to the TiposEndereco parent and its
        ''' EnderecosUsuarios collection.
        ''' </summary>
        <Association(Name:="TiposEndereco_EnderecosUsuario", Storage:="_TiposEndereco", ThisKey:="CodTipoEnd", OtherKey:="CodTipoEnd", IsForeignKey:=True)>
        Public Property TiposEndereco() As TiposEndereco
            Get
                Return Me._TiposEndereco.Entity
            End Get
            Set(ByVal value As TiposEndereco)
                Dim previousValue As TiposEndereco = Me._TiposEndereco.Entity
                If ((Object.Equals(previousValue, value) = False) OrElse (Me._TiposEndereco.HasLoadedOrAssignedValue = False)) Then
                    Me.SendPropertyChanging()
                    If ((previousValue Is Nothing) = False) Then
                        Me._TiposEndereco.Entity = Nothing
                        previousValue.EnderecosUsuarios.Remove(Me)
                    End If
                    Me._TiposEndereco.Entity = value
                    If ((value Is Nothing) = False) Then
                        value.EnderecosUsuarios.Add(Me)
                        Me._CodTipoEnd = value.CodTipoEnd
                    Else
                        Me._CodTipoEnd = CType(Nothing, Byte)
                    End If
                    Me.SendPropertyChanged("TiposEndereco")
                End If
            End Set
        End Property

        ''' <summary>
        ''' Same pattern for Pai, keyed by CodPais; clearing it resets CodPais to 0.
        ''' </summary>
        <Association(Name:="Pai_EnderecosUsuario", Storage:="_Pai", ThisKey:="CodPais", OtherKey:="CodPais", IsForeignKey:=True)>
        Public Property Pai() As Pai
            Get
                Return Me._Pai.Entity
            End Get
            Set(ByVal value As Pai)
                Dim previousValue As Pai = Me._Pai.Entity
                If ((Object.Equals(previousValue, value) = False) OrElse (Me._Pai.HasLoadedOrAssignedValue = False)) Then
                    Me.SendPropertyChanging()
                    If ((previousValue Is Nothing) = False) Then
                        Me._Pai.Entity = Nothing
                        previousValue.EnderecosUsuarios.Remove(Me)
                    End If
                    Me._Pai.Entity = value
                    If ((value Is Nothing) = False) Then
                        value.EnderecosUsuarios.Add(Me)
                        Me._CodPais = value.CodPais
                    Else
                        Me._CodPais = CType(Nothing, Short)
                    End If
                    Me.SendPropertyChanged("Pai")
                End If
            End Set
        End Property

        ''' <summary>
        ''' Same pattern for Usuario, keyed by CodUsuario; clearing it resets CodUsuario to 0.
        ''' </summary>
        <Association(Name:="Usuario_EnderecosUsuario", Storage:="_Usuario", ThisKey:="CodUsuario", OtherKey:="CodUsuario", IsForeignKey:=True)>
        Public Property Usuario() As Usuario
            Get
                Return Me._Usuario.Entity
            End Get
            Set(ByVal value As Usuario)
                Dim previousValue As Usuario = Me._Usuario.Entity
                If ((Object.Equals(previousValue, value) = False) OrElse (Me._Usuario.HasLoadedOrAssignedValue = False)) Then
                    Me.SendPropertyChanging()
                    If ((previousValue Is Nothing) = False) Then
                        Me._Usuario.Entity = Nothing
                        previousValue.EnderecosUsuarios.Remove(Me)
                    End If
                    Me._Usuario.Entity = value
                    If ((value Is Nothing) = False) Then
                        value.EnderecosUsuarios.Add(Me)
                        Me._CodUsuario = value.CodUsuario
                    Else
                        Me._CodUsuario = CType(Nothing, Integer)
                    End If
                    Me.SendPropertyChanged("Usuario")
                End If
            End Set
        End Property

        ''' <summary>
        ''' Overridable so a subclass can hook or suppress notifications; every setter in this class
        ''' calls it before writing its field.
        ''' </summary>
        Protected Overridable Sub SendPropertyChanging()
            RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
        End Sub

        ''' <summary>
        ''' Called after each write with the property name; association setters pass the
        ''' association's name rather than the key column's.
        ''' </summary>
        Protected Overridable Sub SendPropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
        End Sub

    End Class

End Namespace
