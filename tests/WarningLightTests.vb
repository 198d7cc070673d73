''' <summary>
''' Checks that the three warning-light zones, two thresholds and hysteresis are stored per SPN and
''' shown in zone colours. It also checks that these controls become usable in order as the zones
''' are filled. SPN 1 starts with unused zones, thresholds of 2500 and 3000, and hysteresis of 20.
''' </summary>
Public Class WarningLightTests
    Inherits Driver

    Private Function Zone(n As Integer) As ComboBox
        ' The name is built from a single digit, so this serves zones 1 to 9.
        Return Find(Of ComboBox)("cmb_LED0" & n)
    End Function

    <Test>
    Public Sub EachSpnKeepsItsWarningLights()
        f.cmb_SPN.SelectedIndex = 1
        Zone(1).SelectedIndex = LEDStatus.Green
        Zone(2).SelectedIndex = LEDStatus.Amber
        Zone(3).SelectedIndex = LEDStatus.Red
        f.nud_Thr1.Value = 1000
        f.nud_Thr2.Value = 2000
        f.nud_Histeresys.Value = 50
        ' Green is shown as green, Amber as yellow and Red as red, while an unused zone shows
        ' gray.
        Assert.AreEqual({Color.Green, Color.Yellow, Color.Red}, {f.pnl_LEDzones01.BackColor, f.pnl_LEDzones02.BackColor, f.pnl_LEDzones03.BackColor})
        f.cmb_SPN.SelectedIndex = 0
        Assert.AreEqual({0, 0, 0}, {Zone(1).SelectedIndex, Zone(2).SelectedIndex, Zone(3).SelectedIndex})
        Assert.AreEqual({2500, 3000, 20}, {f.nud_Thr1.Value, f.nud_Thr2.Value, f.nud_Histeresys.Value})
        Assert.AreEqual(Color.Gray, f.pnl_LEDzones01.BackColor)
        f.cmb_SPN.SelectedIndex = 1
        ' The stored indices 2, 3 and 4 are Green, Amber and Red.
        Assert.AreEqual({2, 3, 4}, {Zone(1).SelectedIndex, Zone(2).SelectedIndex, Zone(3).SelectedIndex})
        Assert.AreEqual({1000, 2000, 50}, {f.nud_Thr1.Value, f.nud_Thr2.Value, f.nud_Histeresys.Value})
        Assert.AreEqual(Color.Yellow, f.pnl_LEDzones02.BackColor)
    End Sub

    Private Function InUse() As Boolean()
        Return {Zone(2).Enabled, Zone(3).Enabled, f.nud_Thr1.Enabled, f.nud_Thr2.Enabled, f.nud_Histeresys.Enabled}
    End Function

    <Test>
    Public Sub ZonesThresholdsAndHysteresisComeIntoUseInOrder()
        Assert.AreEqual({False, False, False, False, False}, InUse())
        Zone(1).SelectedIndex = LEDStatus.Green
        Assert.AreEqual({True, False, False, False, False}, InUse())
        Zone(2).SelectedIndex = LEDStatus.Off
        ' Off still counts as in use: setting zone 2 enables zone 3, threshold 1 and hysteresis,
        ' while threshold 2 waits for zone 3.
        Assert.AreEqual({True, True, True, False, True}, InUse())
        Zone(3).SelectedIndex = LEDStatus.Red
        Assert.AreEqual({True, True, True, True, True}, InUse())
        Zone(1).SelectedIndex = LEDStatus.Not_Used
        ' Returning zone 1 to Not_Used disables everything and resets zones 2 and 3 to index 0.
        Assert.AreEqual({False, False, False, False, False}, InUse())
        Assert.AreEqual({0, 0}, {Zone(2).SelectedIndex, Zone(3).SelectedIndex})
    End Sub
End Class
