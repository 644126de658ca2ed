' Maps one row of dbo.TelefonesUsuario to an object that LINQ to SQL can track, load and save.
' Each property setter compares the new value with the stored one. Only when they differ does it
' raise PropertyChanging before the write and PropertyChanged after it, so a tracking DataContext
' can record the old state. Two foreign keys, CodUsuario and CodTipoTel, are mirrored by the
' Usuario and TiposTelefone references. Setting a reference rewrites its key field and moves this
' object between the parents' TelefonesUsuarios collections, while setting a key directly is
' refused once its reference has been loaded or assigned.
Namespace VallevikContext
    <Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.TelefonesUsuario")> _
    <Global.System.ComponentModel.DisplayName("Telefone")> _
    <Global.System.ComponentModel.DataAnnotations.MetadataType(GetType(TelefonesUsuario_Metadata))> _
    Public Class TelefonesUsuario
        Implements Global.System.ComponentModel.INotifyPropertyChanging, Global.System.ComponentModel.INotifyPropertyChanged

        ''' <summary>
        ''' A single instance is shared by every object and every property, so PropertyChanging
        ''' listeners are never told which property is about to change.
        ''' </summary>
        Private Shared emptyChangingEventArgs As Global.System.ComponentModel.PropertyChangingEventArgs = New Global.System.ComponentModel.PropertyChangingEventArgs(String.Empty)

        Private _CodTelefoneUsu As Integer

        Private _CodUsuario As Integer

        Private _CodTipoTel As Byte

        Private _DDD As String

        Private _Telefone As String

        Private _DataInclusao As Date

        Private _DataAlteracao As Date

        Private _Ramal As String

        ''' <summary>
        ''' These hold the parent rows; each stays without a loaded or assigned value until LINQ to
        ''' SQL loads it or an association setter runs, and that state decides whether the matching
        ''' key setter may write.
        ''' </summary>
        Private _TiposTelefone As Global.System.Data.Linq.EntityRef(Of TiposTelefone)

        Private _Usuario As Global.System.Data.Linq.EntityRef(Of Usuario)

        Public Sub New()
            MyBase.New()
            ' Both references start as the default EntityRef, with no loaded or assigned entity,
            ' so the foreign key setters accept writes on a new object.
            Me._TiposTelefone = CType(Nothing, Global.System.Data.Linq.EntityRef(Of TiposTelefone))
            Me._Usuario = CType(Nothing, Global.System.Data.Linq.EntityRef(Of Usuario))
        End Sub

        ''' <summary>
        ''' Database-generated identity primary key: the value is not sent on insert, and
        ''' AutoSync.OnInsert copies the key the database produced back into this property
        ''' afterwards.
        ''' </summary>
        <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_CodTelefoneUsu", AutoSync:=Global.System.Data.Linq.Mapping.AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=True, IsDbGenerated:=True)> _
        Public Property CodTelefoneUsu() As Integer
            Get
                Return Me._CodTelefoneUsu
            End Get
            Set(ByVal value As Integer)
                ' Writing an equal value returns without raising either event, so it does not mark
                ' the object as changed.
                If ((Me._CodTelefoneUsu = value) _
                            = False) Then
                    Me.SendPropertyChanging()
                    Me._CodTelefoneUsu = value
                    Me.SendPropertyChanged("CodTelefoneUsu")
                End If
            End Set
        End Property

        <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_CodUsuario", DbType:="Int NOT NULL")> _
        Public Property CodUsuario() As Integer
            Get
                Return Me._CodUsuario
            End Get
            Set(ByVal value As Integer)
                If ((Me._CodUsuario = value) _
                            = False) Then
                    ' Once Usuario has been loaded or assigned, the key may only change through
                    ' that reference so the two cannot disagree; a direct write then throws
                    ' ForeignKeyReferenceAlreadyHasValueException.
                    If Me._Usuario.HasLoadedOrAssignedValue Then
                        Throw New Global.System.Data.Linq.ForeignKeyReferenceAlreadyHasValueException()
                    End If
                    Me.SendPropertyChanging()
                    Me._CodUsuario = value
                    Me.SendPropertyChanged("CodUsuario")
                End If
            End Set
        End Property

        <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_CodTipoTel", DbType:="TinyInt NOT NULL")> _
        Public Property CodTipoTel() As Byte
            Get
                Return Me._CodTipoTel
            End Get
            Set(ByVal value As Byte)
                If ((Me._CodTipoTel = value) _
                            = False) Then
                    ' This is the same guard tied to TiposTelefone. For example, after
                    ' TiposTelefone is set to Nothing the field holds 0, and this setter then
                    ' throws for any other value.
                    If Me._TiposTelefone.HasLoadedOrAssignedValue Then
                        Throw New Global.System.Data.Linq.ForeignKeyReferenceAlreadyHasValueException()
                    End If
                    Me.SendPropertyChanging()
                    Me._CodTipoTel = value
                    Me.SendPropertyChanged("CodTipoTel")
                End If
            End Set
        End Property

        ''' <summary>
        ''' Required column of at most five characters; String.Equals treats two Nothing values as
        ''' equal, and the setter itself checks neither length nor Nothing.
        ''' </summary>
        <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_DDD", DbType:="VarChar(5) NOT NULL", CanBeNull:=False)> _
        Public Property DDD() As String
            Get
                Return Me._DDD
            End Get
            Set(ByVal value As String)
                If (String.Equals(Me._DDD, value) = False) Then
                    Me.SendPropertyChanging()
                    Me._DDD = value
                    Me.SendPropertyChanged("DDD")
                End If
            End Set
        End Property

        ''' <summary>
        ''' Required, at most eight characters by its column type; as with DDD, the setter only
        ''' compares and notifies.
        ''' </summary>
        <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Telefone", DbType:="VarChar(8) NOT NULL", CanBeNull:=False)> _
        Public Property Telefone() As String
            Get
                Return Me._Telefone
            End Get
            Set(ByVal value As String)
                If (String.Equals(Me._Telefone, value) = False) Then
                    Me.SendPropertyChanging()
                    Me._Telefone = value
                    Me.SendPropertyChanged("Telefone")
                End If
            End Set
        End Property

        ''' <summary>
        ''' Both dates are non-nullable Date values, so a new object holds Date.MinValue until a
        ''' caller sets them; nothing in this class fills them.
        ''' </summary>
        <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_DataInclusao", DbType:="DateTime NOT NULL")> _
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

        <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_DataAlteracao", DbType:="DateTime NOT NULL")> _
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

        ''' <summary>
        ''' This is the only text column here without NOT NULL, so Nothing is a valid stored value.
        ''' </summary>
        <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Ramal", DbType:="VarChar(5)")> _
        Public Property Ramal() As String
            Get
                Return Me._Ramal
            End Get
            Set(ByVal value As String)
                If (String.Equals(Me._Ramal, value) = False) Then
                    Me.SendPropertyChanging()
                    Me._Ramal = value
                    Me.SendPropertyChanged("Ramal")
                End If
            End Set
        End Property

        ''' <summary>
        ''' Foreign key association in which this row's CodTipoTel matches CodTipoTel on a
        ''' TiposTelefone row.
        ''' </summary>
        <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="TiposTelefone_TelefonesUsuario", Storage:="_TiposTelefone", ThisKey:="CodTipoTel", OtherKey:="CodTipoTel", IsForeignKey:=True)> _
        Public Property TiposTelefone() As TiposTelefone
            Get
                Return Me._TiposTelefone.Entity
            End Get
            Set(ByVal value As TiposTelefone)
                Dim previousValue As TiposTelefone = Me._TiposTelefone.Entity
                ' Runs when the reference changes, and also on the first assignment even if the
                ' value is equal. Assigning Nothing to a new object therefore still marks the
                ' reference as assigned and sets the key to 0.
                If ((Object.Equals(previousValue, value) = False) _
                            OrElse (Me._TiposTelefone.HasLoadedOrAssignedValue = False)) Then
                    Me.SendPropertyChanging()
                    ' Detaches from the previous parent in two steps: the reference is cleared
                    ' before that parent's TelefonesUsuarios drops this object.
                    If (Not (previousValue) Is Nothing) Then
                        Me._TiposTelefone.Entity = Nothing
                        previousValue.TelefonesUsuarios.Remove(Me)
                    End If
                    Me._TiposTelefone.Entity = value
                    If (Not (value) Is Nothing) Then
                        value.TelefonesUsuarios.Add(Me)
                        ' Writes the backing field directly, skipping the CodTipoTel setter's
                        ' guard and events; a parent with CodTipoTel 3 leaves the field at 3, and
                        ' Nothing leaves it at 0.
                        Me._CodTipoTel = value.CodTipoTel
                    Else
                        Me._CodTipoTel = CType(0, Byte)
                    End If
                    ' Only the reference is announced as changed; no PropertyChanged is raised for
                    ' CodTipoTel.
                    Me.SendPropertyChanged("TiposTelefone")
                End If
            End Set
        End Property

        ''' <summary>
        ''' Follows the same pattern as TiposTelefone for the user link: the previous Usuario loses
        ''' this object from its TelefonesUsuarios, the new one gains it, and _CodUsuario follows
        ''' its CodUsuario or becomes 0 for Nothing.
        ''' </summary>
        <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Usuario_TelefonesUsuario", Storage:="_Usuario", ThisKey:="CodUsuario", OtherKey:="CodUsuario", IsForeignKey:=True)> _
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
                        previousValue.TelefonesUsuarios.Remove(Me)
                    End If
                    Me._Usuario.Entity = value
                    If (Not (value) Is Nothing) Then
                        value.TelefonesUsuarios.Add(Me)
                        Me._CodUsuario = value.CodUsuario
                    Else
                        Me._CodUsuario = CType(0, Integer)
                    End If
                    Me.SendPropertyChanged("Usuario")
                End If
            End Set
        End Property

        Public Event PropertyChanging As Global.System.ComponentModel.PropertyChangingEventHandler Implements Global.System.ComponentModel.INotifyPropertyChanging.PropertyChanging

        Public Event PropertyChanged As Global.System.ComponentModel.PropertyChangedEventHandler Implements Global.System.ComponentModel.INotifyPropertyChanged.PropertyChanged

        ''' <summary>
        ''' Every setter calls this before its field is written; it reads the hidden
        ''' PropertyChangingEvent delegate field, so the shared args are passed only when someone
        ''' listens.
        ''' </summary>
        Protected Overridable Sub SendPropertyChanging()
            If (Me.PropertyChangingEvent IsNot Nothing) Then
                RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
            End If
        End Sub

        ''' <summary>
        ''' Called after the write with the property's name; a new PropertyChangedEventArgs is built
        ''' each time, only when there are subscribers.
        ''' </summary>
        Protected Overridable Sub SendPropertyChanged(ByVal propertyName As String)
            If (Me.PropertyChangedEvent IsNot Nothing) Then
                RaiseEvent PropertyChanged(Me, New Global.System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub

    End Class

End Namespace
