''' <summary>
''' Checks a freshly opened window: the title carries the assembly's file version, the four tabs are
''' there with SPN selected, the first SPN and input are chosen, only Initialize is enabled, and the
''' analog table is all zero.
''' </summary>
Public Class StartTests
    Inherits Driver

    <Test>
    Public Sub TheWindowOpensWithItsTabsAndDefaults()
        StringAssert.StartsWith("GALVORIO Configuration Tool V", f.Text)
        ' "GALVORIO Configuration Tool V" is 29 characters long, so what follows it is the file
        ' version.
        Assert.AreEqual(FileVersionInfo.GetVersionInfo(GetType(Form1).Assembly.Location).FileVersion, f.Text.Substring(29))
        Assert.AreEqual({"Splash", "SPN", "Analog Table", "Information"}, f.TabControl1.TabPages.Cast(Of TabPage)().Select(Function(p) p.Text).ToArray())
        Assert.AreSame(f.tpg_SPN, f.TabControl1.SelectedTab)
        Assert.AreEqual("SPN 1", f.cmb_SPN.Text)
        Assert.AreEqual("INPUT 1", f.cmb_Input.Text)
        Assert.AreEqual("Not Connected", f.ts_lbl_Connected.Text)
        Assert.IsTrue(f.ts_btn_Initialize.Enabled)
        Assert.IsFalse(f.ts_btn_Read.Enabled Or f.ts_btn_Write.Enabled Or f.ts_btn_Release.Enabled)
        ' The in-memory defaults: an all-zero table, whose chart gets a 0 to 100 axis.
        Assert.AreEqual(0, f.nud_Table5.Value)
        Assert.AreEqual(0, f.chr_InputConversion.Series(0).Points(5).YValues(0))
        Assert.AreEqual(100, f.chr_InputConversion.ChartAreas(0).AxisY.Maximum)
    End Sub
End Class
