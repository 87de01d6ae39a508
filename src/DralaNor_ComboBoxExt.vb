' Hosts a ComboBox inside a panel that holds a primary color, a second color and a gradient mode,
' and exposes the combo's list, binding and selection settings, plus the panel's color settings,
' as this control's own properties. The Resize handler sets the combo's bounds inside the panel.
' Its vertical offset depends on the gradient mode, while the Fixed3D border style docks the combo
' to fill the panel instead. The combo's SelectedIndexChanged and DropDown events are raised again
' from this control. Enabled is kept in its own field and copied to the base control and to the
' panel.
Imports System.Drawing.Drawing2D

Public Class DralaNor_ComboBoxExt

#Region "UserControl Code"

    Public comboBoxCollection As System.Windows.Forms.ComboBox.ObjectCollection

#Region "Extend Control Event"
    ''' <summary>
    ''' Raised from the inner combo's handlers below, which pass the inner combo as sender rather
    ''' than this control.
    ''' </summary>
    Public Event SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs)
    Public Event DropDown(ByVal sender As Object, ByVal e As EventArgs)
#End Region

#End Region

#Region "User Control Event"
    ''' <summary>
    ''' Adds nothing to the base painting; the panel and the combo are child controls and paint
    ''' separately.
    ''' </summary>
    Protected Overrides Sub OnPaint(ByVal pe As System.Windows.Forms.PaintEventArgs)
        MyBase.OnPaint(pe)
    End Sub

#End Region

#Region "User Control Propertys"

    '----Border Style----
    <System.ComponentModel.Category("DralaNor_Custom"), _
    System.ComponentModel.Description("Set the border style.")> _
    Public Property Borderstyle() As System.Windows.Forms.BorderStyle
        Get
            ' Reads the panel's border style, which the setter stores only after the layout has
            ' been changed.
            Borderstyle = ExtDralaNor_Panel.BorderStyle
        End Get
        Set(ByVal Value As System.Windows.Forms.BorderStyle)
            ' Fixed3D switches the list to system drawing and docks it to fill the panel; the
            ' other styles switch it back to flat drawing and the inset layout.
            If Value = System.Windows.Forms.BorderStyle.Fixed3D Then
                Call NonGradientResize()
            Else
                ExtDralanor_ComboBox.FlatStyle = System.Windows.Forms.FlatStyle.Flat
                ExtDralanor_ComboBox.Dock = DockStyle.None
                ' Sender and arguments are not used by the handler, so Nothing is passed to re-run
                ' the inset layout after undocking.
                Call DralaNor_ComboBoxExt_Resize(Nothing, Nothing)
                ExtDralaNor_Panel.BackColor = Color.White
                Me.Refresh()
            End If
            ' Stored after the layout step, so the Resize call above measures the panel under its
            ' previous border style.
            ExtDralaNor_Panel.BorderStyle = Value
        End Set
    End Property

    '----Change Size----
    Private Sub DralaNor_ComboBoxExt_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        ' Both branches give the same width and horizontal inset and differ only in the top
        ' offset: 2 pixels with no gradient, 1 with a gradient. For example, a panel 150 wide
        ' whose display rectangle starts at 0,0 puts the combo at 11,2 with a width of 128 when
        ' there is no gradient.
        If Me.GradientMode = LinearGradientMode.None Then
            ExtDralanor_ComboBox.BackColor = Color.White
            ExtDralanor_ComboBox.Location = New Point(ExtDralaNor_Panel.DisplayRectangle.X + 11, ExtDralaNor_Panel.DisplayRectangle.Y + 2)
            ExtDralanor_ComboBox.Width = ExtDralaNor_Panel.Width - 22
            Call Me.ExtDralanor_ComboBox.SetComboBoxEditHeight(ExtDralanor_ComboBox)
            ' Assigned after the edit-height call, so the combo's requested height is always the
            ' full panel height.
            ExtDralanor_ComboBox.Height = ExtDralaNor_Panel.Height
        Else
            ExtDralanor_ComboBox.BackColor = Color.White
            ExtDralanor_ComboBox.Location = New Point(ExtDralaNor_Panel.DisplayRectangle.X + 11, ExtDralaNor_Panel.DisplayRectangle.Y + 1)
            ExtDralanor_ComboBox.Width = ExtDralaNor_Panel.Width - 22
            Call Me.ExtDralanor_ComboBox.SetComboBoxEditHeight(ExtDralanor_ComboBox)
            ExtDralanor_ComboBox.Height = ExtDralaNor_Panel.Height
        End If
    End Sub

#Region "Event"
    ''' <summary>
    ''' Forwards the inner combo's selection change to handlers of this control.
    ''' </summary>
    Private Sub DralaNor_ComboBoxExtSelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ExtDralanor_ComboBox.SelectedIndexChanged
        RaiseEvent SelectedIndexChanged(sender, e)
    End Sub

    Private Sub DralaNor_ComboBoxExtDropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles ExtDralanor_ComboBox.DropDown
        RaiseEvent DropDown(sender, e)
    End Sub
#End Region

#Region "Sub()"
    ''' <summary>
    ''' Used only by the Borderstyle setter for Fixed3D; docking makes the combo follow the panel's
    ''' size, so the inset layout in the Resize handler has no effect on it.
    ''' </summary>
    Private Sub NonGradientResize()
        ExtDralanor_ComboBox.FlatStyle = System.Windows.Forms.FlatStyle.System
        ExtDralanor_ComboBox.Dock = DockStyle.Fill
    End Sub
#End Region

#Region "Extend Panel Properties"
    'BackColor
    <System.ComponentModel.DefaultValue(GetType(System.Drawing.Color), "Control")> _
    <System.ComponentModel.Category("DralaNor_Custom")> _
    <System.ComponentModel.Description("The primary background color used to display text and graphics in the control.")> _
        Public Overloads Property BackColor() As Color
        Get
            ' The color lives on the panel; Overloads hides the inherited BackColor, so the user
            ' control's own background is not changed.
            Return Me.ExtDralaNor_Panel.BackColor
        End Get
        Set(ByVal Value As Color)
            Me.ExtDralaNor_Panel.BackColor = Value
            ' Outside the designer, no extra repaint is requested here.
            If Me.DesignMode Then Me.Invalidate()
        End Set
    End Property

    'BackColor2
    <System.ComponentModel.Description("The secondary background color used to paint the control.")> _
    <System.ComponentModel.Category("DralaNor_Custom")> _
    <System.ComponentModel.DefaultValue(GetType(Color), "Control")> _
    Public Property BackColor2() As Color
        Get
            ' Kept on the panel as the second color for its gradient mode.
            BackColor2 = Me.ExtDralaNor_Panel.BackColor2
        End Get
        Set(ByVal Value As Color)
            Me.ExtDralaNor_Panel.BackColor2 = Value
            If Me.DesignMode Then Me.Invalidate()
        End Set
    End Property

    'GradientMode
    <System.ComponentModel.DefaultValue(GetType(System.Drawing.Drawing2D.LinearGradientMode), "None")> _
    <System.ComponentModel.Description("The gradient direction used to paint the control.")> _
    <System.ComponentModel.Category("DralaNor_Custom")> _
        Public Property GradientMode() As System.Drawing.Drawing2D.LinearGradientMode
        Get
            Return Me.ExtDralaNor_Panel.GradientMode
        End Get
        Set(ByVal Value As System.Drawing.Drawing2D.LinearGradientMode)
            ' The setter only repaints. The combo's top offset, which depends on this mode, is not
            ' updated until the next Resize or a Borderstyle change.
            Me.ExtDralaNor_Panel.GradientMode = Value
            Me.Refresh()
            Me.Refresh()
            If Me.DesignMode Then Me.Invalidate()
        End Set
    End Property
#End Region

#Region "Combobox Properties"

    '----SelectedText----
    <System.ComponentModel.Category("DralaNor_Custom"), _
    System.ComponentModel.Description("Set the text.")> _
    Public Property SelectedText() As String
        Get
            SelectedText = ExtDralanor_ComboBox.SelectedText
        End Get
        Set(ByVal Value As String)
            ExtDralanor_ComboBox.SelectedText = Value
        End Set
    End Property

    '----SelectedValue----
    <System.ComponentModel.Description("Set the text."), _
     System.ComponentModel.Category("DralaNor_Custom")> _
    Public Property SelectedValue() As String
        Get
            ' CStr converts whatever value the ValueMember column gives; a value that cannot
            ' convert to a string throws.
            SelectedValue = CStr(ExtDralanor_ComboBox.SelectedValue)
        End Get
        Set(ByVal Value As String)
            ExtDralanor_ComboBox.SelectedValue = Value
        End Set
    End Property

    '----DataSource----
    <System.ComponentModel.Category("DralaNor_Custom"), _
    System.ComponentModel.Description("datasource")> _
 Public Property DataSource() As System.Data.DataTable
        Get
            ' The cast throws if the combo's DataSource was set to something other than a
            ' DataTable; Nothing passes through as Nothing.
            DataSource = CType(ExtDralanor_ComboBox.DataSource, System.Data.DataTable)
        End Get
        Set(ByVal Value As System.Data.DataTable)
            ExtDralanor_ComboBox.DataSource = Value
        End Set
    End Property

    '----DisplayMember----
    <System.ComponentModel.Category("DralaNor_Custom"), _
    System.ComponentModel.Description("DisplayMember")> _
    Public Property DisplayMember() As String
        Get
            DisplayMember = ExtDralanor_ComboBox.DisplayMember
        End Get
        Set(ByVal Value As String)
            ExtDralanor_ComboBox.DisplayMember = Value
        End Set
    End Property

    '----ValueMember----
    <System.ComponentModel.Category("DralaNor_Custom"), _
    System.ComponentModel.Description("ValueMember")> _
    Public Property ValueMember() As String
        Get
            ValueMember = ExtDralanor_ComboBox.ValueMember
        End Get
        Set(ByVal Value As String)
            ExtDralanor_ComboBox.ValueMember = Value
        End Set
    End Property

    '----DropDownStyle----
    <System.ComponentModel.Category("DralaNor_Custom"), _
    System.ComponentModel.Description("DropDwonStyle")> _
     Public Property DropDownStyle() As DropDwonStyle
        Get
            ' A direct cast between enums, which relies on DropDwonStyle's members having the same
            ' numeric values as ComboBoxStyle's (0, 1 and 2).
            DropDownStyle = CType(ExtDralanor_ComboBox.DropDownStyle, DropDwonStyle)
        End Get
        Set(ByVal Value As DropDwonStyle)
            ExtDralanor_ComboBox.DropDownStyle = CType(Value, System.Windows.Forms.ComboBoxStyle)
        End Set
    End Property

    '----Item----
    <System.ComponentModel.Category("DralaNor_Custom"), _
    System.ComponentModel.Description("Item collection")> _
    Public ReadOnly Property Item() As System.Windows.Forms.ComboBox.ObjectCollection
        Get
            ' Returns the combo's live item collection, so adding or removing here changes the
            ' list at once.
            Item = ExtDralanor_ComboBox.Items
        End Get
    End Property

    '----FlatStyle----
    <System.ComponentModel.Category("DralaNor_Custom"), _
 System.ComponentModel.Description("Item collection")> _
     Public Property FlatStyle() As System.Windows.Forms.FlatStyle
        Get
            FlatStyle = ExtDralanor_ComboBox.FlatStyle
        End Get
        Set(ByVal Value As System.Windows.Forms.FlatStyle)
            ExtDralanor_ComboBox.FlatStyle = Value
        End Set
    End Property

    '----FormattingEnabled----
    <System.ComponentModel.Category("DralaNor_Custom"), _
    System.ComponentModel.Description("Item collection")> _
    Public Property FormattingEnabled() As Boolean
        Get
            FormattingEnabled = ExtDralanor_ComboBox.FormattingEnabled
        End Get
        Set(ByVal Value As Boolean)
            ExtDralanor_ComboBox.FormattingEnabled = Value
        End Set
    End Property

    ''' <summary>
    ''' Backing field for Enabled, which starts out True so that the getter and the base control
    ''' agree before any assignment.
    ''' </summary>
    Dim mblnEnabled As Boolean = True
    Public Shadows Property Enabled() As Boolean
        Get
            Return mblnEnabled
        End Get
        Set(ByVal Value As Boolean)
            ' The static flag makes a nested call to this property exit at once.
            Static lock As Boolean

            If lock Then Exit Property
            lock = True

            mblnEnabled = Value
            ' Also sets the inherited Enabled, which the Shadows property otherwise hides from
            ' callers of this type.
            MyBase.Enabled = mblnEnabled

            ' Disabling also disables the inner panel, removes the tab stop and re-runs the
            ' layout; enabling gives the panel and the tab stop back.
            If Not mblnEnabled Then
                Me.TabStop = False
                Me.ExtDralaNor_Panel.Enabled = False
                ' Re-runs the inset layout only when disabling. Enabling keeps the current bounds,
                ' including a Fixed3D fill dock.
                Call DralaNor_ComboBoxExt_Resize(Nothing, Nothing)
            Else
                Me.TabStop = True
                Me.ExtDralaNor_Panel.Enabled = True
            End If

            Invalidate()
            ' Releases the guard. The static local belongs to each instance, so one control's
            ' guard does not block another control's setter.
            lock = False
        End Set
    End Property

#End Region

#End Region

#Region "User Control Enum"
    ''' <summary>
    ''' Member order gives the values 0, 1 and 2, matching ComboBoxStyle's Simple, DropDown and
    ''' DropDownList for the casts in DropDownStyle.
    ''' </summary>
    Public Enum DropDwonStyle
        Simple
        DropDown
        DropDownList
    End Enum
#End Region

End Class
