''' <summary>
''' Tests of the firmware update, which reads an S-record file picked in OpenFileFirmware and sends
''' its data to the gauge's boot loader; ProgramMemory records each byte it is given, by address.
''' Record builds lines, Update wraps them between S0 and S9 records, clicks the button and returns
''' the status in lblInfo. The help box is checked too.
''' </summary>
Public Class FirmwareTests
    Inherits Driver

    <Test>
    Public Sub HelpShowsTheToolsNameAndVersion()
        Assert.AreEqual(f.Text, MessageOf(Sub() f.ts_mi_Help.PerformClick()))
    End Sub

    ''' <summary>
    ''' An S-record: type, count, address, data and the checksum that makes their sum's low byte FF.
    ''' </summary>
    Private Shared Function Record(sType As String, address As Byte(), data As Byte(), Optional iSpoil As Integer = 0) As String
        Dim bytes As Byte() = {CByte(address.Length + data.Length + 1)}.Concat(address).Concat(data).ToArray()
        ' For address 10 00 and data 01, the bytes 04,10,00,01 sum to 21, giving 255 - 21 = 234 =
        ' EA and the line S104100001EA. An iSpoil of 1 turns this into EB.
        Dim checksum As Integer = (255 - bytes.Sum(Function(b) CInt(b)) And &HFF) + iSpoil
        Return "S" & sType & BitConverter.ToString(bytes).Replace("-", "") & (checksum And &HFF).ToString("X2")
    End Function

    Private Function Update(ParamArray records As String()) As String
        PCANBasic.Gauge.ProgramMemory.Clear()
        Dim sFile As String = TempFile(".srec")
        ' The header and end records are count 03, address 0000, checksum FC, and 03 + FC = FF.
        File.WriteAllLines(sFile, {"S0030000FC"}.Concat(records).Concat({"S9030000FC"}))
        f.TabControl1.SelectedTab = f.tpg_Information
        WithFile(f.OpenFileFirmware, sFile, Sub() f.btn_Firmware.PerformClick())
        File.Delete(sFile)
        Return f.lblInfo.Text
    End Function

    <Test>
    Public Sub TheUpdateSendsTheFilesDataToTheBootLoader()
        Connect()
        ' An S1 record carries a 2-byte address (0x1000) and an S2 record a 3-byte one (0x012000),
        ' so 6 + 3 = 9 bytes are expected at those addresses.
        Dim sStatus As String = Update(Record("1", {&H10, &H0}, {1, 2, 3, 4, 5, 6}), Record("2", {&H1, &H20, &H0}, {7, 8, 9}))
        Assert.AreEqual("Firmware update: 9 bytes sent" & vbCrLf, sStatus)
        Dim memory = PCANBasic.Gauge.ProgramMemory
        Assert.AreEqual({1, 2, 3, 4, 5, 6}, Enumerable.Range(&H1000, 6).Select(Function(a) memory(CUInt(a))).ToArray())
        Assert.AreEqual({7, 8, 9}, Enumerable.Range(&H12000, 3).Select(Function(a) memory(CUInt(a))).ToArray())
        Assert.AreEqual(9, memory.Count)
    End Sub

    <Test>
    Public Sub ARecordFailingItsChecksumStopsTheUpdate()
        Connect()
        Dim sStatus As String = Update(Record("1", {&H10, &H0}, {1, 2}), Record("1", {&H20, &H0}, {3}, 1), Record("1", {&H30, &H0}, {4}))
        ' Counting the S0 header as record 1, the spoiled line is record 3; only record 2's two
        ' bytes reach the gauge.
        Assert.AreEqual("Firmware update failed: record 3 fails its checksum" & vbCrLf, sStatus)
        Assert.AreEqual({&H1000UI, &H1001UI}, PCANBasic.Gauge.ProgramMemory.Keys.ToArray())
    End Sub

    <Test>
    Public Sub BeforeInitializeTheUpdateFails()
        Assert.AreEqual("Firmware update failed after 0 bytes" & vbCrLf, Update(Record("1", {&H10, &H0}, {1})))
        Assert.AreEqual(0, PCANBasic.Gauge.ProgramMemory.Count)
    End Sub
End Class
