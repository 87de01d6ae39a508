' Declares the corner and gradient enums and the colour set that the themed controls read from
' globalModule.ControlTheme.
Imports System.Windows.Forms

''' <summary>
''' Each corner is one bit and each combined member is their sum, for example BottomRight_TopLeft =
''' 8 + 1 = 9 and All = 15.
''' </summary>
<Flags()> _
Public Enum CornerCurveMode As Integer
    None = 0
    TopLeft = 1
    TopRight = 2
    TopLeft_TopRight = 3
    BottomLeft = 4
    TopLeft_BottomLeft = 5
    TopRight_BottomLeft = 6
    TopLeft_TopRight_BottomLeft = 7
    BottomRight = 8
    BottomRight_TopLeft = 9
    BottomRight_TopRight = 10
    BottomRight_TopLeft_TopRight = 11
    BottomRight_BottomLeft = 12
    BottomRight_TopLeft_BottomLeft = 13
    BottomRight_TopRight_BottomLeft = 14
    All = 15
End Enum

''' <summary>
''' A project-local enum with an extra None value; Horizontal is 0, so an unset field holds it.
''' </summary>
Public Enum LinearGradientMode
    Horizontal = 0
    Vertical = 1
    ForwardDiagonal = 2
    BackwardDiagonal = 3
    None = 4
End Enum

''' <summary>
''' The shared theme held by globalModule.ControlTheme. Gradient left unset is Horizontal, which the
''' Thm controls take as no gradient.
''' </summary>
Public Class DralaNor_Theme
    Public Gradient As LinearGradientMode
    Public PanelColor As Color = SystemColors.Control
    Public TextBackColor As Color = SystemColors.Control
    Public TextBackColor2 As Color = SystemColors.Control
    Public LabelColor As Color = SystemColors.ControlText
    Public TextFocus As Color = Color.LightYellow
End Class
