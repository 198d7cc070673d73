Imports galvoRio.QuariRia

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Private csComm As ComStat = ComStat.Available

    Private PointIndexLatch As Integer = -1
    Private tlt_tooltip As New ToolTip

    Private stopwatch As New Stopwatch
    Private stoptime As TimeSpan = stopwatch.Elapsed + TimeSpan.FromMinutes(TIME1)

    Private m_DeviceType As ProtocolInterface = ProtocolInterface.PCAN
    Private m_can As New EvteRa
    Private returnedData(7) As Byte
    Private bitlist(23) As Object
    Private splashbit(6) As Object
    Private spnlist(58, 58) As Object
    Private data(4, 29) As String
    Private datainp(4, 5) As Object
    Private info(7) As String
    Private paramlist(3) As Object
    Private dataconfig(6) As Object
    Private dataspn(12, 27) As String
    Private datasplash(108) As String

    Private bMessageWriteDMG As Boolean = False

    Private iXValue As Double = 0
    Private iYValue As Double = 0

    ''' <summary>
    ''' Indexes 0 and 1 both give gray; the valid range is 0 to 4.
    ''' </summary>
    Private colorLED() As Color = {Color.Gray, Color.Gray, Color.Green, Color.Yellow, Color.Red}
    Private spLEDs(12) As sLEDs

    Public Sub New()
        InitializeComponent()
    End Sub

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer

End Class
