' Builds a themed, captioned text box: a label and a DralaNor_TextBoxExt sit on a DralaNor_Panel,
' and most properties pass straight through to the panel, the label or the text box inside the
' inner control. Layout is computed by hand in the Resize handler. HandleCreated repeats it, and
' the Multiline and LabelText setters call it directly, so a change to line mode or caption
' re-places the text box. Load reads globalModule.ControlTheme and hides the control while
' gradient, borders and colours are applied. Enter and Leave then swap the panel colour between
' the theme's focus and background colours.
Imports System.ComponentModel
''' <summary>
''' Pairs a caption label with an DralaNor_TextBoxExt inside an DralaNor_Panel; colours come from
''' globalModule.ControlTheme at load and change on focus.
''' </summary>
Public Class DralaNor_TextboxThm

    Protected Overrides Sub OnPaint(ByVal pe As System.Windows.Forms.PaintEventArgs)
        MyBase.OnPaint(pe)
    End Sub


    ''' <summary>
    ''' Runs the same layout as the Resize handler. Reading Me.Multiline goes through the inner
    ''' control's getter, which also sets its text box's ScrollBars to Both or None, so the
    ''' scrollbars match the mode before any placement happens.
    ''' </summary>
    Private Sub DralaNor_TextboxThm_HandleCreated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.HandleCreated
        If Me.Multiline = True Then

            Me.ThmDralaNor_Panel.Curvature = 20
            Me.ThmlblDesc.Location = New Point(Me.ThmDralaNor_Panel.DisplayRectangle.X + 20, Me.ThmDralaNor_Panel.DisplayRectangle.Y + 4)
            ' The text box starts 30 pixels past the label's right edge, measured from the label's
            ' own DisplayRectangle.X, and sits 2 pixels below the top of the panel's display area.
            Me.ThmDralaNor_TextboxExt.Location = New Point(Me.ThmlblDesc.DisplayRectangle.X + Me.ThmlblDesc.Width + 30, Me.ThmDralaNor_Panel.DisplayRectangle.Y + 2)
            ' Width leaves room for the label plus 35 pixels. For a 400-pixel panel and a
            ' 100-pixel label the text box is 400 - 100 - 35 = 265 wide, and its height is the
            ' panel height less 5.
            Me.ThmDralaNor_TextboxExt.Width = Me.ThmDralaNor_Panel.Width - Me.ThmlblDesc.Width - 35
            Me.ThmDralaNor_TextboxExt.Height = Me.ThmDralaNor_Panel.Height - 5
            Me.ThmDralaNor_TextboxExt.Multiline = Me.Multiline

        Else
            Me.ThmlblDesc.Location = New Point(Me.ThmDralaNor_Panel.DisplayRectangle.X + 20, Me.ThmDralaNor_Panel.DisplayRectangle.Y + 4)
            Me.ThmDralaNor_TextboxExt.Location = New Point(Me.ThmlblDesc.DisplayRectangle.X + Me.ThmlblDesc.Width + 30, Me.ThmDralaNor_Panel.DisplayRectangle.Y + 2)
            Me.ThmDralaNor_TextboxExt.Width = Me.ThmDralaNor_Panel.Width - Me.ThmlblDesc.Width - 35
            Me.ThmDralaNor_TextboxExt.Height = Me.ThmDralaNor_Panel.Height - 5

        End If
    End Sub

    ''' <summary>
    ''' Lays out the label and text box from the panel's current size; the multiline branch also
    ''' rounds the panel with curvature 20. The setters call this with Nothing for both arguments,
    ''' which works because neither argument is read.
    ''' </summary>
    Private Sub DralaNor_TextboxThm_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        If Me.Multiline = True Then

            Me.ThmDralaNor_Panel.Curvature = 20
            Me.ThmlblDesc.Location = New Point(Me.ThmDralaNor_Panel.DisplayRectangle.X + 20, Me.ThmDralaNor_Panel.DisplayRectangle.Y + 4)
            Me.ThmDralaNor_TextboxExt.Location = New Point(Me.ThmlblDesc.DisplayRectangle.X + Me.ThmlblDesc.Width + 30, Me.ThmDralaNor_Panel.DisplayRectangle.Y + 2)
            Me.ThmDralaNor_TextboxExt.Width = Me.ThmDralaNor_Panel.Width - Me.ThmlblDesc.Width - 35
            Me.ThmDralaNor_TextboxExt.Height = Me.ThmDralaNor_Panel.Height - 5
            Me.ThmDralaNor_TextboxExt.Multiline = Me.Multiline

        Else
            Me.ThmlblDesc.Location = New Point(Me.ThmDralaNor_Panel.DisplayRectangle.X + 20, Me.ThmDralaNor_Panel.DisplayRectangle.Y + 4)
            Me.ThmDralaNor_TextboxExt.Location = New Point(Me.ThmlblDesc.DisplayRectangle.X + Me.ThmlblDesc.Width + 30, Me.ThmDralaNor_Panel.DisplayRectangle.Y + 2)
            Me.ThmDralaNor_TextboxExt.Width = Me.ThmDralaNor_Panel.Width - Me.ThmlblDesc.Width - 35
            Me.ThmDralaNor_TextboxExt.Height = Me.ThmDralaNor_Panel.Height - 5

        End If

    End Sub

    ''' <summary>
    ''' Refresh repaints straight away, so the focus colour shows as soon as focus enters this
    ''' control or one of its children.
    ''' </summary>
    Private Sub DralaNor_TextboxThm_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Enter
        Me.ThmDralaNor_Panel.BackColor = globalModule.ControlTheme.TextFocus
        Me.Refresh()
    End Sub

    ''' <summary>
    ''' Leaving restores the theme's TextBackColor rather than the value last set through BackColor,
    ''' so a custom BackColor lasts only until focus first moves through the control.
    ''' </summary>
    Private Sub DralaNor_TextboxThm_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Leave
        Me.ThmDralaNor_Panel.BackColor = globalModule.ControlTheme.TextBackColor

        Me.Refresh()
    End Sub

    <Description("Set the control to run in single line or multiple line."), Category("DralaNor_Custom")> _
    Public Property Multiline() As Boolean
        Get
            Return Me.ThmDralaNor_TextboxExt.Multiline
        End Get

        Set(ByVal Value As Boolean)

            ' The inner control is updated first because the layout call below reads Me.Multiline
            ' back from it.
            Me.ThmDralaNor_TextboxExt.Multiline = Value

            ' Invalidate the control to get a repaint.
            Me.DralaNor_TextboxThm_Resize(Nothing, Nothing)
            If Me.DesignMode Then
                Me.Invalidate()
            End If
        End Set
    End Property


    ''' <summary>
    ''' Shadows the base BackColor and stores the colour on the panel, leaving the user control's
    ''' own background untouched. A call made through a base-typed reference reaches the base
    ''' property instead.
    ''' </summary>
    <DefaultValue(GetType(System.Drawing.Color), "Control"), Category("DralaNor_Custom"), _
    Description("The primary background color used to display text and graphics in the control.")> _
    Public Overloads Property BackColor() As System.Drawing.Color

        Get
            Return Me.ThmDralaNor_Panel.BackColor
        End Get
        Set(ByVal Value As System.Drawing.Color)
            Me.ThmDralaNor_Panel.BackColor = Value

            Me.Refresh()
            ' Invalidate the control to get a repaint.
            If Me.DesignMode Then
                Me.Invalidate()
            End If
        End Set
    End Property


    ''' <summary>
    ''' Forwards only to the panel and calls no Refresh, so outside design mode the new colour
    ''' appears at the next paint.
    ''' </summary>
    <DefaultValue(GetType(System.Drawing.Color), "Control"), Category("DralaNor_Custom"), _
    Description("The secondary background color used to paint the control.")> _
    Public Property BackColor2() As System.Drawing.Color
        Get
            Return Me.ThmDralaNor_Panel.BackColor2
        End Get
        Set(ByVal Value As System.Drawing.Color)


            Me.ThmDralaNor_Panel.BackColor2 = Value

            ' Invalidate the control to get a repaint.
            If Me.DesignMode Then
                Me.Invalidate()
            End If
        End Set
    End Property

    <DefaultValue(GetType(LinearGradientMode), "None"), Category("DralaNor_Custom"), _
    Description("The gradient direction used to paint the control.")> _
    Public Property GradientMode() As LinearGradientMode
        Get
            Return Me.ThmDralaNor_Panel.GradientMode
        End Get
        Set(ByVal value As LinearGradientMode)

            Me.ThmDralaNor_Panel.GradientMode = value
            Me.Refresh()


            ' With no gradient, the inner control docks its text box to Fill and gives it a 3D
            ' border.
            If value = LinearGradientMode.None Then
                Me.ThmDralaNor_TextboxExt.Borderstyle = BorderStyle.Fixed3D
                ' Must follow the line above, which sets the inner panel to Fixed3D; this line then
                ' sets it to None.
                Me.ThmDralaNor_TextboxExt.ExtDralaNor_Panel.BorderStyle = BorderStyle.None
            Else
                ' Any real gradient gets FixedSingle. For that value the inner control undocks its
                ' text box, removes its border, places it at (8, 4) and paints its panel white,
                ' although that control's OnPaint later resets the panel to the theme's
                ' TextBackColor2.
                Me.ThmDralaNor_TextboxExt.Borderstyle = BorderStyle.FixedSingle
            End If

            Me.Refresh()
            If Me.DesignMode Then
                Me.Invalidate()
            End If
        End Set
    End Property

    <DefaultValue(GetType(System.Drawing.Color), "ControlText"), Category("DralaNor_Custom"), _
    Description("The control label font color.")> _
    Public Property LabelColor() As System.Drawing.Color
        Get
            Return Me.ThmlblDesc.ForeColor
        End Get
        Set(ByVal Value As System.Drawing.Color)
            Me.ThmlblDesc.ForeColor = Value

            If Me.DesignMode Then
                Me.Invalidate()
            End If
        End Set
    End Property


    <DefaultValue("[Owner Description..]"), Category("DralaNor_Custom"), _
    Description("The control label description text.")> _
    Public Property LabelText() As String

        Get
            Return Me.ThmlblDesc.Text
        End Get
        Set(ByVal Value As String)

            ' The layout call below re-derives the text box position and width from the label's
            ' current width.
            Me.ThmlblDesc.Text = Value

            ' Invalidate the control to get a repaint.
            Me.DralaNor_TextboxThm_Resize(Nothing, Nothing)

            If Me.DesignMode Then
                Me.Invalidate()
            End If
        End Set
    End Property


    ''' <summary>
    ''' MaxLength, Text, Name, DataType, DecimalPoint and PasswordChar all reach past the inner
    ''' control's own wrapper properties to its text box.
    ''' </summary>
    <DefaultValue("32767"), Category("DralaNor_Custom"), Description("Set the control maxlength.")> _
    Public Overloads Property MaxLength() As Integer
        Get
            Return Me.ThmDralaNor_TextboxExt.ExtDralanor_TextBox.MaxLength()
        End Get

        Set(ByVal Value As Integer)
            Me.ThmDralaNor_TextboxExt.ExtDralanor_TextBox.MaxLength = Value
        End Set
    End Property

    <Category("DralaNor_Custom"), Description("Set the text.")> _
    Public Overloads Property Text() As String

        Get
            Return Me.ThmDralaNor_TextboxExt.ExtDralanor_TextBox.Text
        End Get

        Set(ByVal Value As String)

            'This code will initialize the text value for the textbox.
            Me.ThmDralaNor_TextboxExt.ExtDralanor_TextBox.Text = Value
        End Set
    End Property


    <Category("DralaNor_Custom"), Description("Set the Name.")> _
    Public Overloads Property Name() As String

        Get
            Return Me.ThmDralaNor_TextboxExt.ExtDralanor_TextBox.Name
        End Get

        Set(ByVal Value As String)

            ' The name goes to the inner text box and to this control, but not to the
            ' DralaNor_TextBoxExt between them; the getter reads it back from the text box.
            Me.ThmDralaNor_TextboxExt.ExtDralanor_TextBox.Name = Value
            MyBase.Name = Value
        End Set
    End Property

    <Category(""), Description("Set the datatype.")> _
    Public Property DataType() As String

        Get
            Return Me.ThmDralaNor_TextboxExt.ExtDralanor_TextBox.DataType
        End Get

        Set(ByVal Value As String)

            Me.ThmDralaNor_TextboxExt.ExtDralanor_TextBox.DataType = Value
        End Set
    End Property

    <Category(""), Description("Set the DecimalPoint.")> _
    Public Property DecimalPoint() As Int16

        Get
            Return Me.ThmDralaNor_TextboxExt.ExtDralanor_TextBox.DecimalPoint
        End Get

        Set(ByVal Value As Int16)

            Me.ThmDralaNor_TextboxExt.ExtDralanor_TextBox.DecimalPoint = Value
        End Set

    End Property

    <Category("DralaNor_Custom"), Description("Set the password char.")> _
    Public Property PasswordChar() As String

        Get
            Return Me.ThmDralaNor_TextboxExt.ExtDralanor_TextBox.PasswordChar
        End Get

        Set(ByVal Value As String)

            Me.ThmDralaNor_TextboxExt.ExtDralanor_TextBox.PasswordChar = Value
        End Set
    End Property

    Private Sub DralaNor_TextboxThm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' The control stays hidden while the gradient, border and colour changes below run,
        ' several of which refresh, so the intermediate states are never shown.
        Me.DoubleBuffered = True
        Me.Visible = False

        ' Horizontal, which is also what an unset theme Gradient holds, is mapped to no gradient,
        ' giving the inner text box its docked 3D border.
        If globalModule.ControlTheme.Gradient = LinearGradientMode.Horizontal Then
            Me.GradientMode = LinearGradientMode.None
        Else
            Me.GradientMode = globalModule.ControlTheme.Gradient
        End If

        Me.BackColor = globalModule.ControlTheme.TextBackColor
        Me.BackColor2 = globalModule.ControlTheme.TextBackColor2
        Me.LabelColor = globalModule.ControlTheme.LabelColor

        Me.Refresh()
        Me.Visible = True


    End Sub

    ''' <summary>
    ''' Applies the same gradient mapping as Load, so the border style already matches the theme
    ''' before Load runs; Load applies it again from the theme's value at that time.
    ''' </summary>
    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' A Horizontal theme gives this control no gradient; the shared theme is left as it is.
        If globalModule.ControlTheme.Gradient = LinearGradientMode.Horizontal Then
            Me.GradientMode = LinearGradientMode.None
        Else
            Me.GradientMode = globalModule.ControlTheme.Gradient
        End If

    End Sub
End Class
