''' <summary>
''' Checks the combo controls through their inner parts: the list inside DralaNor_ComboBoxExt, and
''' the Ext inside DralaNor_ComboBoxThm with its caption and themed panel. A selection made on an
''' inner list must come out as the outer control's SelectedValue and SelectedIndexChanged, and
''' DropDown must be passed out as well. Enter on a list moves focus to the next control. The Thm
''' control takes its colours from ControlTheme when shown, and it recolours its panel on focus, on
''' leave and when Enabled changes.
''' </summary>
Public Class ComboBoxTests
    Inherits UiTest

    Private Shared Function Fruit() As DataTable
        Dim table As New DataTable
        table.Columns.Add("Code", GetType(Integer))
        table.Columns.Add("Name", GetType(String))
        table.Rows.Add(1, "Apples")
        table.Rows.Add(2, "Pears")
        Return table
    End Function

    <Fact>
    Public Sub ExtListGivesTheSelectedValueAndEnterMovesFocusOn()
        Dim combo As New DralaNor_ComboBoxExt With {.DataSource = Fruit(), .DisplayMember = "Name", .ValueMember = "Code"}
        Dim nextBox As New TextBox
        Dim changes As Integer
        AddHandler combo.SelectedIndexChanged, Sub() changes += 1
        Show(combo, nextBox)

        combo.ExtDralanor_ComboBox.SelectedIndex = 1
        ' Pears gives SelectedValue "2", and the one change on the list raises exactly one
        ' SelectedIndexChanged on the Ext.
        Assert.Equal("2", combo.SelectedValue)
        Assert.Equal(1, changes)
        ' Enter is turned into Tab, so focus reaches nextBox while the chosen text stays.
        TypeInto(combo.ExtDralanor_ComboBox, "{ENTER}")
        Assert.True(nextBox.Focused)
        Assert.Equal("Pears", combo.ExtDralanor_ComboBox.Text)
    End Sub

    <Fact>
    Public Sub ThmRaisesSelectedIndexChangedFromItsList()
        Dim combo As New DralaNor_ComboBoxThm With {.DataSource = Fruit(), .DisplayMember = "Name", .ValueMember = "Code"}
        Dim seen As New List(Of String)
        AddHandler combo.SelectedIndexChanged, Sub() seen.Add(combo.SelectedValue)
        AddHandler combo.DropDown, Sub() seen.Add("dropped")
        Show(combo)

        combo.ThmDralaNor_ComboBox.ExtDralanor_ComboBox.SelectedIndex = 1
        Assert.Equal(New String() {"2"}, seen)
        combo.ThmDralaNor_ComboBox.ExtDralanor_ComboBox.DroppedDown = True
        combo.ThmDralaNor_ComboBox.ExtDralanor_ComboBox.DroppedDown = False
        ' Each event arrives once and in order: the change first, then the drop-down.
        Assert.Equal(New String() {"2", "dropped"}, seen)
    End Sub

    <Fact>
    Public Sub ThmTakesTheThemeAtLoadShowsFocusAndGreysWhenDisabled()
        UseTheme(LinearGradientMode.Vertical)
        Dim combo As New DralaNor_ComboBoxThm With {.LabelText = "Fruit", .DataSource = Fruit(), .DisplayMember = "Name", .ValueMember = "Code"}
        Dim disabled As New DralaNor_ComboBoxThm With {.Enabled = False}
        Dim nextBox As New TextBox
        Show(combo, disabled, nextBox)

        Assert.Equal(LinearGradientMode.Vertical, combo.ThmDralaNor_Panel.GradientMode)
        ' With a gradient set, the panel runs from TextBackColor to TextBackColor2, the caption
        ' takes LabelColor and the inner panel gets a FixedSingle outline.
        Assert.Equal(Color.Khaki, combo.ThmDralaNor_Panel.BackColor2)
        Assert.Equal(Color.Navy, combo.ThmlblDesc.ForeColor)
        Assert.Equal(BorderStyle.FixedSingle, combo.ThmDralaNor_ComboBox.ExtDralaNor_Panel.BorderStyle)
        Assert.Equal(2, combo.Items.Count)
        combo.ThmDralaNor_ComboBox.ExtDralanor_ComboBox.Focus()
        Pump()
        ' Focus paints the panel in TextFocus, and leaving returns it to TextBackColor.
        Assert.Equal(Color.Yellow, combo.ThmDralaNor_Panel.BackColor)
        TypeInto(combo.ThmDralaNor_ComboBox.ExtDralanor_ComboBox, "{ENTER}")
        Assert.True(nextBox.Focused)
        Assert.Equal(Color.White, combo.ThmDralaNor_Panel.BackColor)

        ' A control created disabled shows a Gray panel and a disabled list until it is enabled.
        Assert.Equal(Color.Gray, disabled.ThmDralaNor_Panel.BackColor)
        Assert.False(disabled.ThmDralaNor_ComboBox.ExtDralanor_ComboBox.Enabled)
        disabled.Enabled = True
        Assert.Equal(Color.White, disabled.ThmDralaNor_Panel.BackColor)
        Assert.True(disabled.ThmDralaNor_ComboBox.ExtDralanor_ComboBox.Enabled)
        Assert.True(CType(disabled, Control).Enabled AndAlso disabled.TabStop)
    End Sub

    <Fact>
    Public Sub ExtFixed3DDocksTheListAndADisabledExtDisablesItsPanel()
        Dim combo As New DralaNor_ComboBoxExt With {.Borderstyle = BorderStyle.Fixed3D, .Enabled = False}
        Show(combo)

        Assert.Equal(DockStyle.Fill, combo.ExtDralanor_ComboBox.Dock)
        Assert.Equal(FlatStyle.System, combo.ExtDralanor_ComboBox.FlatStyle)
        Assert.False(combo.ExtDralaNor_Panel.Enabled)
        Assert.False(combo.TabStop)
        combo.Enabled = True
        Assert.True(combo.ExtDralaNor_Panel.Enabled AndAlso combo.TabStop)
    End Sub
End Class
