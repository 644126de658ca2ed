' Stand-in for the Catalyst admin UI framework's Catalyst.ComponentModel.DataAnnotations,
' which no package registry serves. It holds only what the library's buddy classes use: the
' FilterAttribute that marks a column as filterable in the admin UI, and its filter modes.
Namespace ComponentModel.DataAnnotations

    Public Enum FilterControlMode
        ContainsMode
        ajuste_Intervalo_2_Values
    End Enum

    <AttributeUsage(AttributeTargets.Property Or AttributeTargets.Field)> _
    Public Class FilterAttribute
        Inherits Attribute

        Private _FilterMode As FilterControlMode

        Public Property FilterMode() As FilterControlMode
            Get
                Return _FilterMode
            End Get
            Set(ByVal value As FilterControlMode)
                _FilterMode = value
            End Set
        End Property
    End Class

End Namespace
