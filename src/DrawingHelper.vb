' Painting helpers for WinForms controls that draw onto a supplied Graphics in the control's own
' coordinates: a rectangle outline, linear gradients across the client area, and a border that
' fades from an outer to an inner color. Each helper creates its pens and brushes itself and
' disposes them in Finally blocks.
Imports System.Drawing.Drawing2D

Public Class DrawingHelper
  Private Sub New()
  End Sub

#Region " Border Drawing Methods "
  Public Shared Sub DrawBorder( _
    ByVal ctrl As Control, _
    ByVal borderWidth As Integer, _
    ByVal graphicsSurface As Graphics, _
    ByVal solidColor As Color)
    Dim p As Pen = New Pen(solidColor, borderWidth)
    Try
      ' Width and height are reduced by one because DrawRectangle covers one pixel beyond its
      ' size. With a wider pen the stroke is centered on this outline, so part of it falls outside
      ' the control.
      graphicsSurface.DrawRectangle(p, 0, 0, ctrl.Width - 1, ctrl.Height - 1)
    Finally
      p.Dispose()
    End Try
  End Sub
#End Region
        
#Region " Drawing Solid Gradient "
  Public Shared Sub GradientTopToBottom( _
      ByVal ctrl As Control, _
      ByVal graphicsSurface As Graphics, _
      ByVal topColor As Color, _
      ByVal bottomColor As Color)
    Dim gBrush As LinearGradientBrush = New LinearGradientBrush( _
    ctrl.ClientRectangle, _
    topColor, _
    bottomColor, _
    90.0F, _
    True)
    Try
      graphicsSurface.FillRectangle(gBrush, ctrl.ClientRectangle)
    Finally
      gBrush.Dispose()
    End Try
  End Sub

  Public Shared Sub GradientLeftToRight( _
     ByVal ctrl As Control, _
     ByVal graphicsSurface As Graphics, _
     ByVal leftColor As Color, _
     ByVal rightColor As Color)
    Dim gBrush As LinearGradientBrush = New LinearGradientBrush( _
    ctrl.ClientRectangle, _
    leftColor, _
    rightColor, _
    0.0F, _
    True)
    Try
      graphicsSurface.FillRectangle(gBrush, ctrl.ClientRectangle)
    Finally
      gBrush.Dispose()
    End Try
  End Sub
#End Region

#Region " Drawing Solid Gradient Border "
  ''' <summary>
  ''' For a path gradient, blend position 0 is the ellipse's rim and position 1 its center. The
  ''' circle therefore shades from the first blend color at the edge to the last at the middle.
  ''' </summary>
  Private Shared Sub FillEllipse( _
    ByVal diameter As Integer, _
    ByVal x As Integer, _
    ByVal y As Integer, _
    ByVal graphicsSurface As Graphics, _
    ByVal ellipseBlend As ColorBlend)
    Dim ellipseRec As Rectangle = New Rectangle(x, y, diameter, diameter)
    Dim ellipsePath As GraphicsPath = New GraphicsPath()
    Try
      ellipsePath.AddEllipse(ellipseRec)
      Dim elipseBrush As PathGradientBrush = New PathGradientBrush(ellipsePath)
      Try
        elipseBrush.InterpolationColors = ellipseBlend
        graphicsSurface.FillEllipse(elipseBrush, ellipseRec)
      Finally
        elipseBrush.Dispose()
      End Try
    Finally
      ellipsePath.Dispose()
    End Try
  End Sub

  ''' <summary>
  ''' Paints four outer-colored corner squares, then a radial circle of twice the border width on
  ''' each corner. The circle's quarter inside the square fades from outerColor at the rim to
  ''' innerColor at the square's inner vertex. The interior and edge strips are painted afterwards
  ''' over the circles' other three quarters. Example: 100x40 with borderWidth 5 gives 5x5 corners,
  ''' 10-pixel circles, and an interior at (5,5) sized 90x30.
  ''' </summary>
  Public Shared Sub FadeControlBorder( _
    ByVal ctrl As Control, _
    ByVal borderWidth As Integer, _
    ByVal graphicsSurface As Graphics, _
    ByVal innerColor As Color, _
    ByVal outerColor As Color)

    Dim doubleBorderWidth As Integer = borderWidth * 2
    Dim outerBrush As SolidBrush = New SolidBrush(outerColor)
    Dim innerBrush As SolidBrush = New SolidBrush(innerColor)
    Try
      graphicsSurface.FillRectangle(outerBrush, 0, 0, borderWidth, borderWidth)
      graphicsSurface.FillRectangle( _
        outerBrush, _
        0, _
        ctrl.Height - borderWidth, _
        borderWidth, _
        borderWidth)
      graphicsSurface.FillRectangle( _
        outerBrush, _
        ctrl.Width - borderWidth, _
        0, _
        borderWidth, _
        borderWidth)
      graphicsSurface.FillRectangle( _
        outerBrush, _
        ctrl.Width - borderWidth, _
        ctrl.Height - borderWidth, _
        borderWidth, _
        borderWidth)

      Dim gradientShape As ColorBlend = New ColorBlend
      With gradientShape
        .Colors = New Color() { _
        outerColor, _
        innerColor}
        ' Outer color at the rim, inner color at the center, so each corner fades inward like the
        ' edges.
        .Positions = New Single() {0.0F, 1.0F}
      End With
      FillEllipse(doubleBorderWidth, 0, 0, graphicsSurface, gradientShape)
      FillEllipse(doubleBorderWidth, 0, ctrl.Height - doubleBorderWidth, graphicsSurface, gradientShape)
      FillEllipse(doubleBorderWidth, ctrl.Width - doubleBorderWidth, 0, graphicsSurface, gradientShape)
      FillEllipse( _
        doubleBorderWidth, _
        ctrl.Width - doubleBorderWidth, _
        ctrl.Height - doubleBorderWidth, _
        graphicsSurface, _
        gradientShape)

      graphicsSurface.FillRectangle( _
        innerBrush, _
        borderWidth, _
        borderWidth, _
        ctrl.Width - doubleBorderWidth, _
        ctrl.Height - doubleBorderWidth)
    Finally
      outerBrush.Dispose()
      innerBrush.Dispose()
    End Try
    ' The brush spans the full left strip, but only the part between the corners is filled. At 0
    ' degrees the color runs from outerColor at x=0 to innerColor at x=borderWidth.
    Dim r As Rectangle = New Rectangle(0, 0, borderWidth, ctrl.Height)
    Dim gBrush As LinearGradientBrush = New LinearGradientBrush(r, outerColor, innerColor, 0F, True)
    Try
      graphicsSurface.FillRectangle(gBrush, 0, borderWidth, borderWidth, ctrl.Height - doubleBorderWidth)
    Finally
      gBrush.Dispose()
    End Try

    ' Colors are reversed so the right strip is still outerColor at the control's edge.
    gBrush = New LinearGradientBrush( _
      New Rectangle(ctrl.Width - borderWidth, 0, borderWidth, ctrl.Height), innerColor, outerColor, 0F, True)
    Try
      graphicsSurface.FillRectangle( _
        gBrush, _
        ctrl.Width - borderWidth, _
        borderWidth, _
        borderWidth, _
        ctrl.Height - doubleBorderWidth)
    Finally
      gBrush.Dispose()
    End Try

    Dim topRec As Rectangle = New Rectangle(0, 0, ctrl.Width, borderWidth)
    ' At 90 degrees the top strip fades downward over its borderWidth height.
    gBrush = New LinearGradientBrush(topRec, outerColor, innerColor, 90.0F, True)
    Try
      graphicsSurface.FillRectangle(gBrush, borderWidth, 0, ctrl.Width - doubleBorderWidth, borderWidth)
    Finally
      gBrush.Dispose()
    End Try

    ' Reversed colors keep outerColor on the control's bottom edge.
    gBrush = New LinearGradientBrush( _
      New Rectangle(0, ctrl.Height - borderWidth, ctrl.Width, borderWidth), innerColor, outerColor, 90.0F, True)
    Try
      graphicsSurface.FillRectangle( _
        gBrush, _
        borderWidth, _
        ctrl.Height - borderWidth, _
        ctrl.Width - doubleBorderWidth, _
        borderWidth)
    Finally
      gBrush.Dispose()
    End Try
  End Sub

#End Region
End Class
