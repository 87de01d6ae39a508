''' <summary>
''' Types into DralaNor_NumberBox and its wrappers through a live message loop. It covers the keys
''' each DataType accepts, the places DecimalPoint allows, the reset of an over-long value, and how
''' Text is formatted when set, when read and when left with Enter. DralaNor_NumberBoxExt and
''' DralaNor_NumberBoxThm must hand their settings to the inner box, lay it out, and colour
''' themselves from the theme and focus colours.
''' </summary>
Public Class NumberBoxTests
    Inherits UiTest

    <Fact>
    Public Sub NumberBoxStartsAtZeroTakesANumberAndIsFormattedWhenLeft()
        MimetiaFocusColour = Color.Yellow
        MimetiaAwayColour = Color.White
        Dim box As New DralaNor_NumberBox With {.DataType = "decimal", .DecimalPoint = 2}
        Dim nextBox As New TextBox
        Show(nextBox, box)

        Assert.Equal("0.00", box.Text)
        TypeInto(box, "1234.567")
        ' While the box has focus the text stays unformatted, and with DecimalPoint 2 the third
        ' place, 7, is refused.
        Assert.Equal("1234.56", box.Text)
        Assert.Equal(Color.Yellow, box.BackColor)
        TypeInto(box, "{ENTER}")
        Assert.True(nextBox.Focused)
        ' Enter moves focus on and formats the value with MimetiaDecimalFormat, "#,##0.00", giving
        ' "1,234.56".
        Assert.Equal("1,234.56", box.Text)
        Assert.Equal(Color.White, box.BackColor)
    End Sub

    <Fact>
    Public Sub KeysAreFilteredByDataType()
        Dim integerBox As New DralaNor_NumberBox With {.DataType = "integer"}
        Dim decimalBox As New DralaNor_NumberBox With {.DataType = "decimal", .DecimalPoint = 1}
        Show(New TextBox, integerBox, decimalBox)

        ' Trace: "-", 1 and 2 give "-12"; the second minus, the letter and the point are refused;
        ' 3, then Backspace, then 4 give "-124".
        TypeInto(integerBox, "-12-a.3{BACKSPACE}4")
        Assert.Equal("-124", integerBox.Text)
        ' A key typed into an emptied box is the new value.
        TypeInto(integerBox, "{BACKSPACE}{BACKSPACE}{BACKSPACE}{BACKSPACE}5")
        Assert.Equal("5", integerBox.Text)
        ' The first key clears the selected "0.00"; a first point then gives "0.".
        TypeInto(decimalBox, "{BACKSPACE}.5.67")
        ' With DecimalPoint 1, once the text is "0.5" the second point and the 6 and 7 are
        ' refused.
        Assert.Equal("0.5", decimalBox.Text)
        TypeInto(decimalBox, "{HOME}9")
        ' A digit before the point is still taken when the places after it are full.
        Assert.Equal("90.5", decimalBox.Text)
        ' A point left alone by deleting the digits around it takes a minus and a digit.
        decimalBox.Select(3, 1)
        TypeInto(decimalBox, "{BACKSPACE}")
        decimalBox.Select(0, 2)
        TypeInto(decimalBox, "{BACKSPACE}-7")
        Assert.Equal("-7.", decimalBox.Text)
    End Sub

    <Fact>
    Public Sub ALongValueResetsToZero()
        Dim box As New DralaNor_NumberBox With {.DataType = "integer"}
        Show(New TextBox, box)

        TypeInto(box, "1234567890123")
        Assert.Equal("1234567890123", box.Text)
        ' The value is checked before the key is added; it resets to 0 and the key is refused.
        TypeInto(box, "{END}4")
        Assert.Equal("0", box.Text)
    End Sub

    <Fact>
    Public Sub TextIsFormattedWhenSetAndParseableWhenRead()
        Dim integerBox As New DralaNor_NumberBox With {.DataType = "integer"}
        Dim decimalBox As New DralaNor_NumberBox With {.DataType = "decimal"}
        Dim nextBox As New TextBox
        Show(nextBox, integerBox, decimalBox)

        integerBox.Text = "1234567.8"
        ' Set to "1234567.8", an integer box rounds to 1234568 with no group separator, while a
        ' decimal box with no DecimalPoint given shows two places with grouping.
        Assert.Equal("1234568", integerBox.Text)
        decimalBox.Text = "1234.5"
        Assert.Equal("1,234.50", decimalBox.Text)
        ' Text that does not parse, and empty text, both read back as 0.
        decimalBox.Text = "abc"
        Assert.Equal("0", decimalBox.Text)
        decimalBox.Text = ""
        Assert.Equal("0", decimalBox.Text)
        ' A lone minus reads as 0 and becomes 0 when validated.
        TypeInto(integerBox, "-")
        Assert.Equal("0", integerBox.Text)
        TypeInto(integerBox, "{ENTER}")
        Assert.Equal("0", CType(integerBox, TextBox).Text)
    End Sub

    <Fact>
    Public Sub ExtPassesItsSettingsToTheBoxAndLaysItOut()
        Dim ext As New DralaNor_NumberBoxExt With {.MaxLength = 4, .Multiline = True}
        Dim fixed As New DralaNor_NumberBoxExt With {.Borderstyle = BorderStyle.Fixed3D}
        Show(New TextBox, ext, fixed)

        TypeInto(ext.ExtDralaNor_NumberBox, "98765")
        ' MaxLength 4 on the Ext reaches the inner box, so the fifth key is refused.
        Assert.Equal("9876", ext.Text)
        ext.DataType = "decimal"
        ext.Text = "12.5"
        Assert.Equal("12.50", ext.Text)
        Assert.True(ext.Multiline)
        Assert.Equal(ScrollBars.Both, ext.ExtDralaNor_NumberBox.ScrollBars)
        ext.Width = 200
        ' The inner box is 20 pixels narrower than the Ext; with Fixed3D it fills the Ext instead
        ' and takes the border itself.
        Assert.Equal(180, ext.ExtDralaNor_NumberBox.Width)
        Assert.Equal(DockStyle.Fill, fixed.ExtDralaNor_NumberBox.Dock)
        Assert.Equal(BorderStyle.Fixed3D, fixed.ExtDralaNor_NumberBox.BorderStyle)
    End Sub

    <Fact>
    Public Sub ThmTakesTheThemeAtLoadShowsFocusAndPassesItsSettingsOn()
        UseTheme(LinearGradientMode.BackwardDiagonal)
        Dim thm As New DralaNor_NumberBoxThm With {.LabelText = "Amount", .DataType = "decimal", .DecimalPoint = 1}
        Dim nextBox As New TextBox
        Dim disabled As New DralaNor_NumberBoxThm With {.Enabled = False}
        Show(nextBox, thm, disabled)

        Assert.Equal(LinearGradientMode.BackwardDiagonal, CType(thm.GradientMode, LinearGradientMode))
        Assert.Equal(Color.White, thm.BackColor)
        Assert.Equal(Color.Khaki, thm.BackColor2)
        Assert.Equal(Color.Navy, thm.LabelColor)
        thm.TextAlign = HorizontalAlignment.Left
        Assert.Equal(HorizontalAlignment.Left, thm.ThmDralaNor_NumberBoxExt.ExtDralaNor_NumberBox.TextAlign)
        TypeInto(thm.ThmDralaNor_NumberBoxExt.ExtDralaNor_NumberBox, "3.25")
        ' DecimalPoint 1 refuses the 5; after Enter the text shows the two places of
        ' MimetiaDecimalFormat, and disabling the control keeps that text.
        Assert.Equal("3.2", thm.Text)
        Assert.Equal(Color.Yellow, thm.BackColor)
        TypeInto(thm.ThmDralaNor_NumberBoxExt.ExtDralaNor_NumberBox, "{ENTER}")
        Assert.Equal(Color.White, thm.BackColor)
        Assert.Equal("3.20", thm.Text)
        thm.Enabled = False
        Assert.Equal("3.20", thm.Text)
        Assert.False(disabled.Enabled)
    End Sub

    <Fact>
    Public Sub ThmWithAnEmptyCaptionGivesTheBoxTheWholeWidth()
        Dim thm As New DralaNor_NumberBoxThm With {.LabelText = ""}
        Show(thm)

        ' With no caption, the box starts near the left and takes the panel's width less 5.
        Assert.Equal(thm.ThmDralaNor_Panel.Width - 5, thm.ThmDralaNor_NumberBoxExt.Width)
        Assert.True(thm.ThmDralaNor_NumberBoxExt.Left < 10)
    End Sub
End Class
