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
        If f.ts_btn_Release.Enabled Then f.ts_btn_Release.PerformClick()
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
    ''' Runs click, answering with answer each dialog it opens once the dialog has stood for a
    ''' tick, and again while it stays (Mono's file dialog ignores its buttons while it fills its
    ''' list). What answer throws is thrown after click returns, not into the message loop.
    ''' </summary>
    Protected Shared Sub WithDialog(click As Action, answer As Action(Of Form))
        Dim timer As New System.Windows.Forms.Timer With {.Interval = 300}
        Dim seen As Form = Nothing
        Dim failure As Exception = Nothing
        AddHandler timer.Tick, Sub()
                                   Dim dialog As Form = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(x) x.Modal AndAlso x.Visible)
                                   If dialog IsNot Nothing AndAlso dialog Is seen Then
                                       Try
                                           answer(dialog)
                                       Catch ex As Exception
                                           failure = ex
                                       End Try
                                   End If
                                   seen = dialog
                               End Sub
        timer.Start()
        Try
            click()
        Finally
            timer.Dispose()
        End Try
        If failure IsNot Nothing Then Throw failure
    End Sub

    ''' <summary>
    ''' Runs click, picking sFile in the file dialog it opens: the dialog's folder, and the name typed.
    ''' </summary>
    Protected Shared Sub WithFile(dialog As FileDialog, sFile As String, click As Action)
        dialog.InitialDirectory = Path.GetDirectoryName(sFile)
        dialog.FileName = Path.GetFileName(sFile)
        WithDialog(click, Sub(d) CType(d.AcceptButton, Button).PerformClick())
    End Sub

    ''' <summary>
    ''' Runs click and returns the text of the message box it shows, closing it; a file dialog
    ''' before it is accepted as it stands.
    ''' </summary>
    Protected Shared Function MessageOf(click As Action) As String
        Dim sText As String = Nothing
        WithDialog(click, Sub(d)
                              Dim text As FieldInfo = d.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                              If text Is Nothing Then
                                  CType(d.AcceptButton, Button).PerformClick()
                              Else
                                  sText = CStr(text.GetValue(d))
                                  d.Close()
                              End If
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

    ''' <summary>
    ''' A new file name in a folder of the tests' own, which the file dialogs list quickly.
    ''' </summary>
    Protected Shared Function TempFile(sExtension As String) As String
        Dim sFolder As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), "galvoRio.Tests")).FullName
        Return Path.Combine(sFolder, Guid.NewGuid().ToString("N").Substring(0, 8) & sExtension)
    End Function
End Class
