' Form1 code that moves gauge data between shared form state and the screens. Readxml loads an XML
' file into dataspn, the LED rows and SPNParameterList.SPNFlags, sets memloaded, and then runs
' both combo-box handlers. Those handlers refresh the SPN and input screens only once memloaded is
' set. Inputsscreen copies the input table held in data into eleven spinners and a chart, and draw
' renders a 24x24 icon from hex rows in spnlist through the shared bitlist. The remaining helpers
' convert between hex, binary, float and text strings, scale images, and switch toolbar buttons to
' match the connection state.
Imports System.IO

Partial Public Class Form1
    Inherits Form

    ''' <summary>
    ''' Fills the eleven table spinners and the chart points for the selected input from data, then
    ''' rescales the chart's Y axis to the values.
    ''' </summary>
    Private Sub Inputsscreen()
        Dim index As Integer
        ' With nothing selected (-1), input 0 is shown, so the data lookups below never use a
        ' negative row.
        index = If(cmb_Input.SelectedIndex > -1, cmb_Input.SelectedIndex, 0)
        ' Handlers are detached so that setting each spinner does not run its ValueChanged logic
        ' while the table is half loaded; they are reattached at the end in the same set.
        RemoveHandler nud_Table0.ValueChanged, AddressOf nud_Table0_ValueChanged
        RemoveHandler nud_Table1.ValueChanged, AddressOf nud_Table1_ValueChanged
        RemoveHandler nud_Table2.ValueChanged, AddressOf nud_Table2_ValueChanged
        RemoveHandler nud_Table3.ValueChanged, AddressOf nud_Table3_ValueChanged
        RemoveHandler nud_Table4.ValueChanged, AddressOf nud_Table4_ValueChanged
        RemoveHandler nud_Table5.ValueChanged, AddressOf nud_Table5_ValueChanged
        RemoveHandler nud_Table6.ValueChanged, AddressOf nud_Table6_ValueChanged
        RemoveHandler nud_Table7.ValueChanged, AddressOf nud_Table7_ValueChanged
        RemoveHandler nud_Table8.ValueChanged, AddressOf nud_Table8_ValueChanged
        RemoveHandler nud_Table9.ValueChanged, AddressOf nud_Table9_ValueChanged
        RemoveHandler nud_Table10.ValueChanged, AddressOf nud_Table10_ValueChanged
        RemoveHandler chb_InvertSlope.CheckedChanged, AddressOf chb_InvertSlope_CheckedChanged

        Try
            ' Each point is a 16-bit value stored as two hex byte strings, low byte in the even
            ' column and high byte in the odd one, so "F4" in column 0 and "01" in column 1 give
            ' "01F4" = 500.
            nud_Table0.Value = Convert.ToInt32(data(index, 1) + data(index, 0), 16)
            nud_Table1.Value = Convert.ToInt32(data(index, 3) + data(index, 2), 16)
            nud_Table2.Value = Convert.ToInt32(data(index, 5) + data(index, 4), 16)
            nud_Table3.Value = Convert.ToInt32(data(index, 7) + data(index, 6), 16)
            nud_Table4.Value = Convert.ToInt32(data(index, 9) + data(index, 8), 16)
            nud_Table5.Value = Convert.ToInt32(data(index, 11) + data(index, 10), 16)
            nud_Table6.Value = Convert.ToInt32(data(index, 13) + data(index, 12), 16)
            nud_Table7.Value = Convert.ToInt32(data(index, 15) + data(index, 14), 16)
            nud_Table8.Value = Convert.ToInt32(data(index, 17) + data(index, 16), 16)
            nud_Table9.Value = Convert.ToInt32(data(index, 19) + data(index, 18), 16)
            nud_Table10.Value = Convert.ToInt32(data(index, 21) + data(index, 20), 16)
        Catch ex As Exception
            ' A bad hex string stops the fill at that spinner: earlier spinners hold new values,
            ' later ones keep their old ones, and the chart below is still updated from all
            ' eleven.
            MessageBox.Show("Invalid information, Please verify connection and try again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        chr_InputConversion.Series(0).Points(0).SetValueY(nud_Table0.Value)
        chr_InputConversion.Series(0).Points(1).SetValueY(nud_Table1.Value)
        chr_InputConversion.Series(0).Points(2).SetValueY(nud_Table2.Value)
        chr_InputConversion.Series(0).Points(3).SetValueY(nud_Table3.Value)
        chr_InputConversion.Series(0).Points(4).SetValueY(nud_Table4.Value)
        chr_InputConversion.Series(0).Points(5).SetValueY(nud_Table5.Value)
        chr_InputConversion.Series(0).Points(6).SetValueY(nud_Table6.Value)
        chr_InputConversion.Series(0).Points(7).SetValueY(nud_Table7.Value)
        chr_InputConversion.Series(0).Points(8).SetValueY(nud_Table8.Value)
        chr_InputConversion.Series(0).Points(9).SetValueY(nud_Table9.Value)
        chr_InputConversion.Series(0).Points(10).SetValueY(nud_Table10.Value)

        With chr_InputConversion.ChartAreas(0).AxisY
            ' The axis properties are passed ByRef, so VB copies them in and writes the computed
            ' minimum and maximum back after the call.
            TableMinMax(.Minimum, .Maximum)
        End With
        ' When all eleven values are equal the range would be empty, so the maximum is raised by
        ' 100 to give the axis some height.
        If chr_InputConversion.ChartAreas(0).AxisY.Minimum = chr_InputConversion.ChartAreas(0).AxisY.Maximum Then
            chr_InputConversion.ChartAreas(0).AxisY.Maximum += 100
        End If
        Try
            ' Any exception from redrawing is ignored so the handlers below are always reattached.
            chr_InputConversion.Update()
        Catch ex As Exception

        End Try

        ' Reattached only after every spinner and chart point matches, so a later user edit sees a
        ' consistent table.
        AddHandler nud_Table0.ValueChanged, AddressOf nud_Table0_ValueChanged
        AddHandler nud_Table1.ValueChanged, AddressOf nud_Table1_ValueChanged
        AddHandler nud_Table2.ValueChanged, AddressOf nud_Table2_ValueChanged
        AddHandler nud_Table3.ValueChanged, AddressOf nud_Table3_ValueChanged
        AddHandler nud_Table4.ValueChanged, AddressOf nud_Table4_ValueChanged
        AddHandler nud_Table5.ValueChanged, AddressOf nud_Table5_ValueChanged
        AddHandler nud_Table6.ValueChanged, AddressOf nud_Table6_ValueChanged
        AddHandler nud_Table7.ValueChanged, AddressOf nud_Table7_ValueChanged
        AddHandler nud_Table8.ValueChanged, AddressOf nud_Table8_ValueChanged
        AddHandler nud_Table9.ValueChanged, AddressOf nud_Table9_ValueChanged
        AddHandler nud_Table10.ValueChanged, AddressOf nud_Table10_ValueChanged
        AddHandler chb_InvertSlope.CheckedChanged, AddressOf chb_InvertSlope_CheckedChanged
    End Sub
    ''' <summary>
    ''' Returns the smallest and largest of the eleven spinner values through the two ByRef
    ''' arguments.
    ''' </summary>
    Private Sub TableMinMax(ByRef iMin As Double, ByRef iMax As Double)
        ' Starting from the extreme doubles makes the first comparison always take the spinner
        ' value, e.g. 500 replaces Double.MaxValue.
        iMin = Double.MaxValue
        iMax = Double.MinValue
        iMin = If(iMin > nud_Table0.Value, nud_Table0.Value, iMin)
        iMin = If(iMin > nud_Table1.Value, nud_Table1.Value, iMin)
        iMin = If(iMin > nud_Table2.Value, nud_Table2.Value, iMin)
        iMin = If(iMin > nud_Table3.Value, nud_Table3.Value, iMin)
        iMin = If(iMin > nud_Table4.Value, nud_Table4.Value, iMin)
        iMin = If(iMin > nud_Table5.Value, nud_Table5.Value, iMin)
        iMin = If(iMin > nud_Table6.Value, nud_Table6.Value, iMin)
        iMin = If(iMin > nud_Table7.Value, nud_Table7.Value, iMin)
        iMin = If(iMin > nud_Table8.Value, nud_Table8.Value, iMin)
        iMin = If(iMin > nud_Table9.Value, nud_Table9.Value, iMin)
        iMin = If(iMin > nud_Table10.Value, nud_Table10.Value, iMin)

        iMax = If(iMax < nud_Table0.Value, nud_Table0.Value, iMax)
        iMax = If(iMax < nud_Table1.Value, nud_Table1.Value, iMax)
        iMax = If(iMax < nud_Table2.Value, nud_Table2.Value, iMax)
        iMax = If(iMax < nud_Table3.Value, nud_Table3.Value, iMax)
        iMax = If(iMax < nud_Table4.Value, nud_Table4.Value, iMax)
        iMax = If(iMax < nud_Table5.Value, nud_Table5.Value, iMax)
        iMax = If(iMax < nud_Table6.Value, nud_Table6.Value, iMax)
        iMax = If(iMax < nud_Table7.Value, nud_Table7.Value, iMax)
        iMax = If(iMax < nud_Table8.Value, nud_Table8.Value, iMax)
        iMax = If(iMax < nud_Table9.Value, nud_Table9.Value, iMax)
        iMax = If(iMax < nud_Table10.Value, nud_Table10.Value, iMax)
    End Sub
    ''' <summary>
    ''' Gives binary digits with no leading zeros, e.g. "A" gives "1010", so callers must pad the
    ''' result themselves.
    ''' </summary>
    Public Function HexStringToBinary(ByVal hexString As String) As String
        Dim indx As Integer
        indx = Integer.Parse(hexString, Globalization.NumberStyles.HexNumber)
        Return Convert.ToString(indx, 2)
    End Function
    ''' <summary>
    ''' Builds the selected SPN's 24x24 icon from hex text in spnlist columns 16 to 27, with one
    ''' 6-digit hex row per pixel row, and shows it in pib_Icon.
    ''' </summary>
    Private Sub draw()
        Dim bitm As New Bitmap(24, 24)
        Dim x As String
        Dim y, z As String
        Dim i, r As Integer
        Dim index As Integer
        ' Falls back to SPN 0 when nothing is selected.
        index = If(cmb_SPN.SelectedIndex > -1, cmb_SPN.SelectedIndex, 0)
        y = Convert.ToInt32(Mid(spnlist(index, 16), 3, 2), 16)
        z = Convert.ToInt32(Mid(spnlist(index, 16), 1, 2), 16)

        ' Rows are packed one after another across the columns using 1-based Mid positions. Row 0
        ' is characters 5 to 6 of column 16 plus characters 1 to 4 of column 17. The later slices
        ' treat each of columns 18 to 26 as 14 hex digits.
        bitlist(0) = Mid((spnlist(index, 16)), 5, 2) + Mid((spnlist(index, 17)), 1, 4)
        bitlist(1) = Mid((spnlist(index, 17)), 5, 6)
        bitlist(2) = Mid((spnlist(index, 17)), 11, 15) + Mid((spnlist(index, 18)), 1, 2)
        bitlist(3) = Mid((spnlist(index, 18)), 3, 6)
        bitlist(4) = Mid((spnlist(index, 18)), 9, 6)
        bitlist(5) = Mid((spnlist(index, 19)), 1, 6)
        bitlist(6) = Mid((spnlist(index, 19)), 7, 6)
        bitlist(7) = Mid((spnlist(index, 19)), 13, 2) + Mid((spnlist(index, 20)), 1, 4)
        bitlist(8) = Mid((spnlist(index, 20)), 5, 6)
        bitlist(9) = Mid((spnlist(index, 20)), 11, 4) + Mid((spnlist(index, 21)), 1, 2)
        bitlist(10) = Mid((spnlist(index, 21)), 3, 6)
        bitlist(11) = Mid((spnlist(index, 21)), 9, 6)
        bitlist(12) = Mid((spnlist(index, 22)), 1, 6)
        bitlist(13) = Mid((spnlist(index, 22)), 7, 6)
        bitlist(14) = Mid((spnlist(index, 22)), 13, 2) + Mid((spnlist(index, 23)), 1, 4)
        bitlist(15) = Mid((spnlist(index, 23)), 5, 6)
        bitlist(16) = Mid((spnlist(index, 23)), 11, 4) + Mid((spnlist(index, 24)), 1, 2)
        bitlist(17) = Mid((spnlist(index, 24)), 3, 6)
        bitlist(18) = Mid((spnlist(index, 24)), 9, 6)
        bitlist(19) = Mid((spnlist(index, 25)), 1, 6)
        bitlist(20) = Mid((spnlist(index, 25)), 7, 6)
        bitlist(21) = Mid((spnlist(index, 25)), 13, 2) + Mid((spnlist(index, 26)), 1, 4)
        bitlist(22) = Mid((spnlist(index, 26)), 5, 6)
        bitlist(23) = Mid((spnlist(index, 26)), 11, 4) + Mid((spnlist(index, 27)), 1, 2)

        ' Each 6-digit hex row becomes binary and is padded to 24 bits, so "00000F" becomes twenty
        ' 0s followed by four 1s.
        For r = 0 To bitlist.Count - 1
            bitlist(r) = HexStringToBinary(bitlist(r))
            bitlist(r) = bitlist(r).PadLeft(24, "0")
        Next
        ' Bit r of row i sets pixel (r, i), '1' black and '0' white, so the leftmost bit is the
        ' leftmost pixel.
        For i = 0 To bitlist.Count - 1
            x = bitlist(i)
            For r = 0 To x.Count - 1
                y = x(r)
                If y = 0 Then bitm.SetPixel(r, i, Color.White)
                If y = 1 Then bitm.SetPixel(r, i, Color.Black)
            Next
        Next
        ' Displayed in a 48x48 box.
        pib_Icon.Image = bitm
        pib_Icon.Size = New Size(48, 48)
    End Sub
    ''' <summary>
    ''' Sets the Visible check box from the selected SPN's bit in SPNFlags, then re-sorts and
    ''' refreshes the LED view once memory data is loaded.
    ''' </summary>
    Private Sub cmb_SPN_SelectedIndexChanged(sender As Object, E As EventArgs) Handles cmb_SPN.SelectedIndexChanged
        Dim index As Integer
        Dim pow As Integer = 2
        index = cmb_SPN.SelectedIndex
        ' 2 raised to the index selects one bit: index 3 gives 8, so the box is checked when bit 3
        ' of SPNFlags is set.
        pow = pow ^ index
        chb_Visible.Checked = pow And SPNParameterList.SPNFlags

        ' Before Readxml has run there is no data to sort, so only the check box changes.
        If memloaded Then
            sortspns()
            GetLEDArraySingleEvent()
        End If
    End Sub
    ''' <summary>
    ''' Refreshes the input table for the new selection and infers the slope direction from its
    ''' first two points.
    ''' </summary>
    Private Sub cmb_Input_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb_Input.SelectedIndexChanged
        If memloaded Then
            Sortinputs()
            ' Detached so that setting the check box here does not run its CheckedChanged logic.
            RemoveHandler chb_InvertSlope.CheckedChanged, AddressOf chb_InvertSlope_CheckedChanged
            ' A falling start, e.g. 900 at point 0 and 400 at point 1, marks the slope as
            ' inverted, and image 1 shows that state.
            chb_InvertSlope.Checked = If(nud_Table0.Value > nud_Table1.Value, True, False)
            chb_InvertSlope.ImageIndex = If(chb_InvertSlope.Checked = True, 1, 0)
            AddHandler chb_InvertSlope.CheckedChanged, AddressOf chb_InvertSlope_CheckedChanged

            ' Runs the point-0 handler once by hand so that its logic sees the newly loaded table.
            Call nud_Table0_ValueChanged(nud_Table0, New EventArgs)

        End If

    End Sub

    ''' <summary>
    ''' Loads an image file as the selected SPN's icon, accepting only images of 24x24 pixels or
    ''' smaller.
    ''' </summary>
    Private Sub btn_LoadImage_Click(sender As Object, e As EventArgs) Handles btn_LoadImage.Click

        'grab the image using filedialog
        Dim index As Integer
        ' An SPN must be chosen first because the image is stored against its index.
        If cmb_SPN.SelectedIndex = -1 Then
            MessageBox.Show("Select a SPN to upload an Image", "Icon", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        index = If(cmb_SPN.SelectedIndex > -1, cmb_SPN.SelectedIndex, 0)
        Dim path As String = String.Empty
        OpenFileDialogImage.Title = "Please select a image file"
        ' A cancelled dialog leaves the icon unchanged.
        If DialogResult.Cancel = OpenFileDialogImage.ShowDialog Then
            Exit Sub
        End If

        pib_Icon.Visible = True

        path = OpenFileDialogImage.FileName

        ' A vanished or mistyped path ends the upload quietly.
        If Not File.Exists(path) Then
            Exit Sub
        End If

        'Load the bitmap from file.  
        Dim sourceBitmap As New Bitmap(path)
        OpenFileDialogImage.Dispose()

        ' Either side of 25 or more pixels is rejected, so 24x24 is the largest size allowed and
        ' 24x10 passes.
        If sourceBitmap.Height >= 25 OrElse sourceBitmap.Width >= 25 Then
            MessageBox.Show("Image Resolution supported up to 24x24 Pixels", "Icon", MessageBoxButtons.OK, MessageBoxIcon.Error)
            sourceBitmap.Dispose()
            Exit Sub
        End If
        ' The SPN data is updated from the bitmap before the picture box shows it.
        UpdateImageSPN(sourceBitmap, index)
        pib_Icon.Image = sourceBitmap


    End Sub
    ''' <summary>
    ''' Converts a binary string of up to 32 bits to hex with at least six digits, e.g. "101" gives
    ''' 5, then "05", then "000005", one 24-bit icon row.
    ''' </summary>
    Private Function convertBintohex(ByVal binval As String)
        Dim decvalue, size As Integer
        Dim hexvalue As String
        ' Input over 32 digits or with characters other than 0 and 1 makes Convert.ToInt32 throw.
        decvalue = Convert.ToInt32(binval, 2)
        hexvalue = decvalue.ToString("X2")
        size = Len(hexvalue)
        If size < 6 Then
            hexvalue = hexvalue.PadLeft(6, "0")
        End If
        Return hexvalue
    End Function
    ''' <summary>
    ''' Converts a binary string of any length to hex by taking 32-bit chunks from the right and
    ''' trimming the result to one digit per four bits.
    ''' </summary>
    Private Function convertBintohexEx(ByVal binval As String)
        Dim decValue As UInteger
        Dim result As String = ""
        Dim size As Integer
        Dim reserve As String = binval

        If binval Is Nothing Then
            binval = "0"
        End If
        ' For 40 bits, i takes the values 40 and 8: the low 32 bits are converted first, then the
        ' remaining 8, and each chunk gives 8 hex digits. For exact multiples of 32, the pass at i
        ' = 0 converts the last chunk again, and the trim below drops that copy.
        For i = binval.Length To 0 Step -32
            If i > 32 Then
                decValue = Convert.ToUInt32(reserve.Substring(reserve.Length - 32, 32), 2)
                reserve = reserve.Substring(0, reserve.Length - 32)
            Else
                decValue = Convert.ToUInt32(reserve, 2)
            End If
            result = decValue.ToString("X8") & result
        Next
        ' Length / 4 is a floating-point division, so 10 bits give 2.5, which rounds up to 3 hex
        ' digits.
        size = Math.Ceiling(binval.Length / 4)
        ' Keeping only the rightmost digits removes the zero padding of the top chunk.
        result = result.Substring(result.Length - size, size)

        Return result
    End Function
    ''' <summary>
    ''' Converts a hex string to binary four bits per digit, keeping leading zeros, by converting
    ''' 8-digit chunks from the right.
    ''' </summary>
    Private Function convertHexToBin(ByVal sHexVal As String)

        Dim iIndex As Integer
        Dim iDecValue As UInteger
        Dim sBinValue As String = ""
        Dim sReservedHexVal As String = sHexVal
        Dim iBinLength As Integer
        Dim sFinalBin As String

        If sReservedHexVal Is Nothing Then
            sReservedHexVal = "0"
        End If
        ' For "1F4", only i = 3 runs: 500 becomes 32 binary digits.
        For iIndex = sHexVal.Length To 0 Step -8
            If iIndex > 8 Then
                iDecValue = Convert.ToUInt32(sReservedHexVal.Substring(sReservedHexVal.Length - 8, 8), 16)
                sReservedHexVal = sReservedHexVal.Substring(0, sReservedHexVal.Length - 8)
            Else
                iDecValue = Convert.ToUInt32(sReservedHexVal, 16)
            End If

            sBinValue = Convert.ToString(iDecValue, 2).PadLeft(32, "0") & sBinValue
        Next

        ' The digit count times 4 keeps the low bits, so "1F4" gives "000111110100".
        iBinLength = Math.Ceiling(sHexVal.Length) * 4
        sFinalBin = sBinValue.Substring(sBinValue.Length - iBinLength, iBinLength)

        Return sFinalBin

    End Function
    ''' <summary>
    ''' Shows a status line describing the tab just selected, and a blank one for any other tab.
    ''' </summary>
    Private Sub Tabcontrol1_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles TabControl1.SelectedIndexChanged
        Select Case TabControl1.SelectedIndex
            Case 0
                WriteText("Splash intro Image", True)
            Case 1
                WriteText("SPN Settings", True)
            Case 2
                WriteText("Input Configuration -Adjust Tables-", True)
            Case 3

                WriteText("Information version and Firmware Update", True)
            Case Else
                WriteText("", True)
        End Select
    End Sub
    ''' <summary>
    ''' Reads hex digit pairs in order into a 4-byte buffer and reinterprets it as a Single in
    ''' machine byte order. On a little-endian machine "0000803F" gives 1.0.
    ''' </summary>
    Private Function ConvertHexTofloat(ByVal hexValue As String) As Single


        Dim j As Integer = 0, k As Integer = 0
        Dim FloatByte() As Byte = New Byte(3) {}

        Try
            ' Fewer than 8 digits leave the trailing bytes zero, and an empty string yields 0 with
            ' no message. An odd length or more than 8 digits throws and takes the catch path.
            For j = 0 To hexValue.Length - 1 Step 2
                FloatByte(k) = Byte.Parse(hexValue.Chars(j) & hexValue.Chars(j + 1), Globalization.NumberStyles.HexNumber)
                k += 1
            Next
            ' The result passes through the shared txf string before being converted back to
            ' Single on return.
            txf = BitConverter.ToSingle(FloatByte, 0).ToString()
        Catch
            txf = "0"
            MessageBox.Show("The supplied hex value is either empty or in an incorrect format. Use the following format: 00000000")
        End Try
        Return CType(txf, Single)

    End Function
    ''' <summary>
    ''' Converts a number given as text to the hex of its four Single bytes in machine order, the
    ''' reverse of ConvertHexTofloat: "1" gives "0000803F" on little-endian.
    ''' </summary>
    Private Function convertfloattohex(ByVal f As String) As String
        Dim Value As Single
        Value = Single.Parse(f)

        Dim SingleBytes As Byte() = BitConverter.GetBytes(Value)

        ' BitConverter.ToString separates bytes with dashes, e.g. "00-00-80-3F", so they are
        ' removed.
        Dim SingleHex As String = BitConverter.ToString(SingleBytes)
        Return SingleHex.Replace("-", "")
    End Function
    ''' <summary>
    ''' Concatenates the uppercase hex code of each character, e.g. "A1" gives "4131".
    ''' </summary>
    Public Function StringToHex(ByVal text As String) As String
        Dim hex As String = String.Empty
        Dim strLength = text.Length - 1

        For i = 0 To strLength
            ' Codes are not padded, so a character below code 16 adds a single digit.
            hex += Asc(text.Substring(i, 1)).ToString("x").ToUpper
        Next

        Return hex

    End Function
    ''' <summary>
    ''' Scales an image to fit within the target box while keeping its aspect ratio.
    ''' </summary>
    Function ScaleImage(OldImage As Image, TargetHeight As Integer, TargetWidth As Integer) As Image
        Dim newHeight As Integer = TargetHeight
        ' The height is fitted first, so a 100x50 (width x height) image aimed at 24x24 gets width
        ' 24 / 50 * 100 = 48.
        Dim newWidth As Integer = newHeight / OldImage.Height * OldImage.Width

        ' Too wide, so the width is fitted instead: width 24 and height 24 / 100 * 50 = 12, giving
        ' 24x12.
        If newWidth > TargetWidth Then
            newWidth = TargetWidth
            newHeight = newWidth / OldImage.Width * OldImage.Height
        End If

        Return New Bitmap(OldImage, newWidth, newHeight)
    End Function

    ''' <summary>
    ''' Sets the text of the first child of the node the XPath selects, then saves the file back to
    ''' the same path.
    ''' </summary>
    Private Sub Editxml(ByVal node As String, ByVal newnode As String)
        Dim xmldoc As New Xml.XmlDocument
        xmldoc.Load("C:\temp\xmltest.xml")
        ' When the path matches nothing, the document is saved unchanged.
        Dim tempNode As Xml.XmlNode = xmldoc.SelectSingleNode(node)
        If Not tempNode Is Nothing Then
            tempNode.ChildNodes(0).InnerText = newnode
        Else
        End If
        xmldoc.Save("C:\temp\xmltest.xml")
    End Sub

    Private Sub Button11_Click(sender As Object, e As EventArgs)
        Editxml("parameters/p3", "b5")
    End Sub


    ''' <summary>
    ''' Loads gauge data from an XML file into dataspn, the LED rows and SPN flags, then refreshes
    ''' both screens.
    ''' </summary>
    Private Sub Readxml(sFile As String)
        Dim doc As New Xml.XmlDocument()
        Dim node As Xml.XmlNode
        doc.Load(sFile)
        Dim str As String = ""
        Dim name As String
        Dim i, j As Integer

        ' The j-th occurrence of each element p0 to p19 fills row j, so the file must hold at
        ' least 12 of each, or Item returns Nothing and HasChildNodes throws.
        For j = 0 To 11
            For i = 0 To 19
                name = "p" & i.ToString
                ' An element with no child text stores an empty string instead of failing.
                node = doc.GetElementsByTagName(name).Item(j)
                str = ""
                If node.HasChildNodes Then
                    str = node.ChildNodes(0).InnerText
                End If
                dataspn(j, i) = str
            Next

        Next
        Dim m, l As Integer
        m = 22
        l = 0
        ' Occurrences 12 to 15 of p0 to p4 fill rows 0 to 3, columns 22 to 26.
        For j = 12 To 15
            For i = 0 To 4
                name = "p" & i.ToString
                node = doc.GetElementsByTagName(name).Item(j)
                str = ""
                If node.HasChildNodes Then
                    str = node.ChildNodes(0).InnerText
                End If
                dataspn(l, m) = str
                m += 1
            Next
            l += 1
            m = 22

        Next
        ' The j-th l0 and l1 elements supply the two LED values for row j.
        For j = 0 To 11
            SetLEDRows(j, {doc.GetElementsByTagName("l0").Item(j).InnerText, doc.GetElementsByTagName("l1").Item(j).InnerText})
        Next
        ' spnflags is read as hexadecimal, and each bit is tested by cmb_SPN_SelectedIndexChanged.
        SPNParameterList.SPNFlags = Convert.ToUInt16(doc.GetElementsByTagName("spnflags").Item(0).InnerText, 16)
        ' Set before the handler calls below, because they do nothing until memory is loaded.
        memloaded = True

        ' Selecting index 0 raises SelectedIndexChanged only if the index actually changes.
        If cmb_SPN.Items.Count > 1 Then
            cmb_SPN.SelectedIndex = 0
        End If
        If cmb_Input.Items.Count > 1 Then
            cmb_Input.SelectedIndex = 0
        End If

        WriteText("Gauge data displayed is in memory: to edit item select textbox and make changes:  Use dropdown box to select SPN", True)
        ' Called directly so both screens refresh even when index 0 was already selected and no
        ' event fired.
        cmb_SPN_SelectedIndexChanged(Nothing, New EventArgs)
        cmb_Input_SelectedIndexChanged(Nothing, New EventArgs)

    End Sub

    Private Sub Button8_Click(sender As Object, e As EventArgs)

    End Sub


    Private Sub Button13_Click(sender As Object, e As EventArgs)

    End Sub
    ''' <summary>
    ''' Enabling the Read button leaves the Write button to TurnOnWritebtn, while disabling turns
    ''' both off.
    ''' </summary>
    Private Sub BtnReadWriteEnabled(ByVal bEnable As Boolean)
        If bEnable Then
            ts_btn_Read.Enabled = bEnable
            TurnOnWritebtn()
        Else
            ts_btn_Read.Enabled = bEnable
            ts_btn_Write.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' A True argument means not connected: Initialize is enabled, Release is disabled, and a red
    ''' indicator is shown. False shows the reverse.
    ''' </summary>
    Private Sub BtnConnectEnabled(ByVal bEnable As Boolean)
        ts_btn_Initialize.Enabled = bEnable
        ts_btn_Release.Enabled = Not bEnable
        ts_lbl_Connected.Image = If(bEnable, My.Resources.RedIndicatorS, My.Resources.GreenIndicatorS)
        ts_lbl_Connected.Text = If(bEnable, "Not Connected", "Connected")
    End Sub


End Class
