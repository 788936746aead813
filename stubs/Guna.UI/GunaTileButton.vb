' Stands in for Guna UI's tile button, which no package registry serves here: a Button whose
' BaseColor is its background, whose OnHover colours show while the pointer is over it, and whose
' image sits above its text. Its other members are plain properties.
Public Class GunaTileButton
    Inherits Button

    Private _baseColor As Color
    Private normalForeColor As Color

    Public Property Animated As Boolean
    Public Property AnimationHoverSpeed As Single
    Public Property AnimationSpeed As Single
    Public Property BorderColor As Color
    Public Property FocusedColor As Color
    Public Property ImageSize As Size
    Public Property OnHoverBaseColor As Color
    Public Property OnHoverBorderColor As Color
    Public Property OnHoverForeColor As Color
    Public Property OnHoverImage As Image
    Public Property OnPressedColor As Color
    Public Property TextImageOffsetY As Integer

    Public Sub New()
        FlatStyle = FlatStyle.Flat
        TextImageRelation = TextImageRelation.ImageAboveText
    End Sub

    Public Property BaseColor As Color
        Get
            Return _baseColor
        End Get
        Set(value As Color)
            _baseColor = value
            BackColor = value
        End Set
    End Property

    Protected Overrides Sub OnMouseEnter(e As EventArgs)
        normalForeColor = ForeColor
        BackColor = OnHoverBaseColor
        ForeColor = OnHoverForeColor
        FlatAppearance.BorderColor = OnHoverBorderColor
        MyBase.OnMouseEnter(e)
    End Sub

    Protected Overrides Sub OnMouseLeave(e As EventArgs)
        BackColor = BaseColor
        ForeColor = normalForeColor
        FlatAppearance.BorderColor = BorderColor
        MyBase.OnMouseLeave(e)
    End Sub
End Class
