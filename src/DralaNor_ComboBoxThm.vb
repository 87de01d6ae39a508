' Builds a labelled combo box as a user control: a themed panel holds a description label on the
' left and an inner extended combo box on the right. Colours and gradient come from the shared
' ControlTheme in the constructor and again in Load. The label and combo are positioned in
' HandleCreated, on every Resize and whenever LabelText changes, with tighter offsets when the
' theme gradient is Horizontal. Most properties pass straight through to the panel, the label or
' the inner combo, and the combo's selection and drop-down events are raised again from this
' control. Enabled state lives in mblnEnabled and is applied by the Enabled setter, which also
' governs whether Enter and Leave recolour the panel.
Imports System.ComponentModel
Imports System.Drawing.Drawing2D

Partial Public Class DralaNor_ComboBoxThm
    Inherits System.Windows.Forms.UserControl
    Public comboBoxCollection As ComboBox.ObjectCollection
    ''' <summary>
    ''' Backs the Enabled property; it starts True, is written by the Enabled setter and
    ''' HandleCreated, and is read by Load to choose a grey background.
    ''' </summary>
    Private mblnEnabled As Boolean = True

#Region "Event"

    ''' <summary>
    ''' Both events are raised from the inner combo's handlers further down, passing its sender and
    ''' arguments through unchanged, so sender is the inner combo rather than this control.
    ''' </summary>
    Public Event SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)
    Public Event DropDown(ByVal sender As Object, ByVal e As System.EventArgs)

#End Region

    ''' <summary>
    ''' NUM_DropDwonStyle DropDwonStyle 枚挙体
    ''' </summary>
    ''' <remarks></remarks>
    Public Enum DropDwonStyle
        ''' <summary>
        ''' These values are cast by number to and from DralaNor_ComboBoxExt.DropDwonStyle, so they
        ''' must stay aligned with that enum.
        ''' </summary>
        [Simple] = 0
        [DropDown] = 1
        [DropDownList] = 2
    End Enum

    Protected Overrides Sub OnPaint(ByVal pe As System.Windows.Forms.PaintEventArgs)

    End Sub

    ''' <summary>
    ''' Uses the same layout rules as the Resize handler, except that here the label starts 18
    ''' pixels into the panel instead of 20.
    ''' </summary>
    Private Sub DralaNor_ComboBoxThm_HandleCreated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.HandleCreated

        If ControlTheme.Gradient = LinearGradientMode.Horizontal Then
            Me.ThmlblDesc.Location = New Point(Me.ThmDralaNor_Panel.DisplayRectangle.X + 18, Me.ThmDralaNor_Panel.DisplayRectangle.Y + 4)
            ' The label's DisplayRectangle.X is in its own client coordinates (normally 0), so
            ' with a 100-pixel label and a 300-pixel panel the combo starts at 130 and is 300 -
            ' 100 - 35 = 165 wide.
            Me.ThmDralaNor_ComboBox.Location = New System.Drawing.Point(Me.ThmlblDesc.DisplayRectangle.X + Me.ThmlblDesc.Width + 30, Me.ThmDralaNor_Panel.DisplayRectangle.Y + 2)
            Me.ThmDralaNor_ComboBox.Width = Me.ThmDralaNor_Panel.Width - Me.ThmlblDesc.Width - 35
            Me.ThmDralaNor_ComboBox.Height = Me.ThmDralaNor_Panel.Height - 5
        Else

            ' The panel height is set first because the combo height below is derived from it,
            ' e.g. a 30-pixel control gives a 26-pixel panel and a 21-pixel combo.
            Me.ThmDralaNor_Panel.Height = Me.Height - 4
            Me.ThmlblDesc.Location = New Point(Me.ThmDralaNor_Panel.DisplayRectangle.X + 18, Me.ThmDralaNor_Panel.DisplayRectangle.Y + 4)
            ' The wider 50-pixel gap and 53-pixel margin apply to gradient themes: a 100-pixel
            ' label in a 300-pixel panel puts the combo at 150, 147 wide.
            Me.ThmDralaNor_ComboBox.Location = New System.Drawing.Point(Me.ThmlblDesc.DisplayRectangle.X + Me.ThmlblDesc.Width + 50, Me.ThmDralaNor_Panel.DisplayRectangle.Y + 2)
            Me.ThmDralaNor_ComboBox.Width = Me.ThmDralaNor_Panel.Width - Me.ThmlblDesc.Width - 53
            Me.ThmDralaNor_ComboBox.Height = Me.ThmDralaNor_Panel.Height - 5

        End If

        mblnEnabled = Me.Enabled

        ' When the control is disabled, assigning Enabled again now that the handle exists
        ' reapplies the grey panel, cleared tab stop and disabled inner combo.
        If Me.Enabled = False Then
            Me.Enabled = mblnEnabled
        End If

    End Sub

    Private Sub DralaNor_ComboBoxThm_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Enter acts like Tab: marking the key handled and sending a Tab keystroke moves focus to
        ' the next control in tab order.
        If e.KeyCode = Keys.Enter Then
            e.Handled = True
            SendKeys.Send("{TAB}")
        End If
    End Sub

    Private Sub DralaNor_ComboBoxThm_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress

    End Sub

    ''' <summary>
    ''' Load re-reads the theme, so colours set in the designer for BackColor, BackColor2 and
    ''' LabelColor are replaced here at run time.
    ''' </summary>
    Private Sub DralaNor_ComboBoxThm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        If ControlTheme.Gradient = LinearGradientMode.Horizontal Then
            ' Through the GradientMode setter this also switches the inner combo to system flat
            ' style with no border.
            Me.GradientMode = LinearGradientMode.None
            Me.BackColor = ControlTheme.TextBackColor
            Me.BackColor2 = ControlTheme.TextBackColor2
            Me.LabelColor = ControlTheme.LabelColor
        Else
            Me.GradientMode = ControlTheme.Gradient
            Me.ThmDralaNor_ComboBox.ExtDralaNor_Panel.BackColor = Color.White
            Me.BackColor = ControlTheme.TextBackColor
            Me.BackColor2 = ControlTheme.TextBackColor2
            Me.LabelColor = ControlTheme.LabelColor
        End If

        ' Runs after the theme colours so that a disabled control ends up grey rather than in the
        ' theme background.
        If mblnEnabled = False Then
            Me.BackColor = Color.Gray
        End If
        Me.Refresh()
    End Sub

    Private Sub DralaNor_ComboThm_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize

        If ControlTheme.Gradient = LinearGradientMode.Horizontal Then
            Me.ThmlblDesc.Location = New Point(Me.ThmDralaNor_Panel.DisplayRectangle.X + 20, Me.ThmDralaNor_Panel.DisplayRectangle.Y + 4)
            Me.ThmDralaNor_ComboBox.Location = New System.Drawing.Point(Me.ThmlblDesc.DisplayRectangle.X + Me.ThmlblDesc.Width + 30, Me.ThmDralaNor_Panel.DisplayRectangle.Y + 2)
            Me.ThmDralaNor_ComboBox.Width = Me.ThmDralaNor_Panel.Width - Me.ThmlblDesc.Width - 35
            Me.ThmDralaNor_ComboBox.Height = Me.ThmDralaNor_Panel.Height - 5
        Else

            ' The panel is 4 pixels shorter than the control, and the combo height is derived
            ' from it.
            Me.ThmDralaNor_Panel.Height = Me.Height - 4
            Me.ThmlblDesc.Location = New Point(Me.ThmDralaNor_Panel.DisplayRectangle.X + 20, Me.ThmDralaNor_Panel.DisplayRectangle.Y + 4)
            Me.ThmDralaNor_ComboBox.Location = New System.Drawing.Point(Me.ThmlblDesc.DisplayRectangle.X + Me.ThmlblDesc.Width + 50, Me.ThmDralaNor_Panel.DisplayRectangle.Y + 2)
            Me.ThmDralaNor_ComboBox.Width = Me.ThmDralaNor_Panel.Width - Me.ThmlblDesc.Width - 53
            Me.ThmDralaNor_ComboBox.Height = Me.ThmDralaNor_Panel.Height - 5

        End If

    End Sub

    ''' <summary>
    ''' TabStop is False only while disabled (the Enabled setter clears it), so a disabled control
    ''' keeps its grey panel on focus.
    ''' </summary>
    Private Sub DralaNor_ComboThm_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Enter
        If Me.TabStop = True Then
            Me.ThmDralaNor_Panel.BackColor = ControlTheme.TextFocus
            Me.Refresh()
        End If
    End Sub

    Private Sub DralaNor_ComboThm_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Leave
        If Me.TabStop = True Then
            ' Restores the theme background rather than any colour set earlier through BackColor.
            Me.ThmDralaNor_Panel.BackColor = ControlTheme.TextBackColor
            Me.Refresh()
        End If
    End Sub

    Private Sub DralaNor_ComboThmSelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ThmDralaNor_ComboBox.SelectedIndexChanged
        RaiseEvent SelectedIndexChanged(sender, e)
    End Sub

    Private Sub DralaNor_ComboThmDropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles ThmDralaNor_ComboBox.DropDown
        RaiseEvent DropDown(sender, e)
    End Sub

#Region "Properties"

    ''' <summary>
    ''' Shadows UserControl.BackColor; reads and writes go to the inner panel, so the user control's
    ''' own background is left unchanged.
    ''' </summary>
    <Category("DralaNor_Custom"), Description("The primary background color used to display text and graphics in the control."), DefaultValue(GetType(Color), "Control")> _
    Public Overloads Property BackColor() As Color
        Get
            Return Me.ThmDralaNor_Panel.BackColor
        End Get
        Set(ByVal Value As Color)
            Me.ThmDralaNor_Panel.BackColor = Value
            Me.Refresh()
            If Me.DesignMode Then Me.Invalidate()
        End Set
    End Property

    <Category("DralaNor_Custom"), Description("The secondary background color used to paint the control."), DefaultValue(GetType(Color), "Control")> _
    Public Property BackColor2() As Color
        Get
            Return Me.ThmDralaNor_Panel.BackColor2
        End Get
        Set(ByVal Value As Color)
            Me.ThmDralaNor_Panel.BackColor2 = Value
            Me.Refresh()
            If Me.DesignMode Then Me.Invalidate()
        End Set
    End Property

    ''' <summary>
    ''' The gradient itself is painted by the inner panel; this setter also restyles the inner combo
    ''' to match.
    ''' </summary>
    <Category("DralaNor_Custom"), Description("The gradient direction used to paint the control."), DefaultValue(GetType(LinearGradientMode), "None")> _
    Public Property GradientMode() As LinearGradientMode
        Get
            Return Me.ThmDralaNor_Panel.GradientMode
        End Get
        Set(ByVal Value As LinearGradientMode)
            Me.ThmDralaNor_Panel.GradientMode = Value
            Me.Refresh()

            ' None gives a system-styled combo without a border; any gradient gives a flat combo
            ' inside a single-line border. Both use a white inner panel.
            If Value = LinearGradientMode.None Then
                Me.ThmDralaNor_ComboBox.FlatStyle = FlatStyle.System
                Me.ThmDralaNor_ComboBox.ExtDralaNor_Panel.BorderStyle = BorderStyle.None
                Me.ThmDralaNor_ComboBox.ExtDralaNor_Panel.BackColor = Color.White
            Else
                Me.ThmDralaNor_ComboBox.FlatStyle = FlatStyle.Flat
                Me.ThmDralaNor_ComboBox.ExtDralaNor_Panel.BorderStyle = BorderStyle.FixedSingle
                Me.ThmDralaNor_ComboBox.ExtDralaNor_Panel.BackColor = Color.White
            End If

            Me.Refresh()

            If Me.DesignMode Then Me.Invalidate()
        End Set
    End Property

    <Category("DralaNor_Custom"), Description("The control label font color."), DefaultValue(GetType(Color), "ControlText")> _
    Public Property LabelColor() As Color
        Get
            Return Me.ThmlblDesc.ForeColor
        End Get
        Set(ByVal Value As Color)
            Me.ThmlblDesc.ForeColor = Value
            If Me.DesignMode Then Me.Invalidate()
        End Set
    End Property

    <Category("DralaNor_Custom"), Description("The control label description text."), DefaultValue("[Owner Description..]")> _
    Public Property LabelText() As String
        Get
            Return Me.ThmlblDesc.Text
        End Get
        Set(ByVal Value As String)
            Me.ThmlblDesc.Text = Value
            ' Re-runs the Resize layout with no sender or arguments so the combo shifts to match
            ' the new label width.
            Me.DralaNor_ComboThm_Resize(Nothing, Nothing)
            If Me.DesignMode Then Me.Invalidate()
        End Set
    End Property

    <Category("DralaNor_Custom"), Description("Set the text.")> _
    Public Property SelectedText() As String
        Get
            Return Me.ThmDralaNor_ComboBox.SelectedText
        End Get
        Set(ByVal Value As String)
            Me.ThmDralaNor_ComboBox.SelectedText = Value
        End Set
    End Property

    <Category("DralaNor_Custom"), Description("Set the text.")> _
    Public Property SelectedValue() As String
        Get
            Return Me.ThmDralaNor_ComboBox.SelectedValue
        End Get
        Set(ByVal Value As String)
            Me.ThmDralaNor_ComboBox.SelectedValue = Value
        End Set
    End Property

    ''' <summary>
    ''' Only a DataTable can be assigned here; the getter hands back whatever the inner combo holds
    ''' as its data source.
    ''' </summary>
    <Category("DralaNor_Custom"), Description("datasource")> _
    Public Property DataSource() As DataTable
        Get
            Return Me.ThmDralaNor_ComboBox.DataSource
        End Get
        Set(ByVal Value As DataTable)
            Me.ThmDralaNor_ComboBox.DataSource = Value
        End Set
    End Property

    <Category("DralaNor_Custom"), Description("DisplayMember")> _
    Public Property DisplayMember() As String
        Get
            Return Me.ThmDralaNor_ComboBox.DisplayMember
        End Get
        Set(ByVal Value As String)
            Me.ThmDralaNor_ComboBox.DisplayMember = Value
        End Set
    End Property

    <Category("DralaNor_Custom"), Description("ValueMember")> _
    Public Property ValueMember() As String
        Get
            Return Me.ThmDralaNor_ComboBox.ValueMember
        End Get
        Set(ByVal Value As String)
            Me.ThmDralaNor_ComboBox.ValueMember = Value
        End Set
    End Property

    <Category("DralaNor_Custom"), Description("DropDwonStyle")> _
    Public Property DropDownStyle() As DropDwonStyle
        Get
            ' Converts by numeric value between this enum and the inner combo's enum.
            Return CType(Me.ThmDralaNor_ComboBox.DropDownStyle, DropDwonStyle)
        End Get
        Set(ByVal value As DropDwonStyle)
            Me.ThmDralaNor_ComboBox.DropDownStyle = CType(value, DralaNor_ComboBoxExt.DropDwonStyle)
            If Me.ThmDralaNor_ComboBox.DropDownStyle = DralaNor_ComboBoxExt.DropDwonStyle.DropDownList Then
            End If
        End Set
    End Property

    <Category("DralaNor_Custom"), Description("DropDwonStyle")> _
   Public ReadOnly Property Items() As ComboBox.ObjectCollection
        Get
            ' Returns the inner combo's own collection, so items added through it appear in the
            ' inner combo directly.
            Return Me.ThmDralaNor_ComboBox.Item
        End Get
    End Property

    <Category("DralaNor_Custom"), Description("FormattingEnabled")> _
    Public Property FormattingEnabled() As Boolean
        Get
            Return Me.ThmDralaNor_ComboBox.FormattingEnabled
        End Get

        Set(ByVal value As Boolean)
            Me.ThmDralaNor_ComboBox.FormattingEnabled = value
        End Set

    End Property

    ''' <summary>
    ''' Shadows Control.Enabled; the getter returns mblnEnabled, not the base value.
    ''' </summary>
    Public Overloads Property Enabled() As Boolean
        Get
            Return Me.mblnEnabled
        End Get
        Set(ByVal Value As Boolean)
            ' This per-instance flag makes a nested call to this property exit at once.
            Static isAlreadyRunning As Boolean

            If isAlreadyRunning = True Then
                Exit Property
            End If
            isAlreadyRunning = True

            Me.mblnEnabled = Value
            ' Keeps the base control's enabled state in step, which also controls whether it can
            ' take focus.
            MyBase.Enabled = Me.mblnEnabled
            ' Disabling greys the panel, removes the tab stop and disables the inner combo;
            ' enabling gives back the theme colour, the tab stop and the combo.
            If Me.mblnEnabled = False Then
                Me.ThmDralaNor_Panel.BackColor = Color.Gray
                Me.Refresh()
                ' Clearing TabStop keeps Enter and Leave from recolouring the grey panel while
                ' disabled.
                Me.TabStop = False
                ' Disables the combo nested inside the inner extended control, not just the
                ' wrapper.
                Me.ThmDralaNor_ComboBox.ExtDralanor_ComboBox.Enabled = False
            Else
                Me.ThmDralaNor_Panel.BackColor = ControlTheme.TextBackColor
                Me.TabStop = True
                Me.ThmDralaNor_ComboBox.ExtDralanor_ComboBox.Enabled = True
            End If

            Me.Invalidate()

            isAlreadyRunning = False
        End Set
    End Property

#End Region

    Public Sub New()

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        Me.InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        ' A Horizontal theme gives this control no gradient; the shared theme is left as it is.
        If ControlTheme.Gradient = LinearGradientMode.Horizontal Then
            ' Applying the theme gradient here styles the inner combo before Load runs; Load then
            ' applies the same choice again along with the colours.
            Me.GradientMode = LinearGradientMode.None
        Else
            Me.GradientMode = ControlTheme.Gradient
        End If
    End Sub

End Class
