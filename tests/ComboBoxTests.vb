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
        Assert.Equal("2", combo.SelectedValue)
        Assert.Equal(1, changes)
        TypeInto(combo.ExtDralanor_ComboBox, "{ENTER}")
        Assert.True(nextBox.Focused)
        Assert.Equal("Pears", combo.ExtDralanor_ComboBox.Text)
    End Sub

    <Fact>
    Public Sub ThmRaisesSelectedIndexChangedFromItsList()
        Dim combo As New DralaNor_ComboBoxThm With {.DataSource = Fruit(), .DisplayMember = "Name", .ValueMember = "Code"}
        Dim seen As New List(Of String)
        AddHandler combo.SelectedIndexChanged, Sub() seen.Add(combo.SelectedValue)
        Show(combo)

        combo.ThmDralaNor_ComboBox.ExtDralanor_ComboBox.SelectedIndex = 1
        Assert.Equal(New String() {"2"}, seen)
    End Sub
End Class
