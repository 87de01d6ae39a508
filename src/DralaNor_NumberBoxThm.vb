''' <summary>
''' Wraps a number box in a gradient-capable panel with an optional caption label to its left, and
''' exposes the inner controls' settings as its own designer properties. Most properties pass
''' straight through to the panel, the label, the inner box or that box's own text box. Setters that
''' change the caption or the line mode then rerun the Resize layout, so the box stays placed after
''' the label. Theme values from ControlTheme are applied in the constructor and again on Load.
''' Enter and Leave swap the panel colour between the theme's focus colour and its normal text
''' colour.
''' </summary>
Public Class DralaNor_NumberBoxThm

#Region "Custom Properties"

    <System.ComponentModel.Description("Set the control to run in single line or multiple line."), _
    System.ComponentModel.Category("DralaNor_Custom")> _
    Public Property Multiline() As Boolean
        Get
            Return ThmDralaNor_NumberBoxExt.Multiline
        End Get
        Set(ByVal oData As Boolean)
            Me.ThmDralaNor_NumberBoxExt.Multiline = oData
            ' Reruns the layout by calling the Resize handler directly; the handler reads neither
            ' argument, so Nothing is passed for both.
            Call DralaNor_NumberBoxThm_Resize(Nothing, Nothing)
            If Me.DesignMode Then Me.Invalidate()
        End Set
    End Property

    ''' <summary>
    ''' The primary background color used to display text and graphics in the control.
    ''' </summary>
    <System.ComponentModel.Description("The primary background color used to display text and graphics in the control."), _
    System.ComponentModel.Category("DralaNor_Custom"), _
    System.ComponentModel.DefaultValueAttribute(GetType(System.Drawing.Color), "Control")> _
    Public Shadows Property BackColor() As System.Drawing.Color
        Get
            Return Me.ThmDralaNor_Panel.BackColor
        End Get
        Set(ByVal oData As System.Drawing.Color)
            ' Enter and Leave overwrite this same panel colour with ControlTheme.TextFocus and
            ' ControlTheme.TextBackColor, so a colour set here lasts only until the control next
            ' gains or loses focus.
            Me.ThmDralaNor_Panel.BackColor = oData
            If Me.DesignMode Then Me.Invalidate()
        End Set
    End Property

    ''' <summary>
    ''' The secondary background color used to paint the control.
    ''' </summary>
    <System.ComponentModel.Description("The secondary background color used to paint the control."), _
    System.ComponentModel.Category("DralaNor_Custom"), _
    System.ComponentModel.DefaultValueAttribute(GetType(System.Drawing.Color), "Control")> _
    Public Property BackColor2() As System.Drawing.Color
        Get
            Return Me.ThmDralaNor_Panel.BackColor2
        End Get
        Set(ByVal oData As System.Drawing.Color)
            Me.ThmDralaNor_Panel.BackColor2 = oData
            If Me.DesignMode Then Me.Invalidate()
        End Set
    End Property

    ''' <summary>
    ''' The gradient direction used to paint the control.
    ''' </summary>
    <System.ComponentModel.Description("The gradient direction used to paint the control."), _
    System.ComponentModel.Category("DralaNor_Custom"), _
    System.ComponentModel.DefaultValueAttribute(GetType(System.Drawing.Drawing2D.LinearGradientMode), "None")> _
    Public Property GradientMode() As System.Drawing.Drawing2D.LinearGradientMode
        Get
            Return Me.ThmDralaNor_Panel.GradientMode
        End Get
        Set(ByVal oData As System.Drawing.Drawing2D.LinearGradientMode)
            Me.ThmDralaNor_Panel.GradientMode = oData
            Me.Refresh()
            ' The inner box's border follows the gradient. With no gradient it gets a 3D border
            ' and its inner panel loses its border; with any gradient it gets a single-line
            ' border, and the inner panel's border is left as it was.
            If oData = LinearGradientMode.None Then
                Me.ThmDralaNor_NumberBoxExt.Borderstyle = BorderStyle.Fixed3D
                Me.ThmDralaNor_NumberBoxExt.ExtDralaNor_Panel.BorderStyle = BorderStyle.None
            Else
                Me.ThmDralaNor_NumberBoxExt.Borderstyle = BorderStyle.FixedSingle
            End If
            Me.Refresh()
            If Me.DesignMode Then Me.Invalidate()
        End Set
    End Property

    <System.ComponentModel.Description("The control label font color."), _
    System.ComponentModel.Category("DralaNor_Custom"), _
    System.ComponentModel.DefaultValue(GetType(System.Drawing.Color), "ControlText")> _
    Public Property LabelColor() As System.Drawing.Color
        Get
            Return Me.ThmlblDesc.ForeColor
        End Get
        Set(ByVal oData As System.Drawing.Color)
            Me.ThmlblDesc.ForeColor = oData
            If Me.DesignMode Then Me.Invalidate()
        End Set
    End Property

    <System.ComponentModel.Description("The control label description text."), _
    System.ComponentModel.Category("DralaNor_Custom"), _
    System.ComponentModel.DefaultValue("[Owner Description..]")> _
    Public Property LabelText() As String
        Get
            Return Me.ThmlblDesc.Text
        End Get
        Set(ByVal oData As String)
            Me.ThmlblDesc.Text = oData
            ' The box's position and width depend on whether the caption is empty and on the
            ' label's width, so the layout is recomputed at once.
            Call DralaNor_NumberBoxThm_Resize(Nothing, Nothing)
            If Me.DesignMode Then Me.Invalidate()
        End Set
    End Property

    <System.ComponentModel.Description("Set the control maxlength."), _
    System.ComponentModel.Category("DralaNor_Custom"), _
    System.ComponentModel.DefaultValue("32767")> _
    Public Property MaxLength() As Int32
        Get
            Return Me.ThmDralaNor_NumberBoxExt.ExtDralaNor_NumberBox.MaxLength
        End Get
        Set(ByVal Value As Int32)
            Me.ThmDralaNor_NumberBoxExt.ExtDralaNor_NumberBox.MaxLength = Value
        End Set
    End Property

    <System.ComponentModel.Description("Set the text."), _
    System.ComponentModel.Category("")> _
    Public Shadows Property Text() As String
        Get
            ' Shadows the base Text, so reads and writes go to the inner text box and not to this
            ' container's own text.
            Return Me.ThmDralaNor_NumberBoxExt.ExtDralaNor_NumberBox.Text
        End Get
        Set(ByVal Value As String)
            Me.ThmDralaNor_NumberBoxExt.ExtDralaNor_NumberBox.Text = Value
        End Set
    End Property


    <System.ComponentModel.Description("Set DataType."), _
    System.ComponentModel.Category("DralaNor_Custom"), _
     System.ComponentModel.DefaultValue("")> _
    Public Property DataType() As String
        Get
            Return Me.ThmDralaNor_NumberBoxExt.ExtDralaNor_NumberBox.DataType
        End Get
        Set(ByVal Value As String)
            Me.ThmDralaNor_NumberBoxExt.ExtDralaNor_NumberBox.DataType = Value
        End Set
    End Property

    <System.ComponentModel.Description("Set decimal point."), _
    System.ComponentModel.Category("DralaNor_Custom"), _
     System.ComponentModel.DefaultValue("")> _
    Public Property DecimalPoint() As Int16
        Get
            Return Me.ThmDralaNor_NumberBoxExt.ExtDralaNor_NumberBox.DecimalPoint
        End Get
        Set(ByVal Value As Int16)
            Me.ThmDralaNor_NumberBoxExt.ExtDralaNor_NumberBox.DecimalPoint = Value
        End Set
    End Property


    <System.ComponentModel.Description("Set the text."), _
    System.ComponentModel.Category("")> _
    Public Shadows Property Enabled() As Boolean
        Get
            ' Shadowed, so only the inner text box is enabled or disabled; the container, its
            ' label and its panel keep their own Enabled state.
            Return Me.ThmDralaNor_NumberBoxExt.ExtDralaNor_NumberBox.Enabled
        End Get
        Set(ByVal Value As Boolean)
            If Value = False Then
                Me.ThmDralaNor_NumberBoxExt.ExtDralaNor_NumberBox.Text = Me.Text
                Me.ThmDralaNor_NumberBoxExt.ExtDralaNor_NumberBox.Enabled = False
            Else
                Me.ThmDralaNor_NumberBoxExt.ExtDralaNor_NumberBox.Enabled = True
            End If
        End Set
    End Property

    <System.ComponentModel.Description("text allign."), _
   System.ComponentModel.Category("DralaNor_Custom"), _
    System.ComponentModel.DefaultValue("")> _
    Public Property TextAlign() As HorizontalAlignment
        Get
            Return Me.ThmDralaNor_NumberBoxExt.ExtDralaNor_NumberBox.TextAlign
        End Get
        Set(ByVal Value As HorizontalAlignment)
            Me.ThmDralaNor_NumberBoxExt.ExtDralaNor_NumberBox.TextAlign = Value
        End Set
    End Property
#End Region

    Protected Overrides Sub OnPaint(ByVal pe As System.Windows.Forms.PaintEventArgs)
        ' Adds nothing beyond the base painting.
        MyBase.OnPaint(pe)

    End Sub

    Private Sub DralaNor_NumberBoxThm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Repeats the constructor's theme mapping, so the theme is applied again on load, with
        ' Horizontal still mapped to None. GradientMode is set before the colours, so the inner
        ' border is chosen first.
        If ControlTheme.Gradient = LinearGradientMode.Horizontal Then
            GradientMode = LinearGradientMode.None
        Else
            GradientMode = ControlTheme.Gradient
        End If
        BackColor = ControlTheme.TextBackColor
        BackColor2 = ControlTheme.TextBackColor2
        LabelColor = ControlTheme.LabelColor
        Me.Refresh()

    End Sub

    Private Sub DralaNor_NumberBoxThm_HandleCreated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.HandleCreated
        ' Lays out like Resize, except that with an empty caption the box sits at offsets 3,2
        ' instead of 5,5. It also neither shows the label again nor sets the box height.
        Me.ThmlblDesc.Location = New Point(ThmDralaNor_Panel.DisplayRectangle.X + 20, ThmDralaNor_Panel.DisplayRectangle.Y + 4)
        ' An empty caption hides the label, and the box then spans the panel less 5 px.
        If ThmlblDesc.Text = "" Then
            Me.ThmlblDesc.Visible = False
            Me.ThmDralaNor_NumberBoxExt.Location = New Point(ThmDralaNor_Panel.DisplayRectangle.X + 3, ThmDralaNor_Panel.DisplayRectangle.Y + 2)
            Me.ThmDralaNor_NumberBoxExt.Width = ThmDralaNor_Panel.Width - 5
        Else
            ' The label's DisplayRectangle is in its own client coordinates, so the box offset
            ' comes from the label's width. For example, with a panel DisplayRectangle at 0, a 100
            ' px label and a 300 px panel, the label starts at x = 20 and the box at x = 130, with
            ' width 300 - 100 - 35 = 165, ending at 295.
            Me.ThmDralaNor_NumberBoxExt.Location = New Point(ThmlblDesc.DisplayRectangle.X + ThmlblDesc.Width + 30, ThmDralaNor_Panel.DisplayRectangle.Y + 2)
            Me.ThmDralaNor_NumberBoxExt.Width = ThmDralaNor_Panel.Width - ThmlblDesc.Width - 35
        End If

    End Sub

    Private Sub DralaNor_NumberBoxThm_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        Me.ThmlblDesc.Location = New Point(ThmDralaNor_Panel.DisplayRectangle.X + 20, ThmDralaNor_Panel.DisplayRectangle.Y + 4)
        If ThmlblDesc.Text = "" Then
            Me.ThmlblDesc.Visible = False
            Me.ThmDralaNor_NumberBoxExt.Location = New Point(ThmDralaNor_Panel.DisplayRectangle.X + 5, ThmDralaNor_Panel.DisplayRectangle.Y + 5)
            Me.ThmDralaNor_NumberBoxExt.Width = ThmDralaNor_Panel.Width - 5
        Else
            ' Shown again here because an earlier empty caption may have hidden it.
            Me.ThmlblDesc.Visible = True
            Me.ThmDralaNor_NumberBoxExt.Location = New Point(ThmlblDesc.DisplayRectangle.X + ThmlblDesc.Width + 30, ThmDralaNor_Panel.DisplayRectangle.Y + 2)
            Me.ThmDralaNor_NumberBoxExt.Width = ThmDralaNor_Panel.Width - ThmlblDesc.Width - 35
        End If

        ' The height follows the panel in both branches, leaving 5 px.
        Me.ThmDralaNor_NumberBoxExt.Height = ThmDralaNor_Panel.Height - 5    'visible box'
    End Sub
   
    Private Sub DralaNor_NumberBoxThm_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Enter
        ' Only the panel's primary colour changes; BackColor2 and GradientMode keep their values
        ' while the control has focus.
        Me.ThmDralaNor_Panel.BackColor = ControlTheme.TextFocus
        Me.Refresh()
    End Sub

    Private Sub DralaNor_NumberBoxThm_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Leave
        ' Restores the theme's normal text colour, not any BackColor set on this control through
        ' its property.
        Me.ThmDralaNor_Panel.BackColor = ControlTheme.TextBackColor
        Me.Refresh()
    End Sub
    
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        ' Setting GradientMode here also sets the inner box border before the control loads. A
        ' Horizontal theme gives this control no gradient; the shared theme is left as it is.
        If ControlTheme.Gradient = LinearGradientMode.Horizontal Then
            Me.GradientMode = LinearGradientMode.None
        Else
            Me.GradientMode = ControlTheme.Gradient
        End If
    End Sub


End Class
