Imports System.Xml

''' <summary>
''' Checks that each SPN keeps its own field values and how one SPN is laid out in the saved XML. It
''' also checks that icons stay with their SPN and are limited to 24 pixels, and that a typed edit
''' is stored in the selected SPN.
''' </summary>
Public Class SpnTests
    Inherits Driver

    ''' <summary>
    ''' Sets every editable field of SPN 3 (index 2) to a non-default value, so stored values can be
    ''' told apart from defaults.
    ''' </summary>
    Private Sub EditSpn3()
        f.cmb_SPN.SelectedIndex = 2
        f.cmb_Source.SelectedIndex = 5
        f.nud_PGN.Value = 65265
        f.nud_StartBit.Value = 8
        f.nud_Length.Value = 16
        f.chb_Requested.Checked = True
        f.chb_Bargraph.Checked = True
        f.nud_BgMin.Value = 1.7D
        f.nud_BgMax.Value = 100.25D
        f.nud_Factor.Value = 0.05D
        f.nud_Offset.Value = -40
        f.nud_SA.Value = 3
        f.txt_Name.Text = "Coolant"
        f.txt_Units.Text = "degC"
        f.cmb_UnitType.SelectedIndex = 1
        f.cmb_RoundOff.SelectedIndex = 8
        f.chb_Visible.Checked = False
    End Sub

    <Test>
    Public Sub EveryFieldIsKeptPerSpn()
        EditSpn3()
        Assert.IsTrue(f.nud_BgMin.Enabled And f.nud_BgMax.Enabled And f.lbl_BgMin.Enabled And f.lbl_BgMax.Enabled)
        f.cmb_SPN.SelectedIndex = 0
        Assert.AreEqual("NOT_USED", f.cmb_Source.Text)
        Assert.AreEqual(0, f.nud_PGN.Value)
        ' With the bargraph box clear, its minimum control is disabled as well.
        Assert.IsFalse(f.chb_Bargraph.Checked Or f.nud_BgMin.Enabled)
        Assert.IsTrue(f.chb_Visible.Checked)
        f.cmb_SPN.SelectedIndex = 2
        Assert.AreEqual("CAN_PGN", f.cmb_Source.Text)
        Assert.AreEqual({65265, 8, 16, 3}, {f.nud_PGN.Value, f.nud_StartBit.Value, f.nud_Length.Value, f.nud_SA.Value})
        Assert.IsTrue(f.chb_Requested.Checked And f.chb_Bargraph.Checked)
        Assert.AreEqual({"1.7", "100.25", "0.05", "-40"}, {f.nud_BgMin.Text, f.nud_BgMax.Text, f.nud_Factor.Text, f.nud_Offset.Text})
        Assert.AreEqual("Coolant", f.txt_Name.Text.TrimEnd())
        Assert.AreEqual("degC", f.txt_Units.Text.TrimEnd())
        Assert.AreEqual("Temperature ºC", f.cmb_UnitType.Text)
        Assert.AreEqual("0.05", f.cmb_RoundOff.Text)
        Assert.IsFalse(f.chb_Visible.Checked)
        f.chb_Hex.Checked = True
        ' In hex, 65265 shows as FEF1 and 16 as 10, while 8 and 3 read the same in both bases.
        Assert.AreEqual({"FEF1", "8", "10", "3"}, {f.nud_PGN.Text, f.nud_StartBit.Text, f.nud_Length.Text, f.nud_SA.Text})
    End Sub

    <Test>
    Public Sub TheRecordKeepsFloatsInTheGaugesByteOrderTheNamePaddedAndTheVisibleBit()
        EditSpn3()
        Dim sFile As String = TempFile(".xml")
        WithFile(f.SaveFileDialogConfigFile, sFile, Sub() f.ts_mi_Save.PerformClick())
        Dim doc As New XmlDocument
        doc.Load(sFile)
        File.Delete(sFile)
        ' Each child of the third spn element holds one row; its first two characters are dropped
        ' and the rest is read as hex.
        Dim rows = doc.GetElementsByTagName("spn")(2).ChildNodes.Cast(Of XmlNode)().Select(Function(n) n.InnerText.Substring(2)).ToArray()
        ' Byte k comes from row k \ 7 at characters 2 * (k Mod 7), so byte 16 is characters 4 and
        ' 5 of row 2; the 140 bytes span 20 rows of 7.
        Dim record() As Byte = Enumerable.Range(0, 140).Select(Function(k) Convert.ToByte(rows(k \ 7).Substring(2 * (k Mod 7), 2), 16)).ToArray()
        ' The floats at offsets 12 to 31 are bargraph minimum, maximum, factor, offset and then
        ' round-off, each compared with the bytes BitConverter gives.
        Assert.AreEqual(BitConverter.GetBytes(1.7F), record.Skip(12).Take(4).ToArray())
        Assert.AreEqual(BitConverter.GetBytes(100.25F), record.Skip(16).Take(4).ToArray())
        Assert.AreEqual(BitConverter.GetBytes(0.05F), record.Skip(20).Take(4).ToArray())
        Assert.AreEqual(BitConverter.GetBytes(-40.0F), record.Skip(24).Take(4).ToArray())
        Assert.AreEqual(BitConverter.GetBytes(0.05F), record.Skip(28).Take(4).ToArray())
        ' PGN 65265 is &HFEF1, stored low byte first at offsets 2 and 3.
        Assert.AreEqual({5, &HF1, &HFE, 8, 16, 3, 3}, {record(0), record(2), record(3), record(4), record(5), record(6), record(7)})
        ' The name is padded with spaces to 20 bytes, and the units to 7 bytes at offset 53.
        Assert.AreEqual("Coolant             ", Text.Encoding.ASCII.GetString(record, 32, 20))
        Assert.AreEqual("degC   ", Text.Encoding.ASCII.GetString(record, 53, 7))
        ' &H0FFB has bit 2 clear, which matches SPN 3 being hidden.
        Assert.AreEqual("0FFB", doc.GetElementsByTagName("spnflags")(0).InnerText)
    End Sub

    <Test>
    Public Sub ALoadedIconStaysWithItsSpnAndIsExported()
        f.cmb_SPN.SelectedIndex = 3
        WithFile(f.OpenFileDialogImage, Picture(24), Sub() f.btn_LoadImage.PerformClick())
        f.cmb_SPN.SelectedIndex = 0
        ' Column 0 is black in the loaded icon, so white here shows that SPN 1 did not pick up SPN
        ' 4's icon.
        Assert.AreEqual(Color.White.ToArgb(), CType(f.pib_Icon.Image, Bitmap).GetPixel(0, 5).ToArgb())
        f.cmb_SPN.SelectedIndex = 3
        Dim sFile As String = TempFile(".png")
        WithFile(f.SaveFileDialogImage, sFile, Sub() f.btn_ExportImage.PerformClick())
        Using icon As New Bitmap(sFile)
            For x = 0 To 23
                For y = 0 To 23
                    ' The exported icon is black on the diagonal and in column 0, and white
                    ' everywhere else.
                    Assert.AreEqual(If(x = y OrElse x = 0, Color.Black, Color.White).ToArgb(), icon.GetPixel(x, y).ToArgb(), "pixel {0}, {1}", x, y)
                Next
            Next
        End Using
        File.Delete(sFile)
    End Sub

    <Test>
    Public Sub AnIconOver24PixelsIsRefused()
        Dim sFile As String = Picture(32)
        f.OpenFileDialogImage.InitialDirectory = Path.GetDirectoryName(sFile)
        f.OpenFileDialogImage.FileName = Path.GetFileName(sFile)
        Dim sMessage As String = MessageOf(Sub() f.btn_LoadImage.PerformClick())
        Assert.AreEqual("Image Resolution supported up to 24x24 Pixels", sMessage)
    End Sub

    <Test>
    Public Sub AOneKeyEditIsStoredInTheSelectedSpn()
        f.cmb_SPN.SelectedIndex = 1
        f.nud_StartBit.Focus()
        ' Typed text does not change Value until the control validates; moving focus commits it,
        ' and switching SPNs away and back shows it was stored.
        f.nud_StartBit.Controls.OfType(Of TextBox)().First().Text = "8"
        f.nud_Length.Focus()
        f.cmb_SPN.SelectedIndex = 0
        f.cmb_SPN.SelectedIndex = 1
        Assert.AreEqual(8, f.nud_StartBit.Value)
    End Sub
End Class
