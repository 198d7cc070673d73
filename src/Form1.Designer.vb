Partial Class Form1
    Inherits System.Windows.Forms.Form

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  Non modificarla
    'nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim ChartArea3 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim CustomLabel3 As System.Windows.Forms.DataVisualization.Charting.CustomLabel = New System.Windows.Forms.DataVisualization.Charting.CustomLabel()
        Dim Series3 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim DataPoint1 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, 0.0R)
        Dim DataPoint2 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(1.0R, 10.0R)
        Dim DataPoint3 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(2.0R, 20.0R)
        Dim DataPoint4 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(3.0R, 30.0R)
        Dim DataPoint5 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(4.0R, 40.0R)
        Dim DataPoint6 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(5.0R, 50.0R)
        Dim DataPoint7 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(6.0R, 60.0R)
        Dim DataPoint8 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(7.0R, 70.0R)
        Dim DataPoint9 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(8.0R, 80.0R)
        Dim DataPoint10 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(9.0R, 90.0R)
        Dim DataPoint11 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(10.0R, 100.0R)
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.OpenFileDialogConfigFile = New System.Windows.Forms.OpenFileDialog()
        Me.SaveFileDialogConfigFile = New System.Windows.Forms.SaveFileDialog()
        Me.tpg_AnalogTable = New System.Windows.Forms.TabPage()
        Me.tlp_AnalogData = New System.Windows.Forms.TableLayoutPanel()
        Me.cmb_Input = New System.Windows.Forms.ComboBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.tlp_AnalogDataTable = New System.Windows.Forms.TableLayoutPanel()
        Me.lbl_AnalogData00 = New System.Windows.Forms.Label()
        Me.lbl_AnalogData01 = New System.Windows.Forms.Label()
        Me.lbl_AnalogData02 = New System.Windows.Forms.Label()
        Me.lbl_AnalogData03 = New System.Windows.Forms.Label()
        Me.nud_Table0 = New ExNumericUpDown()
        Me.nud_Table1 = New ExNumericUpDown()
        Me.nud_Table2 = New ExNumericUpDown()
        Me.nud_Table3 = New ExNumericUpDown()
        Me.nud_Table4 = New ExNumericUpDown()
        Me.nud_Table5 = New ExNumericUpDown()
        Me.nud_Table6 = New ExNumericUpDown()
        Me.nud_Table7 = New ExNumericUpDown()
        Me.nud_Table8 = New ExNumericUpDown()
        Me.nud_Table9 = New ExNumericUpDown()
        Me.nud_Table10 = New ExNumericUpDown()
        Me.lbl_AnalogDataMax = New System.Windows.Forms.Label()
        Me.lbl_AnalogDataMin = New System.Windows.Forms.Label()
        Me.lbl_AnalogData10 = New System.Windows.Forms.Label()
        Me.lbl_AnalogData04 = New System.Windows.Forms.Label()
        Me.lbl_AnalogData09 = New System.Windows.Forms.Label()
        Me.lbl_AnalogData08 = New System.Windows.Forms.Label()
        Me.lbl_AnalogData05 = New System.Windows.Forms.Label()
        Me.lbl_AnalogData07 = New System.Windows.Forms.Label()
        Me.lbl_AnalogData06 = New System.Windows.Forms.Label()
        Me.GRB_adjusmentView = New System.Windows.Forms.GroupBox()
        Me.chr_InputConversion = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.PIB_Intellisensor = New System.Windows.Forms.PictureBox()
        Me.chb_InvertSlope = New System.Windows.Forms.CheckBox()
        Me.iml_Slope = New System.Windows.Forms.ImageList(Me.components)
        Me.lbl_SelectInput = New System.Windows.Forms.Label()
        Me.tpg_SPN = New System.Windows.Forms.TabPage()
        Me.gbxData = New System.Windows.Forms.GroupBox()
        Me.GB_Screen = New System.Windows.Forms.GroupBox()
        Me.tlp_Screen = New System.Windows.Forms.TableLayoutPanel()
        Me.chb_Visible = New System.Windows.Forms.CheckBox()
        Me.cmb_UnitType = New System.Windows.Forms.ComboBox()
        Me.cmb_RoundOff = New System.Windows.Forms.ComboBox()
        Me.lbl_ScreenUnits = New System.Windows.Forms.Label()
        Me.lbl_ScreenName = New System.Windows.Forms.Label()
        Me.pnl_WarningLights = New System.Windows.Forms.Panel()
        Me.tlp_WarningLights = New System.Windows.Forms.TableLayoutPanel()
        Me.lbl_WL_Hysteresis = New System.Windows.Forms.Label()
        Me.cmb_LED01 = New System.Windows.Forms.ComboBox()
        Me.pnl_LEDzones01 = New System.Windows.Forms.Panel()
        Me.cmb_LED02 = New System.Windows.Forms.ComboBox()
        Me.cmb_LED03 = New System.Windows.Forms.ComboBox()
        Me.pnl_WL_Thresholds = New System.Windows.Forms.Panel()
        Me.lbl_WL_Thresholds = New System.Windows.Forms.Label()
        Me.nud_Thr2 = New ExNumericUpDown()
        Me.nud_Thr1 = New ExNumericUpDown()
        Me.pnl_LEDzones02 = New System.Windows.Forms.Panel()
        Me.pnl_LEDzones03 = New System.Windows.Forms.Panel()
        Me.pnl_Histeresys = New System.Windows.Forms.Panel()
        Me.nud_Histeresys = New ExNumericUpDown()
        Me.nud_BgMax = New ExNumericUpDown()
        Me.lbl_ScreenRoundOff = New System.Windows.Forms.Label()
        Me.pib_Icon = New System.Windows.Forms.PictureBox()
        Me.lbl_ScreenIcon = New System.Windows.Forms.Label()
        Me.lbl_BgMax = New System.Windows.Forms.Label()
        Me.nud_BgMin = New ExNumericUpDown()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.chb_Bargraph = New System.Windows.Forms.CheckBox()
        Me.lbl_BgMin = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.lbl_Bargraph = New System.Windows.Forms.Label()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.txt_Name = New System.Windows.Forms.TextBox()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.txt_Units = New System.Windows.Forms.TextBox()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.btn_LoadImage = New System.Windows.Forms.Button()
        Me.btn_ExportImage = New System.Windows.Forms.Button()
        Me.lbl_WL_WarningLights = New System.Windows.Forms.Label()
        Me.tlpData = New System.Windows.Forms.TableLayoutPanel()
        Me.lbl_SPN_Source = New System.Windows.Forms.Label()
        Me.cmb_Source = New System.Windows.Forms.ComboBox()
        Me.cmb_SPN = New System.Windows.Forms.ComboBox()
        Me.lblSpnSelect = New System.Windows.Forms.Label()
        Me.lbl_PGN = New System.Windows.Forms.Label()
        Me.lbl_StartBit = New System.Windows.Forms.Label()
        Me.lbl_Length = New System.Windows.Forms.Label()
        Me.lbl_Factor = New System.Windows.Forms.Label()
        Me.lbl_Offset = New System.Windows.Forms.Label()
        Me.lbl_SA = New System.Windows.Forms.Label()
        Me.chb_Requested = New System.Windows.Forms.CheckBox()
        Me.nud_Factor = New ExNumericUpDown()
        Me.nud_Offset = New ExNumericUpDown()
        Me.nud_SA = New ExNumericUpDown()
        Me.chb_Hex = New System.Windows.Forms.CheckBox()
        Me.nud_StartBit = New ExNumericUpDown()
        Me.nud_PGN = New ExNumericUpDown()
        Me.nud_Length = New ExNumericUpDown()
        Me.lbl_PartNumber = New System.Windows.Forms.Label()
        Me.lbl_SWVersion = New System.Windows.Forms.Label()
        Me.lbl_PartNumber_Data = New System.Windows.Forms.Label()
        Me.lbl_SWVersion_Data = New System.Windows.Forms.Label()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.tpg_Splash = New System.Windows.Forms.TabPage()
        Me.grb_Data = New System.Windows.Forms.GroupBox()
        Me.tlp_Splash = New System.Windows.Forms.TableLayoutPanel()
        Me.btn_LoadSplash = New System.Windows.Forms.Button()
        Me.chb_SplashUpdate = New System.Windows.Forms.CheckBox()
        Me.btn_ExportSplash = New System.Windows.Forms.Button()
        Me.pib_Splash = New galvoRio.PixelBox()
        Me.tpg_Information = New System.Windows.Forms.TabPage()
        Me.tlp_Information = New System.Windows.Forms.TableLayoutPanel()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.lbl_Firmware = New System.Windows.Forms.Label()
        Me.btn_Firmware = New System.Windows.Forms.Button()
        Me.lbl_TableVersion = New System.Windows.Forms.Label()
        Me.lbl_TableVersion_Data = New System.Windows.Forms.Label()
        Me.OpenFileDialogImage = New System.Windows.Forms.OpenFileDialog()
        Me.SaveFileDialogImage = New System.Windows.Forms.SaveFileDialog()
        Me.ToolStripBottom = New System.Windows.Forms.ToolStrip()
        Me.lblInfo = New System.Windows.Forms.ToolStripLabel()
        Me.tstProgressBar = New System.Windows.Forms.ToolStripProgressBar()
        Me.lblBaudRate = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripTop = New System.Windows.Forms.ToolStrip()
        Me.ts_btn_StartDrop = New System.Windows.Forms.ToolStripDropDownButton()
        Me.ts_mi_File = New System.Windows.Forms.ToolStripMenuItem()
        Me.ts_mi_Open = New System.Windows.Forms.ToolStripMenuItem()
        Me.ts_mi_Save = New System.Windows.Forms.ToolStripMenuItem()
        Me.ts_mi_SaveAs = New System.Windows.Forms.ToolStripMenuItem()
        Me.SettingsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ts_mi_Help = New System.Windows.Forms.ToolStripMenuItem()
        Me.ts_btn_Release = New System.Windows.Forms.ToolStripButton()
        Me.ts_btn_Initialize = New System.Windows.Forms.ToolStripButton()
        Me.ts_lbl_Connected = New System.Windows.Forms.ToolStripLabel()
        Me.ts_btn_Write = New System.Windows.Forms.ToolStripButton()
        Me.ts_btn_Read = New System.Windows.Forms.ToolStripButton()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.TMR_CommCont = New System.Windows.Forms.Timer(Me.components)
        Me.OpenFileFirmware = New System.Windows.Forms.OpenFileDialog()
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider()
        Me.iml_LEDs = New System.Windows.Forms.ImageList(Me.components)
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker()
        Me.tmr_LEDBlink = New System.Windows.Forms.Timer(Me.components)
        Me.tpg_AnalogTable.SuspendLayout()
        Me.tlp_AnalogData.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.tlp_AnalogDataTable.SuspendLayout()
        CType(Me.nud_Table0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud_Table1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud_Table2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud_Table3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud_Table4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud_Table5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud_Table6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud_Table7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud_Table8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud_Table9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud_Table10, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GRB_adjusmentView.SuspendLayout()
        CType(Me.chr_InputConversion, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PIB_Intellisensor, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpg_SPN.SuspendLayout()
        Me.gbxData.SuspendLayout()
        Me.GB_Screen.SuspendLayout()
        Me.tlp_Screen.SuspendLayout()
        Me.pnl_WarningLights.SuspendLayout()
        Me.tlp_WarningLights.SuspendLayout()
        Me.pnl_WL_Thresholds.SuspendLayout()
        CType(Me.nud_Thr2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud_Thr1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnl_Histeresys.SuspendLayout()
        CType(Me.nud_Histeresys, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud_BgMax, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pib_Icon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud_BgMin, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel8.SuspendLayout()
        Me.tlpData.SuspendLayout()
        CType(Me.nud_Factor, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud_Offset, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud_SA, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud_StartBit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud_PGN, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud_Length, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl1.SuspendLayout()
        Me.tpg_Splash.SuspendLayout()
        Me.grb_Data.SuspendLayout()
        Me.tlp_Splash.SuspendLayout()
        CType(Me.pib_Splash, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpg_Information.SuspendLayout()
        Me.tlp_Information.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStripBottom.SuspendLayout()
        Me.ToolStripTop.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'OpenFileDialogConfigFile
        '
        Me.OpenFileDialogConfigFile.DefaultExt = "*.xml"
        Me.OpenFileDialogConfigFile.Title = "Open Configuration File"
        '
        'SaveFileDialogConfigFile
        '
        Me.SaveFileDialogConfigFile.InitialDirectory = "c:\"
        Me.SaveFileDialogConfigFile.Title = """Save XML data"""
        '
        'tpg_AnalogTable
        '
        Me.tpg_AnalogTable.BackColor = System.Drawing.Color.Transparent
        Me.tpg_AnalogTable.Controls.Add(Me.tlp_AnalogData)
        Me.tpg_AnalogTable.Location = New System.Drawing.Point(4, 29)
        Me.tpg_AnalogTable.Margin = New System.Windows.Forms.Padding(4)
        Me.tpg_AnalogTable.Name = "tpg_AnalogTable"
        Me.tpg_AnalogTable.Padding = New System.Windows.Forms.Padding(4)
        Me.tpg_AnalogTable.Size = New System.Drawing.Size(1081, 609)
        Me.tpg_AnalogTable.TabIndex = 3
        Me.tpg_AnalogTable.Text = "Analog Table"
        '
        'tlp_AnalogData
        '
        Me.tlp_AnalogData.ColumnCount = 2
        Me.tlp_AnalogData.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlp_AnalogData.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlp_AnalogData.Controls.Add(Me.cmb_Input, 1, 0)
        Me.tlp_AnalogData.Controls.Add(Me.GroupBox4, 0, 1)
        Me.tlp_AnalogData.Controls.Add(Me.lbl_SelectInput, 0, 0)
        Me.tlp_AnalogData.Dock = System.Windows.Forms.DockStyle.Top
        Me.tlp_AnalogData.Location = New System.Drawing.Point(4, 4)
        Me.tlp_AnalogData.Margin = New System.Windows.Forms.Padding(4)
        Me.tlp_AnalogData.Name = "tlp_AnalogData"
        Me.tlp_AnalogData.RowCount = 2
        Me.tlp_AnalogData.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 6.616257!))
        Me.tlp_AnalogData.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 93.38374!))
        Me.tlp_AnalogData.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.tlp_AnalogData.Size = New System.Drawing.Size(1073, 539)
        Me.tlp_AnalogData.TabIndex = 3
        '
        'cmb_Input
        '
        Me.cmb_Input.FormattingEnabled = True
        Me.cmb_Input.Items.AddRange(New Object() {"INPUT 1", "INPUT 2", "INPUT 3", "INPUT 4"})
        Me.cmb_Input.Location = New System.Drawing.Point(540, 4)
        Me.cmb_Input.Margin = New System.Windows.Forms.Padding(4)
        Me.cmb_Input.Name = "cmb_Input"
        Me.cmb_Input.Size = New System.Drawing.Size(124, 28)
        Me.cmb_Input.TabIndex = 0
        '
        'GroupBox4
        '
        Me.GroupBox4.BackColor = System.Drawing.SystemColors.Control
        Me.tlp_AnalogData.SetColumnSpan(Me.GroupBox4, 2)
        Me.GroupBox4.Controls.Add(Me.tlp_AnalogDataTable)
        Me.GroupBox4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox4.Location = New System.Drawing.Point(4, 39)
        Me.GroupBox4.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox4.Size = New System.Drawing.Size(1030, 496)
        Me.GroupBox4.TabIndex = 1
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Analog Data"
        '
        'tlp_AnalogDataTable
        '
        Me.tlp_AnalogDataTable.ColumnCount = 4
        Me.tlp_AnalogDataTable.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 124.0!))
        Me.tlp_AnalogDataTable.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 176.0!))
        Me.tlp_AnalogDataTable.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 56.0!))
        Me.tlp_AnalogDataTable.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 666.0!))
        Me.tlp_AnalogDataTable.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlp_AnalogDataTable.Controls.Add(Me.lbl_AnalogData00, 0, 0)
        Me.tlp_AnalogDataTable.Controls.Add(Me.lbl_AnalogData01, 0, 1)
        Me.tlp_AnalogDataTable.Controls.Add(Me.lbl_AnalogData02, 0, 2)
        Me.tlp_AnalogDataTable.Controls.Add(Me.lbl_AnalogData03, 0, 3)
        Me.tlp_AnalogDataTable.Controls.Add(Me.nud_Table0, 1, 0)
        Me.tlp_AnalogDataTable.Controls.Add(Me.nud_Table1, 1, 1)
        Me.tlp_AnalogDataTable.Controls.Add(Me.nud_Table2, 1, 2)
        Me.tlp_AnalogDataTable.Controls.Add(Me.nud_Table3, 1, 3)
        Me.tlp_AnalogDataTable.Controls.Add(Me.nud_Table4, 1, 4)
        Me.tlp_AnalogDataTable.Controls.Add(Me.nud_Table5, 1, 5)
        Me.tlp_AnalogDataTable.Controls.Add(Me.nud_Table6, 1, 6)
        Me.tlp_AnalogDataTable.Controls.Add(Me.nud_Table7, 1, 7)
        Me.tlp_AnalogDataTable.Controls.Add(Me.nud_Table8, 1, 8)
        Me.tlp_AnalogDataTable.Controls.Add(Me.nud_Table9, 1, 9)
        Me.tlp_AnalogDataTable.Controls.Add(Me.nud_Table10, 1, 10)
        Me.tlp_AnalogDataTable.Controls.Add(Me.lbl_AnalogDataMax, 2, 10)
        Me.tlp_AnalogDataTable.Controls.Add(Me.lbl_AnalogDataMin, 2, 0)
        Me.tlp_AnalogDataTable.Controls.Add(Me.lbl_AnalogData10, 0, 10)
        Me.tlp_AnalogDataTable.Controls.Add(Me.lbl_AnalogData04, 0, 4)
        Me.tlp_AnalogDataTable.Controls.Add(Me.lbl_AnalogData09, 0, 9)
        Me.tlp_AnalogDataTable.Controls.Add(Me.lbl_AnalogData08, 0, 8)
        Me.tlp_AnalogDataTable.Controls.Add(Me.lbl_AnalogData05, 0, 5)
        Me.tlp_AnalogDataTable.Controls.Add(Me.lbl_AnalogData07, 0, 7)
        Me.tlp_AnalogDataTable.Controls.Add(Me.lbl_AnalogData06, 0, 6)
        Me.tlp_AnalogDataTable.Controls.Add(Me.GRB_adjusmentView, 3, 0)
        Me.tlp_AnalogDataTable.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlp_AnalogDataTable.Location = New System.Drawing.Point(4, 23)
        Me.tlp_AnalogDataTable.Margin = New System.Windows.Forms.Padding(4)
        Me.tlp_AnalogDataTable.Name = "tlp_AnalogDataTable"
        Me.tlp_AnalogDataTable.RowCount = 12
        Me.tlp_AnalogDataTable.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 37.0!))
        Me.tlp_AnalogDataTable.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 37.0!))
        Me.tlp_AnalogDataTable.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 37.0!))
        Me.tlp_AnalogDataTable.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 37.0!))
        Me.tlp_AnalogDataTable.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 37.0!))
        Me.tlp_AnalogDataTable.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 37.0!))
        Me.tlp_AnalogDataTable.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 37.0!))
        Me.tlp_AnalogDataTable.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 37.0!))
        Me.tlp_AnalogDataTable.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 37.0!))
        Me.tlp_AnalogDataTable.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 37.0!))
        Me.tlp_AnalogDataTable.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 37.0!))
        Me.tlp_AnalogDataTable.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 37.0!))
        Me.tlp_AnalogDataTable.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.tlp_AnalogDataTable.Size = New System.Drawing.Size(1022, 469)
        Me.tlp_AnalogDataTable.TabIndex = 3
        '
        'lbl_AnalogData00
        '
        Me.lbl_AnalogData00.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lbl_AnalogData00.AutoSize = True
        Me.lbl_AnalogData00.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_AnalogData00.Location = New System.Drawing.Point(4, 8)
        Me.lbl_AnalogData00.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_AnalogData00.Name = "lbl_AnalogData00"
        Me.lbl_AnalogData00.Size = New System.Drawing.Size(71, 20)
        Me.lbl_AnalogData00.TabIndex = 0
        Me.lbl_AnalogData00.Text = "Table(0)"
        '
        'lbl_AnalogData01
        '
        Me.lbl_AnalogData01.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lbl_AnalogData01.AutoSize = True
        Me.lbl_AnalogData01.Location = New System.Drawing.Point(4, 45)
        Me.lbl_AnalogData01.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_AnalogData01.Name = "lbl_AnalogData01"
        Me.lbl_AnalogData01.Size = New System.Drawing.Size(71, 20)
        Me.lbl_AnalogData01.TabIndex = 2
        Me.lbl_AnalogData01.Text = "Table(1)"
        '
        'lbl_AnalogData02
        '
        Me.lbl_AnalogData02.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lbl_AnalogData02.AutoSize = True
        Me.lbl_AnalogData02.Location = New System.Drawing.Point(4, 82)
        Me.lbl_AnalogData02.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_AnalogData02.Name = "lbl_AnalogData02"
        Me.lbl_AnalogData02.Size = New System.Drawing.Size(71, 20)
        Me.lbl_AnalogData02.TabIndex = 4
        Me.lbl_AnalogData02.Text = "Table(2)"
        '
        'lbl_AnalogData03
        '
        Me.lbl_AnalogData03.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lbl_AnalogData03.AutoSize = True
        Me.lbl_AnalogData03.Location = New System.Drawing.Point(4, 119)
        Me.lbl_AnalogData03.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_AnalogData03.Name = "lbl_AnalogData03"
        Me.lbl_AnalogData03.Size = New System.Drawing.Size(71, 20)
        Me.lbl_AnalogData03.TabIndex = 6
        Me.lbl_AnalogData03.Text = "Table(3)"
        '
        'nud_Table0
        '
        Me.nud_Table0.Dock = System.Windows.Forms.DockStyle.Fill
        Me.nud_Table0.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nud_Table0.Location = New System.Drawing.Point(131, 6)
        Me.nud_Table0.Margin = New System.Windows.Forms.Padding(7, 6, 7, 6)
        Me.nud_Table0.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.nud_Table0.Name = "nud_Table0"
        Me.nud_Table0.Size = New System.Drawing.Size(162, 26)
        Me.nud_Table0.TabIndex = 1
        Me.nud_Table0.Tag = "0"
        '
        'nud_Table1
        '
        Me.nud_Table1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.nud_Table1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nud_Table1.Location = New System.Drawing.Point(131, 43)
        Me.nud_Table1.Margin = New System.Windows.Forms.Padding(7, 6, 7, 6)
        Me.nud_Table1.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.nud_Table1.Name = "nud_Table1"
        Me.nud_Table1.Size = New System.Drawing.Size(162, 26)
        Me.nud_Table1.TabIndex = 3
        Me.nud_Table1.Tag = "1"
        '
        'nud_Table2
        '
        Me.nud_Table2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.nud_Table2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nud_Table2.Location = New System.Drawing.Point(131, 80)
        Me.nud_Table2.Margin = New System.Windows.Forms.Padding(7, 6, 7, 6)
        Me.nud_Table2.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.nud_Table2.Name = "nud_Table2"
        Me.nud_Table2.Size = New System.Drawing.Size(162, 26)
        Me.nud_Table2.TabIndex = 5
        Me.nud_Table2.Tag = "2"
        '
        'nud_Table3
        '
        Me.nud_Table3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.nud_Table3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nud_Table3.Location = New System.Drawing.Point(131, 117)
        Me.nud_Table3.Margin = New System.Windows.Forms.Padding(7, 6, 7, 6)
        Me.nud_Table3.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.nud_Table3.Name = "nud_Table3"
        Me.nud_Table3.Size = New System.Drawing.Size(162, 26)
        Me.nud_Table3.TabIndex = 7
        Me.nud_Table3.Tag = "3"
        '
        'nud_Table4
        '
        Me.nud_Table4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.nud_Table4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nud_Table4.Location = New System.Drawing.Point(131, 154)
        Me.nud_Table4.Margin = New System.Windows.Forms.Padding(7, 6, 7, 6)
        Me.nud_Table4.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.nud_Table4.Name = "nud_Table4"
        Me.nud_Table4.Size = New System.Drawing.Size(162, 26)
        Me.nud_Table4.TabIndex = 9
        Me.nud_Table4.Tag = "4"
        '
        'nud_Table5
        '
        Me.nud_Table5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.nud_Table5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nud_Table5.Location = New System.Drawing.Point(131, 191)
        Me.nud_Table5.Margin = New System.Windows.Forms.Padding(7, 6, 7, 6)
        Me.nud_Table5.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.nud_Table5.Name = "nud_Table5"
        Me.nud_Table5.Size = New System.Drawing.Size(162, 26)
        Me.nud_Table5.TabIndex = 11
        Me.nud_Table5.Tag = "5"
        '
        'nud_Table6
        '
        Me.nud_Table6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.nud_Table6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nud_Table6.Location = New System.Drawing.Point(131, 228)
        Me.nud_Table6.Margin = New System.Windows.Forms.Padding(7, 6, 7, 6)
        Me.nud_Table6.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.nud_Table6.Name = "nud_Table6"
        Me.nud_Table6.Size = New System.Drawing.Size(162, 26)
        Me.nud_Table6.TabIndex = 13
        Me.nud_Table6.Tag = "6"
        '
        'nud_Table7
        '
        Me.nud_Table7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.nud_Table7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nud_Table7.Location = New System.Drawing.Point(131, 265)
        Me.nud_Table7.Margin = New System.Windows.Forms.Padding(7, 6, 7, 6)
        Me.nud_Table7.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.nud_Table7.Name = "nud_Table7"
        Me.nud_Table7.Size = New System.Drawing.Size(162, 26)
        Me.nud_Table7.TabIndex = 15
        Me.nud_Table7.Tag = "7"
        '
        'nud_Table8
        '
        Me.nud_Table8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.nud_Table8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nud_Table8.Location = New System.Drawing.Point(131, 302)
        Me.nud_Table8.Margin = New System.Windows.Forms.Padding(7, 6, 7, 6)
        Me.nud_Table8.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.nud_Table8.Name = "nud_Table8"
        Me.nud_Table8.Size = New System.Drawing.Size(162, 26)
        Me.nud_Table8.TabIndex = 17
        Me.nud_Table8.Tag = "8"
        '
        'nud_Table9
        '
        Me.nud_Table9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.nud_Table9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nud_Table9.Location = New System.Drawing.Point(131, 339)
        Me.nud_Table9.Margin = New System.Windows.Forms.Padding(7, 6, 7, 6)
        Me.nud_Table9.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.nud_Table9.Name = "nud_Table9"
        Me.nud_Table9.Size = New System.Drawing.Size(162, 26)
        Me.nud_Table9.TabIndex = 19
        Me.nud_Table9.Tag = "9"
        '
        'nud_Table10
        '
        Me.nud_Table10.Dock = System.Windows.Forms.DockStyle.Fill
        Me.nud_Table10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nud_Table10.Location = New System.Drawing.Point(131, 376)
        Me.nud_Table10.Margin = New System.Windows.Forms.Padding(7, 6, 7, 6)
        Me.nud_Table10.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.nud_Table10.Name = "nud_Table10"
        Me.nud_Table10.Size = New System.Drawing.Size(162, 26)
        Me.nud_Table10.TabIndex = 21
        Me.nud_Table10.Tag = "10"
        '
        'lbl_AnalogDataMax
        '
        Me.lbl_AnalogDataMax.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lbl_AnalogDataMax.AutoSize = True
        Me.lbl_AnalogDataMax.Location = New System.Drawing.Point(304, 378)
        Me.lbl_AnalogDataMax.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_AnalogDataMax.Name = "lbl_AnalogDataMax"
        Me.lbl_AnalogDataMax.Size = New System.Drawing.Size(40, 20)
        Me.lbl_AnalogDataMax.TabIndex = 23
        Me.lbl_AnalogDataMax.Text = "Max"
        '
        'lbl_AnalogDataMin
        '
        Me.lbl_AnalogDataMin.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lbl_AnalogDataMin.AutoSize = True
        Me.lbl_AnalogDataMin.Location = New System.Drawing.Point(304, 8)
        Me.lbl_AnalogDataMin.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_AnalogDataMin.Name = "lbl_AnalogDataMin"
        Me.lbl_AnalogDataMin.Size = New System.Drawing.Size(36, 20)
        Me.lbl_AnalogDataMin.TabIndex = 22
        Me.lbl_AnalogDataMin.Text = "Min"
        '
        'lbl_AnalogData10
        '
        Me.lbl_AnalogData10.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lbl_AnalogData10.AutoSize = True
        Me.lbl_AnalogData10.Location = New System.Drawing.Point(4, 378)
        Me.lbl_AnalogData10.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_AnalogData10.Name = "lbl_AnalogData10"
        Me.lbl_AnalogData10.Size = New System.Drawing.Size(80, 20)
        Me.lbl_AnalogData10.TabIndex = 20
        Me.lbl_AnalogData10.Text = "Table(10)"
        '
        'lbl_AnalogData04
        '
        Me.lbl_AnalogData04.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lbl_AnalogData04.AutoSize = True
        Me.lbl_AnalogData04.Location = New System.Drawing.Point(4, 156)
        Me.lbl_AnalogData04.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_AnalogData04.Name = "lbl_AnalogData04"
        Me.lbl_AnalogData04.Size = New System.Drawing.Size(71, 20)
        Me.lbl_AnalogData04.TabIndex = 8
        Me.lbl_AnalogData04.Text = "Table(4)"
        '
        'lbl_AnalogData09
        '
        Me.lbl_AnalogData09.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lbl_AnalogData09.AutoSize = True
        Me.lbl_AnalogData09.Location = New System.Drawing.Point(4, 341)
        Me.lbl_AnalogData09.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_AnalogData09.Name = "lbl_AnalogData09"
        Me.lbl_AnalogData09.Size = New System.Drawing.Size(71, 20)
        Me.lbl_AnalogData09.TabIndex = 18
        Me.lbl_AnalogData09.Text = "Table(9)"
        '
        'lbl_AnalogData08
        '
        Me.lbl_AnalogData08.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lbl_AnalogData08.AutoSize = True
        Me.lbl_AnalogData08.Location = New System.Drawing.Point(4, 304)
        Me.lbl_AnalogData08.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_AnalogData08.Name = "lbl_AnalogData08"
        Me.lbl_AnalogData08.Size = New System.Drawing.Size(71, 20)
        Me.lbl_AnalogData08.TabIndex = 16
        Me.lbl_AnalogData08.Text = "Table(8)"
        '
        'lbl_AnalogData05
        '
        Me.lbl_AnalogData05.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lbl_AnalogData05.AutoSize = True
        Me.lbl_AnalogData05.Location = New System.Drawing.Point(4, 193)
        Me.lbl_AnalogData05.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_AnalogData05.Name = "lbl_AnalogData05"
        Me.lbl_AnalogData05.Size = New System.Drawing.Size(71, 20)
        Me.lbl_AnalogData05.TabIndex = 10
        Me.lbl_AnalogData05.Text = "Table(5)"
        '
        'lbl_AnalogData07
        '
        Me.lbl_AnalogData07.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lbl_AnalogData07.AutoSize = True
        Me.lbl_AnalogData07.Location = New System.Drawing.Point(4, 267)
        Me.lbl_AnalogData07.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_AnalogData07.Name = "lbl_AnalogData07"
        Me.lbl_AnalogData07.Size = New System.Drawing.Size(71, 20)
        Me.lbl_AnalogData07.TabIndex = 14
        Me.lbl_AnalogData07.Text = "Table(7)"
        '
        'lbl_AnalogData06
        '
        Me.lbl_AnalogData06.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lbl_AnalogData06.AutoSize = True
        Me.lbl_AnalogData06.Location = New System.Drawing.Point(4, 230)
        Me.lbl_AnalogData06.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_AnalogData06.Name = "lbl_AnalogData06"
        Me.lbl_AnalogData06.Size = New System.Drawing.Size(71, 20)
        Me.lbl_AnalogData06.TabIndex = 12
        Me.lbl_AnalogData06.Text = "Table(6)"
        '
        'GRB_adjusmentView
        '
        Me.GRB_adjusmentView.BackColor = System.Drawing.Color.White
        Me.GRB_adjusmentView.Controls.Add(Me.chr_InputConversion)
        Me.GRB_adjusmentView.Controls.Add(Me.PIB_Intellisensor)
        Me.GRB_adjusmentView.Controls.Add(Me.chb_InvertSlope)
        Me.GRB_adjusmentView.Location = New System.Drawing.Point(360, 4)
        Me.GRB_adjusmentView.Margin = New System.Windows.Forms.Padding(4)
        Me.GRB_adjusmentView.Name = "GRB_adjusmentView"
        Me.GRB_adjusmentView.Padding = New System.Windows.Forms.Padding(4)
        Me.tlp_AnalogDataTable.SetRowSpan(Me.GRB_adjusmentView, 11)
        Me.GRB_adjusmentView.Size = New System.Drawing.Size(658, 399)
        Me.GRB_adjusmentView.TabIndex = 27
        Me.GRB_adjusmentView.TabStop = False
        Me.GRB_adjusmentView.Text = "Input Conversion"
        '
        'chr_InputConversion
        '
        ChartArea3.AxisX.MajorGrid.Enabled = False
        ChartArea3.AxisX.Maximum = 10.0R
        ChartArea3.AxisX.Minimum = 0.0R
        ChartArea3.AxisX.MinorTickMark.Enabled = True
        ChartArea3.AxisX.ScaleView.SmallScrollSize = 20.0R
        ChartArea3.AxisX.Title = "Input Points"
        ChartArea3.AxisX2.Crossing = Double.MinValue
        CustomLabel3.Text = "Dario"
        ChartArea3.AxisX2.CustomLabels.Add(CustomLabel3)
        ChartArea3.AxisY.LineWidth = 0
        ChartArea3.AxisY.Maximum = 100.0R
        ChartArea3.AxisY.Minimum = 0.0R
        ChartArea3.AxisY.MinorTickMark.Enabled = True
        ChartArea3.AxisY.Title = "Scale Conversion"
        ChartArea3.Name = "ChartArea1"
        Me.chr_InputConversion.ChartAreas.Add(ChartArea3)
        Me.chr_InputConversion.Location = New System.Drawing.Point(7, 26)
        Me.chr_InputConversion.Name = "chr_InputConversion"
        Series3.BorderWidth = 2
        Series3.ChartArea = "ChartArea1"
        Series3.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series3.Color = System.Drawing.Color.Red
        Series3.IsVisibleInLegend = False
        Series3.Name = "Series1"
        DataPoint1.Color = System.Drawing.Color.Blue
        DataPoint1.MarkerColor = System.Drawing.Color.Green
        DataPoint1.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Circle
        DataPoint2.Color = System.Drawing.Color.Red
        DataPoint2.MarkerColor = System.Drawing.Color.Green
        DataPoint2.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Circle
        DataPoint3.Color = System.Drawing.Color.Blue
        DataPoint3.MarkerColor = System.Drawing.Color.Green
        DataPoint3.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Circle
        DataPoint4.Color = System.Drawing.Color.Red
        DataPoint4.MarkerColor = System.Drawing.Color.Green
        DataPoint4.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Circle
        DataPoint5.Color = System.Drawing.Color.Blue
        DataPoint5.MarkerColor = System.Drawing.Color.Green
        DataPoint5.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Circle
        DataPoint6.Color = System.Drawing.Color.Red
        DataPoint6.MarkerColor = System.Drawing.Color.Green
        DataPoint6.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Circle
        DataPoint7.Color = System.Drawing.Color.Blue
        DataPoint7.MarkerColor = System.Drawing.Color.Green
        DataPoint7.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Circle
        DataPoint8.Color = System.Drawing.Color.Red
        DataPoint8.MarkerColor = System.Drawing.Color.Green
        DataPoint8.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Circle
        DataPoint9.Color = System.Drawing.Color.Blue
        DataPoint9.MarkerColor = System.Drawing.Color.Green
        DataPoint9.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Circle
        DataPoint10.Color = System.Drawing.Color.Red
        DataPoint10.MarkerColor = System.Drawing.Color.Green
        DataPoint10.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Circle
        DataPoint11.Color = System.Drawing.Color.Blue
        DataPoint11.MarkerColor = System.Drawing.Color.Green
        DataPoint11.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Circle
        Series3.Points.Add(DataPoint1)
        Series3.Points.Add(DataPoint2)
        Series3.Points.Add(DataPoint3)
        Series3.Points.Add(DataPoint4)
        Series3.Points.Add(DataPoint5)
        Series3.Points.Add(DataPoint6)
        Series3.Points.Add(DataPoint7)
        Series3.Points.Add(DataPoint8)
        Series3.Points.Add(DataPoint9)
        Series3.Points.Add(DataPoint10)
        Series3.Points.Add(DataPoint11)
        Me.chr_InputConversion.Series.Add(Series3)
        Me.chr_InputConversion.Size = New System.Drawing.Size(544, 353)
        Me.chr_InputConversion.TabIndex = 5
        Me.chr_InputConversion.Text = "Chart1"
        '
        'PIB_Intellisensor
        '
        Me.PIB_Intellisensor.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.PIB_Intellisensor.InitialImage = Nothing
        Me.PIB_Intellisensor.Location = New System.Drawing.Point(960, 26)
        Me.PIB_Intellisensor.Margin = New System.Windows.Forms.Padding(4)
        Me.PIB_Intellisensor.Name = "PIB_Intellisensor"
        Me.PIB_Intellisensor.Size = New System.Drawing.Size(141, 422)
        Me.PIB_Intellisensor.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PIB_Intellisensor.TabIndex = 3
        Me.PIB_Intellisensor.TabStop = False
        '
        'chb_InvertSlope
        '
        Me.chb_InvertSlope.Appearance = System.Windows.Forms.Appearance.Button
        Me.chb_InvertSlope.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.chb_InvertSlope.ImageIndex = 0
        Me.chb_InvertSlope.ImageList = Me.iml_Slope
        Me.chb_InvertSlope.Location = New System.Drawing.Point(557, 37)
        Me.chb_InvertSlope.Name = "chb_InvertSlope"
        Me.chb_InvertSlope.Size = New System.Drawing.Size(94, 28)
        Me.chb_InvertSlope.TabIndex = 28
        Me.chb_InvertSlope.Text = "Slope"
        Me.chb_InvertSlope.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chb_InvertSlope.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.chb_InvertSlope.UseVisualStyleBackColor = True
        '
        'iml_Slope
        '
        Me.iml_Slope.ImageStream = CType(resources.GetObject("iml_Slope.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.iml_Slope.TransparentColor = System.Drawing.Color.Transparent
        Me.iml_Slope.Images.SetKeyName(0, "+.png")
        Me.iml_Slope.Images.SetKeyName(1, "-.png")
        '
        'lbl_SelectInput
        '
        Me.lbl_SelectInput.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbl_SelectInput.Location = New System.Drawing.Point(471, 0)
        Me.lbl_SelectInput.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_SelectInput.Name = "lbl_SelectInput"
        Me.lbl_SelectInput.Size = New System.Drawing.Size(61, 34)
        Me.lbl_SelectInput.TabIndex = 2
        Me.lbl_SelectInput.Text = "Select"
        Me.lbl_SelectInput.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tpg_SPN
        '
        Me.tpg_SPN.BackColor = System.Drawing.Color.Transparent
        Me.tpg_SPN.Controls.Add(Me.gbxData)
        Me.tpg_SPN.Location = New System.Drawing.Point(4, 29)
        Me.tpg_SPN.Margin = New System.Windows.Forms.Padding(4)
        Me.tpg_SPN.Name = "tpg_SPN"
        Me.tpg_SPN.Padding = New System.Windows.Forms.Padding(4)
        Me.tpg_SPN.Size = New System.Drawing.Size(1081, 609)
        Me.tpg_SPN.TabIndex = 2
        Me.tpg_SPN.Text = "SPN"
        '
        'gbxData
        '
        Me.gbxData.Controls.Add(Me.GB_Screen)
        Me.gbxData.Controls.Add(Me.tlpData)
        Me.gbxData.Dock = System.Windows.Forms.DockStyle.Top
        Me.gbxData.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbxData.Location = New System.Drawing.Point(4, 4)
        Me.gbxData.Margin = New System.Windows.Forms.Padding(4)
        Me.gbxData.Name = "gbxData"
        Me.gbxData.Padding = New System.Windows.Forms.Padding(4)
        Me.gbxData.Size = New System.Drawing.Size(1073, 597)
        Me.gbxData.TabIndex = 0
        Me.gbxData.TabStop = False
        Me.gbxData.Text = "Data"
        '
        'GB_Screen
        '
        Me.GB_Screen.Controls.Add(Me.tlp_Screen)
        Me.GB_Screen.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GB_Screen.Location = New System.Drawing.Point(509, 20)
        Me.GB_Screen.Margin = New System.Windows.Forms.Padding(4)
        Me.GB_Screen.Name = "GB_Screen"
        Me.GB_Screen.Padding = New System.Windows.Forms.Padding(4)
        Me.GB_Screen.Size = New System.Drawing.Size(557, 577)
        Me.GB_Screen.TabIndex = 3
        Me.GB_Screen.TabStop = False
        Me.GB_Screen.Text = "Screen"
        '
        'tlp_Screen
        '
        Me.tlp_Screen.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.tlp_Screen.ColumnCount = 4
        Me.tlp_Screen.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 103.0!))
        Me.tlp_Screen.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 167.0!))
        Me.tlp_Screen.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 116.0!))
        Me.tlp_Screen.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 372.0!))
        Me.tlp_Screen.Controls.Add(Me.chb_Visible, 3, 0)
        Me.tlp_Screen.Controls.Add(Me.cmb_UnitType, 1, 5)
        Me.tlp_Screen.Controls.Add(Me.cmb_RoundOff, 1, 4)
        Me.tlp_Screen.Controls.Add(Me.lbl_ScreenUnits, 0, 5)
        Me.tlp_Screen.Controls.Add(Me.lbl_ScreenName, 0, 0)
        Me.tlp_Screen.Controls.Add(Me.pnl_WarningLights, 0, 7)
        Me.tlp_Screen.Controls.Add(Me.nud_BgMax, 3, 3)
        Me.tlp_Screen.Controls.Add(Me.lbl_ScreenRoundOff, 0, 4)
        Me.tlp_Screen.Controls.Add(Me.pib_Icon, 1, 1)
        Me.tlp_Screen.Controls.Add(Me.lbl_ScreenIcon, 0, 1)
        Me.tlp_Screen.Controls.Add(Me.lbl_BgMax, 2, 3)
        Me.tlp_Screen.Controls.Add(Me.nud_BgMin, 3, 2)
        Me.tlp_Screen.Controls.Add(Me.Panel2, 1, 2)
        Me.tlp_Screen.Controls.Add(Me.lbl_BgMin, 2, 2)
        Me.tlp_Screen.Controls.Add(Me.Panel3, 0, 2)
        Me.tlp_Screen.Controls.Add(Me.Panel4, 1, 0)
        Me.tlp_Screen.Controls.Add(Me.Panel5, 2, 5)
        Me.tlp_Screen.Controls.Add(Me.Panel6, 2, 4)
        Me.tlp_Screen.Controls.Add(Me.Panel8, 2, 1)
        Me.tlp_Screen.Controls.Add(Me.lbl_WL_WarningLights, 0, 6)
        Me.tlp_Screen.Location = New System.Drawing.Point(8, 23)
        Me.tlp_Screen.Margin = New System.Windows.Forms.Padding(4)
        Me.tlp_Screen.Name = "tlp_Screen"
        Me.tlp_Screen.RowCount = 11
        Me.tlp_Screen.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 37.0!))
        Me.tlp_Screen.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 62.0!))
        Me.tlp_Screen.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 37.0!))
        Me.tlp_Screen.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 37.0!))
        Me.tlp_Screen.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 37.0!))
        Me.tlp_Screen.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 37.0!))
        Me.tlp_Screen.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 24.0!))
        Me.tlp_Screen.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 27.0!))
        Me.tlp_Screen.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.tlp_Screen.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.tlp_Screen.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.tlp_Screen.Size = New System.Drawing.Size(549, 546)
        Me.tlp_Screen.TabIndex = 1
        '
        'chb_Visible
        '
        Me.chb_Visible.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.chb_Visible.Location = New System.Drawing.Point(394, 6)
        Me.chb_Visible.Margin = New System.Windows.Forms.Padding(4)
        Me.chb_Visible.Name = "chb_Visible"
        Me.chb_Visible.Padding = New System.Windows.Forms.Padding(4, 0, 0, 0)
        Me.chb_Visible.Size = New System.Drawing.Size(96, 27)
        Me.chb_Visible.TabIndex = 2
        Me.chb_Visible.Text = "Visible"
        Me.chb_Visible.UseVisualStyleBackColor = True
        '
        'cmb_UnitType
        '
        Me.cmb_UnitType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_UnitType.FormattingEnabled = True
        Me.cmb_UnitType.Items.AddRange(New Object() {"Text", "Temperature ºC", "Pressure KPa"})
        Me.cmb_UnitType.Location = New System.Drawing.Point(109, 220)
        Me.cmb_UnitType.Margin = New System.Windows.Forms.Padding(4)
        Me.cmb_UnitType.Name = "cmb_UnitType"
        Me.cmb_UnitType.Size = New System.Drawing.Size(155, 28)
        Me.cmb_UnitType.TabIndex = 15
        '
        'cmb_RoundOff
        '
        Me.cmb_RoundOff.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_RoundOff.FormattingEnabled = True
        Me.cmb_RoundOff.Items.AddRange(New Object() {"1000", "100", "50", "10", "5", "1", "0.5", "0.1", "0.05", "0.01", "0.001"})
        Me.cmb_RoundOff.Location = New System.Drawing.Point(109, 182)
        Me.cmb_RoundOff.Margin = New System.Windows.Forms.Padding(4)
        Me.cmb_RoundOff.Name = "cmb_RoundOff"
        Me.cmb_RoundOff.Size = New System.Drawing.Size(155, 28)
        Me.cmb_RoundOff.TabIndex = 12
        '
        'lbl_ScreenUnits
        '
        Me.lbl_ScreenUnits.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lbl_ScreenUnits.AutoSize = True
        Me.lbl_ScreenUnits.Location = New System.Drawing.Point(5, 224)
        Me.lbl_ScreenUnits.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_ScreenUnits.Name = "lbl_ScreenUnits"
        Me.lbl_ScreenUnits.Size = New System.Drawing.Size(53, 20)
        Me.lbl_ScreenUnits.TabIndex = 14
        Me.lbl_ScreenUnits.Text = "Units:"
        '
        'lbl_ScreenName
        '
        Me.lbl_ScreenName.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lbl_ScreenName.AutoSize = True
        Me.lbl_ScreenName.Location = New System.Drawing.Point(5, 9)
        Me.lbl_ScreenName.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_ScreenName.Name = "lbl_ScreenName"
        Me.lbl_ScreenName.Size = New System.Drawing.Size(58, 20)
        Me.lbl_ScreenName.TabIndex = 0
        Me.lbl_ScreenName.Text = "Name:"
        '
        'pnl_WarningLights
        '
        Me.pnl_WarningLights.BackColor = System.Drawing.SystemColors.Control
        Me.tlp_Screen.SetColumnSpan(Me.pnl_WarningLights, 6)
        Me.pnl_WarningLights.Controls.Add(Me.tlp_WarningLights)
        Me.pnl_WarningLights.Location = New System.Drawing.Point(1, 279)
        Me.pnl_WarningLights.Margin = New System.Windows.Forms.Padding(0)
        Me.pnl_WarningLights.Name = "pnl_WarningLights"
        Me.tlp_Screen.SetRowSpan(Me.pnl_WarningLights, 4)
        Me.pnl_WarningLights.Size = New System.Drawing.Size(546, 266)
        Me.pnl_WarningLights.TabIndex = 26
        '
        'tlp_WarningLights
        '
        Me.tlp_WarningLights.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.tlp_WarningLights.ColumnCount = 3
        Me.tlp_WarningLights.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33223!))
        Me.tlp_WarningLights.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33224!))
        Me.tlp_WarningLights.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33554!))
        Me.tlp_WarningLights.Controls.Add(Me.lbl_WL_Hysteresis, 0, 3)
        Me.tlp_WarningLights.Controls.Add(Me.cmb_LED01, 0, 2)
        Me.tlp_WarningLights.Controls.Add(Me.pnl_LEDzones01, 0, 1)
        Me.tlp_WarningLights.Controls.Add(Me.cmb_LED02, 1, 2)
        Me.tlp_WarningLights.Controls.Add(Me.cmb_LED03, 2, 2)
        Me.tlp_WarningLights.Controls.Add(Me.pnl_WL_Thresholds, 0, 0)
        Me.tlp_WarningLights.Controls.Add(Me.pnl_LEDzones02, 1, 1)
        Me.tlp_WarningLights.Controls.Add(Me.pnl_LEDzones03, 2, 1)
        Me.tlp_WarningLights.Controls.Add(Me.pnl_Histeresys, 1, 3)
        Me.tlp_WarningLights.Location = New System.Drawing.Point(3, 3)
        Me.tlp_WarningLights.Name = "tlp_WarningLights"
        Me.tlp_WarningLights.RowCount = 4
        Me.tlp_WarningLights.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 32.0!))
        Me.tlp_WarningLights.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 15.0!))
        Me.tlp_WarningLights.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.tlp_WarningLights.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 32.0!))
        Me.tlp_WarningLights.Size = New System.Drawing.Size(540, 122)
        Me.tlp_WarningLights.TabIndex = 0
        '
        'lbl_WL_Hysteresis
        '
        Me.lbl_WL_Hysteresis.BackColor = System.Drawing.SystemColors.Control
        Me.lbl_WL_Hysteresis.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbl_WL_Hysteresis.Location = New System.Drawing.Point(4, 86)
        Me.lbl_WL_Hysteresis.Name = "lbl_WL_Hysteresis"
        Me.lbl_WL_Hysteresis.Size = New System.Drawing.Size(172, 35)
        Me.lbl_WL_Hysteresis.TabIndex = 24
        Me.lbl_WL_Hysteresis.Text = "Hysteresis"
        Me.lbl_WL_Hysteresis.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmb_LED01
        '
        Me.cmb_LED01.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.cmb_LED01.BackColor = System.Drawing.Color.Black
        Me.cmb_LED01.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmb_LED01.DropDownHeight = 200
        Me.cmb_LED01.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_LED01.DropDownWidth = 130
        Me.cmb_LED01.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmb_LED01.ForeColor = System.Drawing.SystemColors.Window
        Me.cmb_LED01.FormattingEnabled = True
        Me.cmb_LED01.IntegralHeight = False
        Me.cmb_LED01.ItemHeight = 18
        Me.cmb_LED01.Items.AddRange(New Object() {"Not Used", "Off", "Green", "Amber", "Red"})
        Me.cmb_LED01.Location = New System.Drawing.Point(63, 55)
        Me.cmb_LED01.Margin = New System.Windows.Forms.Padding(4)
        Me.cmb_LED01.Name = "cmb_LED01"
        Me.cmb_LED01.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmb_LED01.Size = New System.Drawing.Size(53, 24)
        Me.cmb_LED01.TabIndex = 27
        Me.cmb_LED01.Tag = "0"
        '
        'pnl_LEDzones01
        '
        Me.pnl_LEDzones01.BackColor = System.Drawing.Color.Gray
        Me.pnl_LEDzones01.Location = New System.Drawing.Point(1, 34)
        Me.pnl_LEDzones01.Margin = New System.Windows.Forms.Padding(0)
        Me.pnl_LEDzones01.Name = "pnl_LEDzones01"
        Me.pnl_LEDzones01.Size = New System.Drawing.Size(178, 15)
        Me.pnl_LEDzones01.TabIndex = 25
        '
        'cmb_LED02
        '
        Me.cmb_LED02.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.cmb_LED02.BackColor = System.Drawing.Color.Black
        Me.cmb_LED02.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmb_LED02.DropDownHeight = 200
        Me.cmb_LED02.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_LED02.DropDownWidth = 130
        Me.cmb_LED02.Enabled = False
        Me.cmb_LED02.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmb_LED02.ForeColor = System.Drawing.SystemColors.Window
        Me.cmb_LED02.FormattingEnabled = True
        Me.cmb_LED02.IntegralHeight = False
        Me.cmb_LED02.ItemHeight = 18
        Me.cmb_LED02.Items.AddRange(New Object() {"Not Used", "Off", "Green", "Amber", "Red"})
        Me.cmb_LED02.Location = New System.Drawing.Point(242, 55)
        Me.cmb_LED02.Margin = New System.Windows.Forms.Padding(4)
        Me.cmb_LED02.Name = "cmb_LED02"
        Me.cmb_LED02.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmb_LED02.Size = New System.Drawing.Size(53, 24)
        Me.cmb_LED02.TabIndex = 27
        Me.cmb_LED02.Tag = "1"
        '
        'cmb_LED03
        '
        Me.cmb_LED03.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.cmb_LED03.BackColor = System.Drawing.Color.Black
        Me.cmb_LED03.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmb_LED03.DropDownHeight = 200
        Me.cmb_LED03.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_LED03.DropDownWidth = 130
        Me.cmb_LED03.Enabled = False
        Me.cmb_LED03.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmb_LED03.ForeColor = System.Drawing.SystemColors.Window
        Me.cmb_LED03.FormattingEnabled = True
        Me.cmb_LED03.IntegralHeight = False
        Me.cmb_LED03.ItemHeight = 18
        Me.cmb_LED03.Items.AddRange(New Object() {"Not Used", "Off", "Green", "Amber", "Red"})
        Me.cmb_LED03.Location = New System.Drawing.Point(422, 55)
        Me.cmb_LED03.Margin = New System.Windows.Forms.Padding(4)
        Me.cmb_LED03.Name = "cmb_LED03"
        Me.cmb_LED03.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmb_LED03.Size = New System.Drawing.Size(53, 24)
        Me.cmb_LED03.TabIndex = 27
        Me.cmb_LED03.Tag = "2"
        '
        'pnl_WL_Thresholds
        '
        Me.pnl_WL_Thresholds.BackColor = System.Drawing.SystemColors.Control
        Me.tlp_WarningLights.SetColumnSpan(Me.pnl_WL_Thresholds, 3)
        Me.pnl_WL_Thresholds.Controls.Add(Me.lbl_WL_Thresholds)
        Me.pnl_WL_Thresholds.Controls.Add(Me.nud_Thr2)
        Me.pnl_WL_Thresholds.Controls.Add(Me.nud_Thr1)
        Me.pnl_WL_Thresholds.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnl_WL_Thresholds.Location = New System.Drawing.Point(1, 1)
        Me.pnl_WL_Thresholds.Margin = New System.Windows.Forms.Padding(0)
        Me.pnl_WL_Thresholds.Name = "pnl_WL_Thresholds"
        Me.pnl_WL_Thresholds.Size = New System.Drawing.Size(538, 32)
        Me.pnl_WL_Thresholds.TabIndex = 25
        '
        'lbl_WL_Thresholds
        '
        Me.lbl_WL_Thresholds.BackColor = System.Drawing.SystemColors.Control
        Me.lbl_WL_Thresholds.Location = New System.Drawing.Point(4, 3)
        Me.lbl_WL_Thresholds.Name = "lbl_WL_Thresholds"
        Me.lbl_WL_Thresholds.Size = New System.Drawing.Size(101, 26)
        Me.lbl_WL_Thresholds.TabIndex = 24
        Me.lbl_WL_Thresholds.Text = "Thresholds"
        Me.lbl_WL_Thresholds.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'nud_Thr2
        '
        Me.nud_Thr2.Enabled = False
        Me.nud_Thr2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nud_Thr2.Location = New System.Drawing.Point(305, 2)
        Me.nud_Thr2.Margin = New System.Windows.Forms.Padding(8, 7, 8, 7)
        Me.nud_Thr2.Maximum = New Decimal(New Integer() {65535, 0, 0, 0})
        Me.nud_Thr2.Name = "nud_Thr2"
        Me.nud_Thr2.Size = New System.Drawing.Size(100, 26)
        Me.nud_Thr2.TabIndex = 5
        Me.nud_Thr2.Tag = 0
        Me.nud_Thr2.Value = New Decimal(New Integer() {3000, 0, 0, 0})
        '
        'nud_Thr1
        '
        Me.nud_Thr1.Enabled = False
        Me.nud_Thr1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nud_Thr1.Location = New System.Drawing.Point(125, 2)
        Me.nud_Thr1.Margin = New System.Windows.Forms.Padding(8, 7, 8, 7)
        Me.nud_Thr1.Maximum = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nud_Thr1.Name = "nud_Thr1"
        Me.nud_Thr1.Size = New System.Drawing.Size(100, 26)
        Me.nud_Thr1.TabIndex = 4
        Me.nud_Thr1.Tag = 0
        '
        'pnl_LEDzones02
        '
        Me.pnl_LEDzones02.BackColor = System.Drawing.Color.Gray
        Me.pnl_LEDzones02.Location = New System.Drawing.Point(180, 34)
        Me.pnl_LEDzones02.Margin = New System.Windows.Forms.Padding(0)
        Me.pnl_LEDzones02.Name = "pnl_LEDzones02"
        Me.pnl_LEDzones02.Size = New System.Drawing.Size(178, 15)
        Me.pnl_LEDzones02.TabIndex = 25
        '
        'pnl_LEDzones03
        '
        Me.pnl_LEDzones03.BackColor = System.Drawing.Color.Gray
        Me.pnl_LEDzones03.Location = New System.Drawing.Point(359, 34)
        Me.pnl_LEDzones03.Margin = New System.Windows.Forms.Padding(0)
        Me.pnl_LEDzones03.Name = "pnl_LEDzones03"
        Me.pnl_LEDzones03.Size = New System.Drawing.Size(178, 15)
        Me.pnl_LEDzones03.TabIndex = 25
        '
        'pnl_Histeresys
        '
        Me.pnl_Histeresys.BackColor = System.Drawing.SystemColors.Control
        Me.tlp_WarningLights.SetColumnSpan(Me.pnl_Histeresys, 2)
        Me.pnl_Histeresys.Controls.Add(Me.nud_Histeresys)
        Me.pnl_Histeresys.Location = New System.Drawing.Point(180, 86)
        Me.pnl_Histeresys.Margin = New System.Windows.Forms.Padding(0)
        Me.pnl_Histeresys.Name = "pnl_Histeresys"
        Me.pnl_Histeresys.Size = New System.Drawing.Size(356, 35)
        Me.pnl_Histeresys.TabIndex = 25
        '
        'nud_Histeresys
        '
        Me.nud_Histeresys.Enabled = False
        Me.nud_Histeresys.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nud_Histeresys.Location = New System.Drawing.Point(35, 5)
        Me.nud_Histeresys.Margin = New System.Windows.Forms.Padding(8, 7, 8, 7)
        Me.nud_Histeresys.Maximum = New Decimal(New Integer() {65535, 0, 0, 0})
        Me.nud_Histeresys.Name = "nud_Histeresys"
        Me.nud_Histeresys.Size = New System.Drawing.Size(100, 26)
        Me.nud_Histeresys.TabIndex = 4
        Me.nud_Histeresys.Tag = 0
        Me.nud_Histeresys.Value = New Decimal(New Integer() {20, 0, 0, 0})
        '
        'nud_BgMax
        '
        Me.nud_BgMax.Enabled = False
        Me.nud_BgMax.Location = New System.Drawing.Point(394, 144)
        Me.nud_BgMax.Margin = New System.Windows.Forms.Padding(4)
        Me.nud_BgMax.Maximum = New Decimal(New Integer() {-1, -1, -1, 0})
        Me.nud_BgMax.Minimum = New Decimal(New Integer() {-1, -1, -1, -2147483648})
        Me.nud_BgMax.Name = "nud_BgMax"
        Me.nud_BgMax.Size = New System.Drawing.Size(149, 26)
        Me.nud_BgMax.TabIndex = 10
        Me.nud_BgMax.Tag = "0"
        Me.nud_BgMax.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'lbl_ScreenRoundOff
        '
        Me.lbl_ScreenRoundOff.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lbl_ScreenRoundOff.AutoSize = True
        Me.lbl_ScreenRoundOff.Location = New System.Drawing.Point(5, 186)
        Me.lbl_ScreenRoundOff.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_ScreenRoundOff.Name = "lbl_ScreenRoundOff"
        Me.lbl_ScreenRoundOff.Size = New System.Drawing.Size(90, 20)
        Me.lbl_ScreenRoundOff.TabIndex = 11
        Me.lbl_ScreenRoundOff.Text = "Round Off:"
        '
        'pib_Icon
        '
        Me.pib_Icon.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.pib_Icon.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.pib_Icon.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pib_Icon.Location = New System.Drawing.Point(157, 43)
        Me.pib_Icon.Margin = New System.Windows.Forms.Padding(4)
        Me.pib_Icon.Name = "pib_Icon"
        Me.pib_Icon.Size = New System.Drawing.Size(63, 54)
        Me.pib_Icon.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pib_Icon.TabIndex = 21
        Me.pib_Icon.TabStop = False
        '
        'lbl_ScreenIcon
        '
        Me.lbl_ScreenIcon.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lbl_ScreenIcon.AutoSize = True
        Me.lbl_ScreenIcon.Location = New System.Drawing.Point(5, 60)
        Me.lbl_ScreenIcon.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_ScreenIcon.Name = "lbl_ScreenIcon"
        Me.lbl_ScreenIcon.Size = New System.Drawing.Size(45, 20)
        Me.lbl_ScreenIcon.TabIndex = 3
        Me.lbl_ScreenIcon.Text = "Icon:"
        '
        'lbl_BgMax
        '
        Me.lbl_BgMax.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lbl_BgMax.AutoSize = True
        Me.lbl_BgMax.Enabled = False
        Me.lbl_BgMax.Location = New System.Drawing.Point(277, 148)
        Me.lbl_BgMax.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_BgMax.Name = "lbl_BgMax"
        Me.lbl_BgMax.Size = New System.Drawing.Size(45, 20)
        Me.lbl_BgMax.TabIndex = 9
        Me.lbl_BgMax.Text = "Max:"
        '
        'nud_BgMin
        '
        Me.nud_BgMin.Enabled = False
        Me.nud_BgMin.Location = New System.Drawing.Point(394, 106)
        Me.nud_BgMin.Margin = New System.Windows.Forms.Padding(4)
        Me.nud_BgMin.Maximum = New Decimal(New Integer() {-1, -1, -1, 0})
        Me.nud_BgMin.Minimum = New Decimal(New Integer() {-1, -1, -1, -2147483648})
        Me.nud_BgMin.Name = "nud_BgMin"
        Me.nud_BgMin.Size = New System.Drawing.Size(149, 26)
        Me.nud_BgMin.TabIndex = 8
        Me.nud_BgMin.Tag = "0"
        Me.nud_BgMin.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Panel2
        '
        Me.Panel2.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Panel2.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.Panel2.Controls.Add(Me.chb_Bargraph)
        Me.Panel2.Location = New System.Drawing.Point(105, 104)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel2.Name = "Panel2"
        Me.tlp_Screen.SetRowSpan(Me.Panel2, 2)
        Me.Panel2.Size = New System.Drawing.Size(167, 71)
        Me.Panel2.TabIndex = 6
        '
        'chb_Bargraph
        '
        Me.chb_Bargraph.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.chb_Bargraph.BackColor = System.Drawing.SystemColors.Control
        Me.chb_Bargraph.Location = New System.Drawing.Point(48, 23)
        Me.chb_Bargraph.Margin = New System.Windows.Forms.Padding(8, 0, 0, 0)
        Me.chb_Bargraph.Name = "chb_Bargraph"
        Me.chb_Bargraph.Size = New System.Drawing.Size(69, 23)
        Me.chb_Bargraph.TabIndex = 0
        Me.chb_Bargraph.Text = "Add"
        Me.chb_Bargraph.UseVisualStyleBackColor = False
        '
        'lbl_BgMin
        '
        Me.lbl_BgMin.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lbl_BgMin.AutoSize = True
        Me.lbl_BgMin.Enabled = False
        Me.lbl_BgMin.Location = New System.Drawing.Point(277, 110)
        Me.lbl_BgMin.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_BgMin.Name = "lbl_BgMin"
        Me.lbl_BgMin.Size = New System.Drawing.Size(41, 20)
        Me.lbl_BgMin.TabIndex = 7
        Me.lbl_BgMin.Text = "Min:"
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.SystemColors.Control
        Me.Panel3.Controls.Add(Me.lbl_Bargraph)
        Me.Panel3.Location = New System.Drawing.Point(1, 102)
        Me.Panel3.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel3.Name = "Panel3"
        Me.tlp_Screen.SetRowSpan(Me.Panel3, 2)
        Me.Panel3.Size = New System.Drawing.Size(103, 75)
        Me.Panel3.TabIndex = 5
        '
        'lbl_Bargraph
        '
        Me.lbl_Bargraph.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lbl_Bargraph.AutoSize = True
        Me.lbl_Bargraph.Location = New System.Drawing.Point(4, 28)
        Me.lbl_Bargraph.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_Bargraph.Name = "lbl_Bargraph"
        Me.lbl_Bargraph.Size = New System.Drawing.Size(78, 20)
        Me.lbl_Bargraph.TabIndex = 0
        Me.lbl_Bargraph.Text = "Bargraph"
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.SystemColors.Control
        Me.tlp_Screen.SetColumnSpan(Me.Panel4, 2)
        Me.Panel4.Controls.Add(Me.txt_Name)
        Me.Panel4.Location = New System.Drawing.Point(105, 1)
        Me.Panel4.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(284, 37)
        Me.Panel4.TabIndex = 1
        '
        'txt_Name
        '
        Me.txt_Name.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.txt_Name.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_Name.Location = New System.Drawing.Point(4, 5)
        Me.txt_Name.Margin = New System.Windows.Forms.Padding(4)
        Me.txt_Name.MaxLength = 20
        Me.txt_Name.Name = "txt_Name"
        Me.txt_Name.Size = New System.Drawing.Size(273, 26)
        Me.txt_Name.TabIndex = 0
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.SystemColors.Control
        Me.tlp_Screen.SetColumnSpan(Me.Panel5, 2)
        Me.Panel5.Controls.Add(Me.txt_Units)
        Me.Panel5.Location = New System.Drawing.Point(273, 216)
        Me.Panel5.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(271, 37)
        Me.Panel5.TabIndex = 16
        '
        'txt_Units
        '
        Me.txt_Units.Location = New System.Drawing.Point(4, 5)
        Me.txt_Units.Margin = New System.Windows.Forms.Padding(4)
        Me.txt_Units.MaxLength = 7
        Me.txt_Units.Name = "txt_Units"
        Me.txt_Units.Size = New System.Drawing.Size(265, 26)
        Me.txt_Units.TabIndex = 0
        '
        'Panel6
        '
        Me.Panel6.BackColor = System.Drawing.SystemColors.Control
        Me.tlp_Screen.SetColumnSpan(Me.Panel6, 2)
        Me.Panel6.Location = New System.Drawing.Point(273, 178)
        Me.Panel6.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(267, 37)
        Me.Panel6.TabIndex = 13
        '
        'Panel8
        '
        Me.Panel8.BackColor = System.Drawing.SystemColors.Control
        Me.tlp_Screen.SetColumnSpan(Me.Panel8, 2)
        Me.Panel8.Controls.Add(Me.btn_LoadImage)
        Me.Panel8.Controls.Add(Me.btn_ExportImage)
        Me.Panel8.Location = New System.Drawing.Point(273, 39)
        Me.Panel8.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(271, 62)
        Me.Panel8.TabIndex = 4
        '
        'btn_LoadImage
        '
        Me.btn_LoadImage.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.btn_LoadImage.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_LoadImage.Location = New System.Drawing.Point(27, 4)
        Me.btn_LoadImage.Margin = New System.Windows.Forms.Padding(4)
        Me.btn_LoadImage.Name = "btn_LoadImage"
        Me.btn_LoadImage.Size = New System.Drawing.Size(100, 54)
        Me.btn_LoadImage.TabIndex = 0
        Me.btn_LoadImage.Text = "Load Image"
        Me.btn_LoadImage.UseVisualStyleBackColor = True
        '
        'btn_ExportImage
        '
        Me.btn_ExportImage.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.btn_ExportImage.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_ExportImage.Location = New System.Drawing.Point(149, 4)
        Me.btn_ExportImage.Margin = New System.Windows.Forms.Padding(4)
        Me.btn_ExportImage.Name = "btn_ExportImage"
        Me.btn_ExportImage.Size = New System.Drawing.Size(100, 54)
        Me.btn_ExportImage.TabIndex = 1
        Me.btn_ExportImage.Text = "Export Image"
        Me.btn_ExportImage.UseVisualStyleBackColor = True
        '
        'lbl_WL_WarningLights
        '
        Me.lbl_WL_WarningLights.BackColor = System.Drawing.SystemColors.Control
        Me.tlp_Screen.SetColumnSpan(Me.lbl_WL_WarningLights, 4)
        Me.lbl_WL_WarningLights.Location = New System.Drawing.Point(5, 254)
        Me.lbl_WL_WarningLights.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_WL_WarningLights.Name = "lbl_WL_WarningLights"
        Me.lbl_WL_WarningLights.Size = New System.Drawing.Size(535, 24)
        Me.lbl_WL_WarningLights.TabIndex = 14
        Me.lbl_WL_WarningLights.Text = "Warning Lights"
        Me.lbl_WL_WarningLights.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tlpData
        '
        Me.tlpData.ColumnCount = 3
        Me.tlpData.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 136.0!))
        Me.tlpData.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 176.0!))
        Me.tlpData.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tlpData.Controls.Add(Me.lbl_SPN_Source, 0, 1)
        Me.tlpData.Controls.Add(Me.cmb_Source, 1, 1)
        Me.tlpData.Controls.Add(Me.cmb_SPN, 1, 0)
        Me.tlpData.Controls.Add(Me.lblSpnSelect, 0, 0)
        Me.tlpData.Controls.Add(Me.lbl_PGN, 0, 2)
        Me.tlpData.Controls.Add(Me.lbl_StartBit, 0, 3)
        Me.tlpData.Controls.Add(Me.lbl_Length, 0, 4)
        Me.tlpData.Controls.Add(Me.lbl_Factor, 0, 5)
        Me.tlpData.Controls.Add(Me.lbl_Offset, 0, 6)
        Me.tlpData.Controls.Add(Me.lbl_SA, 0, 7)
        Me.tlpData.Controls.Add(Me.chb_Requested, 2, 2)
        Me.tlpData.Controls.Add(Me.nud_Factor, 1, 5)
        Me.tlpData.Controls.Add(Me.nud_Offset, 1, 6)
        Me.tlpData.Controls.Add(Me.nud_SA, 1, 7)
        Me.tlpData.Controls.Add(Me.chb_Hex, 2, 0)
        Me.tlpData.Controls.Add(Me.nud_StartBit, 1, 3)
        Me.tlpData.Controls.Add(Me.nud_PGN, 1, 2)
        Me.tlpData.Controls.Add(Me.nud_Length, 1, 4)
        Me.tlpData.Location = New System.Drawing.Point(8, 36)
        Me.tlpData.Margin = New System.Windows.Forms.Padding(4)
        Me.tlpData.Name = "tlpData"
        Me.tlpData.RowCount = 9
        Me.tlpData.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 37.0!))
        Me.tlpData.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 37.0!))
        Me.tlpData.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 33.0!))
        Me.tlpData.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 33.0!))
        Me.tlpData.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 33.0!))
        Me.tlpData.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 33.0!))
        Me.tlpData.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 33.0!))
        Me.tlpData.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 33.0!))
        Me.tlpData.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 33.0!))
        Me.tlpData.Size = New System.Drawing.Size(493, 304)
        Me.tlpData.TabIndex = 0
        '
        'lbl_SPN_Source
        '
        Me.lbl_SPN_Source.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lbl_SPN_Source.AutoSize = True
        Me.lbl_SPN_Source.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_SPN_Source.Location = New System.Drawing.Point(4, 45)
        Me.lbl_SPN_Source.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_SPN_Source.Name = "lbl_SPN_Source"
        Me.lbl_SPN_Source.Size = New System.Drawing.Size(62, 20)
        Me.lbl_SPN_Source.TabIndex = 1
        Me.lbl_SPN_Source.Text = "Source"
        '
        'cmb_Source
        '
        Me.cmb_Source.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmb_Source.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmb_Source.FormattingEnabled = True
        Me.cmb_Source.Items.AddRange(New Object() {"NOT_USED", "ANALOG_INPUT1", "ANALOG_INPUT2", "ANALOG_INPUT3", "ANALOG_INPUT4", "CAN_PGN", "CAN_SIGNED_16"})
        Me.cmb_Source.Location = New System.Drawing.Point(139, 41)
        Me.cmb_Source.Margin = New System.Windows.Forms.Padding(3, 4, 5, 5)
        Me.cmb_Source.Name = "cmb_Source"
        Me.cmb_Source.Size = New System.Drawing.Size(168, 28)
        Me.cmb_Source.TabIndex = 2
        '
        'cmb_SPN
        '
        Me.cmb_SPN.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmb_SPN.FormattingEnabled = True
        Me.cmb_SPN.Items.AddRange(New Object() {"SPN 1", "SPN 2", "SPN 3", "SPN 4", "SPN 5", "SPN 6", "SPN 7", "SPN 8", "SPN 9", "SPN 10", "SPN 11", "SPN 12"})
        Me.cmb_SPN.Location = New System.Drawing.Point(139, 4)
        Me.cmb_SPN.Margin = New System.Windows.Forms.Padding(3, 4, 5, 5)
        Me.cmb_SPN.Name = "cmb_SPN"
        Me.cmb_SPN.Size = New System.Drawing.Size(167, 28)
        Me.cmb_SPN.TabIndex = 0
        '
        'lblSpnSelect
        '
        Me.lblSpnSelect.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblSpnSelect.AutoSize = True
        Me.lblSpnSelect.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSpnSelect.Location = New System.Drawing.Point(4, 8)
        Me.lblSpnSelect.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblSpnSelect.Name = "lblSpnSelect"
        Me.lblSpnSelect.Size = New System.Drawing.Size(43, 20)
        Me.lblSpnSelect.TabIndex = 0
        Me.lblSpnSelect.Text = "SPN"
        '
        'lbl_PGN
        '
        Me.lbl_PGN.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lbl_PGN.AutoSize = True
        Me.lbl_PGN.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_PGN.Location = New System.Drawing.Point(4, 80)
        Me.lbl_PGN.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_PGN.Name = "lbl_PGN"
        Me.lbl_PGN.Size = New System.Drawing.Size(50, 20)
        Me.lbl_PGN.TabIndex = 2
        Me.lbl_PGN.Text = "PGN:"
        '
        'lbl_StartBit
        '
        Me.lbl_StartBit.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lbl_StartBit.AutoSize = True
        Me.lbl_StartBit.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_StartBit.Location = New System.Drawing.Point(4, 113)
        Me.lbl_StartBit.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_StartBit.Name = "lbl_StartBit"
        Me.lbl_StartBit.Size = New System.Drawing.Size(76, 20)
        Me.lbl_StartBit.TabIndex = 3
        Me.lbl_StartBit.Text = "Start Bit:"
        '
        'lbl_Length
        '
        Me.lbl_Length.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lbl_Length.AutoSize = True
        Me.lbl_Length.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Length.Location = New System.Drawing.Point(4, 146)
        Me.lbl_Length.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_Length.Name = "lbl_Length"
        Me.lbl_Length.Size = New System.Drawing.Size(65, 20)
        Me.lbl_Length.TabIndex = 4
        Me.lbl_Length.Text = "Length:"
        '
        'lbl_Factor
        '
        Me.lbl_Factor.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lbl_Factor.AutoSize = True
        Me.lbl_Factor.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Factor.Location = New System.Drawing.Point(4, 179)
        Me.lbl_Factor.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_Factor.Name = "lbl_Factor"
        Me.lbl_Factor.Size = New System.Drawing.Size(62, 20)
        Me.lbl_Factor.TabIndex = 5
        Me.lbl_Factor.Text = "Factor:"
        '
        'lbl_Offset
        '
        Me.lbl_Offset.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lbl_Offset.AutoSize = True
        Me.lbl_Offset.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Offset.Location = New System.Drawing.Point(4, 212)
        Me.lbl_Offset.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_Offset.Name = "lbl_Offset"
        Me.lbl_Offset.Size = New System.Drawing.Size(60, 20)
        Me.lbl_Offset.TabIndex = 6
        Me.lbl_Offset.Text = "Offset:"
        '
        'lbl_SA
        '
        Me.lbl_SA.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lbl_SA.AutoSize = True
        Me.lbl_SA.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_SA.Location = New System.Drawing.Point(4, 245)
        Me.lbl_SA.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_SA.Name = "lbl_SA"
        Me.lbl_SA.Size = New System.Drawing.Size(36, 20)
        Me.lbl_SA.TabIndex = 7
        Me.lbl_SA.Text = "SA:"
        '
        'chb_Requested
        '
        Me.chb_Requested.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.chb_Requested.AutoSize = True
        Me.chb_Requested.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chb_Requested.Location = New System.Drawing.Point(316, 78)
        Me.chb_Requested.Margin = New System.Windows.Forms.Padding(4)
        Me.chb_Requested.Name = "chb_Requested"
        Me.chb_Requested.Size = New System.Drawing.Size(111, 24)
        Me.chb_Requested.TabIndex = 4
        Me.chb_Requested.Text = "Requested"
        Me.chb_Requested.UseVisualStyleBackColor = True
        '
        'nud_Factor
        '
        Me.nud_Factor.AutoSize = True
        Me.nud_Factor.Dock = System.Windows.Forms.DockStyle.Fill
        Me.nud_Factor.Location = New System.Drawing.Point(143, 179)
        Me.nud_Factor.Margin = New System.Windows.Forms.Padding(7, 6, 7, 6)
        Me.nud_Factor.Maximum = New Decimal(New Integer() {-1, -1, -1, 0})
        Me.nud_Factor.Minimum = New Decimal(New Integer() {-1, -1, -1, -2147483648})
        Me.nud_Factor.Name = "nud_Factor"
        Me.nud_Factor.Size = New System.Drawing.Size(162, 26)
        Me.nud_Factor.TabIndex = 7
        Me.nud_Factor.Tag = "8"
        Me.nud_Factor.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'nud_Offset
        '
        Me.nud_Offset.AutoSize = True
        Me.nud_Offset.Dock = System.Windows.Forms.DockStyle.Fill
        Me.nud_Offset.Location = New System.Drawing.Point(143, 212)
        Me.nud_Offset.Margin = New System.Windows.Forms.Padding(7, 6, 7, 6)
        Me.nud_Offset.Maximum = New Decimal(New Integer() {-1, -1, -1, 0})
        Me.nud_Offset.Minimum = New Decimal(New Integer() {-1, -1, -1, -2147483648})
        Me.nud_Offset.Name = "nud_Offset"
        Me.nud_Offset.Size = New System.Drawing.Size(162, 26)
        Me.nud_Offset.TabIndex = 8
        Me.nud_Offset.Tag = 3
        Me.nud_Offset.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'nud_SA
        '
        Me.nud_SA.AutoSize = True
        Me.nud_SA.Dock = System.Windows.Forms.DockStyle.Fill
        Me.nud_SA.Location = New System.Drawing.Point(143, 244)
        Me.nud_SA.Margin = New System.Windows.Forms.Padding(7, 5, 7, 6)
        Me.nud_SA.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nud_SA.Name = "nud_SA"
        Me.nud_SA.Size = New System.Drawing.Size(162, 26)
        Me.nud_SA.TabIndex = 9
        '
        'chb_Hex
        '
        Me.chb_Hex.AutoSize = True
        Me.chb_Hex.Location = New System.Drawing.Point(316, 4)
        Me.chb_Hex.Margin = New System.Windows.Forms.Padding(4)
        Me.chb_Hex.Name = "chb_Hex"
        Me.chb_Hex.Size = New System.Drawing.Size(61, 24)
        Me.chb_Hex.TabIndex = 1
        Me.chb_Hex.Text = "Hex"
        Me.chb_Hex.UseVisualStyleBackColor = True
        '
        'nud_StartBit
        '
        Me.nud_StartBit.AutoSize = True
        Me.nud_StartBit.Dock = System.Windows.Forms.DockStyle.Fill
        Me.nud_StartBit.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nud_StartBit.Location = New System.Drawing.Point(144, 114)
        Me.nud_StartBit.Margin = New System.Windows.Forms.Padding(8, 7, 8, 7)
        Me.nud_StartBit.Maximum = New Decimal(New Integer() {64, 0, 0, 0})
        Me.nud_StartBit.Name = "nud_StartBit"
        Me.nud_StartBit.Size = New System.Drawing.Size(160, 26)
        Me.nud_StartBit.TabIndex = 5
        '
        'nud_PGN
        '
        Me.nud_PGN.AutoSize = True
        Me.nud_PGN.Dock = System.Windows.Forms.DockStyle.Fill
        Me.nud_PGN.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nud_PGN.Location = New System.Drawing.Point(144, 81)
        Me.nud_PGN.Margin = New System.Windows.Forms.Padding(8, 7, 8, 7)
        Me.nud_PGN.Maximum = New Decimal(New Integer() {65535, 0, 0, 0})
        Me.nud_PGN.Name = "nud_PGN"
        Me.nud_PGN.Size = New System.Drawing.Size(160, 26)
        Me.nud_PGN.TabIndex = 3
        '
        'nud_Length
        '
        Me.nud_Length.AutoSize = True
        Me.nud_Length.Dock = System.Windows.Forms.DockStyle.Fill
        Me.nud_Length.Location = New System.Drawing.Point(143, 146)
        Me.nud_Length.Margin = New System.Windows.Forms.Padding(7, 6, 7, 6)
        Me.nud_Length.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nud_Length.Name = "nud_Length"
        Me.nud_Length.Size = New System.Drawing.Size(162, 26)
        Me.nud_Length.TabIndex = 6
        '
        'lbl_PartNumber
        '
        Me.lbl_PartNumber.AutoSize = True
        Me.lbl_PartNumber.Location = New System.Drawing.Point(4, 409)
        Me.lbl_PartNumber.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_PartNumber.Name = "lbl_PartNumber"
        Me.lbl_PartNumber.Size = New System.Drawing.Size(104, 20)
        Me.lbl_PartNumber.TabIndex = 20
        Me.lbl_PartNumber.Text = "Part Number"
        '
        'lbl_SWVersion
        '
        Me.lbl_SWVersion.AutoSize = True
        Me.lbl_SWVersion.Location = New System.Drawing.Point(4, 375)
        Me.lbl_SWVersion.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_SWVersion.Name = "lbl_SWVersion"
        Me.lbl_SWVersion.Size = New System.Drawing.Size(98, 20)
        Me.lbl_SWVersion.TabIndex = 19
        Me.lbl_SWVersion.Text = "SW Version"
        '
        'lbl_PartNumber_Data
        '
        Me.lbl_PartNumber_Data.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_PartNumber_Data.Location = New System.Drawing.Point(201, 409)
        Me.lbl_PartNumber_Data.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_PartNumber_Data.Name = "lbl_PartNumber_Data"
        Me.lbl_PartNumber_Data.Size = New System.Drawing.Size(122, 22)
        Me.lbl_PartNumber_Data.TabIndex = 18
        '
        'lbl_SWVersion_Data
        '
        Me.lbl_SWVersion_Data.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_SWVersion_Data.Location = New System.Drawing.Point(201, 375)
        Me.lbl_SWVersion_Data.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_SWVersion_Data.Name = "lbl_SWVersion_Data"
        Me.lbl_SWVersion_Data.Size = New System.Drawing.Size(122, 22)
        Me.lbl_SWVersion_Data.TabIndex = 17
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.tpg_Splash)
        Me.TabControl1.Controls.Add(Me.tpg_SPN)
        Me.TabControl1.Controls.Add(Me.tpg_AnalogTable)
        Me.TabControl1.Controls.Add(Me.tpg_Information)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Margin = New System.Windows.Forms.Padding(4)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(1089, 642)
        Me.TabControl1.TabIndex = 0
        '
        'tpg_Splash
        '
        Me.tpg_Splash.Controls.Add(Me.grb_Data)
        Me.tpg_Splash.Location = New System.Drawing.Point(4, 29)
        Me.tpg_Splash.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.tpg_Splash.Name = "tpg_Splash"
        Me.tpg_Splash.Padding = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.tpg_Splash.Size = New System.Drawing.Size(1081, 609)
        Me.tpg_Splash.TabIndex = 5
        Me.tpg_Splash.Text = "Splash"
        '
        'grb_Data
        '
        Me.grb_Data.Controls.Add(Me.tlp_Splash)
        Me.grb_Data.Dock = System.Windows.Forms.DockStyle.Top
        Me.grb_Data.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grb_Data.Location = New System.Drawing.Point(3, 2)
        Me.grb_Data.Margin = New System.Windows.Forms.Padding(4)
        Me.grb_Data.Name = "grb_Data"
        Me.grb_Data.Padding = New System.Windows.Forms.Padding(4)
        Me.grb_Data.Size = New System.Drawing.Size(1075, 251)
        Me.grb_Data.TabIndex = 9
        Me.grb_Data.TabStop = False
        Me.grb_Data.Text = "Image"
        '
        'tlp_Splash
        '
        Me.tlp_Splash.ColumnCount = 2
        Me.tlp_Splash.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlp_Splash.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlp_Splash.Controls.Add(Me.btn_LoadSplash, 1, 0)
        Me.tlp_Splash.Controls.Add(Me.chb_SplashUpdate, 0, 1)
        Me.tlp_Splash.Controls.Add(Me.btn_ExportSplash, 1, 1)
        Me.tlp_Splash.Controls.Add(Me.pib_Splash, 0, 0)
        Me.tlp_Splash.Location = New System.Drawing.Point(7, 26)
        Me.tlp_Splash.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.tlp_Splash.Name = "tlp_Splash"
        Me.tlp_Splash.RowCount = 2
        Me.tlp_Splash.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlp_Splash.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlp_Splash.Size = New System.Drawing.Size(467, 194)
        Me.tlp_Splash.TabIndex = 34
        '
        'btn_LoadSplash
        '
        Me.btn_LoadSplash.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.btn_LoadSplash.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_LoadSplash.Location = New System.Drawing.Point(300, 4)
        Me.btn_LoadSplash.Margin = New System.Windows.Forms.Padding(4)
        Me.btn_LoadSplash.Name = "btn_LoadSplash"
        Me.btn_LoadSplash.Size = New System.Drawing.Size(100, 54)
        Me.btn_LoadSplash.TabIndex = 31
        Me.btn_LoadSplash.Text = "Load Image"
        Me.btn_LoadSplash.UseVisualStyleBackColor = True
        '
        'chb_SplashUpdate
        '
        Me.chb_SplashUpdate.AutoSize = True
        Me.chb_SplashUpdate.Dock = System.Windows.Forms.DockStyle.Fill
        Me.chb_SplashUpdate.Location = New System.Drawing.Point(3, 99)
        Me.chb_SplashUpdate.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.chb_SplashUpdate.Name = "chb_SplashUpdate"
        Me.chb_SplashUpdate.Size = New System.Drawing.Size(227, 93)
        Me.chb_SplashUpdate.TabIndex = 10
        Me.chb_SplashUpdate.Text = "Update on Read/Write"
        Me.chb_SplashUpdate.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.chb_SplashUpdate.UseVisualStyleBackColor = True
        '
        'btn_ExportSplash
        '
        Me.btn_ExportSplash.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.btn_ExportSplash.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_ExportSplash.Location = New System.Drawing.Point(300, 101)
        Me.btn_ExportSplash.Margin = New System.Windows.Forms.Padding(4)
        Me.btn_ExportSplash.Name = "btn_ExportSplash"
        Me.btn_ExportSplash.Size = New System.Drawing.Size(100, 54)
        Me.btn_ExportSplash.TabIndex = 32
        Me.btn_ExportSplash.Text = "Export Image"
        Me.btn_ExportSplash.UseVisualStyleBackColor = True
        '
        'pib_Splash
        '
        Me.pib_Splash.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.pib_Splash.Image = My.Resources.Resources.AST
        Me.pib_Splash.InitialImage = My.Resources.Resources.AST
        Me.pib_Splash.InterpolationMode = System.Drawing.Drawing2D.InterpolationMode.HighQualityBicubic
        Me.pib_Splash.Location = New System.Drawing.Point(17, 4)
        Me.pib_Splash.Margin = New System.Windows.Forms.Padding(4)
        Me.pib_Splash.Name = "pib_Splash"
        Me.pib_Splash.Size = New System.Drawing.Size(199, 89)
        Me.pib_Splash.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.pib_Splash.TabIndex = 33
        Me.pib_Splash.TabStop = False
        '
        'tpg_Information
        '
        Me.tpg_Information.Controls.Add(Me.tlp_Information)
        Me.tpg_Information.Location = New System.Drawing.Point(4, 29)
        Me.tpg_Information.Margin = New System.Windows.Forms.Padding(4)
        Me.tpg_Information.Name = "tpg_Information"
        Me.tpg_Information.Padding = New System.Windows.Forms.Padding(4)
        Me.tpg_Information.Size = New System.Drawing.Size(1081, 609)
        Me.tpg_Information.TabIndex = 4
        Me.tpg_Information.Text = "Information"
        Me.tpg_Information.UseVisualStyleBackColor = True
        '
        'tlp_Information
        '
        Me.tlp_Information.ColumnCount = 2
        Me.tlp_Information.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlp_Information.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlp_Information.Controls.Add(Me.PictureBox1, 0, 0)
        Me.tlp_Information.Controls.Add(Me.lbl_PartNumber_Data, 1, 2)
        Me.tlp_Information.Controls.Add(Me.lbl_PartNumber, 0, 2)
        Me.tlp_Information.Controls.Add(Me.lbl_SWVersion, 0, 1)
        Me.tlp_Information.Controls.Add(Me.lbl_SWVersion_Data, 1, 1)
        Me.tlp_Information.Controls.Add(Me.lbl_Firmware, 0, 4)
        Me.tlp_Information.Controls.Add(Me.btn_Firmware, 1, 4)
        Me.tlp_Information.Controls.Add(Me.lbl_TableVersion, 0, 3)
        Me.tlp_Information.Controls.Add(Me.lbl_TableVersion_Data, 1, 3)
        Me.tlp_Information.Location = New System.Drawing.Point(335, 64)
        Me.tlp_Information.Margin = New System.Windows.Forms.Padding(4)
        Me.tlp_Information.Name = "tlp_Information"
        Me.tlp_Information.RowCount = 5
        Me.tlp_Information.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlp_Information.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 34.0!))
        Me.tlp_Information.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 34.0!))
        Me.tlp_Information.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 34.0!))
        Me.tlp_Information.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 34.0!))
        Me.tlp_Information.Size = New System.Drawing.Size(395, 511)
        Me.tlp_Information.TabIndex = 22
        '
        'PictureBox1
        '
        Me.tlp_Information.SetColumnSpan(Me.PictureBox1, 2)
        Me.PictureBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PictureBox1.Image = My.Resources.Resources.galvoRio
        Me.PictureBox1.Location = New System.Drawing.Point(4, 4)
        Me.PictureBox1.Margin = New System.Windows.Forms.Padding(4)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(387, 367)
        Me.PictureBox1.TabIndex = 21
        Me.PictureBox1.TabStop = False
        '
        'lbl_Firmware
        '
        Me.lbl_Firmware.AutoSize = True
        Me.lbl_Firmware.Location = New System.Drawing.Point(4, 477)
        Me.lbl_Firmware.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_Firmware.Name = "lbl_Firmware"
        Me.lbl_Firmware.Size = New System.Drawing.Size(79, 20)
        Me.lbl_Firmware.TabIndex = 20
        Me.lbl_Firmware.Text = "Firmware"
        '
        'btn_Firmware
        '
        Me.btn_Firmware.Location = New System.Drawing.Point(200, 479)
        Me.btn_Firmware.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.btn_Firmware.Name = "btn_Firmware"
        Me.btn_Firmware.Size = New System.Drawing.Size(123, 30)
        Me.btn_Firmware.TabIndex = 22
        Me.btn_Firmware.Text = "Update"
        Me.btn_Firmware.UseVisualStyleBackColor = True
        '
        'lbl_TableVersion
        '
        Me.lbl_TableVersion.AutoSize = True
        Me.lbl_TableVersion.Location = New System.Drawing.Point(4, 443)
        Me.lbl_TableVersion.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_TableVersion.Name = "lbl_TableVersion"
        Me.lbl_TableVersion.Size = New System.Drawing.Size(112, 20)
        Me.lbl_TableVersion.TabIndex = 20
        Me.lbl_TableVersion.Text = "Table Version"
        '
        'lbl_TableVersion_Data
        '
        Me.lbl_TableVersion_Data.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_TableVersion_Data.Location = New System.Drawing.Point(201, 443)
        Me.lbl_TableVersion_Data.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_TableVersion_Data.Name = "lbl_TableVersion_Data"
        Me.lbl_TableVersion_Data.Size = New System.Drawing.Size(122, 22)
        Me.lbl_TableVersion_Data.TabIndex = 18
        '
        'ToolStripBottom
        '
        Me.ToolStripBottom.AutoSize = False
        Me.ToolStripBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ToolStripBottom.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStripBottom.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.lblInfo, Me.tstProgressBar, Me.lblBaudRate})
        Me.ToolStripBottom.Location = New System.Drawing.Point(0, 669)
        Me.ToolStripBottom.Name = "ToolStripBottom"
        Me.ToolStripBottom.Size = New System.Drawing.Size(1089, 25)
        Me.ToolStripBottom.TabIndex = 33
        Me.ToolStripBottom.Text = "ToolStrip1"
        '
        'lblInfo
        '
        Me.lblInfo.Name = "lblInfo"
        Me.lblInfo.Size = New System.Drawing.Size(113, 22)
        Me.lblInfo.Text = "ToolStripLabel1"
        '
        'tstProgressBar
        '
        Me.tstProgressBar.AutoSize = False
        Me.tstProgressBar.Maximum = 12
        Me.tstProgressBar.Name = "tstProgressBar"
        Me.tstProgressBar.Size = New System.Drawing.Size(227, 18)
        Me.tstProgressBar.Step = 1
        Me.tstProgressBar.Visible = False
        '
        'lblBaudRate
        '
        Me.lblBaudRate.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.lblBaudRate.Name = "lblBaudRate"
        Me.lblBaudRate.Size = New System.Drawing.Size(12, 22)
        Me.lblBaudRate.Text = "."
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 27)
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 27)
        '
        'ToolStripTop
        '
        Me.ToolStripTop.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStripTop.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ts_btn_StartDrop, Me.ts_btn_Release, Me.ts_btn_Initialize, Me.ToolStripSeparator2, Me.ts_lbl_Connected, Me.ToolStripSeparator1, Me.ts_btn_Write, Me.ts_btn_Read})
        Me.ToolStripTop.Location = New System.Drawing.Point(0, 0)
        Me.ToolStripTop.Name = "ToolStripTop"
        Me.ToolStripTop.Size = New System.Drawing.Size(1089, 27)
        Me.ToolStripTop.TabIndex = 9
        Me.ToolStripTop.Text = "ToolStrip2"
        '
        'ts_btn_StartDrop
        '
        Me.ts_btn_StartDrop.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ts_btn_StartDrop.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ts_mi_File, Me.SettingsToolStripMenuItem, Me.ts_mi_Help})
        Me.ts_btn_StartDrop.Image = My.Resources.Resources.galvoRios
        Me.ts_btn_StartDrop.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ts_btn_StartDrop.Name = "ts_btn_StartDrop"
        Me.ts_btn_StartDrop.Size = New System.Drawing.Size(34, 24)
        Me.ts_btn_StartDrop.Text = "ToolStripDropDownButton1"
        '
        'ts_mi_File
        '
        Me.ts_mi_File.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ts_mi_Open, Me.ts_mi_Save, Me.ts_mi_SaveAs})
        Me.ts_mi_File.Image = My.Resources.Resources.FileM
        Me.ts_mi_File.Name = "ts_mi_File"
        Me.ts_mi_File.Size = New System.Drawing.Size(137, 26)
        Me.ts_mi_File.Text = "&File"
        '
        'ts_mi_Open
        '
        Me.ts_mi_Open.Image = My.Resources.Resources.Open
        Me.ts_mi_Open.Name = "ts_mi_Open"
        Me.ts_mi_Open.Size = New System.Drawing.Size(131, 26)
        Me.ts_mi_Open.Text = "&Open"
        '
        'ts_mi_Save
        '
        Me.ts_mi_Save.Image = My.Resources.Resources.Save
        Me.ts_mi_Save.Name = "ts_mi_Save"
        Me.ts_mi_Save.Size = New System.Drawing.Size(131, 26)
        Me.ts_mi_Save.Text = "&Save"
        '
        'ts_mi_SaveAs
        '
        Me.ts_mi_SaveAs.Enabled = False
        Me.ts_mi_SaveAs.Image = My.Resources.Resources.SaveAs
        Me.ts_mi_SaveAs.Name = "ts_mi_SaveAs"
        Me.ts_mi_SaveAs.Size = New System.Drawing.Size(131, 26)
        Me.ts_mi_SaveAs.Text = "Save&As"
        '
        'SettingsToolStripMenuItem
        '
        Me.SettingsToolStripMenuItem.Image = My.Resources.Resources.GearS
        Me.SettingsToolStripMenuItem.Name = "SettingsToolStripMenuItem"
        Me.SettingsToolStripMenuItem.Size = New System.Drawing.Size(137, 26)
        Me.SettingsToolStripMenuItem.Text = "&Settings"
        '
        'ts_mi_Help
        '
        Me.ts_mi_Help.Image = My.Resources.Resources.Help
        Me.ts_mi_Help.Name = "ts_mi_Help"
        Me.ts_mi_Help.Size = New System.Drawing.Size(137, 26)
        Me.ts_mi_Help.Text = "&Help"
        '
        'ts_btn_Release
        '
        Me.ts_btn_Release.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ts_btn_Release.Enabled = False
        Me.ts_btn_Release.Image = My.Resources.Resources.Release
        Me.ts_btn_Release.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ts_btn_Release.Name = "ts_btn_Release"
        Me.ts_btn_Release.Size = New System.Drawing.Size(84, 24)
        Me.ts_btn_Release.Text = "Release"
        '
        'ts_btn_Initialize
        '
        Me.ts_btn_Initialize.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ts_btn_Initialize.Image = My.Resources.Resources.InitializeB
        Me.ts_btn_Initialize.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ts_btn_Initialize.Name = "ts_btn_Initialize"
        Me.ts_btn_Initialize.Size = New System.Drawing.Size(89, 24)
        Me.ts_btn_Initialize.Text = "Initialize"
        '
        'ts_lbl_Connected
        '
        Me.ts_lbl_Connected.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ts_lbl_Connected.Image = My.Resources.Resources.RedIndicatorS
        Me.ts_lbl_Connected.Name = "ts_lbl_Connected"
        Me.ts_lbl_Connected.Size = New System.Drawing.Size(129, 24)
        Me.ts_lbl_Connected.Text = "Not Connected"
        '
        'ts_btn_Write
        '
        Me.ts_btn_Write.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ts_btn_Write.Enabled = False
        Me.ts_btn_Write.Image = My.Resources.Resources.Write
        Me.ts_btn_Write.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ts_btn_Write.Name = "ts_btn_Write"
        Me.ts_btn_Write.Size = New System.Drawing.Size(69, 24)
        Me.ts_btn_Write.Text = "Write"
        '
        'ts_btn_Read
        '
        Me.ts_btn_Read.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ts_btn_Read.Enabled = False
        Me.ts_btn_Read.Image = My.Resources.Resources.Glasses3
        Me.ts_btn_Read.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ts_btn_Read.Name = "ts_btn_Read"
        Me.ts_btn_Read.Size = New System.Drawing.Size(67, 24)
        Me.ts_btn_Read.Text = "Read"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.TabControl1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 27)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1089, 642)
        Me.Panel1.TabIndex = 34
        '
        'TMR_CommCont
        '
        Me.TMR_CommCont.Interval = 500
        '
        'OpenFileFirmware
        '
        Me.OpenFileFirmware.DefaultExt = "*.srec"
        Me.OpenFileFirmware.Filter = "SREC Files|*.srec"
        Me.OpenFileFirmware.Title = "Open Firmware File"
        '
        'HelpProvider1
        '
        Me.HelpProvider1.HelpNamespace = ""
        '
        'iml_LEDs
        '
        Me.iml_LEDs.ImageStream = CType(resources.GetObject("iml_LEDs.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.iml_LEDs.TransparentColor = System.Drawing.Color.Transparent
        Me.iml_LEDs.Images.SetKeyName(0, "WL_NotUsed.png")
        Me.iml_LEDs.Images.SetKeyName(1, "WL_Off.png")
        Me.iml_LEDs.Images.SetKeyName(2, "WL_Green.png")
        Me.iml_LEDs.Images.SetKeyName(3, "WL_Amber.png")
        Me.iml_LEDs.Images.SetKeyName(4, "WL_Red.png")
        '
        'tmr_LEDBlink
        '
        Me.tmr_LEDBlink.Interval = 1000
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightGray
        Me.ClientSize = New System.Drawing.Size(1089, 694)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.ToolStripTop)
        Me.Controls.Add(Me.ToolStripBottom)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "Form1"
        Me.Text = "GALVORIO Configuration Tool"
        Me.tpg_AnalogTable.ResumeLayout(False)
        Me.tlp_AnalogData.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.tlp_AnalogDataTable.ResumeLayout(False)
        Me.tlp_AnalogDataTable.PerformLayout()
        CType(Me.nud_Table0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud_Table1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud_Table2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud_Table3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud_Table4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud_Table5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud_Table6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud_Table7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud_Table8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud_Table9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud_Table10, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GRB_adjusmentView.ResumeLayout(False)
        CType(Me.chr_InputConversion, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PIB_Intellisensor, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpg_SPN.ResumeLayout(False)
        Me.gbxData.ResumeLayout(False)
        Me.GB_Screen.ResumeLayout(False)
        Me.tlp_Screen.ResumeLayout(False)
        Me.tlp_Screen.PerformLayout()
        Me.pnl_WarningLights.ResumeLayout(False)
        Me.tlp_WarningLights.ResumeLayout(False)
        Me.pnl_WL_Thresholds.ResumeLayout(False)
        CType(Me.nud_Thr2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud_Thr1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnl_Histeresys.ResumeLayout(False)
        CType(Me.nud_Histeresys, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud_BgMax, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pib_Icon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud_BgMin, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.Panel8.ResumeLayout(False)
        Me.tlpData.ResumeLayout(False)
        Me.tlpData.PerformLayout()
        CType(Me.nud_Factor, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud_Offset, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud_SA, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud_StartBit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud_PGN, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud_Length, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl1.ResumeLayout(False)
        Me.tpg_Splash.ResumeLayout(False)
        Me.grb_Data.ResumeLayout(False)
        Me.tlp_Splash.ResumeLayout(False)
        Me.tlp_Splash.PerformLayout()
        CType(Me.pib_Splash, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpg_Information.ResumeLayout(False)
        Me.tlp_Information.ResumeLayout(False)
        Me.tlp_Information.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStripBottom.ResumeLayout(False)
        Me.ToolStripBottom.PerformLayout()
        Me.ToolStripTop.ResumeLayout(False)
        Me.ToolStripTop.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
