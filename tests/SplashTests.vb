''' <summary>
''' Loads a 212x112 picture whose left half is dark blue and right half light yellow, exports the
''' splash, and checks it comes out at 106x56 with dark areas black and light areas white.
''' </summary>
Public Class SplashTests
    Inherits Driver

    <Test>
    Public Sub APictureBecomesTheBlackAndWhiteSplashAndIsExported()
        Dim photo As New Bitmap(212, 112)
        Using g As Graphics = Graphics.FromImage(photo)
            g.Clear(Color.LightYellow)
            g.FillRectangle(Brushes.DarkBlue, 0, 0, 106, 112)
        End Using
        Dim sPhoto As String = TempFile(".png"), sExport As String = TempFile(".png")
        photo.Save(sPhoto, Imaging.ImageFormat.Png)
        f.TabControl1.SelectedTab = f.tpg_Splash
        WithFile(f.OpenFileDialogImage, sPhoto, Sub() f.btn_LoadSplash.PerformClick())
        WithFile(f.SaveFileDialogImage, sExport, Sub() f.btn_ExportSplash.PerformClick())
        Using splash As New Bitmap(sExport)
            Assert.AreEqual(New Size(106, 56), splash.Size)
            ' The size is halved, so column 52 comes from photo columns 104 and 105 in the blue
            ' half, and column 53 from 106 and 107 in the yellow half; the two probes straddle the
            ' boundary.
            Assert.AreEqual(Color.Black.ToArgb(), splash.GetPixel(52, 30).ToArgb())
            Assert.AreEqual(Color.White.ToArgb(), splash.GetPixel(53, 30).ToArgb())
        End Using
        File.Delete(sPhoto)
        File.Delete(sExport)
    End Sub
End Class
