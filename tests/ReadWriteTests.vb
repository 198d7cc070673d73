''' <summary>
''' Drives the form against the gauge through full read and write cycles and checks the two failures
''' it reports. The round trip edits SPN, analog-table and splash fields, writes, and checks the
''' gauge's memory byte by byte. It then releases, clears the splash, reconnects and reads back to
''' compare. Write is disabled right after connecting and is enabled once a read or an opened
''' configuration has filled the form, so each test puts data in first.
''' </summary>
Public Class ReadWriteTests
    Inherits Driver

    Private Function Zone1() As ComboBox
        Return Find(Of ComboBox)("cmb_LED01")
    End Function

    <Test>
    Public Sub WhatIsWrittenComesBackOnRead()
        Connect()
        Assert.IsFalse(f.ts_btn_Write.Enabled, "Write before any data is in memory")
        f.ts_btn_Read.PerformClick()
        Assert.AreEqual("Read complete" & vbCrLf, f.lblInfo.Text)
        Assert.IsTrue(f.ts_btn_Write.Enabled)

        ' SPN 2 gets PGN 61444, which is &HF004, and a 24-pixel icon; SPN 12, INPUT 3 and the
        ' splash get the other values checked after the write.
        f.cmb_SPN.SelectedIndex = 1
        f.nud_PGN.Value = 61444
        WithFile(f.OpenFileDialogImage, Picture(24), Sub() f.btn_LoadImage.PerformClick())
        f.cmb_SPN.SelectedIndex = 11
        Zone1.SelectedIndex = LEDStatus.Red
        f.cmb_Input.SelectedIndex = 2
        f.nud_Table10.Value = 900
        f.TabControl1.SelectedTab = f.tpg_Splash
        WithFile(f.OpenFileDialogImage, Picture(40), Sub() f.btn_LoadSplash.PerformClick())
        f.chb_SplashUpdate.Checked = True
        f.ts_btn_Write.PerformClick()
        Assert.AreEqual("Write complete" & vbCrLf, f.lblInfo.Text)

        ' The gauge holds them where its memory map puts them.
        Dim spnArea As Byte() = PCANBasic.Gauge.Memory(2)
        ' Multi-byte values are kept low byte first, so 61444 (&HF004) is stored as &H04 followed
        ' by &HF0.
        Assert.AreEqual({&H4, &HF0}, {spnArea(&H98 + 2), spnArea(&H98 + 3)}, "PGN of SPN 2")
        ' &H98 + 107 is offset 259, beyond what one byte can address, so this byte shows the write
        ' reaches that far.
        Assert.AreEqual(&H80, spnArea(&H98 + 107), "icon row 15 of SPN 2, past address &HFF")
        ' 900 is &H0384, stored as &H84 then &H03; entry 10 lies 20 bytes in, two bytes per entry.
        Assert.AreEqual({&H84, &H3}, {spnArea(&H74C + 20), spnArea(&H74C + 21)}, "entry 10 of INPUT 3")
        Assert.AreEqual(CByte(LEDStatus.Red), spnArea(&H70D + 5), "zone 1 of SPN 12")
        ' The splash, a row of 7 bytes per column, top pixel in the top bit, 1 black.
        Dim shown As Bitmap = CType(f.pib_Splash.Image.Clone(), Bitmap)
        For x = 0 To 105
            For y = 0 To 55
                ' Pixel (x, y) is in byte 7x + y \ 8 at bit 7 - y Mod 8, so pixel (2, 10) is byte
                ' 15, bit 5; 56 rows fill exactly 7 bytes.
                Dim iBit As Integer = (PCANBasic.Gauge.Memory(3)(7 * x + y \ 8) >> (7 - y Mod 8)) And 1
                Assert.AreEqual(If(shown.GetPixel(x, y).ToArgb() = Color.Black.ToArgb(), 1, 0), iBit, "splash pixel {0}, {1}", x, y)
            Next
        Next

        f.ts_btn_Release.PerformClick()
        ' With the picture cleared, only the reread can bring the splash back for the comparison
        ' below.
        f.pib_Splash.Image = Nothing
        Connect()
        f.ts_btn_Read.PerformClick()
        f.cmb_SPN.SelectedIndex = 1
        Assert.AreEqual(61444, f.nud_PGN.Value)
        Assert.AreEqual(Color.Black.ToArgb(), CType(f.pib_Icon.Image, Bitmap).GetPixel(0, 15).ToArgb())
        f.cmb_SPN.SelectedIndex = 11
        Assert.AreEqual(CInt(LEDStatus.Red), Zone1.SelectedIndex)
        f.cmb_Input.SelectedIndex = 2
        Assert.AreEqual(900, f.nud_Table10.Value)
        Dim splash As Bitmap = CType(f.pib_Splash.Image, Bitmap)
        For x = 0 To 105
            For y = 0 To 55
                Assert.AreEqual(shown.GetPixel(x, y).ToArgb(), splash.GetPixel(x, y).ToArgb(), "splash pixel {0}, {1}", x, y)
            Next
        Next
    End Sub

    <Test>
    Public Sub AWriteTheGaugeRefusesIsReported()
        ' Saving before connecting writes the in-memory defaults to a file; opening that file
        ' after connecting enables Write without any read.
        Dim sFile As String = TempFile(".xml")
        WithFile(f.SaveFileDialogConfigFile, sFile, Sub() f.ts_mi_Save.PerformClick())
        Connect()
        Assert.IsFalse(f.ts_btn_Write.Enabled, "Write before any data is in memory")
        WithFile(f.OpenFileDialogConfigFile, sFile, Sub() f.ts_mi_Open.PerformClick())
        File.Delete(sFile)
        Assert.IsTrue(f.ts_btn_Write.Enabled)
        PCANBasic.Gauge.WriteProtected = True
        f.ts_btn_Write.PerformClick()
        Assert.AreEqual("Failed to write the parameter list" & vbCrLf, f.lblInfo.Text)
    End Sub

    <Test>
    Public Sub AGaugeLostDuringTheSplashReadIsReported()
        Connect()
        f.chb_SplashUpdate.Checked = True
        Using timer As New Timer With {.Interval = 50}
            ' A Windows Forms timer ticks on the UI thread, so it fires only while the read keeps
            ' pumping messages; once the status shows the splash stage, the gauge is taken off the
            ' bus.
            AddHandler timer.Tick, Sub() If f.lblInfo.Text.StartsWith("Reading Splash") Then PCANBasic.Gauge.OnBus = False
            timer.Start()
            f.ts_btn_Read.PerformClick()
        End Using
        Assert.AreEqual("Failed to read the splash" & vbCrLf, f.lblInfo.Text)
    End Sub
End Class
