' Draws a bitmap as a grayscale image, always scaled to 16x16, at the given position. Each pixel's
' color is replaced by a weighted gray value with its alpha kept. Pure black pixels are then made
' transparent before the image is drawn.
Imports System.Drawing
Imports System.Drawing.Graphics

Namespace [Global]
Public Module System

      'Draw a grayscale version of the 16x16 image
      Public Sub DrawGrayImage(ByVal g As Graphics, ByVal TargetBitmap As Bitmap, ByVal Left As Integer, ByVal Top As Integer)
          If TargetBitmap Is Nothing Then Return
          ' The work is done on a copy, so SetPixel never alters the caller's bitmap.
          Dim Image8bit As New Bitmap(TargetBitmap)

          Dim x As Integer
          Dim y As Integer
          Dim NewValue As Integer
          Dim Red As Integer
          Dim Green As Integer
          Dim Blue As Integer

          For x = 0 To Image8bit.Width - 1
              For y = 0 To Image8bit.Height - 1
                  Try
                      Red = Image8bit.GetPixel(x, y).R
                      Green = Image8bit.GetPixel(x, y).G
                      Blue = Image8bit.GetPixel(x, y).B

                      ' The weights sum to about 1, so the result stays within 0..255; pure red
                      ' (255,0,0) gives 0.212671*255 ≈ 54.2, stored as 54.
                      NewValue = ((0.212671 * Red) + (0.71516 * Green) + (0.072169 * Blue))

                      Red = NewValue
                      Green = NewValue
                      Blue = NewValue
                      Image8bit.SetPixel(x, y, Color.FromArgb(Image8bit.GetPixel(x, y).A, Red, Green, Blue))
                  Catch ex As Exception
                      ' Any pixel failure ends the method before anything is drawn.
                      Exit Sub
                  End Try
              Next
          Next

          Try
              Image8bit.MakeTransparent(Color.Black)
          Catch ex As Exception
          End Try

          g.DrawImage(Image8bit, Left, Top, 16, 16)
      End Sub

End Module
End Namespace
