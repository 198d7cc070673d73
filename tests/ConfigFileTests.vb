''' <summary>
''' Tests of the configuration file's Save, Save As and Open, with XML files in the tests' folder
''' picked through the form's own dialogs. One test saves edits twice, reopens a fresh window and
''' reads them back. The others open files built by HandMadeFile, whose SPN groups hold 20 hex rows
''' and whose input groups hold 5. The last test expects each empty or non-hex field to raise the
''' same message box, and the saved file to keep those blanks.
''' </summary>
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
        ' Save As is expected to be disabled until a first Save has named a file. That Save opens
        ' the save dialog, which WithFile answers.
        Assert.IsFalse(f.ts_mi_SaveAs.Enabled)
        WithFile(f.SaveFileDialogConfigFile, sFile, Sub() f.ts_mi_Save.PerformClick())
        Assert.IsTrue(f.ts_mi_SaveAs.Enabled)
        WithFile(f.SaveFileDialogConfigFile, sOther, Sub() f.ts_mi_SaveAs.PerformClick())
        Assert.AreEqual(File.ReadAllText(sFile), File.ReadAllText(sOther))

        ' A new Form1 holds none of the edits, so whatever shows after Open can only have come
        ' from sOther.
        CloseWindow()
        OpenWindow()
        WithFile(f.OpenFileDialogConfigFile, sOther, Sub() f.ts_mi_Open.PerformClick())
        ' Both files are gone before the checks, so their values must already have been loaded
        ' into the form.
        File.Delete(sFile)
        File.Delete(sOther)
        f.cmb_SPN.SelectedIndex = 3
        Assert.AreEqual("Oil", f.txt_Name.Text.TrimEnd())
        Assert.IsFalse(f.chb_Visible.Checked)
        Assert.AreEqual(CInt(LEDStatus.Amber), Find(Of ComboBox)("cmb_LED01").SelectedIndex)
        f.cmb_Input.SelectedIndex = 1
        Assert.AreEqual(321, f.nud_Table5.Value)
    End Sub

    ''' <summary>
    ''' A configuration file written by hand: 12 SPN and 4 input groups whose rows are "07" and zeros,
    ''' each passed through change with its place (0 to 11 the SPNs, 12 to 15 the inputs), and blank
    ''' warning lights.
    ''' </summary>
    Private Shared Function HandMadeFile(change As Func(Of Integer, String, String)) As String
        Dim row As String = "<p{0}>0700000000000000</p{0}>"
        Dim groups = Enumerable.Range(0, 16).Select(Function(n) If(n < 12, "<spn>", "<input>") & String.Concat(Enumerable.Range(0, If(n < 12, 20, 5)).Select(Function(i) String.Format(row, i))) & If(n < 12, "</spn>", "</input>"))
        Dim sFile As String = TempFile(".xml")
        ' Select's second argument hands change each group's index. The 12 leds groups and the
        ' spnflags element are appended unchanged.
        File.WriteAllText(sFile, "<galvoRio>" & String.Concat(groups.Select(Function(g, n) change(n, g))) &
                          String.Concat(Enumerable.Repeat("<leds><l0>0700000000000000</l0><l1>0700000000000000</l1></leds>", 12)) & "<spnflags>0001</spnflags></galvoRio>")
        Return sFile
    End Function

    <Test>
    Public Sub OpeningAHandMadeFileShowsItsValues()
        ' SPN 0's first row becomes 0705..., and each input's first row starts 07 E8 03. Read low
        ' byte first, E8 03 is 0x03E8 = 1000, which box 0 and chart point 0 are expected to show.
        ' The 05 is expected to show as source CAN_PGN.
        Dim sFile As String = HandMadeFile(Function(n, g) If(n = 0, g.Replace("<p0>0700", "<p0>0705"), If(n >= 12, g.Replace("<p0>0700", "<p0>07E803"), g)))
        WithFile(f.OpenFileDialogConfigFile, sFile, Sub() f.ts_mi_Open.PerformClick())
        File.Delete(sFile)
        Assert.AreEqual("CAN_PGN", f.cmb_Source.Text)
        Assert.AreEqual(1000, f.nud_Table0.Value)
        Assert.AreEqual(1000, f.chr_InputConversion.Series(0).Points(0).YValues(0))
    End Sub

    <Test>
    Public Sub AnEmptyOrBadFieldInAFileIsReportedAndTheScreensStayEditable()
        Dim sFile As String = HandMadeFile(Function(n, g) If(n = 1, g.Replace("<p1>0700", "<p1>07ZZ"), If(n = 0 OrElse n = 12, g.Replace("<p1>0700000000000000</p1>", "<p1 />"), g)))
        Dim sInvalid As String = "Invalid information, Please verify connection and try again"
        ' The dialog is set up by hand rather than through WithFile, because MessageOf accepts the
        ' file dialog as it stands and then returns the text of the message box that follows.
        f.OpenFileDialogConfigFile.InitialDirectory = Path.GetDirectoryName(sFile)
        f.OpenFileDialogConfigFile.FileName = Path.GetFileName(sFile)
        ' SPN 1's empty row holds no source address to show.
        Assert.AreEqual(sInvalid, MessageOf(Sub() f.ts_mi_Open.PerformClick()))
        ' SPN 2's source address is no hex number, but a new one is kept.
        Assert.AreEqual(sInvalid, MessageOf(Sub() f.cmb_SPN.SelectedIndex = 1))
        f.nud_SA.Value = 9
        ' INPUT 1's second row is empty too, and its table still takes an edit.
        Assert.AreEqual(sInvalid, MessageOf(Sub() f.nud_Table0.Value = 500))
        ' Save runs without a dialog, and sFile is then loaded, so Save is expected to write back
        ' to the file that was opened.
        f.ts_mi_Save.PerformClick()
        Dim doc As New Xml.XmlDocument
        doc.Load(sFile)
        File.Delete(sFile)
        Assert.AreEqual("", doc.GetElementsByTagName("spn")(0).ChildNodes(1).InnerText)
        Assert.AreEqual("0709000000000000", doc.GetElementsByTagName("spn")(1).ChildNodes(1).InnerText)
        ' The edit of 500 is 0x01F4, saved low byte first after 07 as 07F401. Input 0's empty
        ' second row stays empty.
        Assert.AreEqual({"07F4010000000000", ""}, {doc.GetElementsByTagName("input")(0).ChildNodes(0).InnerText, doc.GetElementsByTagName("input")(0).ChildNodes(1).InnerText})
    End Sub
End Class
