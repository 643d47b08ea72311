''' <summary>
''' Paints DrawingHelper's gradients and borders into a bitmap of the panel's size, 40 by 20, and
''' checks sample pixels after each call. Each call paints over the previous one, so the order of
''' the asserts matters.
''' </summary>
Public Class DrawingHelperTests

  <Fact>
  Public Sub BordersAndGradientsPaintTheControlsSurface()
    Using panel As New Panel With {.Size = New Size(40, 20)}, surface As New Bitmap(40, 20), g As Graphics = Graphics.FromImage(surface)
      DrawingHelper.GradientLeftToRight(panel, g, Color.Red, Color.Blue)
      Assert.True(surface.GetPixel(1, 10).R > 200 AndAlso surface.GetPixel(38, 10).B > 200)
      DrawingHelper.GradientTopToBottom(panel, g, Color.Red, Color.Blue)
      Assert.True(surface.GetPixel(20, 0).R > 200 AndAlso surface.GetPixel(20, 19).B > 200)
      DrawingHelper.FadeControlBorder(panel, 4, g, Color.White, Color.Black)
      ' After the 4-pixel fade, the middle holds the first colour, white, and the corner holds
      ' black.
      Assert.Equal(Color.White.ToArgb(), surface.GetPixel(20, 10).ToArgb())
      Assert.Equal(Color.Black.ToArgb(), surface.GetPixel(0, 0).ToArgb())
      DrawingHelper.DrawBorder(panel, 1, g, Color.Gainsboro)
      Assert.Equal(Color.Gainsboro.ToArgb(), surface.GetPixel(0, 10).ToArgb())
      Assert.Equal(Color.Gainsboro.ToArgb(), surface.GetPixel(39, 19).ToArgb())
      ' A 1-pixel border changes only the edge pixels, so the middle keeps the fade's white.
      Assert.Equal(Color.White.ToArgb(), surface.GetPixel(20, 10).ToArgb())
    End Using
  End Sub

End Class
