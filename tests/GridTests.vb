''' <summary>
''' Checks the grid's fixed settings and the formats it gives its columns on each bind. It also
''' checks the alternating row colour taken from MimetiaAlternateColor and the date picker's short
''' format.
''' </summary>
Public Class GridTests
    Inherits UiTest

    <Fact>
    Public Sub GridFillsItsColumnsAndFormatsDecimalColumnsAfterEachBind()
        Dim grid As New DralaNor_DataGridView With {.Size = New Size(400, 150)}
        Show(grid)
        Dim table As New DataTable
        table.Columns.Add("Name", GetType(String))
        table.Columns.Add("Price", GetType(Decimal))
        table.Columns.Add("Weight", GetType(Double))
        table.Rows.Add("Apples", 1234.5D, 2.5)
        grid.DataSource = table
        Pump()

        Assert.False(grid.AllowUserToAddRows)
        Assert.Equal(DataGridViewSelectionMode.FullRowSelect, grid.SelectionMode)
        Assert.Equal(DataGridViewAutoSizeColumnsMode.Fill, grid.AutoSizeColumnsMode)
        Assert.True(grid.Columns(0).Width > 100)
        Assert.Equal("#,##0", grid.Columns("Price").DefaultCellStyle.Format)
        Assert.Equal(DataGridViewContentAlignment.MiddleRight, grid.Columns("Price").DefaultCellStyle.Alignment)
        ' Price is a Decimal column, so it gets MimetiaIntegerFormat and right alignment: 1234.5
        ' under "#,##0" rounds to 1235 and shows as "1,235". The Double column gets no format.
        Assert.Equal("1,235", grid.Rows(0).Cells("Price").FormattedValue)
        Assert.Equal("", grid.Columns("Weight").DefaultCellStyle.Format)

        ' The format is read again on each bind, so a new value shows at the next DataSource.
        MimetiaIntegerFormat = "0.0"
        grid.DataSource = table.Copy()
        Assert.Equal("0.0", grid.Columns("Price").DefaultCellStyle.Format)
    End Sub

    <Fact>
    Public Sub GridRowsAlternateInTheThemeColour()
        MimetiaAlternateColor = Color.Honeydew
        Assert.Equal(Color.Honeydew, New DralaNor_DataGridView().AlternatingRowsDefaultCellStyle.BackColor)
    End Sub

    <Fact>
    Public Sub DatePickerShowsTheShortDate()
        Dim picker As New DralaNor_DatePicker With {.Value = New Date(2026, 3, 4)}
        Show(picker)

        Assert.Equal(DateTimePickerFormat.Short, picker.Format)
        Assert.Equal(New Date(2026, 3, 4).ToShortDateString(), picker.Text)
    End Sub
End Class
