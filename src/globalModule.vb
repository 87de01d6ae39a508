''' <summary>
''' The theme and settings shared by every control. A program sets them before it creates the
''' controls, which read them when they are created, loaded or focused.
''' </summary>
Public Module globalModule
    Public ControlTheme As New DralaNor_Theme
    ' Format() strings for the number boxes and the grid's Decimal columns.
    Public MimetiaIntegerFormat As String = "#,##0"
    Public MimetiaDecimalFormat As String = "#,##0.00"
    Public MimetiaAlternateColor As Color = Color.WhiteSmoke
    Public MimetiaFocusColour As Color = Color.LightYellow
    Public MimetiaAwayColour As Color = SystemColors.Window
    Public FinmergeFocusColour As Color = Color.LightYellow
    Public FinmergeAwayColour As Color = SystemColors.Window
End Module
