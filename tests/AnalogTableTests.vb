''' <summary>
''' Tests of the analog table tab, driven through Form1's controls and read back from the first
''' series of chr_InputConversion. An edit is expected to move its point and the Y axis, and the
''' values and the slope checkbox to stay with the input chosen in cmb_Input.
''' </summary>
Public Class AnalogTableTests
    Inherits Driver

    Private Function ChartY(k As Integer) As Double
        Return f.chr_InputConversion.Series(0).Points(k).YValues(0)
    End Function

    <Test>
    Public Sub EditingAValueMovesItsPointAndTheAxisAndStaysWithItsInput()
        f.TabControl1.SelectedTab = f.tpg_AnalogTable
        f.cmb_Input.SelectedIndex = 1
        f.nud_Table3.Value = 250
        Assert.AreEqual(250, ChartY(3))
        Assert.AreEqual(0, f.chr_InputConversion.ChartAreas(0).AxisY.Minimum)
        Assert.AreEqual(250, f.chr_InputConversion.ChartAreas(0).AxisY.Maximum)
        ' Input 0 was never edited, so reading 0 here and 250 again on return shows that each
        ' input keeps its own table.
        f.cmb_Input.SelectedIndex = 0
        Assert.AreEqual(0, f.nud_Table3.Value)
        Assert.AreEqual(0, ChartY(3))
        f.cmb_Input.SelectedIndex = 1
        Assert.AreEqual(250, f.nud_Table3.Value)
        Assert.AreEqual(250, ChartY(3))
    End Sub

    <Test>
    Public Sub SlopeReversesTheTable()
        Dim boxes() As NumericUpDown = {f.nud_Table0, f.nud_Table1, f.nud_Table2, f.nud_Table3, f.nud_Table4, f.nud_Table5, f.nud_Table6, f.nud_Table7, f.nud_Table8, f.nud_Table9, f.nud_Table10}
        For k = 0 To 10
            boxes(k).Value = 10 * k
        Next
        f.chb_InvertSlope.Checked = True
        ' Checking the box reverses the eleven values: box k goes from 10k to 100 - 10k, so box 0
        ' reads 100 and box 10 reads 0.
        Assert.AreEqual(Enumerable.Range(0, 11).Select(Function(k) 100 - 10 * k).ToArray(), boxes.Select(Function(b) CInt(b.Value)).ToArray())
        Assert.AreEqual(100, ChartY(0))
        Assert.AreEqual(1, f.chb_InvertSlope.ImageIndex)
        ' Leaving input 0 and coming back shows that both the reversed values and the checked
        ' state belong to it.
        f.cmb_Input.SelectedIndex = 2
        f.cmb_Input.SelectedIndex = 0
        Assert.AreEqual(100, f.nud_Table0.Value)
        Assert.IsTrue(f.chb_InvertSlope.Checked)
        f.chb_InvertSlope.Checked = False
        Assert.AreEqual(0, f.nud_Table0.Value)
        Assert.AreEqual(100, f.nud_Table10.Value)
        Assert.AreEqual(0, f.chb_InvertSlope.ImageIndex)
    End Sub
End Class
