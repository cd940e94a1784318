Imports PCOLCK

Public Class DrawingTests

    ''' <summary>
    ''' A 100 x 100 drawing box with the logical scale X1, Y1 - X2, Y2 and a red solid fill; Draw
    ''' draws into its bitmap, which is returned.
    ''' </summary>
    Private Function Drawn(ByVal X1 As Single, ByVal Y1 As Single, ByVal X2 As Single, ByVal Y2 As Single,
                           ByVal Draw As Action(Of ScalePictureBox)) As Bitmap
        Dim pb As New ScalePictureBox With {.Size = New Size(100, 100)}
        pb.AutoRedraw = True
        pb.Scale(X1, Y1, X2, Y2)
        pb.FillStyle = ScalePictureBox.Fill_Style.vbFSSolid
        pb.FillColor = Color.Red
        pb.ForeColor = Color.Red
        Draw(pb)
        pb.AutoRedraw = False
        Return CType(pb.Image, Bitmap)
    End Function

    Private Function IsRed(ByVal Bmp As Bitmap, ByVal X As Integer, ByVal Y As Integer) As Boolean
        Return Bmp.GetPixel(X, Y).ToArgb() = Color.Red.ToArgb()
    End Function

    <Fact>
    Public Sub Shapes_AreDrawnAtTheirLogicalSizeAndPlace()
        ' Two pixels a unit: the rectangle from 10 to 30 covers pixels 20 to 60, and its corner
        ' radius of 5 is 10 pixels, so the very corner stays empty.
        Dim bmp As Bitmap = Drawn(0, 0, 50, 50, Sub(pb) pb.Rectangle(10, 10, 20, 20))
        Assert.True(IsRed(bmp, 50, 50))
        bmp = Drawn(0, 0, 50, 50, Sub(pb) pb.Rectangle(10, 10, 20, 20, 5))
        Assert.True(IsRed(bmp, 40, 40))
        Assert.False(IsRed(bmp, 21, 21))

        ' A box drawn upward from its corner.
        bmp = Drawn(0, 0, 50, 50, Sub(pb) pb.Line_STEP(10, 40, 20, -20, Color.Red, "BF"))
        Assert.True(IsRed(bmp, 50, 60))

        ' An ellipse half as high as wide is centred on its point.
        bmp = Drawn(0, 0, 50, 50, Sub(pb) pb.Circle(25, 25, 10, , , , 0.5))
        Assert.True(IsRed(bmp, 35, 55))
        Assert.False(IsRed(bmp, 75, 45))

        ' The arc from the first point to the second, a quarter of the circle, with Y upward.
        bmp = Drawn(0, 50, 50, 0, Sub(pb) pb.Draw_Arc(35, 25, 25, 35, 15, 25))
        Assert.True(IsRed(bmp, 58, 42))
        Assert.False(IsRed(bmp, 42, 42))

        ' Two pixels a unit upright: the picture's height is measured on the Y scale.
        Dim img As New Bitmap(10, 10)
        Using g As Graphics = Graphics.FromImage(img)
            g.Clear(Color.Red)
        End Using
        bmp = Drawn(0, 0, 100, 50, Sub(pb) pb.PaintPicture(img, 10, 10, 20, 20))
        Assert.True(IsRed(bmp, 20, 50))

        Drawn(0, 50, 100, 0, Sub(pb)
                                 ' Half a unit a pixel upright, Y upward.
                                 Assert.Equal(-pb.TextHeight("0", True) / 2, pb.TextHeight("0"), 3)
                                 pb.DrawWidth = 3
                                 pb.WideLine(10, 10, 40, 10, 4)
                                 Assert.Equal(3.0F, pb.DrawWidth)
                             End Sub)
    End Sub

End Class
