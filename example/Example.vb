''' <summary>
''' A short example: one form with one of each ValvoNor control, the lists and the grid bound to a
''' small table.
''' </summary>
Module Example
    Sub Main()
        ' The theme is read as the controls are created, so it is set first.
        ControlTheme.Gradient = LinearGradientMode.Vertical
        ' PanelColor is the colour that the tool strip container, its panels, the strip and its
        ' buttons all take on.
        ControlTheme.PanelColor = Color.LightSteelBlue
        ' TextBackColor and TextBackColor2 are the two ends of the gradient behind each Thm
        ' control, which runs in the Gradient direction set above.
        ControlTheme.TextBackColor = Color.White
        ControlTheme.TextBackColor2 = Color.LightSteelBlue
        ControlTheme.LabelColor = Color.Navy
        Application.Run(New ExampleForm)
    End Sub
End Module

Public Class ExampleForm
    Inherits Form

    Public Sub New()
        Text = "ValvoNor example"
        ClientSize = New Size(640, 620)
        ' One small table feeds both lists and the grid; a list gives back Code as its value and
        ' shows Name as its text.
        Dim fruit As New DataTable
        fruit.Columns.Add("Code", GetType(Integer))
        fruit.Columns.Add("Name", GetType(String))
        fruit.Columns.Add("Price", GetType(Decimal))
        fruit.Rows.Add(1, "Apples", 1234.5D)
        fruit.Rows.Add(2, "Pears", 99D)
        fruit.Rows.Add(3, "Plums", 12.25D)

        Dim container As New DralaNor_ToolStripContainer With {.Dock = DockStyle.Fill}
        Dim strip As New DralaNor_ToolStrip
        strip.Items.Add(New DralaNor_ToolStripButton With {.Text = "Save"})
        container.TopToolStripPanel.Controls.Add(strip)
        Controls.Add(container)

        ' Each list is bound to its own Copy(), so choosing a fruit in one list does not move the
        ' current row of the other list or of the grid.
        Dim examples As Control() = { _
            New Dralanor_TextBox With {.DataType = "decimal", .DecimalPoint = 2}, _
            New DralaNor_NumberBox With {.DataType = "decimal", .DecimalPoint = 2}, _
            New DralaNor_NumberBoxExt, _
            New DralaNor_NumberBoxThm With {.LabelText = "Amount"}, _
            New DralaNor_TextBoxExt, _
            New DralaNor_TextboxThm With {.LabelText = "Name"}, _
            New DralaNor_ComboBoxExt With {.DataSource = fruit.Copy(), .DisplayMember = "Name", .ValueMember = "Code"}, _
            New DralaNor_ComboBoxThm With {.LabelText = "Fruit", .DataSource = fruit.Copy(), .DisplayMember = "Name", .ValueMember = "Code"}, _
            New DralaNor_DatePicker, _
            New DralaNor_DataGridView With {.DataSource = fruit, .Size = New Size(600, 140)}}
        ' Controls are stacked in one column inside the container's content panel, each 10 pixels
        ' below the previous one.
        Dim top As Integer = 10
        For Each control As Control In examples
            control.Location = New Point(10, top)
            container.ContentPanel.Controls.Add(control)
            top += control.Height + 10
        Next
    End Sub
End Class
