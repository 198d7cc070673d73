Imports System.IO

Partial Public Class Form1
    Inherits Form

    Public Delegate Sub delText(ByVal s_Text As String, ByVal ClearText As Boolean)

    ''' <summary>
    ''' Memory area (pointer extension) of the SPN records, analog tables and warning-light blocks.
    ''' </summary>
    Private Const SPN_AREA As Integer = 2

    Private m_PcanSpeed As PcanSpeed = PcanSpeed._250K
    ''' <summary>
    ''' True once the memory holds a configuration read from the gauge or a file; Write needs it.
    ''' </summary>
    Private bConfigLoaded As Boolean
    ''' <summary>
    ''' The configuration file Save writes to; empty until one is opened or saved.
    ''' </summary>
    Private sConfigFile As String = ""
    ''' <summary>
    ''' True while GetLEDArraySingleEvent fills the warning-light controls from spLEDs.
    ''' </summary>
    Private bShowingLEDs As Boolean

    Private ReadOnly Property SelectedSpn As Integer
        Get
            Return If(cmb_SPN.SelectedIndex > -1, cmb_SPN.SelectedIndex, 0)
        End Get
    End Property

    Private ReadOnly Property SelectedInput As Integer
        Get
            Return If(cmb_Input.SelectedIndex > -1, cmb_Input.SelectedIndex, 0)
        End Get
    End Property

#Region "Connection"
    Private Sub SettingsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SettingsToolStripMenuItem.Click
        frm_Settings.lApplyEnable = ts_btn_Initialize.Enabled
        Using settings As New frm_Settings
            If settings.ShowDialog(Me) <> DialogResult.OK Then Return
            ' bBitrate 2, 3 and 4 stand for 125K, 250K and 500K.
            m_PcanSpeed = {PcanSpeed._125K, PcanSpeed._250K, PcanSpeed._500K}(settings.bBitrate - 2)
        End Using
        lblBaudRate.Text = m_PcanSpeed.ToString().TrimStart("_"c)
    End Sub

    Private Sub ts_btn_Initialize_Click(sender As Object, e As EventArgs) Handles ts_btn_Initialize.Click
        If Not InitializeDevice(m_can, PcanAddress.Calibration, m_PcanSpeed) Then
            WriteText("Failed to initialize the PCAN adapter", True)
            Return
        End If
        ' Getaddress reports its own failure.
        If Not Getaddress() Then
            m_can.Uninitialize()
            Return
        End If
        If Not readpnsw() Then
            WriteText("Failed to read the part number and software version", True)
            m_can.Uninitialize()
            Return
        End If
        BtnConnectEnabled(False)
        BtnReadWriteEnabled(True)
    End Sub

    Private Sub ts_btn_Release_Click(sender As Object, e As EventArgs) Handles ts_btn_Release.Click
        m_can.Uninitialize()
        BtnConnectEnabled(True)
        BtnReadWriteEnabled(False)
    End Sub

    ''' <summary>
    ''' Write needs a connected gauge, which enables Read, and a configuration read or opened.
    ''' </summary>
    Private Sub TurnOnWritebtn()
        ts_btn_Write.Enabled = ts_btn_Read.Enabled AndAlso bConfigLoaded
    End Sub
#End Region

#Region "Read and Write"
    Private Sub ts_btn_Read_Click(sender As Object, e As EventArgs) Handles ts_btn_Read.Click
        Dim sFailed As String = TransferGauge(False)
        tstProgressBar.Visible = False
        If sFailed = "" Then
            If chb_SplashUpdate.Checked Then pib_Splash.Image = SplashImage()
            LoadConfiguration("", True)
        End If
        WriteText(If(sFailed = "", "Read complete", "Failed to read the " & sFailed), True)
    End Sub

    Private Sub ts_btn_Write_Click(sender As Object, e As EventArgs) Handles ts_btn_Write.Click
        Dim sFailed As String = TransferGauge(True)
        tstProgressBar.Visible = False
        WriteText(If(sFailed = "", "Write complete", "Failed to write the " & sFailed), True)
    End Sub

    ''' <summary>
    ''' Reads the gauge's configuration into memory, or writes it from there: the parameter list,
    ''' the SPN records, the analog tables, the warning lights and, when asked, the splash. Returns
    ''' the part that failed, or "".
    ''' </summary>
    Private Function TransferGauge(bWrite As Boolean) As String
        WriteText(If(bWrite, "Writing", "Reading") & ":  Please Wait", True)
        If Not If(bWrite, WriteParameterList(), ReadParameterList()) Then Return "parameter list"
        tstProgressBar.Value = 0
        tstProgressBar.Visible = True
        For n = 0 To 11
            spnaddr(n)
            For r = 0 To 19
                If Not TransferRow(bWrite, sAddressLow, sAddressHigh, SPN_AREA, dataspn(n, r)) Then Return "record of SPN " & (n + 1)
                nadd(7)
            Next
            tstProgressBar.Value = n + 1
        Next
        For input = 1 To 4
            ANALOG_TABLE()
            For r = 22 To 26
                If Not TransferRow(bWrite, sTableAddressLow, sTableAddressHigh, SPN_AREA, dataspn(input - 1, r)) Then Return "analog table of INPUT " & input
                nadd1(7)
            Next
        Next
        For n = 0 To 11
            Dim sRows() As String = LEDRows(n)
            MoveAdresstoLEDPos(n)
            For r = 0 To 1
                If Not TransferRow(bWrite, sAddressLow, sAddressHigh, SPN_AREA, sRows(r)) Then Return "warning lights of SPN " & (n + 1)
                nadd(7)
            Next
            If Not bWrite Then SetLEDRows(n, sRows)
        Next
        If chb_SplashUpdate.Checked AndAlso Not If(bWrite, WriteSplash(), ReadSplash()) Then Return "splash"
        Return ""
    End Function

    ''' <summary>
    ''' Reads one row of memory area iArea at sLow/sHigh into sRow, or writes sRow there.
    ''' </summary>
    Private Function TransferRow(bWrite As Boolean, sLow As String, sHigh As String, iArea As Integer, ByRef sRow As String) As Boolean
        If Not bWrite Then
            If Not WriteDM14Message("13", sLow, sHigh, iArea, EOLT_TEST_RESPONSE) Then Return False
            sRow = returndatabuffer
            Return True
        End If
        ' The write request is repeated until the reply parses as a nonzero hex value, six attempts
        ' at most.
        Dim I As Byte = 0
        Do
            WriteDM14Message("15", sLow, sHigh, iArea, EOLT_TEST_RESPONSE)
            I += 1
        Loop Until (Convert.ToUInt64(returndatabuffer, 16) <> 0) Or (I = 6)
        Return I < 6 AndAlso WriteDM16Message(7, Mid(sRow, 3, 14), EOLT_TEST_RESPONSE)
    End Function

    ''' <summary>
    ''' The warning-light block of an SPN at MoveAdresstoLEDPos, two rows. Row 1: byte 0 is the
    ''' icon's last byte (kept), bytes 1-2 threshold 1 and 3-4 threshold 2 (low byte first), 5 zone
    ''' 1, 6 zone 2. Row 2: byte 0 zone 3, bytes 1-2 the hysteresis (low byte first), the rest 0.
    ''' </summary>
    Private Function LEDRows(spn As Integer) As String()
        With spLEDs(spn)
            Return {"07" & Mid(dataspn(spn, 19), 3, 2) & LowHigh(.Threshold1) & LowHigh(.Threshold2) & CInt(.Zone1).ToString("X2") & CInt(.Zone2).ToString("X2"),
                    "07" & CInt(.Zone3).ToString("X2") & LowHigh(.Hysteresis) & "00000000"}
        End With
    End Function

    Private Sub SetLEDRows(spn As Integer, sRows As String())
        spLEDs(spn).SetLEDs(RowByte(sRows(0), 1) Or RowByte(sRows(0), 2) << 8, RowByte(sRows(0), 3) Or RowByte(sRows(0), 4) << 8,
                            RowByte(sRows(0), 5), RowByte(sRows(0), 6), RowByte(sRows(1), 0), RowByte(sRows(1), 1) Or RowByte(sRows(1), 2) << 8)
    End Sub
#End Region

#Region "Configuration file"
    ''' <summary>
    ''' Shows the configuration in memory on the SPN and Analog Table tabs (SPN 1, INPUT 1), first
    ''' reading sFile into it when one is given. bLoaded tells that the memory now holds a
    ''' configuration from the gauge or a file, which Write needs.
    ''' </summary>
    Private Sub LoadConfiguration(sFile As String, bLoaded As Boolean)
        If sFile <> "" Then
            Readxml(sFile)
            sConfigFile = sFile
            ts_mi_SaveAs.Enabled = True
        Else
            memloaded = True
            cmb_SPN.SelectedIndex = 0
            cmb_Input.SelectedIndex = 0
            ' As in Readxml: an index that does not change raises no event.
            cmb_SPN_SelectedIndexChanged(Nothing, New EventArgs)
            cmb_Input_SelectedIndexChanged(Nothing, New EventArgs)
        End If
        bConfigLoaded = bLoaded
        TurnOnWritebtn()
    End Sub

    Private Sub ts_mi_Open_Click(sender As Object, e As EventArgs) Handles ts_mi_Open.Click
        If OpenFileDialogConfigFile.ShowDialog() = DialogResult.OK Then LoadConfiguration(OpenFileDialogConfigFile.FileName, True)
    End Sub

    Private Sub ts_mi_Save_Click(sender As Object, e As EventArgs) Handles ts_mi_Save.Click, ts_mi_SaveAs.Click
        If sender Is ts_mi_SaveAs OrElse sConfigFile = "" Then
            If SaveFileDialogConfigFile.ShowDialog() <> DialogResult.OK Then Return
            sConfigFile = SaveFileDialogConfigFile.FileName
        End If
        Writexml(sConfigFile)
        ts_mi_SaveAs.Enabled = True
        WriteText("Configuration saved to " & sConfigFile, True)
    End Sub

    ''' <summary>
    ''' Writes what Readxml reads: the 12 SPN records' rows as p0-p19, the 4 inputs' rows 22-26 as
    ''' p0-p4, each SPN's warning-light rows as l0-l1, and the visible flags.
    ''' </summary>
    Private Sub Writexml(sFile As String)
        Dim doc As New Xml.XmlDocument()
        Dim root As Xml.XmlNode = doc.AppendChild(doc.CreateElement("galvoRio"))
        For j = 0 To 15
            Dim group As Xml.XmlNode = root.AppendChild(doc.CreateElement(If(j < 12, "spn", "input")))
            For i = 0 To If(j < 12, 19, 4)
                group.AppendChild(doc.CreateElement("p" & i)).InnerText = If(j < 12, dataspn(j, i), dataspn(j - 12, 22 + i))
            Next
        Next
        For j = 0 To 11
            Dim leds As Xml.XmlNode = root.AppendChild(doc.CreateElement("leds"))
            Dim sRows() As String = LEDRows(j)
            leds.AppendChild(doc.CreateElement("l0")).InnerText = sRows(0)
            leds.AppendChild(doc.CreateElement("l1")).InnerText = sRows(1)
        Next
        root.AppendChild(doc.CreateElement("spnflags")).InnerText = SPNParameterList.SPNFlags.ToString("X4")
        doc.Save(sFile)
    End Sub
#End Region

#Region "SPN screen"
    ''' <summary>
    ''' Puts hex bytes into the rows of dataspn(spn, ·) from record byte iOffset on: byte k sits in
    ''' row k \ 7 at characters 3 + 2 (k Mod 7), as sortspns and Sortinputs read it.
    ''' </summary>
    Private Sub SetSpnBytes(spn As Integer, iOffset As Integer, sHex As String)
        For k = 0 To sHex.Length \ 2 - 1
            Mid(dataspn(spn, (iOffset + k) \ 7), 3 + 2 * ((iOffset + k) Mod 7), 2) = Mid(sHex, 2 * k + 1, 2)
        Next
    End Sub

    Private Function RowByte(sRow As String, k As Integer) As Integer
        Return Convert.ToInt32(Mid(sRow, 3 + 2 * k, 2), 16)
    End Function

    ''' <summary>
    ''' 16 bits as the gauge keeps them, low byte first.
    ''' </summary>
    Private Function LowHigh(iValue As Integer) As String
        Return (iValue And &HFF).ToString("X2") & ((iValue >> 8) And &HFF).ToString("X2")
    End Function

    ''' <summary>
    ''' Byte 6 of the record: bit 0 requested, bit 1 bargraph.
    ''' </summary>
    Private Sub SetSpnFlag(iMask As Integer, bSet As Boolean)
        Dim iFlags As Integer = RowByte(dataspn(SelectedSpn, 0), 6)
        SetSpnBytes(SelectedSpn, 6, If(bSet, iFlags Or iMask, iFlags And Not iMask).ToString("X2"))
    End Sub

    Private Sub cmb_Source_SelectedIndexChanged(sender As Object, e As EventArgs)
        SetSpnBytes(SelectedSpn, 0, cmb_Source.SelectedIndex.ToString("X2"))
    End Sub

    Private Sub nud_PGN_ValueChanged(sender As Object, e As EventArgs)
        SetSpnBytes(SelectedSpn, 2, LowHigh(nud_PGN.Value))
    End Sub

    Private Sub nud_StartBit_ValueChanged(sender As Object, e As EventArgs)
        SetSpnBytes(SelectedSpn, 4, CInt(nud_StartBit.Value).ToString("X2"))
    End Sub

    Private Sub nud_Length_ValueChanged(sender As Object, e As EventArgs)
        SetSpnBytes(SelectedSpn, 5, CInt(nud_Length.Value).ToString("X2"))
    End Sub

    Private Sub chb_Requested_CheckedChanged(sender As Object, e As EventArgs) Handles chb_Requested.CheckedChanged
        SetSpnFlag(1, chb_Requested.Checked)
    End Sub

    Private Sub chb_Bargraph_CheckedChanged(sender As Object, e As EventArgs) Handles chb_Bargraph.CheckedChanged
        nud_BgMin.Enabled = chb_Bargraph.Checked
        nud_BgMax.Enabled = chb_Bargraph.Checked
        lbl_BgMin.Enabled = chb_Bargraph.Checked
        lbl_BgMax.Enabled = chb_Bargraph.Checked
        SetSpnFlag(2, chb_Bargraph.Checked)
    End Sub

    Private Sub nud_SA_ValueChanged(sender As Object, e As EventArgs)
        SetSpnBytes(SelectedSpn, 7, CInt(nud_SA.Value).ToString("X2"))
    End Sub

    Private Sub nud_BgMin_ValueChanged(sender As Object, e As EventArgs)
        SetSpnBytes(SelectedSpn, 12, convertfloattohex(nud_BgMin.Value))
    End Sub

    Private Sub nud_BgMax_ValueChanged(sender As Object, e As EventArgs)
        SetSpnBytes(SelectedSpn, 16, convertfloattohex(nud_BgMax.Value))
    End Sub

    Private Sub nud_Factor_ValueChanged(sender As Object, e As EventArgs)
        SetSpnBytes(SelectedSpn, 20, convertfloattohex(nud_Factor.Value))
    End Sub

    Private Sub nud_Offset_ValueChanged(sender As Object, e As EventArgs)
        SetSpnBytes(SelectedSpn, 24, convertfloattohex(nud_Offset.Value))
    End Sub

    Private Sub cmb_RoundOff_SelectedIndexChanged(sender As Object, e As EventArgs)
        SetSpnBytes(SelectedSpn, 28, convertfloattohex(cmb_RoundOff.Text))
    End Sub

    ''' <summary>
    ''' The name fills 20 bytes and the units 7; NUL, which the screen shows for a zero byte, is
    ''' kept as a space.
    ''' </summary>
    Private Sub txt_Name_TextChanged(sender As Object, e As EventArgs)
        SetSpnBytes(SelectedSpn, 32, StringToHex(txt_Name.Text.Replace(vbNullChar, " ").PadRight(20)))
    End Sub

    Private Sub cmb_UnitType_SelectedIndexChanged(sender As Object, e As EventArgs)
        SetSpnBytes(SelectedSpn, 52, cmb_UnitType.SelectedIndex.ToString("X2"))
    End Sub

    Private Sub txt_Units_TextChanged(sender As Object, e As EventArgs)
        SetSpnBytes(SelectedSpn, 53, StringToHex(txt_Units.Text.Replace(vbNullChar, " ").PadRight(7)))
    End Sub

    Private Sub chb_Visible_CheckedChanged(sender As Object, e As EventArgs) Handles chb_Visible.CheckedChanged
        Dim iMask As Integer = 1 << SelectedSpn
        SPNParameterList.SPNFlags = If(chb_Visible.Checked, SPNParameterList.SPNFlags Or iMask, SPNParameterList.SPNFlags And Not iMask)
    End Sub

    Private Sub chb_Hex_CheckedChanged(sender As Object, e As EventArgs) Handles chb_Hex.CheckedChanged
        For Each nud As ExNumericUpDown In {nud_PGN, nud_StartBit, nud_Length, nud_SA}
            nud.Hexadecimal = chb_Hex.Checked
        Next
    End Sub

    ''' <summary>
    ''' The inverse of draw: 24 rows of 24 pixels, each row 3 bytes from record byte 62 on, the
    ''' leftmost pixel in the top bit, 1 black. Pixels past the image's edge stay white.
    ''' </summary>
    Private Sub UpdateImageSPN(bmp As Bitmap, spn As Integer)
        Dim sHex As String = ""
        For y = 0 To 23
            Dim sBits As String = ""
            For x = 0 To 23
                sBits &= If(x < bmp.Width AndAlso y < bmp.Height AndAlso IsBlack(bmp.GetPixel(x, y)), "1", "0")
            Next
            sHex &= convertBintohex(sBits)
        Next
        SetSpnBytes(spn, 62, sHex)
    End Sub

    Private Function IsBlack(c As Color) As Boolean
        Return c.A > 127 AndAlso c.GetBrightness() < 0.5
    End Function

    Private Sub btn_ExportImage_Click(sender As Object, e As EventArgs) Handles btn_ExportImage.Click
        ExportImage(pib_Icon.Image)
    End Sub

    Private Sub ExportImage(img As Image)
        If SaveFileDialogImage.ShowDialog() = DialogResult.OK Then img.Save(SaveFileDialogImage.FileName, Imaging.ImageFormat.Png)
    End Sub
#End Region

#Region "Warning lights"
    Private Sub GetLEDArraySingleEvent()
        Dim leds As sLEDs = spLEDs(SelectedSpn)
        bShowingLEDs = True
        cmb_LED01.SelectedIndex = leds.Zone1
        cmb_LED02.SelectedIndex = leds.Zone2
        cmb_LED03.SelectedIndex = leds.Zone3
        TestRange(nud_Thr1, leds.Threshold1)
        TestRange(nud_Thr2, leds.Threshold2)
        TestRange(nud_Histeresys, leds.Hysteresis)
        bShowingLEDs = False
        cmb_LED_Changed(Nothing, New EventArgs)
    End Sub

    ''' <summary>
    ''' Zones come into use in order: a zone list once the zone before it is used, a threshold once
    ''' the zone after it is, the hysteresis once a threshold is; Not Used takes the later zones out
    ''' of use again. The zone panels take their colours and the selected SPN keeps the settings.
    ''' </summary>
    Private Sub cmb_LED_Changed(sender As Object, e As EventArgs) Handles cmb_LED01.SelectedIndexChanged, cmb_LED02.SelectedIndexChanged, cmb_LED03.SelectedIndexChanged, nud_Thr1.ValueChanged, nud_Thr2.ValueChanged, nud_Histeresys.ValueChanged
        If cmb_LED01.SelectedIndex < 1 Then cmb_LED02.SelectedIndex = 0
        If cmb_LED02.SelectedIndex < 1 Then cmb_LED03.SelectedIndex = 0
        cmb_LED02.Enabled = cmb_LED01.SelectedIndex > 0
        cmb_LED03.Enabled = cmb_LED02.SelectedIndex > 0
        nud_Thr1.Enabled = cmb_LED02.SelectedIndex > 0
        nud_Thr2.Enabled = cmb_LED03.SelectedIndex > 0
        nud_Histeresys.Enabled = nud_Thr1.Enabled
        pnl_LEDzones01.BackColor = colorLED(Math.Max(cmb_LED01.SelectedIndex, 0))
        pnl_LEDzones02.BackColor = colorLED(Math.Max(cmb_LED02.SelectedIndex, 0))
        pnl_LEDzones03.BackColor = colorLED(Math.Max(cmb_LED03.SelectedIndex, 0))
        If Not bShowingLEDs Then
            spLEDs(SelectedSpn).SetLEDs(nud_Thr1.Value, nud_Thr2.Value, Math.Max(cmb_LED01.SelectedIndex, 0), Math.Max(cmb_LED02.SelectedIndex, 0), Math.Max(cmb_LED03.SelectedIndex, 0), nud_Histeresys.Value)
        End If
    End Sub

    Private Sub cmb_LED_DrawItem(sender As Object, e As DrawItemEventArgs) Handles cmb_LED01.DrawItem, cmb_LED02.DrawItem, cmb_LED03.DrawItem
        If e.Index < 0 Then Return
        e.DrawBackground()
        e.Graphics.DrawImage(iml_LEDs.Images(e.Index), e.Bounds.Left, e.Bounds.Top, e.Bounds.Height, e.Bounds.Height)
        Using brush As New SolidBrush(e.ForeColor)
            e.Graphics.DrawString(CType(sender, ComboBox).Items(e.Index).ToString(), e.Font, brush, e.Bounds.Left + e.Bounds.Height + 2, e.Bounds.Top)
        End Using
    End Sub
#End Region

#Region "Analog table"
    Private Sub nud_Table0_ValueChanged(sender As Object, e As EventArgs)
        StoreTableEntry(0)
    End Sub

    Private Sub nud_Table1_ValueChanged(sender As Object, e As EventArgs)
        StoreTableEntry(1)
    End Sub

    Private Sub nud_Table2_ValueChanged(sender As Object, e As EventArgs)
        StoreTableEntry(2)
    End Sub

    Private Sub nud_Table3_ValueChanged(sender As Object, e As EventArgs)
        StoreTableEntry(3)
    End Sub

    Private Sub nud_Table4_ValueChanged(sender As Object, e As EventArgs)
        StoreTableEntry(4)
    End Sub

    Private Sub nud_Table5_ValueChanged(sender As Object, e As EventArgs)
        StoreTableEntry(5)
    End Sub

    Private Sub nud_Table6_ValueChanged(sender As Object, e As EventArgs)
        StoreTableEntry(6)
    End Sub

    Private Sub nud_Table7_ValueChanged(sender As Object, e As EventArgs)
        StoreTableEntry(7)
    End Sub

    Private Sub nud_Table8_ValueChanged(sender As Object, e As EventArgs)
        StoreTableEntry(8)
    End Sub

    Private Sub nud_Table9_ValueChanged(sender As Object, e As EventArgs)
        StoreTableEntry(9)
    End Sub

    Private Sub nud_Table10_ValueChanged(sender As Object, e As EventArgs)
        StoreTableEntry(10)
    End Sub

    ''' <summary>
    ''' Entry k of the selected input's table is bytes 2k (low) and 2k + 1 of its rows 22 to 26;
    ''' showing the table again moves the entry's chart point and the axis range.
    ''' </summary>
    Private Sub StoreTableEntry(k As Integer)
        SetSpnBytes(SelectedInput, 22 * 7 + 2 * k, LowHigh(NUDArray(k).Value))
        Sortinputs()
    End Sub

    ''' <summary>
    ''' Inverting the slope reverses the 11 entries.
    ''' </summary>
    Private Sub chb_InvertSlope_CheckedChanged(sender As Object, e As EventArgs)
        Dim sHex As String = ""
        For k = 10 To 0 Step -1
            sHex &= LowHigh(NUDArray(k).Value)
        Next
        SetSpnBytes(SelectedInput, 22 * 7, sHex)
        Sortinputs()
        chb_InvertSlope.ImageIndex = If(chb_InvertSlope.Checked, 1, 0)
    End Sub
#End Region

#Region "Splash"
    ''' <summary>
    ''' datasplash holds the gauge's 106 x 56 black-and-white splash, one row per column: "07" and
    ''' 7 bytes, the column's pixels from the top, first pixel in the top bit, 1 black. Pixels past
    ''' the image's edge stay white.
    ''' </summary>
    Private Sub UpdateImageSplashFromImage(img As Image)
        Dim bmp As New Bitmap(img)
        For x = 0 To 105
            Dim sBits As String = ""
            For y = 0 To 55
                sBits &= If(x < bmp.Width AndAlso y < bmp.Height AndAlso IsBlack(bmp.GetPixel(x, y)), "1", "0")
            Next
            datasplash(x) = "07" & convertBintohexEx(sBits)
        Next
        pib_Splash.Image = SplashImage()
    End Sub

    ''' <summary>
    ''' The picture that datasplash holds.
    ''' </summary>
    Private Function SplashImage() As Bitmap
        Dim bmp As New Bitmap(106, 56)
        For x = 0 To 105
            Dim sBits As String = convertHexToBin(Mid(datasplash(x), 3, 14))
            For y = 0 To 55
                bmp.SetPixel(x, y, If(sBits(y) = "1"c, Color.Black, Color.White))
            Next
        Next
        Return bmp
    End Function

    Private Sub btn_LoadSplash_Click(sender As Object, e As EventArgs) Handles btn_LoadSplash.Click
        If OpenFileDialogImage.ShowDialog() <> DialogResult.OK Then Return
        Using img As Image = Image.FromFile(OpenFileDialogImage.FileName)
            UpdateImageSplashFromImage(ScaleImage(img, 56, 106))
        End Using
    End Sub

    Private Sub btn_ExportSplash_Click(sender As Object, e As EventArgs) Handles btn_ExportSplash.Click
        ExportImage(pib_Splash.Image)
    End Sub
#End Region

#Region "Help and firmware"
    Private Sub ts_mi_Help_Click(sender As Object, e As EventArgs) Handles ts_mi_Help.Click
        MessageBox.Show(Text, "Help", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    ''' <summary>
    ''' Sends the S1/S2/S3 records of an .srec file to the gauge's boot loader, each frame carrying
    ''' where its data goes (4 bytes, most significant first) and up to 4 data bytes. A record
    ''' whose checksum fails stops the update.
    ''' </summary>
    Private Sub btn_Firmware_Click(sender As Object, e As EventArgs) Handles btn_Firmware.Click
        If OpenFileFirmware.ShowDialog() <> DialogResult.OK Then Return
        Dim sHeader As String = "18EAFF" & m_can.SourceAddress.ToString("X2")
        Dim sLines() As String = File.ReadAllLines(OpenFileFirmware.FileName)
        Dim iSent As Integer = 0
        tstProgressBar.Value = 0
        tstProgressBar.Visible = True
        Try
            For n = 0 To sLines.Length - 1
                Dim sLine As String = sLines(n).Trim()
                If sLine.Length < 4 OrElse sLine(0) <> "S"c OrElse "123".IndexOf(sLine(1)) < 0 Then Continue For
                Dim iAddressLength As Integer = "123".IndexOf(sLine(1)) + 2
                ' Count, address, data and checksum: the low byte of their sum is FF.
                Dim bytes() As Byte = Enumerable.Range(0, (sLine.Length - 2) \ 2).Select(Function(i) Convert.ToByte(sLine.Substring(2 + 2 * i, 2), 16)).ToArray()
                If (bytes.Sum(Function(b) CInt(b)) And &HFF) <> &HFF Then
                    WriteText("Firmware update failed: record " & (n + 1) & " fails its checksum", True)
                    Return
                End If
                Dim iAddress As UInteger = 0
                For i = 1 To iAddressLength
                    iAddress = (iAddress << 8) Or bytes(i)
                Next
                For k = iAddressLength + 1 To bytes.Length - 2 Step 4
                    Dim iCount As Integer = Math.Min(4, bytes.Length - 1 - k)
                    Dim sFrame As String = (iAddress + k - iAddressLength - 1).ToString("X8") & BitConverter.ToString(bytes, k, iCount).Replace("-", "")
                    If Not m_can.DirectDDBIWrite(sHeader, sFrame) Then
                        WriteText("Firmware update failed after " & iSent & " bytes", True)
                        Return
                    End If
                    iSent += iCount
                Next
                tstProgressBar.Value = tstProgressBar.Maximum * (n + 1) \ sLines.Length
            Next
            WriteText("Firmware update: " & iSent & " bytes sent", True)
        Finally
            tstProgressBar.Visible = False
        End Try
    End Sub
#End Region

End Class
