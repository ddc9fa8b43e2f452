' Stand-in for the outside control BHBut.BouncingHoverButton: a plain Button that keeps the
' hover and click colour settings the designers set, with only the members they use.
Namespace BHBut
Public Class BouncingHoverButton
    Inherits System.Windows.Forms.Button

    Public Enum FltStyle
        Standard
        Style1
    End Enum

    Public Shadows Property FlatStyle As FltStyle
    Public Property BackColor1 As Color
    Public Property BackColor2 As Color
    Public Property BorderHover As Boolean
    Public Property BorderHoverColor As Color
    Public Property BorderNormalColor As Color
    Public Property ClickColor1 As Color
    Public Property ClickColor2 As Color
    Public Property DrawBorder As Boolean
    Public Property HoverColor1 As Color
    Public Property HoverColor2 As Color
    Public Property HoverForeColor As Color
End Class
End Namespace
