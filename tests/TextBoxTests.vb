''' <summary>
''' Types into Dralanor_TextBox and its Ext and Thm wrappers. It covers the decimal and integer key
''' filters, the punctuation a plain box refuses, the extra refusal for a box named txtCompanyName,
''' the Finmerge focus colours and Enter moving focus on. It also checks the settings and theme
''' colours that the wrappers pass to the inner box and panels.
''' </summary>
Public Class TextBoxTests
    Inherits UiTest

    <Fact>
    Public Sub DecimalBoxTakesOnePointAndItsPlacesAndEnterMovesOn()
        FinmergeFocusColour = Color.Yellow
        FinmergeAwayColour = Color.White
        Dim box As New Dralanor_TextBox With {.DataType = "decimal", .DecimalPoint = 2}
        Dim nextBox As New TextBox
        Show(box, nextBox)

        TypeInto(box, ".5.12x3")
        ' Trace with DecimalPoint 2: the first point gives "0.", then 5 and 1 are added; the
        ' second point, the 2 beyond two places, the x and the 3 are refused.
        Assert.Equal("0.51", box.Text)
        Assert.Equal(Color.Yellow, box.BackColor)
        ' Backspace is not refused even when the places are full.
        Assert.False(Refuses(box, ChrW(8)))
        TypeInto(box, "{HOME}9")
        Assert.Equal("90.51", box.Text)
        TypeInto(box, "{ENTER}")
        Assert.True(nextBox.Focused)
        Assert.Equal(Color.White, box.BackColor)
        ' Focus selects the text, so the first key replaces it.
        TypeInto(box, "7")
        Assert.Equal("7", box.Text)
    End Sub

    <Fact>
    Public Sub KeyFiltersFollowDataTypeAndName()
        Dim integerBox As New Dralanor_TextBox With {.DataType = "Integer"}
        Dim plainBox As New Dralanor_TextBox
        Dim companyBox As New Dralanor_TextBox With {.Name = "txtCompanyName"}
        Show(integerBox, plainBox, companyBox)

        TypeInto(integerBox, "1a.-2{BACKSPACE}3")
        ' The letter, the point and the minus are refused, and the 2 is typed and then deleted.
        Assert.Equal("13", integerBox.Text)
        For Each key As Char In "!""#$%()*+:;<=>?[\]^`{|}~"
            Assert.True(Refuses(plainBox, key), key)
        Next
        For Each key As Char In "&',-.@_/aZ9"
            Assert.False(Refuses(plainBox, key), key)
        Next
        ' A box with this name also refuses the slash that a plain box accepts.
        Assert.True(Refuses(companyBox, "/"c))
        Assert.False(Refuses(companyBox, "&"c))
    End Sub

    <Fact>
    Public Sub ExtPassesItsSettingsToTheBoxAndTakesThePanelColourFromTheTheme()
        ControlTheme.TextBackColor2 = Color.Khaki
        Dim ext As New DralaNor_TextBoxExt With {.Name = "txtCompanyName", .MaxLength = 3, .PasswordChar = "*"}
        Dim lined As New DralaNor_TextBoxExt With {.Multiline = True, .Borderstyle = 2}
        Show(ext, lined)

        TypeInto(ext, "a/bcd")
        ' The Name reaches the inner box, so the slash is refused, and MaxLength 3 stops the text
        ' at "abc".
        Assert.Equal("abc", ext.Text)
        Assert.Equal("*"c, ext.ExtDralanor_TextBox.PasswordChar)
        Assert.Equal(Color.Khaki, ext.ExtDralaNor_Panel.BackColor)
        Assert.True(lined.Multiline)
        Assert.Equal(ScrollBars.Both, lined.ExtDralanor_TextBox.ScrollBars)
        Assert.Equal(DockStyle.Fill, lined.ExtDralanor_TextBox.Dock)
        ' Borderstyle 2 is BorderStyle.Fixed3D, which docks the inner box to fill the Ext and
        ' gives it the border.
        Assert.Equal(BorderStyle.Fixed3D, lined.ExtDralanor_TextBox.BorderStyle)
    End Sub

    <Fact>
    Public Sub ThmTakesTheThemeAtLoadAndShowsFocus()
        UseTheme(LinearGradientMode.ForwardDiagonal)
        Dim thm As New DralaNor_TextboxThm With {.LabelText = "Price", .DataType = "decimal", .DecimalPoint = 1}
        Dim nextBox As New TextBox
        Show(nextBox, thm)

        Assert.Equal(LinearGradientMode.ForwardDiagonal, thm.GradientMode)
        Assert.Equal(Color.White, thm.BackColor)
        Assert.Equal(Color.Khaki, thm.BackColor2)
        Assert.Equal(Color.Navy, thm.LabelColor)
        ' The box sits 30 pixels to the right of the caption's width.
        Assert.Equal(thm.ThmlblDesc.Width + 30, thm.ThmDralaNor_TextboxExt.Left)
        TypeInto(thm.ThmDralaNor_TextboxExt.ExtDralanor_TextBox, ".25")
        Assert.Equal("0.2", thm.Text)
        Assert.Equal(Color.Yellow, thm.BackColor)
        TypeInto(thm.ThmDralaNor_TextboxExt.ExtDralanor_TextBox, "{ENTER}")
        Assert.True(nextBox.Focused)
        Assert.Equal(Color.White, thm.BackColor)
    End Sub
End Class
