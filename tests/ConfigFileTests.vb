Public Class ConfigFileTests
    Inherits Driver

    <Test>
    Public Sub SaveThenOpenGivesTheConfigurationBack()
        f.cmb_SPN.SelectedIndex = 3
        f.txt_Name.Text = "Oil"
        f.chb_Visible.Checked = False
        Find(Of ComboBox)("cmb_LED01").SelectedIndex = LEDStatus.Amber
        f.cmb_Input.SelectedIndex = 1
        f.nud_Table5.Value = 321
        Dim sFile As String = TempFile(".xml"), sOther As String = TempFile(".xml")
        Assert.IsFalse(f.ts_mi_SaveAs.Enabled)
        WithFile(f.SaveFileDialogConfigFile, sFile, Sub() f.ts_mi_Save.PerformClick())
        Assert.IsTrue(f.ts_mi_SaveAs.Enabled)
        WithFile(f.SaveFileDialogConfigFile, sOther, Sub() f.ts_mi_SaveAs.PerformClick())
        Assert.AreEqual(File.ReadAllText(sFile), File.ReadAllText(sOther))

        CloseWindow()
        OpenWindow()
        WithFile(f.OpenFileDialogConfigFile, sOther, Sub() f.ts_mi_Open.PerformClick())
        File.Delete(sFile)
        File.Delete(sOther)
        f.cmb_SPN.SelectedIndex = 3
        Assert.AreEqual("Oil", f.txt_Name.Text.TrimEnd())
        Assert.IsFalse(f.chb_Visible.Checked)
        Assert.AreEqual(CInt(LEDStatus.Amber), Find(Of ComboBox)("cmb_LED01").SelectedIndex)
        f.cmb_Input.SelectedIndex = 1
        Assert.AreEqual(321, f.nud_Table5.Value)
    End Sub

    <Test>
    Public Sub OpeningAHandMadeFileShowsItsValues()
        Dim row As String = "<p{0}>0700000000000000</p{0}>"
        Dim spn As String = "<spn>" & String.Concat(Enumerable.Range(0, 20).Select(Function(i) String.Format(row, i))) & "</spn>"
        Dim table As String = "<input><p0>07E803000000000000</p0>" & String.Concat(Enumerable.Range(1, 4).Select(Function(i) String.Format(row, i))) & "</input>"
        Dim leds As String = "<leds><l0>0700000000000000</l0><l1>0700000000000000</l1></leds>"
        Dim sFile As String = TempFile(".xml")
        File.WriteAllText(sFile, "<galvoRio>" & spn.Replace("<p0>0700", "<p0>0705") & String.Concat(Enumerable.Repeat(spn, 11)) &
                          String.Concat(Enumerable.Repeat(table, 4)) & String.Concat(Enumerable.Repeat(leds, 12)) & "<spnflags>0001</spnflags></galvoRio>")
        WithFile(f.OpenFileDialogConfigFile, sFile, Sub() f.ts_mi_Open.PerformClick())
        File.Delete(sFile)
        Assert.AreEqual("CAN_PGN", f.cmb_Source.Text)
        Assert.AreEqual(1000, f.nud_Table0.Value)
        Assert.AreEqual(1000, f.chr_InputConversion.Series(0).Points(0).YValues(0))
    End Sub
End Class
