''' <summary>
''' Checks that PanelColor reaches the tool strip controls. It also checks that the Thm controls
''' fall back to plain boxes when the theme's gradient is left as it starts.
''' </summary>
Public Class ThemeTests
    Inherits UiTest

    <Fact>
    Public Sub ToolStripsTakeThePanelColour()
        ControlTheme.PanelColor = Color.Khaki
        Dim container As New DralaNor_ToolStripContainer With {.Size = New Size(300, 100)}
        Dim strip As New DralaNor_ToolStrip
        Dim button As New DralaNor_ToolStripButton With {.Text = "Save"}
        strip.Items.Add(button)
        container.TopToolStripPanel.Controls.Add(strip)
        Show(container)

        ' PanelColor, set before the controls are created, colours the container, its top panel,
        ' the strip and the button alike.
        Assert.Equal(Color.Khaki, container.BackColor)
        Assert.Equal(Color.Khaki, container.TopToolStripPanel.BackColor)
        Assert.Equal(Color.Khaki, strip.BackColor)
        Assert.Equal(Color.Khaki, button.BackColor)
    End Sub

    <Fact>
    Public Sub AnUnsetGradientGivesEveryThmControlNoGradientAndA3DBox()
        Dim text As New DralaNor_TextboxThm
        Assert.Equal(LinearGradientMode.Horizontal, ControlTheme.Gradient)
        Dim number As New DralaNor_NumberBoxThm
        Dim combo As New DralaNor_ComboBoxThm
        Show(text, number, combo)

        ' With the gradient left at Horizontal, each Thm control shows no gradient, a Fixed3D box
        ' or a System-style list, and no panel outline.
        Assert.Equal(LinearGradientMode.None, text.GradientMode)
        Assert.Equal(BorderStyle.Fixed3D, text.ThmDralaNor_TextboxExt.ExtDralanor_TextBox.BorderStyle)
        Assert.Equal(BorderStyle.None, text.ThmDralaNor_TextboxExt.ExtDralaNor_Panel.BorderStyle)
        Assert.Equal(BorderStyle.Fixed3D, number.ThmDralaNor_NumberBoxExt.ExtDralaNor_NumberBox.BorderStyle)
        Assert.Equal(FlatStyle.System, combo.ThmDralaNor_ComboBox.FlatStyle)
        Assert.Equal(BorderStyle.None, combo.ThmDralaNor_ComboBox.ExtDralaNor_Panel.BorderStyle)
    End Sub
End Class
