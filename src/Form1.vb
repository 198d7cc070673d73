Imports galvoRio.QuariRia

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Each control is declared WithEvents so handler methods can attach to it with a Handles
    ''' clause; assigning a different object to one of these fields moves those handlers over to the
    ''' new object.
    ''' </summary>
    Friend WithEvents ToolStripTop As ToolStrip
    Friend WithEvents ts_btn_StartDrop As ToolStripDropDownButton
    Friend WithEvents ts_mi_File As ToolStripMenuItem
    Friend WithEvents ts_mi_Open As ToolStripMenuItem
    Friend WithEvents ts_mi_Save As ToolStripMenuItem
    Friend WithEvents ts_mi_SaveAs As ToolStripMenuItem
    Friend WithEvents ts_mi_Help As ToolStripMenuItem
    Friend WithEvents ts_btn_Release As ToolStripButton
    Friend WithEvents ts_btn_Initialize As ToolStripButton
    Friend WithEvents ToolStripSeparator2 As ToolStripSeparator
    Friend WithEvents ts_lbl_Connected As ToolStripLabel
    Friend WithEvents ToolStripSeparator1 As ToolStripSeparator
    Friend WithEvents ts_btn_Write As ToolStripButton
    Friend WithEvents ts_btn_Read As ToolStripButton
    Friend WithEvents Panel1 As Panel
    Friend WithEvents Panel2 As Panel
    Friend WithEvents Panel3 As Panel
    Friend WithEvents Panel4 As Panel
    Friend WithEvents Panel5 As Panel
    Friend WithEvents Panel6 As Panel
    Friend WithEvents Panel8 As Panel
    Friend WithEvents tlp_AnalogDataTable As TableLayoutPanel
    Friend WithEvents lbl_AnalogData00 As Label
    Friend WithEvents lbl_AnalogData01 As Label
    Friend WithEvents lbl_AnalogData02 As Label
    Friend WithEvents lbl_AnalogData03 As Label
    Friend WithEvents nud_Table0 As ExNumericUpDown
    Friend WithEvents nud_Table1 As ExNumericUpDown
    Friend WithEvents nud_Table2 As ExNumericUpDown
    Friend WithEvents nud_Table3 As ExNumericUpDown
    Friend WithEvents nud_Table4 As ExNumericUpDown
    Friend WithEvents nud_Table5 As ExNumericUpDown
    Friend WithEvents nud_Table6 As ExNumericUpDown
    Friend WithEvents nud_Table7 As ExNumericUpDown
    Friend WithEvents nud_Table8 As ExNumericUpDown
    Friend WithEvents nud_Table9 As ExNumericUpDown
    Friend WithEvents nud_Table10 As ExNumericUpDown
    Friend WithEvents lbl_AnalogDataMax As Label
    Friend WithEvents lbl_AnalogDataMin As Label
    Friend WithEvents lbl_AnalogData10 As Label
    Friend WithEvents lbl_AnalogData04 As Label
    Friend WithEvents lbl_AnalogData09 As Label
    Friend WithEvents lbl_AnalogData08 As Label
    Friend WithEvents lbl_AnalogData05 As Label
    Friend WithEvents lbl_AnalogData07 As Label
    Friend WithEvents lbl_AnalogData06 As Label
    Friend WithEvents tpg_Splash As TabPage
    Friend WithEvents grb_Data As GroupBox
    Friend WithEvents btn_ExportSplash As Button
    Friend WithEvents btn_LoadSplash As Button
    Friend WithEvents pib_Splash As PixelBox
    Friend WithEvents lbl_Firmware As Label
    Friend WithEvents btn_Firmware As Button
    Friend WithEvents TMR_CommCont As Timer
    Friend WithEvents OpenFileFirmware As OpenFileDialog
    Friend WithEvents tlp_Splash As TableLayoutPanel
    Friend WithEvents chb_SplashUpdate As CheckBox
    Friend WithEvents SettingsToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents lblBaudRate As ToolStripLabel
    Friend WithEvents HelpProvider1 As HelpProvider
    Friend WithEvents lbl_WL_WarningLights As Label
    Friend WithEvents lbl_WL_Hysteresis As Label
    Friend WithEvents pnl_WarningLights As Panel
    Friend WithEvents nud_Histeresys As ExNumericUpDown
    Friend WithEvents pnl_LEDzones01 As Panel
    Friend WithEvents nud_Thr2 As ExNumericUpDown
    Friend WithEvents nud_Thr1 As ExNumericUpDown
    Friend WithEvents tlp_WarningLights As TableLayoutPanel
    Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker
    Friend WithEvents lbl_WL_Thresholds As Label
    Friend WithEvents pnl_WL_Thresholds As Panel
    Friend WithEvents pnl_LEDzones02 As Panel
    Friend WithEvents pnl_LEDzones03 As Panel
    Friend WithEvents pnl_Histeresys As Panel
    Friend WithEvents chr_InputConversion As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents chb_InvertSlope As CheckBox
    Friend WithEvents iml_Slope As ImageList
    Friend WithEvents lbl_TableVersion As Label
    Friend WithEvents lbl_TableVersion_Data As Label
    Friend WithEvents tmr_LEDBlink As Timer

#Region "Variable definitions"
    ''' <summary>
    ''' Starts as Nothing, so an array must be assigned before any element is indexed, or a
    ''' NullReferenceException is thrown.
    ''' </summary>
    Private NUDArray As ExNumericUpDown()
    Private TIME1 As Integer
    ''' <summary>
    ''' Being a Public field rather than a property, any code holding a reference to the form can
    ''' read or overwrite this value with no check.
    ''' </summary>
    Public m_ClientDestinationAddress As String
    ''' <summary>
    ''' &amp;H11 is 17 in decimal. As a Public Const it can be read as Form1.EOLT_TEST_RESPONSE
    ''' without any instance of the form.
    ''' </summary>
    Public Const EOLT_TEST_RESPONSE As Integer = &H11
    ''' <summary>
    ''' String fields such as this one start as Nothing, not as an empty string, until code assigns
    ''' them.
    ''' </summary>
    Private returndatabuffer As String
    Private EPROMDATA As String
    ''' <summary>
    ''' Starts False, as memloaded does, until code sets it.
    ''' </summary>
    Private initialized As Boolean
    Private sAddressHigh As String
    Private sAddressLow As String
    Private sTableAddressHigh As String
    Private sTableAddressLow As String
    Private txf As String
    Private sAddress As String
    ''' <summary>
    ''' Stays Nothing until a list is created, so calling Add or reading Count before that throws.
    ''' </summary>
    Private st As List(Of String)
    ''' <summary>
    ''' Integer fields here start at 0 until assigned.
    ''' </summary>
    Private input As Integer
    Private l As Integer
    Private datain As String
    Private pnsw As String
    Private node As String
    Private datainfo As String
    Private memloaded As Boolean
    Private SPNParameterList As sParameterList

#End Region
#Region "Constants"
    Private Const sFormTitle = "GALVORIO Configuration Tool V"
    ''' <summary>
    ''' Typed as Byte, so it can only hold a value from 0 to 255.
    ''' </summary>
    Private Const bExitCountMax As Byte = 6
    ''' <summary>
    ''' Unlike bExitCountMax this constant is an Integer, so mixing the two in arithmetic widens the
    ''' Byte to Integer.
    ''' </summary>
    Private Const ToolSourceAddress As Integer = 250

#End Region
End Class
