''' <summary>
''' Tests of connecting to the gauge through the PCAN channel: Initialize, Release, the bit rate
''' chosen in the settings dialog, and failures. Connect clicks Initialize and asserts "Connected".
''' Tests that alter the gauge's memory area 0 restore it in Finally, and OnBus is set true again by
''' the next OpenWindow. PCANBasic.LastBaudrate and Reset show what the form did to the adapter.
''' </summary>
Public Class ConnectTests
    Inherits Driver

    <Test>
    Public Sub InitializeClaimsTheGaugeAndShowsItsInformation()
        Connect()
        Assert.AreEqual("1.2.3.4", f.lbl_SWVersion_Data.Text)
        Assert.AreEqual("123456", f.lbl_PartNumber_Data.Text)
        Assert.AreEqual("3", f.lbl_TableVersion_Data.Text)
        Assert.IsTrue(f.ts_btn_Read.Enabled And f.ts_btn_Release.Enabled)
        Assert.IsFalse(f.ts_btn_Initialize.Enabled Or f.ts_btn_Write.Enabled)
    End Sub

    <Test>
    Public Sub ReleaseClosesTheAdapterAndInitializeWorksAgain()
        Connect()
        f.ts_btn_Release.PerformClick()
        Assert.AreEqual("Not Connected", f.ts_lbl_Connected.Text)
        Assert.IsFalse(f.ts_btn_Read.Enabled Or f.ts_btn_Write.Enabled Or f.ts_btn_Release.Enabled)
        ' Reset answers PCAN_ERROR_INITIALIZE only for a channel that is not open, so Release must
        ' have closed it.
        Assert.AreEqual(TPCANStatus.PCAN_ERROR_INITIALIZE, PCANBasic.Reset(PcanAddress.Calibration))
        Connect()
    End Sub

    Private Sub PickRate(iIndex As Integer, bApply As Boolean)
        WithDialog(Sub() f.SettingsToolStripMenuItem.PerformClick(),
                   Sub(d)
                       Dim settings As frm_Settings = CType(d, frm_Settings)
                       settings.cmb_Baudrate.SelectedIndex = iIndex
                       If bApply Then settings.btnApply.PerformClick()
                       settings.btn_Ok.PerformClick()
                   End Sub)
    End Sub

    <Test>
    Public Sub TheRateChosenInSettingsReachesTheAdapter()
        PickRate(2, True)
        Assert.AreEqual("500K", f.lblBaudRate.Text)
        Connect()
        Assert.AreEqual(TPCANBaudrate.PCAN_BAUD_500K, PCANBasic.LastBaudrate)
    End Sub

    <Test>
    Public Sub SettingsOkWithoutApplyKeepsTheRate()
        ' Index 0 is picked but not applied, and the adapter is still expected to open at 250K.
        PickRate(0, False)
        Connect()
        Assert.AreEqual(TPCANBaudrate.PCAN_BAUD_250K, PCANBasic.LastBaudrate)
    End Sub

    <Test>
    Public Sub SettingsApplyIsOnlyEnabledWhileNotConnected()
        Dim bEnabled As New List(Of Boolean)
        Dim look As Action = Sub() WithDialog(Sub() f.SettingsToolStripMenuItem.PerformClick(),
                                              Sub(d)
                                                  bEnabled.Add(CType(d, frm_Settings).btnApply.Enabled)
                                                  d.Close()
                                              End Sub)
        look()
        Connect()
        look()
        Assert.AreEqual({True, False}, bEnabled.ToArray())
    End Sub

    <Test>
    Public Sub AGaugeStillBootingFailsAfterThreeReads()
        ' info is the gauge's own array, so copying into it changes what the gauge answers. The
        ' clone puts it back even if the click throws.
        Dim info As Byte() = PCANBasic.Gauge.Memory(0)
        Dim saved As Byte() = CType(info.Clone(), Byte())
        Array.Copy(New Byte() {25, 255, 255}, info, 3)
        Try
            f.ts_btn_Initialize.PerformClick()
        Finally
            Array.Copy(saved, info, saved.Length)
        End Try
        Assert.AreEqual("Failed to read the part number and software version" & vbCrLf, f.lblInfo.Text)
        Assert.AreEqual("Not Connected", f.ts_lbl_Connected.Text)
        Assert.IsTrue(f.ts_btn_Initialize.Enabled)
        ' The bytes 25,255,255,1 are expected to be shown in reverse even though the read failed.
        Assert.AreEqual("1.255.255.25", f.lbl_SWVersion_Data.Text)
        ' The adapter is closed again, so the next Initialize can open it.
        Connect()
    End Sub

    <Test>
    Public Sub TableVersion255IsShownAs0()
        PCANBasic.Gauge.Memory(0)(7) = 255
        Try
            Connect()
        Finally
            PCANBasic.Gauge.Memory(0)(7) = 3
        End Try
        Assert.AreEqual("0", f.lbl_TableVersion_Data.Text)
    End Sub

    <Test>
    Public Sub WithTheGaugeOffTheBusInitializeFailsAtTheAddressClaim()
        ' Off the bus, the gauge ignores every frame and Poll sends no address claim.
        PCANBasic.Gauge.OnBus = False
        f.ts_btn_Initialize.PerformClick()
        StringAssert.EndsWith("Failed to get address claim" & vbCrLf, f.lblInfo.Text)
        Assert.IsTrue(f.ts_btn_Initialize.Enabled)
        Assert.IsFalse(f.ts_btn_Read.Enabled)
    End Sub

    <Test>
    Public Sub AGaugeHeardOnlyAfterAMomentIsStillClaimed()
        PCANBasic.Gauge.OnBus = False
        ' This Tick is raised through the message loop while Initialize runs, so success means the
        ' form keeps processing messages while it waits for the claim, for at least the 2000 ms.
        Using timer As New Timer With {.Interval = 2000}
            AddHandler timer.Tick, Sub() PCANBasic.Gauge.OnBus = True
            timer.Start()
            Connect()
        End Using
    End Sub
End Class
