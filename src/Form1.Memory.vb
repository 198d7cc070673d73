' Moves device memory between this form and a connected unit and shows it in the editor controls.
' Parameter values come from three WriteDM14Message requests. Each reply is read from
' returndatabuffer as two-hex-digit fields after its first two characters, and one block is
' written back through TransferRow. The splash image moves row by row through datasplash, starting
' after spnaddr(0), while nadd steps the shared address strings sAddressHigh and sAddressLow by
' seven per row. sortspns and Sortinputs cut dataspn into spnlist and data, then hand off to
' spnscreen and Inputsscreen; spnscreen loads one record into the controls with their change
' handlers detached, clamping numbers through TestRange.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Private Function ReadParameterList() As Boolean
        ' The first request reads the block at "0": six single-byte fields, then the low byte of
        ' the unit serial number, which is held in UnitSNAddr until the second reply supplies the
        ' high byte.
        WriteDM14Message("13", "0", "0", 1, EOLT_TEST_RESPONSE)

        If returndatabuffer Is Nothing Then
            Return False
        End If

        If returndatabuffer Is String.Empty Then
            Return False
        End If

        SPNParameterList.J1939Address = Convert.ToByte(returndatabuffer.Substring(2, 2), 16)
        SPNParameterList.LCDContrast = Convert.ToByte(returndatabuffer.Substring(4, 2), 16)
        SPNParameterList.BackLightFull = Convert.ToByte(returndatabuffer.Substring(6, 2), 16)
        SPNParameterList.BacklightDim = Convert.ToByte(returndatabuffer.Substring(8, 2), 16)
        SPNParameterList.Week = Convert.ToByte(returndatabuffer.Substring(10, 2), 16)
        SPNParameterList.Year = Convert.ToByte(returndatabuffer.Substring(12, 2), 16)

        Dim UnitSNAddr As UInt16 = Convert.ToUInt16(returndatabuffer.Substring(14, 2), 16)
        ' Clearing the buffer means that if the next request leaves it unset, the Nothing check
        ' below fails instead of parsing this reply again.
        returndatabuffer = Nothing

        WriteDM14Message("13", "7", "0", 1, EOLT_TEST_RESPONSE)

        If returndatabuffer Is Nothing Then
            Return False
        End If

        If returndatabuffer Is String.Empty Then
            Return False
        End If

        ' The serial number is split across two replies: "34" at offset 14 of the first reply and
        ' "12" at offset 2 of the second give &H1200 + &H34 = &H1234.
        SPNParameterList.UnitSN = Convert.ToUInt16(returndatabuffer.Substring(2, 2), 16) << 8
        SPNParameterList.UnitSN += UnitSNAddr

        SPNParameterList.Flags = Convert.ToByte(returndatabuffer.Substring(4, 2), 16)
        SPNParameterList.RMainScreenTime = Convert.ToByte(returndatabuffer.Substring(6, 2), 16)
        SPNParameterList.Units = Convert.ToByte(returndatabuffer.Substring(8, 2), 16)
        SPNParameterList.ScrollMode = Convert.ToByte(returndatabuffer.Substring(10, 2), 16)

        ' SPNFlags arrives low byte first: "CD" at offset 12 and "AB" at offset 14 give &HABCD.
        SPNParameterList.SPNFlags = Convert.ToUInt16(returndatabuffer.Substring(14, 2), 16) << 8
        SPNParameterList.SPNFlags += Convert.ToUInt16(returndatabuffer.Substring(12, 2), 16)

        returndatabuffer = Nothing

        WriteDM14Message("13", "E", "0", 1, EOLT_TEST_RESPONSE)

        ' Comparing with "" treats Nothing and an empty string alike, so this one test covers both
        ' cases that were checked separately above.
        If returndatabuffer = "" Then
            Return False
        End If

        SPNParameterList.Empty = Convert.ToByte(returndatabuffer.Substring(2, 2), 16)
        SPNParameterList.Signature = Convert.ToByte(returndatabuffer.Substring(4, 2), 16)

        Return True
    End Function

    Private Function WriteParameterList() As Boolean
        Try
            Dim WriteDataBuffer As String = String.Empty

            ' Builds the same layout the reply at "7" is parsed with after its two leading
            ' characters: serial number high byte, Flags, RMainScreenTime, Units, ScrollMode, then
            ' SPNFlags low byte and high byte. Example: UnitSN &H1234, SPNFlags &HABCD and zeros
            ' elsewhere give "12" + "00000000" + "CDAB", and the "07" prefix is added at the call.
            WriteDataBuffer += SPNParameterList.UnitSN.ToString("X4").Substring(0, 2)
            WriteDataBuffer += SPNParameterList.Flags.ToString("X2")
            WriteDataBuffer += SPNParameterList.RMainScreenTime.ToString("X2")
            WriteDataBuffer += SPNParameterList.Units.ToString("X2")
            WriteDataBuffer += SPNParameterList.ScrollMode.ToString("X2")

            WriteDataBuffer += SPNParameterList.SPNFlags.ToString("X4").Substring(2, 2)
            WriteDataBuffer += SPNParameterList.SPNFlags.ToString("X4").Substring(0, 2)

            ' A reply that is not hex throws, and the Catch returns False.
            If Not TransferRow(True, "7", "0", 1, "07" & WriteDataBuffer) Then Return False


            Threading.Thread.Sleep(5)

        Catch ex As Exception
            Return False
        End Try

        Return True
    End Function

    Private Function WriteSplash() As Boolean
        Try
            WriteText("Writing Splash:  Please Wait", True)
            Threading.Thread.Sleep(1000)

            tstProgressBar.Value = 0
            tstProgressBar.Visible = True
            spnaddr(0)
            ' The loop stops three entries before the end of datasplash, and ReadSplash uses the
            ' same bound, so both cover the same rows and addresses.
            For n = 0 To datasplash.Length - 4
                If Not TransferRow(True, sAddressLow, sAddressHigh, 3, datasplash(n)) Then Return False
                Threading.Thread.Sleep(5)
                ' Advances the address in sAddressHigh/sAddressLow by the seven bytes just written,
                ' matching the step in ReadSplash.
                nadd(7)
                ' Progress is the fraction of rows done. With datasplash.Length 104 and n 50, the
                ' bar stands at half its Maximum, and it reaches Maximum on the last row.
                tstProgressBar.Value = tstProgressBar.Maximum * (n / (datasplash.Length - 4))
            Next
        Catch ex As Exception
            tstProgressBar.Visible = False
            WriteText("", True)
            Return False
        End Try

        tstProgressBar.Visible = False
        WriteText("", True)

        Return True
    End Function

    Private Function ReadSplash() As Boolean
        Try
            WriteText("Reading Splash:  Please Wait", True)
            tstProgressBar.Value = 0
            tstProgressBar.Visible = True

            spnaddr(0)
            For n = 0 To datasplash.Length - 4
                ' Each request reads at the current address, and the reply replaces row
                ' datasplash(n), so after a full read WriteSplash would send the same rows back to
                ' the same addresses.
                WriteDM14Message("13", sAddressLow, sAddressHigh, 3, EOLT_TEST_RESPONSE)
                If (returndatabuffer Is Nothing) Or (returndatabuffer Is String.Empty) Then
                    Return False
                End If
                datasplash(n) = returndatabuffer
                nadd(7)
                tstProgressBar.Value = tstProgressBar.Maximum * (n / (datasplash.Length - 4))
            Next

        Catch ex As Exception
            tstProgressBar.Visible = False
            ' Unlike WriteSplash, a failure leaves a message in the status text, and a successful
            ' read does not clear the "Reading Splash" text.
            WriteText("Failed to Read Splash Image", True)
            Return False
        End Try

        tstProgressBar.Visible = False

        Return True
    End Function

    ''' <summary>
    ''' Joins sAddressHigh and sAddressLow as one hex address, adds bl, then splits it again, with the
    ''' first hex digit going to sAddressHigh and the next two to sAddressLow. Example: sAddressHigh
    ''' "0", sAddressLow "F9", bl 7 gives &amp;H100, so sAddressHigh is "1" and sAddressLow is "00".
    ''' The split assumes a three-digit result.
    ''' </summary>
    Private Sub nadd(bl As Integer)
        ' sAddress is a shared field that nadd and nadd1 both use as scratch, so after either call
        ' it holds the new padded hex address.
        sAddress = sAddressHigh & sAddressLow
        sAddress = (Convert.ToUInt32(sAddress, 16))
        ' The value passes through a decimal string here, and Hex turns it back into uppercase hex
        ' digits with no leading zeros, so "00" plus 7 gives "7".
        sAddress = (CDbl(sAddress) + bl).ToString
        sAddress = Hex(sAddress)
        Dim iLen As Integer = Len(sAddress)
        ' A one-digit result is padded to two digits and then, because iLen was taken before
        ' padding, also to three. So "7" becomes "007", giving sAddressHigh "0" and sAddressLow
        ' "07".
        If (iLen = 1) Then
            sAddress = sAddress.PadLeft(2, "0")
        End If
        If (iLen < 3) Then
            sAddress = sAddress.PadLeft(3, "0")
        End If
        sAddressHigh = Strings.Mid(sAddress, 1, 1)
        sAddressLow = Strings.Mid(sAddress, 2, 2)
    End Sub
    ''' <summary>
    ''' Same stepping as nadd, applied to sTableAddressHigh and sTableAddressLow.
    ''' </summary>
    Private Sub nadd1(bl As Integer)
        ' This also writes sAddress, so calling nadd1 replaces whatever nadd last left there.
        sAddress = sTableAddressHigh & sTableAddressLow
        sAddress = (Convert.ToUInt32(sAddress, 16))
        sAddress = (CDbl(sAddress) + bl).ToString
        sAddress = Hex(sAddress)
        Dim iLen As Integer = Len(sAddress)
        If (iLen = 1) Then
            sAddress = sAddress.PadLeft(2, "0")
        End If
        If (iLen < 3) Then
            sAddress = sAddress.PadLeft(3, "0")
        End If
        sTableAddressHigh = Strings.Mid(sAddress, 1, 1)
        sTableAddressLow = Strings.Mid(sAddress, 2, 2)
    End Sub
    ''' <summary>
    ''' The entry address is &amp;H85 plus &amp;H98 per index. Example: iSPNn 2 gives &amp;H85 +
    ''' &amp;H130 = &amp;H1B5, padded to "01B5", so sAddressHigh is "01" and sAddressLow is
    ''' "B5".
    ''' </summary>
    Private Sub MoveAdresstoLEDPos(iSPNn As Integer)
        'Size of an SPN record, and where its warning lights start
        Dim strSPNRecordSize = "98"
        Dim strSPNListAddress = "85"

        ' Both constants are parsed as hex, so the record size is 152 and the list start is 133 in
        ' decimal.
        Dim iAddress As Integer = Integer.Parse(strSPNRecordSize, System.Globalization.NumberStyles.HexNumber)
        Dim iSPNListAddress As Integer = Integer.Parse(strSPNListAddress, System.Globalization.NumberStyles.HexNumber)

        'Get address of SPN in PGN
        iAddress = iSPNListAddress + (iAddress * iSPNn)

        'Determine end destination to move to
        Dim strFinalAddress = iAddress.ToString("X")

        'Pad Address if needed
        strFinalAddress = strFinalAddress.PadLeft(4, "0")

        'Determine msb and lsb of PGN
        sAddressLow = strFinalAddress.Substring(2, 2)
        ' Unlike nadd, which puts a single hex digit in sAddressHigh, this leaves two digits in
        ' each part.
        sAddressHigh = strFinalAddress.Substring(0, 2)
    End Sub

    Private Sub sortspns()

        Dim spn As Integer
        Dim iInput As Integer
        iInput = 0
        ' With no selection, both indexes fall back to record 0.
        If (cmb_Input.SelectedIndex > -1) Then
            iInput = cmb_Input.SelectedIndex
        End If
        spn = 0
        If (cmb_SPN.SelectedIndex > -1) Then
            spn = cmb_SPN.SelectedIndex
        End If
        ' Mid is 1-based, so position 3 skips the two leading characters of each row, as
        ' Substring(2, ...) does in ReadParameterList. Each spnlist field is a hex string cut from
        ' one or two rows of dataspn.
        spnlist(spn, 0) = Mid(dataspn(spn, 0), 3, 2)
        ' Field 1 swaps two bytes: if characters 7 to 10 of row 0 are "3412", field 1 becomes
        ' "1234".
        spnlist(spn, 1) = Mid(dataspn(spn, 0), 9, 2) + Mid(dataspn(spn, 0), 7, 2)
        spnlist(spn, 2) = Mid(dataspn(spn, 0), 11, 2)
        spnlist(spn, 3) = Mid(dataspn(spn, 0), 13, 2)
        spnlist(spn, 4) = Mid(dataspn(spn, 0), 15, 2)
        spnlist(spn, 5) = Mid(dataspn(spn, 1), 3, 2)
        ' Field 6 is not taken from dataspn and is always set to 65535.
        spnlist(spn, 6) = 65535
        ' Fields 7 to 10 each join pieces of adjacent rows. Field 7 takes characters 13 to 16 of
        ' row 1 followed by characters 3 to 6 of row 2.
        spnlist(spn, 7) = Mid(dataspn(spn, 1), 13, 4) + Mid(dataspn(spn, 2), 3, 4)
        spnlist(spn, 8) = Mid(dataspn(spn, 2), 7, 8)
        spnlist(spn, 9) = Mid(dataspn(spn, 2), 15, 2) + Mid(dataspn(spn, 3), 3, 6)
        spnlist(spn, 10) = Mid(dataspn(spn, 3), 9, 8)
        spnlist(spn, 11) = Mid(dataspn(spn, 4), 3, 8)
        spnlist(spn, 12) = Mid(dataspn(spn, 4), 11, 6)
        spnlist(spn, 13) = Mid(dataspn(spn, 5), 3, 15)
        spnlist(spn, 14) = Mid(dataspn(spn, 6), 3, 15) + Mid(dataspn(spn, 7), 3, 6)
        ' Field 33 is cut from row 7 between the name and units text; spnscreen uses it as the
        ' unit type index.
        spnlist(spn, 33) = Mid(dataspn(spn, 7), 9, 2)
        spnlist(spn, 15) = Mid(dataspn(spn, 7), 11, 15) + Mid(dataspn(spn, 8), 3, 8)
        spnlist(spn, 16) = Mid(dataspn(spn, 8), 11, 15)
        spnlist(spn, 17) = Mid(dataspn(spn, 9), 3, 15)
        spnlist(spn, 18) = Mid(dataspn(spn, 10), 3, 15)
        spnlist(spn, 19) = Mid(dataspn(spn, 11), 3, 15)
        spnlist(spn, 20) = Mid(dataspn(spn, 12), 3, 15)
        spnlist(spn, 21) = Mid(dataspn(spn, 13), 3, 15)
        spnlist(spn, 22) = Mid(dataspn(spn, 14), 3, 15)
        spnlist(spn, 23) = Mid(dataspn(spn, 15), 3, 15)
        spnlist(spn, 24) = Mid(dataspn(spn, 16), 3, 15)
        spnlist(spn, 25) = Mid(dataspn(spn, 17), 3, 15)
        spnlist(spn, 26) = Mid(dataspn(spn, 18), 3, 15)
        spnlist(spn, 27) = Mid(dataspn(spn, 19), 3, 15)
        ' Fields 28 to 32 are indexed by the input selection, not the SPN selection, and come from
        ' rows 22 to 26 of that record.
        spnlist(iInput, 28) = Mid(dataspn(iInput, 22), 3, 15)
        spnlist(iInput, 29) = Mid(dataspn(iInput, 23), 3, 15)
        spnlist(iInput, 30) = Mid(dataspn(iInput, 24), 3, 15)
        spnlist(iInput, 31) = Mid(dataspn(iInput, 25), 3, 15)
        spnlist(iInput, 32) = Mid(dataspn(iInput, 26), 3, 4)

        spnscreen()
    End Sub
    Private Sub Sortinputs()
        ' Fills records 0 to 3 whatever is selected. Rows 22 to 25 each give seven two-digit
        ' fields from positions 3 to 16, and row 26 gives two more, for 30 fields, data(i, 0) to
        ' data(i, 29), per record.
        For i = 0 To 3
            data(i, 0) = Mid(dataspn(i, 22), 3, 2)
            data(i, 1) = Mid(dataspn(i, 22), 5, 2)
            data(i, 2) = Mid(dataspn(i, 22), 7, 2)
            data(i, 3) = Mid(dataspn(i, 22), 9, 2)
            data(i, 4) = Mid(dataspn(i, 22), 11, 2)
            data(i, 5) = Mid(dataspn(i, 22), 13, 2)
            data(i, 6) = Mid(dataspn(i, 22), 15, 2)
            data(i, 7) = Mid(dataspn(i, 23), 3, 2)
            data(i, 8) = Mid(dataspn(i, 23), 5, 2)
            data(i, 9) = Mid(dataspn(i, 23), 7, 2)
            data(i, 10) = Mid(dataspn(i, 23), 9, 2)
            data(i, 11) = Mid(dataspn(i, 23), 11, 2)
            data(i, 12) = Mid(dataspn(i, 23), 13, 2)
            data(i, 13) = Mid(dataspn(i, 23), 15, 2)
            data(i, 14) = Mid(dataspn(i, 24), 3, 2)
            data(i, 15) = Mid(dataspn(i, 24), 5, 2)
            data(i, 16) = Mid(dataspn(i, 24), 7, 2)
            data(i, 17) = Mid(dataspn(i, 24), 9, 2)
            data(i, 18) = Mid(dataspn(i, 24), 11, 2)
            data(i, 19) = Mid(dataspn(i, 24), 13, 2)
            data(i, 20) = Mid(dataspn(i, 24), 15, 2)
            data(i, 21) = Mid(dataspn(i, 25), 3, 2)
            data(i, 22) = Mid(dataspn(i, 25), 5, 2)
            data(i, 23) = Mid(dataspn(i, 25), 7, 2)
            data(i, 24) = Mid(dataspn(i, 25), 9, 2)
            data(i, 25) = Mid(dataspn(i, 25), 11, 2)
            data(i, 26) = Mid(dataspn(i, 25), 13, 2)
            data(i, 27) = Mid(dataspn(i, 25), 15, 2)
            data(i, 28) = Mid(dataspn(i, 26), 3, 2)
            data(i, 29) = Mid(dataspn(i, 26), 5, 2)
        Next
        Inputsscreen()

    End Sub
    Private Sub spnscreen()
        Dim spn As Integer

        spn = 0
        If (cmb_SPN.SelectedIndex > -1) Then
            spn = cmb_SPN.SelectedIndex
        End If
        Dim data(2) As Object
        ' Temporarily remove the handlers that store these fields into the record
        RemoveHandler cmb_Source.SelectedIndexChanged, AddressOf cmb_Source_SelectedIndexChanged
        RemoveHandler nud_PGN.ValueChanged, AddressOf nud_PGN_ValueChanged
        RemoveHandler nud_StartBit.ValueChanged, AddressOf nud_StartBit_ValueChanged
        RemoveHandler nud_Length.ValueChanged, AddressOf nud_Length_ValueChanged
        RemoveHandler cmb_RoundOff.SelectedIndexChanged, AddressOf cmb_RoundOff_SelectedIndexChanged
        RemoveHandler txt_Name.TextChanged, AddressOf txt_Name_TextChanged
        RemoveHandler cmb_UnitType.SelectedIndexChanged, AddressOf cmb_UnitType_SelectedIndexChanged
        RemoveHandler txt_Units.TextChanged, AddressOf txt_Units_TextChanged
        RemoveHandler nud_SA.ValueChanged, AddressOf nud_SA_ValueChanged
        RemoveHandler nud_BgMin.ValueChanged, AddressOf nud_BgMin_ValueChanged
        RemoveHandler nud_BgMax.ValueChanged, AddressOf nud_BgMax_ValueChanged
        RemoveHandler nud_Factor.ValueChanged, AddressOf nud_Factor_ValueChanged
        RemoveHandler nud_Offset.ValueChanged, AddressOf nud_Offset_ValueChanged
        datain = (spnlist(spn, 0))

        If (datain = String.Empty) Then
            datain = "00"
        End If
        ' An empty or out-of-range source index falls back to "00": with three items in the list,
        ' "05" becomes "00".
        If (cmb_Source.Items.Count - 1 < Convert.ToInt32(datain, 16)) Then
            datain = "00"
        End If
        If (Convert.ToInt32(datain, 16) < 0) Then
            datain = "00"
        End If

        cmb_Source.SelectedIndex = Convert.ToInt32(datain, 16)

        Try
            ' TestRange clamps to the control's range first, because assigning an out-of-range
            ' Value to a NumericUpDown throws.
            TestRange(nud_PGN, Convert.ToInt32(spnlist(spn, 1), 16))


            TestRange(nud_StartBit, Convert.ToInt32(spnlist(spn, 2), 16))

            TestRange(nud_Length, Convert.ToInt32(spnlist(spn, 3), 16))

            ' Only the second hex digit of field 4, its low nibble, carries the flags: "03" checks
            ' both boxes and "02" checks only chb_Bargraph.
            Dim data1 As Integer = Convert.ToInt32(Mid(spnlist(spn, 4), 2, 1), 16)

            ''Request: Bit 0
            ''Bargraph: Bit 1

            data1 = data1 And &H2
            chb_Bargraph.Checked = (data1 > 0)
            data1 = Convert.ToInt32(Mid(spnlist(spn, 4), 2, 1), 16)

            data1 = data1 And &H1
            chb_Requested.Checked = (data1 > 0)

            TestRange(nud_SA, Convert.ToInt32(spnlist(spn, 5), 16))

            TestRange(nud_BgMin, ConvertHexTofloat(spnlist(spn, 7)))
            nud_BgMin.Refresh()


            TestRange(nud_BgMax, ConvertHexTofloat(spnlist(spn, 8)))
            nud_BgMax.Refresh()

            TestRange(nud_Factor, ConvertHexTofloat(spnlist(spn, 9)))
            nud_Factor.Refresh()

            TestRange(nud_Offset, ConvertHexTofloat(spnlist(spn, 10)))
            nud_Offset.Refresh()

            Dim round As Decimal = ConvertHexTofloat(spnlist(spn, 11))

            round = Math.Round(round, 3)
            ' The rounding value is matched by its text among the combo items; if no item matches,
            ' index 5 is chosen.
            Dim idx As Integer = cmb_RoundOff.Items.IndexOf(round.ToString)
            If (idx < 0) Or (idx >= cmb_RoundOff.Items.Count) Then
                idx = 5
            End If
            cmb_RoundOff.SelectedIndex = idx

            cmb_RoundOff.Refresh()

            data(0) = spnlist(spn, 12)
            data(1) = spnlist(spn, 13)
            data(2) = spnlist(spn, 14)
            Dim y As Integer = 0
            Dim sdata As String = String.Empty

            ' The three name fields are joined and decoded two hex digits per character, so
            ' "414243" becomes "ABC". An odd number of digits makes Substring throw, which ends in
            ' the Catch.
            For y = 0 To data.Count - 1
                sdata += data(y)
            Next

            Dim value As String = String.Empty

            For i = 0 To sdata.Length - 1 Step 2
                Dim ch1 As String = sdata.Substring(i, 2)
                value += Convert.ToChar(Convert.ToUInt32(ch1, 16)).ToString
            Next
            txt_Name.Text = value
            txt_Name.Refresh()

            Dim sUnitsHex As String = spnlist(spn, 15)
            Dim sUnits As String = String.Empty
            For i = 0 To sUnitsHex.Length - 1 Step 2
                Dim ch1 As String = sUnitsHex.Substring(i, 2)
                sUnits += Convert.ToChar(Convert.ToUInt32(ch1, 16)).ToString
            Next
            txt_Units.Text = sUnits
            txt_Units.Refresh()

            ' Field 33 selects the unit type; an index outside the list falls back to the first
            ' item.
            Dim Index As Integer = Convert.ToInt32(spnlist(spn, 33), 16)

            If Index < 0 Or Index >= cmb_UnitType.Items.Count Then
                Index = 0
            End If

            cmb_UnitType.SelectedIndex = Index
            draw()
        Catch ex As Exception
            ' Any parse or range failure stops loading at that field and leaves the earlier
            ' controls updated. Execution then continues to the AddHandler block, so the handlers
            ' are reattached on both the success and failure paths.
            MessageBox.Show("Invalid information, Please verify connection and try again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        ' restore them
        AddHandler cmb_Source.SelectedIndexChanged, AddressOf cmb_Source_SelectedIndexChanged
        AddHandler nud_PGN.ValueChanged, AddressOf nud_PGN_ValueChanged
        AddHandler nud_StartBit.ValueChanged, AddressOf nud_StartBit_ValueChanged
        AddHandler nud_Length.ValueChanged, AddressOf nud_Length_ValueChanged
        AddHandler cmb_RoundOff.SelectedIndexChanged, AddressOf cmb_RoundOff_SelectedIndexChanged
        AddHandler txt_Name.TextChanged, AddressOf txt_Name_TextChanged
        AddHandler cmb_UnitType.SelectedIndexChanged, AddressOf cmb_UnitType_SelectedIndexChanged
        AddHandler txt_Units.TextChanged, AddressOf txt_Units_TextChanged
        AddHandler nud_SA.ValueChanged, AddressOf nud_SA_ValueChanged
        AddHandler nud_BgMin.ValueChanged, AddressOf nud_BgMin_ValueChanged
        AddHandler nud_BgMax.ValueChanged, AddressOf nud_BgMax_ValueChanged
        AddHandler nud_Factor.ValueChanged, AddressOf nud_Factor_ValueChanged
        AddHandler nud_Offset.ValueChanged, AddressOf nud_Offset_ValueChanged
    End Sub
    ''' <summary>
    ''' Clamps into the control's range before assigning. With Minimum 0 and Maximum 255, a value of
    ''' 300 sets 255 and -1 sets 0.
    ''' </summary>
    Private Sub TestRange(nud_OnTest As NumericUpDown, dSetValue As Decimal)
        If (nud_OnTest.Minimum > dSetValue) Then
            nud_OnTest.Value = nud_OnTest.Minimum
        ElseIf (nud_OnTest.Maximum < dSetValue) Then
            nud_OnTest.Value = nud_OnTest.Maximum
        Else
            nud_OnTest.Value = dSetValue
        End If
    End Sub
    ''' <summary>
    ''' Returns the clamped value without changing dOnTest; for example, 12 with bounds 0 and 10
    ''' returns 10.
    ''' </summary>
    Private Function TestRange(ByRef dOnTest As Decimal, dMinimum As Decimal, dMaximum As Decimal)
        If (dMinimum > dOnTest) Then
            Return dMinimum
        ElseIf (dMaximum < dOnTest) Then
            Return dMaximum
        Else
            Return dOnTest
        End If
    End Function
End Class
