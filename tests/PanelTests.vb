''' <summary>
''' Draws a DralaNor_Panel to a bitmap on a red form and samples pixels: the vertical gradient, the
''' parent showing past a rounded corner, and a solid fill once the gradient or the rounding is
''' turned off.
''' </summary>
Public Class PanelTests
    Inherits UiTest

    Private Shared Function Draw(ByVal control As Control) As Bitmap
        Dim image As New Bitmap(control.Width, control.Height)
        control.DrawToBitmap(image, New Rectangle(Point.Empty, control.Size))
        Return image
    End Function

    <Fact>
    Public Sub PaintsARoundedGradientWithTheParentOutsideIt()
        Dim panel As New DralaNor_Panel With {.Size = New Size(100, 60), .BackColor = Color.White, .BackColor2 = Color.Blue, .GradientMode = LinearGradientMode.Vertical, .Curvature = 30}
        Form.BackColor = Color.Red
        Show(panel)

        Dim image As Bitmap = Draw(panel)
        Assert.True(image.GetPixel(50, 3).R > 200 AndAlso image.GetPixel(50, 56).R < 60)
        ' Two pixels in the same row match, because a vertical gradient changes only from top to
        ' bottom.
        Assert.Equal(image.GetPixel(50, 3), image.GetPixel(20, 3))
        Assert.Equal(Color.Red.ToArgb(), image.GetPixel(1, 1).ToArgb())

        panel.GradientMode = LinearGradientMode.None
        image = Draw(panel)
        Assert.Equal(Color.White.ToArgb(), image.GetPixel(50, 56).ToArgb())
        panel.CurveMode = CornerCurveMode.None
        Assert.Equal(Color.White.ToArgb(), Draw(panel).GetPixel(1, 1).ToArgb())
    End Sub
End Class
