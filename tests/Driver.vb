Imports System.Reflection
Imports System.Threading

<Assembly: Apartment(ApartmentState.STA)>

''' <summary>
''' Drives Form1 as a user does: the window shown, its controls used and its dialogs answered. Each
''' test ends with the adapter's channel closed and the stand-in gauge back on the bus.
''' </summary>
Public MustInherit Class Driver
    Protected f As Form1
    ''' <summary>
    ''' Closes a dialog that nothing answers, so that a test fails instead of waiting forever.
    ''' </summary>
    Private watchdog As System.Windows.Forms.Timer
    Private stray As Form
    Private sStrayText As String

    <SetUp>
    Public Sub OpenWindow()
        sStrayText = Nothing
        watchdog = New System.Windows.Forms.Timer With {.Interval = 5000}
        AddHandler watchdog.Tick, Sub()
                                      Dim dialog As Form = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(x) x.Modal)
                                      If dialog IsNot Nothing AndAlso dialog Is stray Then
                                          sStrayText = dialog.Text
                                          dialog.Close()
                                      End If
                                      stray = dialog
                                  End Sub
        watchdog.Start()
        PCANBasic.Gauge.OnBus = True
        PCANBasic.Gauge.WriteProtected = False
        f = New Form1
        f.Show()
        Application.DoEvents()
    End Sub

    <TearDown>
    Public Sub CloseWindow()
        f.Close()
        f.Dispose()
        PCANBasic.Uninitialize(PcanAddress.Calibration)
        watchdog.Dispose()
        Assert.IsNull(sStrayText, "a dialog was left open")
    End Sub

    Protected Function Find(Of T As Control)(name As String) As T
        Return CType(f.Controls.Find(name, True)(0), T)
    End Function

    ''' <summary>
    ''' Runs click, answering the dialog it opens with answer once the dialog has stood for a tick,
    ''' and again while it stays open (Mono's file dialog ignores its buttons while it fills its
    ''' list).
    ''' </summary>
    Protected Shared Sub WithDialog(click As Action, answer As Action(Of Form))
        Dim timer As New System.Windows.Forms.Timer With {.Interval = 200}
        Dim seen As Form = Nothing, answered As Form = Nothing
        AddHandler timer.Tick, Sub()
                                   If answered IsNot Nothing Then
                                       If answered.Visible Then answer(answered) Else timer.Stop()
                                       Return
                                   End If
                                   Dim dialog As Form = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(x) x.Modal)
                                   If dialog IsNot Nothing AndAlso dialog Is seen Then
                                       answered = dialog
                                       answer(dialog)
                                   End If
                                   seen = dialog
                               End Sub
        timer.Start()
        Try
            click()
        Finally
            timer.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Runs click, picking sFile in the file dialog it opens.
    ''' </summary>
    Protected Shared Sub WithFile(dialog As FileDialog, sFile As String, click As Action)
        dialog.InitialDirectory = Path.GetDirectoryName(sFile)
        dialog.FileName = Path.GetFileName(sFile)
        WithDialog(click, Sub(d) CType(d.AcceptButton, Button).PerformClick())
    End Sub

    ''' <summary>
    ''' Runs click and returns the text of the message box it shows, closing it.
    ''' </summary>
    Protected Shared Function MessageOf(click As Action) As String
        Dim sText As String = Nothing
        WithDialog(click, Sub(d)
                              sText = CStr(d.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(d))
                              d.Close()
                          End Sub)
        Return sText
    End Function

    Protected Sub Connect()
        f.ts_btn_Initialize.PerformClick()
        Assert.AreEqual("Connected", f.ts_lbl_Connected.Text, f.lblInfo.Text)
    End Sub

    ''' <summary>
    ''' A square picture file, black on its left column and its diagonal, white elsewhere.
    ''' </summary>
    Protected Shared Function Picture(iSize As Integer) As String
        Dim bmp As New Bitmap(iSize, iSize)
        For x = 0 To iSize - 1
            For y = 0 To iSize - 1
                bmp.SetPixel(x, y, If(x = y OrElse x = 0, Color.Black, Color.White))
            Next
        Next
        Dim sFile As String = TempFile(".png")
        bmp.Save(sFile, Imaging.ImageFormat.Png)
        Return sFile
    End Function

    Protected Shared Function TempFile(sExtension As String) As String
        Return Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString() & sExtension)
    End Function
End Class
