' A PictureBox that paints its image with a settable interpolation mode, nearest neighbor by
' default, so enlarged pixels stay as sharp blocks.
Imports System.Drawing.Drawing2D
Imports System.Windows.Forms

Public Class PixelBox
    Inherits PictureBox
    Public Property InterpolationMode As InterpolationMode
    Sub New()
        Me.InterpolationMode = Drawing2D.InterpolationMode.NearestNeighbor
    End Sub


    Protected Overrides Sub OnPaint(ByVal pe As PaintEventArgs)
        Dim graphics As Graphics = pe.Graphics
        graphics.InterpolationMode = Me.InterpolationMode
        graphics.PixelOffsetMode = PixelOffsetMode.Half
        If (Me.InterpolationMode = InterpolationMode.NearestNeighbor) Then
            graphics.PixelOffsetMode = PixelOffsetMode.Half
        End If

        ' The settings must be set before the base paint, because the base class draws the image
        ' with this Graphics.
        MyBase.OnPaint(pe)
    End Sub

End Class
