' Form1 talks to the gauge through m_can and prepares the form when it loads. Getaddress repeats
' ClaimAddress, which sets m_can's source address and message types, waits for an address claim
' and then switches to the tpg_SPN tab. WriteDM14Message and WriteDM16Message pack hex strings
' into eight-byte commands. DM14 replies land in the shared returndatabuffer, which readpnsw
' decodes into the software version, part number and table version labels. spnaddr and
' ANALOG_TABLE only fill the shared address strings sAddressHigh/sAddressLow and
' sTableAddressHigh/sTableAddressLow for callers to send.
Imports System.Threading
Imports System.Globalization
Imports System.IO.Ports
Imports System.ComponentModel
Imports System.Drawing.Drawing2D
Imports System.Math
Imports System.Windows.Forms
Imports System.Windows

Imports System.Runtime.InteropServices


Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Private WithEvents cmb_LED01 As System.Windows.Forms.ComboBox

    Private WithEvents iml_LEDs As System.Windows.Forms.ImageList
    Private WithEvents cmb_LED03 As System.Windows.Forms.ComboBox
    Private WithEvents cmb_LED02 As System.Windows.Forms.ComboBox

    Private WithEvents GRB_adjusmentView As System.Windows.Forms.GroupBox
    Private WithEvents PIB_Intellisensor As System.Windows.Forms.PictureBox

#Region "Read Address Claim"


    ''' <summary>
    ''' The result is True once ClaimAddress succeeds on any pass. On success the message replaces
    ''' the contents of lblInfo, because WriteText is called with True; on failure it is appended.
    ''' </summary>
    Private Function Getaddress()

        Dim i As Byte

        ' ClaimAddress runs on passes 1 to 5; i passes 5 only when none of them found the claim.
        ' ClaimAddress waits up to six times itself, so this gives at most 30 waits.
        Do
            ' i starts at 0, so the first pass makes it 1.
            i = i + 1
        Loop Until i > 5 OrElse ClaimAddress()

        If i > 5 Then
            WriteText("Failed to get address claim", False)
            Return False
        Else
            WriteText("Address claim found", True)
            Return True
        End If


    End Function

    ''' <summary>
    ''' Builds the eight bytes 07, COMMAND, address2, address1, 00, Extension, 85, 170 from hex
    ''' strings. For example, readpnsw's ("13", "0", "0", 0) gives 07 13 00 00 00 00 55 AA. The
    ''' result is True only when the reply in returndatabuffer is non-empty.
    ''' </summary>
    Public Function WriteDM14Message(ByVal COMMAND As String, ByVal address2 As String, ByVal address1 As String, ByVal Extension As Integer, ByVal EOLT_TEST_RESPONSE As Byte) As Boolean


        Dim bycommand() As Byte = New Byte(7) {}
        Dim sEoltTestResponse As String = "11"

        bycommand(0) = 7
        ' Convert.ToInt32 with base 16 throws on text that is not hex. Any value above 255
        ' overflows when it is stored in a Byte, which also throws.
        bycommand(1) = Convert.ToInt32(COMMAND, 16)
        bycommand(2) = Convert.ToInt32(address2, 16)
        bycommand(3) = Convert.ToInt32(address1, 16)
        bycommand(4) = 0
        bycommand(5) = Extension
        bycommand(6) = 85
        bycommand(7) = 170


        'Use ExtendedDataPage to pass in the EOLT_TEST_RESPONSE

        ' Cleared so that a request with no reply does not leave the previous reply in place.
        returndatabuffer = Nothing
        ' bMessageWriteDMG chooses between the two send paths; readpnsw sets it to False before
        ' its reads.
        If bMessageWriteDMG Then
            m_can.WriteCommandDM14WG(bycommand, returndatabuffer, sEoltTestResponse, EOLT_TEST_RESPONSE)
        Else
            m_can.WriteCommandDM14(bycommand, returndatabuffer, sEoltTestResponse, EOLT_TEST_RESPONSE)
        End If

        ' In VB a Nothing string compares equal to "", so a request with no reply also returns
        ' False.
        If returndatabuffer = "" Then
            Return False
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' Message is read as hex pairs after it is padded with "F" to 14 characters, which gives seven
    ''' data bytes after the MessageLength byte. For example, "0102" becomes 01 02 FF FF FF FF FF.
    ''' Characters beyond the fourteenth are never read.
    ''' </summary>
    Public Function WriteDM16Message(ByVal MessageLength As Byte, ByVal Message As String, ByVal EOLT_TEST_RESPONSE As Byte) As Boolean


        Message = Message.PadRight(14, "F"c)

        Dim command(7) As Byte


        ' dataByte is only handed to WriteCommandDDBI_DM16 and is not read afterwards here.
        Dim dataByte(7) As Byte

        Dim sEoltTestResponse As String = "19"
        command(0) = MessageLength
        command(1) = Convert.ToInt32((Mid(Message, 1, 2)), 16)
        command(2) = Convert.ToInt32((Mid(Message, 3, 2)), 16)
        command(3) = Convert.ToInt32((Mid(Message, 5, 2)), 16)
        command(4) = Convert.ToInt32((Mid(Message, 7, 2)), 16)
        command(5) = Convert.ToInt32((Mid(Message, 9, 2)), 16)
        command(6) = Convert.ToInt32((Mid(Message, 11, 2)), 16)
        command(7) = Convert.ToInt32((Mid(Message, 13, 2)), 16)

        'Use ExtendedData Page to pass in the Eolt_Test_Response

        If m_can.WriteCommandDDBI_DM16(command, dataByte, sEoltTestResponse, EOLT_TEST_RESPONSE) = False Then
            Return False
        Else
            Return True
        End If

    End Function

    ''' <summary>
    ''' Waits for a claim up to six times, with i counting 0 to 5. The first wait uses a timeout of
    ''' 3000 and each later one 2000, with a 5 ms pause between waits. "Fail" and "00000000" both
    ''' count as no claim.
    ''' </summary>
    Private Function ClaimAddress() As Boolean

        Dim i As Byte
        Dim RBuffer As String = String.Empty
        Dim Timeout As Integer = 3000


        ' These settings are made before the first wait, so the claim and later requests through
        ' m_can use this source address and these message types.
        m_can.SourceAddress = ToolSourceAddress
        m_can.MessageType_Command = QuariRia.MessageType.EOLT_TEST_COMMAND
        m_can.MessageType_Response = EOLT_TEST_RESPONSE


        Do
            WriteText("Trying to get address claim..", True)
            RBuffer = m_can.WaitForAddressClaim(Timeout)
            If RBuffer <> "Fail" And RBuffer <> "00000000" Then
                Exit Do
            End If

            If i = 5 Then
                WriteText("Failed to get address claim", True)
                Return False
            Else
                i = i + 1
            End If

            ' Only the first wait gets the longer timeout.
            Timeout = 2000
            Thread.Sleep(5)

        Loop

        ' Reached only on success, so a failed claim leaves the current tab in place.
        Me.TabControl1.SelectedTab = Me.tpg_SPN
        Return True
    End Function

#End Region

    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Setting NumericUpDown.Value outside Minimum and Maximum throws, so every table,
        ' threshold and hysteresis control is opened to the full Decimal range before any values
        ' are loaded into them.
        nud_Table0.Maximum = Decimal.MaxValue
        nud_Table0.Minimum = Decimal.MinValue


        nud_Table1.Maximum = Decimal.MaxValue
        nud_Table1.Minimum = Decimal.MinValue

        nud_Table2.Maximum = Decimal.MaxValue
        nud_Table2.Minimum = Decimal.MinValue

        nud_Table3.Maximum = Decimal.MaxValue
        nud_Table3.Minimum = Decimal.MinValue

        nud_Table4.Maximum = Decimal.MaxValue
        nud_Table4.Minimum = Decimal.MinValue

        nud_Table5.Maximum = Decimal.MaxValue
        nud_Table5.Minimum = Decimal.MinValue

        nud_Table6.Maximum = Decimal.MaxValue
        nud_Table6.Minimum = Decimal.MinValue

        nud_Table7.Maximum = Decimal.MaxValue
        nud_Table7.Minimum = Decimal.MinValue

        nud_Table8.Maximum = Decimal.MaxValue
        nud_Table8.Minimum = Decimal.MinValue

        nud_Table9.Maximum = Decimal.MaxValue
        nud_Table9.Minimum = Decimal.MinValue

        nud_Table10.Maximum = Decimal.MaxValue
        nud_Table10.Minimum = Decimal.MinValue

        nud_Thr1.Maximum = Decimal.MaxValue
        nud_Thr1.Minimum = Decimal.MinValue

        nud_Thr2.Maximum = Decimal.MaxValue
        nud_Thr2.Minimum = Decimal.MinValue

        nud_Histeresys.Maximum = Decimal.MaxValue
        nud_Histeresys.Minimum = Decimal.MinValue

        ' Fixes the culture to en-US, so numbers use "." as the decimal separator whatever the
        ' machine's regional settings.
        System.Windows.Forms.Application.CurrentCulture = New System.Globalization.CultureInfo("EN-US")

        ' Shows and repaints the form before the slower initialization below.
        MyBase.Show()
        Me.Refresh()

        ' Every dataspn entry, 13 by 28 of them, starts as eight hex bytes: 07 followed by seven
        ' zero bytes.
        For i = 0 To 27
            For m = 0 To 12
                dataspn(m, i) = "0700000000000000"
            Next
        Next

        ' All 57 datasplash entries get the same default record.
        For j = 0 To 56
            datasplash(j) = "0700000000000000"
        Next


        UpdateImageSplashFromImage(My.Resources.AST)

        memloaded = False

        WriteText("Press Initialize to check communication to gauge", True)
        ' Read and Write stay disabled until initialization has been done.
        Me.ts_btn_Read.Enabled = False
        Me.ts_btn_Write.Enabled = False

        Me.nud_Length.Minimum = 1
        Me.nud_SA.Value = 255
        Me.nud_Factor.Value = 0
        Me.nud_Offset.Value = 0
        Me.nud_BgMax.Value = 0
        Me.nud_BgMin.Value = 0
        ' Selects the sixth entry of the round-off list.
        Me.cmb_RoundOff.SelectedIndex = 5


        ' by default: do not alter these values - 
        ' if default writing is enabled when initialized
        ' these values will be save as the default

        SPNParameterList.J1939Address = 23
        SPNParameterList.LCDContrast = 20
        SPNParameterList.BackLightFull = 70
        SPNParameterList.BacklightDim = 20

        ' these can be anything as long as non of the flags are set in the User Visibility field
        SPNParameterList.Week = 0
        SPNParameterList.Year = 0
        SPNParameterList.UnitSN = 0

        ' stored in eeprom =1 enable =0 disable
        SPNParameterList.Flags = 1
        SPNParameterList.RMainScreenTime = 30
        ' 0 = English, 1 English + SI, 2 = SI + English
        SPNParameterList.Units = 0
        SPNParameterList.ScrollMode = 0

        'Bit 15 - Enables all the SPNS - must be enabled during table load to show the spns
        'Bit 14 - enable lcd contrast adjustment
        'Bit 13 - enable lcd backlight adjustment - default true
        'Bit 12 - enable lcd dim str option - default true
        'Bit 11 - enable clock week
        'Bit 10 - enable clock year
        'Bit 9 - unit sn
        'Bit 8 - black box flag
        'Bit 7 - LCD info ( do not change)
        'Bit 6 - Display time
        'Bit 5 - Sleep time
        'Bit 4 - Theme
        'Bit 3 - Units
        'Bit 2 - scroll mode
        'Bit 1 - LCD Idle Delay
        'Bit 0 - did not find any information on this option

        SPNParameterList.SPNFlags = &HFFF

        ' these two fields are not used 
        SPNParameterList.Empty = 0
        SPNParameterList.Signature = 165

        ' The title is sFormTitle followed by the file version of the running assembly.
        Me.Text = sFormTitle & FileVersionInfo.GetVersionInfo(System.Reflection.Assembly.GetExecutingAssembly.Location).FileVersion
        Me.TabControl1.SelectedIndex = 1

        ' Lets code reach the eleven table controls by index 0 to 10.
        NUDArray = {Me.nud_Table0, Me.nud_Table1, Me.nud_Table2, Me.nud_Table3, Me.nud_Table4, Me.nud_Table5, Me.nud_Table6, Me.nud_Table7, Me.nud_Table8, Me.nud_Table9, Me.nud_Table10}

        ' All twelve spLEDs entries, 0 to 11, get identical starting values.
        spLEDs(0).SetLEDs(2500, 3000, LEDStatus.Not_Used, LEDStatus.Not_Used, LEDStatus.Not_Used, 20)
        spLEDs(1).SetLEDs(2500, 3000, LEDStatus.Not_Used, LEDStatus.Not_Used, LEDStatus.Not_Used, 20)
        spLEDs(2).SetLEDs(2500, 3000, LEDStatus.Not_Used, LEDStatus.Not_Used, LEDStatus.Not_Used, 20)
        spLEDs(3).SetLEDs(2500, 3000, LEDStatus.Not_Used, LEDStatus.Not_Used, LEDStatus.Not_Used, 20)
        spLEDs(4).SetLEDs(2500, 3000, LEDStatus.Not_Used, LEDStatus.Not_Used, LEDStatus.Not_Used, 20)
        spLEDs(5).SetLEDs(2500, 3000, LEDStatus.Not_Used, LEDStatus.Not_Used, LEDStatus.Not_Used, 20)
        spLEDs(6).SetLEDs(2500, 3000, LEDStatus.Not_Used, LEDStatus.Not_Used, LEDStatus.Not_Used, 20)
        spLEDs(7).SetLEDs(2500, 3000, LEDStatus.Not_Used, LEDStatus.Not_Used, LEDStatus.Not_Used, 20)
        spLEDs(8).SetLEDs(2500, 3000, LEDStatus.Not_Used, LEDStatus.Not_Used, LEDStatus.Not_Used, 20)
        spLEDs(9).SetLEDs(2500, 3000, LEDStatus.Not_Used, LEDStatus.Not_Used, LEDStatus.Not_Used, 20)
        spLEDs(10).SetLEDs(2500, 3000, LEDStatus.Not_Used, LEDStatus.Not_Used, LEDStatus.Not_Used, 20)
        spLEDs(11).SetLEDs(2500, 3000, LEDStatus.Not_Used, LEDStatus.Not_Used, LEDStatus.Not_Used, 20)

        LoadConfiguration("", False)
    End Sub

#Region "Form1: Load functions"


    ''' <summary>
    ''' device is replaced with a new instance before Initialize runs, so the caller's variable
    ''' holds the new object even when False is returned. Any exception is turned into False.
    ''' </summary>
    Public Function InitializeDevice(ByRef device As galvoRio.QuariRia.EvteRa, ByVal deviceAddress As String, ByVal Baudrate As Integer) As Boolean
        Try

            device = New galvoRio.QuariRia.EvteRa
            If device.Initialize(m_DeviceType, deviceAddress, Baudrate) = False Then
                Return False
            End If
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

#End Region

    'Thread safe write text function.
    Public Sub WriteText(ByVal s_Text As String, Optional ByVal ClearText As Boolean = False)

        ' Called from another thread, it re-enters itself on the UI thread through Invoke and
        ' waits there. ClearText True replaces the label text; otherwise the line is appended with
        ' a CRLF.
        If Me.InvokeRequired Then
            Dim d As New delText(AddressOf WriteText)
            Me.Invoke(d, New Object() {s_Text, ClearText})
        Else
            If ClearText Then Me.lblInfo.Text = ""
            Me.lblInfo.Text = Me.lblInfo.Text + s_Text + vbCrLf
        End If
    End Sub
    ''' <summary>
    ''' The offset is spn × &amp;H98, split into sAddressHigh (high byte) and sAddressLow (low
    ''' byte). For example, spn 3 gives &amp;H1C8 = 456, so sAddressHigh is "01" and sAddressLow is
    ''' "C8". Values above 11 leave sAddressHigh and sAddressLow unchanged.
    ''' </summary>
    Private Sub spnaddr(ByVal spn As Byte)
        Select Case spn
            Case 0
                ' Not every value is two digits: spn 0 gives "0" for both parts and spn 1 gives
                ' "0" for the high part.
                sAddressLow = "0"
                sAddressHigh = "0"
            Case 1
                sAddressLow = "98"
                sAddressHigh = "0"
            Case 2
                sAddressLow = "30"
                sAddressHigh = "01"
            Case 3
                sAddressLow = "C8"
                sAddressHigh = "01"
            Case 4
                sAddressLow = "60"
                sAddressHigh = "02"
            Case 5
                sAddressLow = "F8"
                sAddressHigh = "02"
            Case 6
                sAddressLow = "90"
                sAddressHigh = "03"
            Case 7
                sAddressLow = "28"
                sAddressHigh = "04"
            Case 8
                sAddressLow = "C0"
                sAddressHigh = "04"
            Case 9
                sAddressLow = "58"
                sAddressHigh = "05"
            Case 10
                sAddressLow = "F0"
                sAddressHigh = "05"
            Case 11
                sAddressLow = "88"
                sAddressHigh = "06"
        End Select
    End Sub
  
    ''' <summary>
    ''' Only " 1" to " 4", with the leading space, match. Tables start at &amp;H720 and step by
    ''' &amp;H16 (22). Any other input leaves sTableAddressHigh and sTableAddressLow empty.
    ''' </summary>
    Private Sub ANALOG_TABLE()
        ' Reads the input field and clears both strings first, so a non-matching value cannot
        ' leave an earlier table's address behind.
        sTableAddressLow = ""
        sTableAddressHigh = ""
        Select Case input
            Case " 1"
                sTableAddressLow = "20"
                sTableAddressHigh = "07"
            Case " 2"
                sTableAddressLow = "36"
                sTableAddressHigh = "07"
            Case " 3"
                sTableAddressLow = "4C"
                sTableAddressHigh = "07"
            Case " 4"
                sTableAddressLow = "62"
                sTableAddressHigh = "07"
        End Select
    End Sub
    Private Function readpnsw() As Boolean

        Dim z As Byte = 0
        ' Makes these reads go through WriteCommandDM14 rather than WriteCommandDM14WG.
        bMessageWriteDMG = False

        Do
            ' Waits 50 ms only before a retry, not before the first read.
            If z > 0 Then Thread.Sleep(50)

            WriteDM14Message("13", "0", "0", 0, EOLT_TEST_RESPONSE)
            If returndatabuffer Is Nothing Then
                Return False
            Else
                ' pnsw and, below, datainfo keep the raw reply text for other code.
                pnsw = returndatabuffer

                info(0) = Convert.ToString(Convert.ToInt32(returndatabuffer.Substring(2, 2), 16))
                info(1) = Convert.ToString(Convert.ToInt32(returndatabuffer.Substring(4, 2), 16))
                info(2) = Convert.ToString(Convert.ToInt32(returndatabuffer.Substring(6, 2), 16))
                info(3) = Convert.ToString(Convert.ToInt32(returndatabuffer.Substring(8, 2), 16))
                info(4) = Convert.ToString(Convert.ToInt32(returndatabuffer.Substring(10, 2), 16))
                info(5) = Convert.ToString(Convert.ToInt32(returndatabuffer.Substring(12, 2), 16))
                info(6) = Convert.ToString(Convert.ToInt32(returndatabuffer.Substring(14, 2), 16))


                datainfo = returndatabuffer

                z = z + 1
            End If

        Loop While (info(0) = 25 AndAlso info(1) = 255 AndAlso info(2) = 255 AndAlso z < 3)


        ' A second read at address 7 supplies the table version from reply byte 1; no reply gives
        ' "0".
        WriteDM14Message("13", "7", "0", 0, EOLT_TEST_RESPONSE)
        If returndatabuffer Is Nothing Then
            info(7) = "0"
        Else
            info(7) = Convert.ToString(Convert.ToInt32(returndatabuffer.Substring(2, 2), 16))
        End If

        ' A table version of 255 is shown as 0.
        If info(7) = 255 Then
            info(7) = "0"
        End If
        ' Labels are filled before the final check, so they show the last reply even when False is
        ' returned.
        lbl_SWVersion_Data.Text = info(3) & "." & info(2) & "." & info(1) & "." & info(0)
        lbl_PartNumber_Data.Text = info(6) & info(5) & info(4)
        lbl_TableVersion_Data.Text = info(7)

        ' The pattern 25, 255, 255 that is still present after the retries makes the read count as
        ' failed.
        If info(0) = 25 AndAlso info(1) = 255 AndAlso info(2) = 255 Then
            Return False
        End If

        Return True
    End Function

End Class
