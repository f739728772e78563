Partial Class FrmSettings
    Inherits System.Windows.Forms.Form

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmSettings))
        butOK = New Button()
        butCancel = New Button()
        TabControlSettings = New TabControl()
        TabPageGeneral = New TabPage()
        panGeneral = New Panel()
        BtArtefactPath = New Button()
        LblArtefactPath = New Label()
        TbArtefactPath = New TextBox()
        BtOutputPath = New Button()
        TogButTheme = New CustControl.CustomToggleButton()
        LblTheme = New Label()
        LblOutputPath = New Label()
        TbOutputPath = New TextBox()
        tboxTester = New TextBox()
        lblCustomer = New Label()
        lblTester = New Label()
        tboxCustomer = New TextBox()
        tboxTestLocation = New TextBox()
        lblTestLocation = New Label()
        TabPageMachine = New TabPage()
        TlpCmm = New TableLayoutPanel()
        panRotaryTable = New Panel()
        tboxRotaryTableSn = New TextBox()
        lblRotaryTable = New Label()
        lblRotaryTableSn = New Label()
        lblRotaryTableTyp = New Label()
        cbxRotaryTableTyp = New ComboBox()
        panMachine = New Panel()
        ChGetCmmType = New CheckBox()
        lblMachine = New Label()
        tboxCmmSizeZ = New TextBox()
        lblCmmTyp = New Label()
        tboxCmmSizeY = New TextBox()
        cbxCmmTyp = New ComboBox()
        tboxCmmSizeX = New TextBox()
        lblCmmSn = New Label()
        lblCmmSize = New Label()
        tboxCmmSn = New TextBox()
        cbxCmmSubTyp = New ComboBox()
        lblCmmSubTyp = New Label()
        panOther = New Panel()
        lblOther = New Label()
        tboxFirmware = New TextBox()
        lblDamping = New Label()
        cbxDamping = New ComboBox()
        lblFirmware = New Label()
        panSensor = New Panel()
        ChSenmation = New CheckBox()
        lblSensor = New Label()
        tboxSenmationSn = New TextBox()
        lblSensorDescript = New Label()
        lblSenmationSn = New Label()
        lblSensorSn = New Label()
        tboxSensorSn = New TextBox()
        cbxSensorTyp = New ComboBox()
        TabPageSpec = New TabPage()
        TlpSpecification = New TableLayoutPanel()
        panScanError = New Panel()
        tboxSpecRONt = New TextBox()
        lblScanError = New Label()
        lblSpecRONt = New Label()
        lblSpecTHP = New Label()
        lblSpecScan = New Label()
        tboxSpecScanTime = New TextBox()
        tboxSpecScanForm = New TextBox()
        panSpecRT = New Panel()
        tboxSpecFA = New TextBox()
        lblSpecRT = New Label()
        lblSpecFA = New Label()
        lblSpecFR = New Label()
        tboxSpecFT = New TextBox()
        tboxSpecFR = New TextBox()
        lblSpecFT = New Label()
        panSpecDate = New Panel()
        lblSpecDate = New Label()
        DPicSpecDate = New DateTimePicker()
        panSpecProbing = New Panel()
        lblSpecProbing = New Label()
        lblSpecPLTM = New Label()
        lblPFTU = New Label()
        tboxSpecPLTM = New TextBox()
        tboxSpecPSTM = New TextBox()
        lblSpecPSTM = New Label()
        lblSpecPFTM = New Label()
        tboxSpecPFTM = New TextBox()
        tboxSpecPFTU = New TextBox()
        panLengthError = New Panel()
        tboxSpecA = New TextBox()
        lblLengthError = New Label()
        lblSpecLength = New Label()
        lblSpecE0 = New Label()
        tboxSpecK = New TextBox()
        tboxSpecR0 = New TextBox()
        lblSpecR0 = New Label()
        TabPageArtefact = New TabPage()
        TlpArtefact = New TableLayoutPanel()
        cbxArtName = New ComboBox()
        TbArtSNo = New TextBox()
        DgvGauge = New DataGridView()
        lblArtName = New Label()
        DGVArtefacts = New DataGridView()
        LineArt = New PictureBox()
        LblSphRing = New Label()
        LblGauge = New Label()
        LineGauge = New PictureBox()
        PanSaveLoadArtefact = New Panel()
        BtSaveArtefact = New Button()
        BtLoadArtefact = New Button()
        LblArtSNo = New Label()
        LblArtType = New Label()
        TbArtType = New TextBox()
        LblArtFullPath = New Label()
        LblArtFileName = New Label()
        TabPagePcd = New TabPage()
        panPcdSettings = New Panel()
        ChBoxPcdAutoStart = New CheckBox()
        tboxWristDir = New TextBox()
        tboxCtsServer = New TextBox()
        cbxInterfac = New ComboBox()
        lblInterfac = New Label()
        lblCtsServer = New Label()
        lblWristDir = New Label()
        chboxUseCir = New CheckBox()
        lblUnload = New Label()
        cbxUnload = New ComboBox()
        TabPageAdvanced = New TabPage()
        panAdvanced = New Panel()
        panRestartPcd = New Panel()
        lblPcdRestart = New Label()
        tboxPcdRestart = New TextBox()
        tboxPcdDelayTime = New TextBox()
        lblPcdDelayTime = New Label()
        chboxStartMonitoring = New CheckBox()
        lblAlignSaveTimeWarning = New Label()
        tboxAlignSaveTimeWarning = New TextBox()
        tboxRepeats = New TextBox()
        lblRepeats = New Label()
        butSave = New Button()
        ToolTipSettings = New ToolTip(components)
        DPicSpecDate2 = New CustControl.CustomDateTimePicker()
        TabControlSettings.SuspendLayout()
        TabPageGeneral.SuspendLayout()
        panGeneral.SuspendLayout()
        TabPageMachine.SuspendLayout()
        TlpCmm.SuspendLayout()
        panRotaryTable.SuspendLayout()
        panMachine.SuspendLayout()
        panOther.SuspendLayout()
        panSensor.SuspendLayout()
        TabPageSpec.SuspendLayout()
        TlpSpecification.SuspendLayout()
        panScanError.SuspendLayout()
        panSpecRT.SuspendLayout()
        panSpecDate.SuspendLayout()
        panSpecProbing.SuspendLayout()
        panLengthError.SuspendLayout()
        TabPageArtefact.SuspendLayout()
        TlpArtefact.SuspendLayout()
        CType(DgvGauge, ComponentModel.ISupportInitialize).BeginInit()
        CType(DGVArtefacts, ComponentModel.ISupportInitialize).BeginInit()
        CType(LineArt, ComponentModel.ISupportInitialize).BeginInit()
        CType(LineGauge, ComponentModel.ISupportInitialize).BeginInit()
        PanSaveLoadArtefact.SuspendLayout()
        TabPagePcd.SuspendLayout()
        panPcdSettings.SuspendLayout()
        TabPageAdvanced.SuspendLayout()
        panAdvanced.SuspendLayout()
        panRestartPcd.SuspendLayout()
        SuspendLayout()
        ' 
        ' butOK
        ' 
        butOK.Anchor = AnchorStyles.Bottom Or AnchorStyles.Right
        butOK.FlatAppearance.BorderColor = Color.FromArgb(CByte(98), CByte(156), CByte(86))
        butOK.FlatAppearance.BorderSize = 2
        butOK.FlatStyle = FlatStyle.Flat
        butOK.Font = New Font("Open Sans Semibold", 9.75F, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        butOK.Location = New Point(738, 562)
        butOK.Name = "butOK"
        butOK.Size = New Size(112, 37)
        butOK.TabIndex = 100
        butOK.Text = "OK_"
        butOK.UseVisualStyleBackColor = True
        ' 
        ' butCancel
        ' 
        butCancel.Anchor = AnchorStyles.Bottom Or AnchorStyles.Right
        butCancel.FlatAppearance.BorderColor = Color.FromArgb(CByte(237), CByte(64), CByte(74))
        butCancel.FlatAppearance.BorderSize = 2
        butCancel.FlatStyle = FlatStyle.Flat
        butCancel.Font = New Font("Open Sans Semibold", 9.75F, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        butCancel.Location = New Point(856, 562)
        butCancel.Name = "butCancel"
        butCancel.Size = New Size(112, 37)
        butCancel.TabIndex = 101
        butCancel.Text = "Cancel_"
        butCancel.UseVisualStyleBackColor = True
        ' 
        ' TabControlSettings
        ' 
        TabControlSettings.Controls.Add(TabPageGeneral)
        TabControlSettings.Controls.Add(TabPageMachine)
        TabControlSettings.Controls.Add(TabPageSpec)
        TabControlSettings.Controls.Add(TabPageArtefact)
        TabControlSettings.Controls.Add(TabPagePcd)
        TabControlSettings.Controls.Add(TabPageAdvanced)
        TabControlSettings.Dock = DockStyle.Fill
        TabControlSettings.DrawMode = TabDrawMode.OwnerDrawFixed
        TabControlSettings.Font = New Font("Open Sans", 9.75F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        TabControlSettings.Location = New Point(10, 10)
        TabControlSettings.Name = "TabControlSettings"
        TabControlSettings.SelectedIndex = 0
        TabControlSettings.Size = New Size(961, 541)
        TabControlSettings.SizeMode = TabSizeMode.Fixed
        TabControlSettings.TabIndex = 0
        ' 
        ' TabPageGeneral
        ' 
        TabPageGeneral.BackColor = Color.FromArgb(CByte(19), CByte(46), CByte(53))
        TabPageGeneral.Controls.Add(panGeneral)
        TabPageGeneral.Location = New Point(4, 27)
        TabPageGeneral.Name = "TabPageGeneral"
        TabPageGeneral.Padding = New Padding(3)
        TabPageGeneral.Size = New Size(953, 510)
        TabPageGeneral.TabIndex = 1
        TabPageGeneral.Text = "General_"
        ' 
        ' panGeneral
        ' 
        panGeneral.BorderStyle = BorderStyle.FixedSingle
        panGeneral.Controls.Add(BtArtefactPath)
        panGeneral.Controls.Add(LblArtefactPath)
        panGeneral.Controls.Add(TbArtefactPath)
        panGeneral.Controls.Add(BtOutputPath)
        panGeneral.Controls.Add(TogButTheme)
        panGeneral.Controls.Add(LblTheme)
        panGeneral.Controls.Add(LblOutputPath)
        panGeneral.Controls.Add(TbOutputPath)
        panGeneral.Controls.Add(tboxTester)
        panGeneral.Controls.Add(lblCustomer)
        panGeneral.Controls.Add(lblTester)
        panGeneral.Controls.Add(tboxCustomer)
        panGeneral.Controls.Add(tboxTestLocation)
        panGeneral.Controls.Add(lblTestLocation)
        panGeneral.Dock = DockStyle.Fill
        panGeneral.Location = New Point(3, 3)
        panGeneral.Name = "panGeneral"
        panGeneral.Size = New Size(947, 504)
        panGeneral.TabIndex = 1
        ' 
        ' BtArtefactPath
        ' 
        BtArtefactPath.Anchor = AnchorStyles.Top Or AnchorStyles.Right
        BtArtefactPath.FlatAppearance.BorderColor = Color.FromArgb(CByte(0), CByte(151), CByte(186))
        BtArtefactPath.FlatStyle = FlatStyle.Flat
        BtArtefactPath.Font = New Font("Open Sans", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        BtArtefactPath.Location = New Point(912, 191)
        BtArtefactPath.Name = "BtArtefactPath"
        BtArtefactPath.Size = New Size(30, 25)
        BtArtefactPath.TabIndex = 5
        BtArtefactPath.Text = "..."
        BtArtefactPath.UseVisualStyleBackColor = True
        ' 
        ' LblArtefactPath
        ' 
        LblArtefactPath.AutoSize = True
        LblArtefactPath.Font = New Font("Open Sans", 9.75F)
        LblArtefactPath.Location = New Point(9, 193)
        LblArtefactPath.Margin = New Padding(9)
        LblArtefactPath.Name = "LblArtefactPath"
        LblArtefactPath.Size = New Size(92, 18)
        LblArtefactPath.TabIndex = 0
        LblArtefactPath.Text = "Artefact path_"
        ' 
        ' TbArtefactPath
        ' 
        TbArtefactPath.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right
        TbArtefactPath.BackColor = Color.FromArgb(CByte(63), CByte(83), CByte(90))
        TbArtefactPath.BorderStyle = BorderStyle.FixedSingle
        TbArtefactPath.Font = New Font("Open Sans", 9.75F)
        TbArtefactPath.ForeColor = Color.White
        TbArtefactPath.Location = New Point(273, 191)
        TbArtefactPath.Margin = New Padding(3, 30, 3, 3)
        TbArtefactPath.Name = "TbArtefactPath"
        TbArtefactPath.Size = New Size(633, 25)
        TbArtefactPath.TabIndex = 5
        TbArtefactPath.TabStop = False
        ' 
        ' BtOutputPath
        ' 
        BtOutputPath.Anchor = AnchorStyles.Top Or AnchorStyles.Right
        BtOutputPath.FlatAppearance.BorderColor = Color.FromArgb(CByte(0), CByte(151), CByte(186))
        BtOutputPath.FlatStyle = FlatStyle.Flat
        BtOutputPath.Font = New Font("Open Sans", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        BtOutputPath.Location = New Point(912, 221)
        BtOutputPath.Name = "BtOutputPath"
        BtOutputPath.Size = New Size(30, 25)
        BtOutputPath.TabIndex = 6
        BtOutputPath.Text = "..."
        BtOutputPath.UseVisualStyleBackColor = True
        ' 
        ' TogButTheme
        ' 
        TogButTheme.AutoSize = True
        TogButTheme.BackColor = Color.FromArgb(CByte(19), CByte(46), CByte(53))
        TogButTheme.DisabledColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        TogButTheme.Location = New Point(273, 157)
        TogButTheme.MinimumSize = New Size(36, 18)
        TogButTheme.Name = "TogButTheme"
        TogButTheme.OffBackColor = Color.FromArgb(CByte(44), CByte(109), CByte(124))
        TogButTheme.OffToggleColor = Color.White
        TogButTheme.OnBackColor = Color.Silver
        TogButTheme.OnToggleColor = Color.DimGray
        TogButTheme.Size = New Size(36, 18)
        TogButTheme.TabIndex = 4
        TogButTheme.UseVisualStyleBackColor = False
        ' 
        ' LblTheme
        ' 
        LblTheme.AutoSize = True
        LblTheme.Font = New Font("Open Sans", 9.75F)
        LblTheme.Location = New Point(9, 157)
        LblTheme.Margin = New Padding(9)
        LblTheme.Name = "LblTheme"
        LblTheme.Size = New Size(55, 18)
        LblTheme.TabIndex = 0
        LblTheme.Text = "Theme_"
        ' 
        ' LblOutputPath
        ' 
        LblOutputPath.AutoSize = True
        LblOutputPath.Font = New Font("Open Sans", 9.75F)
        LblOutputPath.Location = New Point(9, 224)
        LblOutputPath.Margin = New Padding(9)
        LblOutputPath.Name = "LblOutputPath"
        LblOutputPath.Size = New Size(89, 18)
        LblOutputPath.TabIndex = 0
        LblOutputPath.Text = "Output path_"
        ' 
        ' TbOutputPath
        ' 
        TbOutputPath.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right
        TbOutputPath.BackColor = Color.FromArgb(CByte(63), CByte(83), CByte(90))
        TbOutputPath.BorderStyle = BorderStyle.FixedSingle
        TbOutputPath.Font = New Font("Open Sans", 9.75F)
        TbOutputPath.ForeColor = Color.White
        TbOutputPath.Location = New Point(273, 222)
        TbOutputPath.Name = "TbOutputPath"
        TbOutputPath.Size = New Size(633, 25)
        TbOutputPath.TabIndex = 5
        TbOutputPath.TabStop = False
        ' 
        ' tboxTester
        ' 
        tboxTester.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right
        tboxTester.BackColor = Color.FromArgb(CByte(63), CByte(83), CByte(90))
        tboxTester.BorderStyle = BorderStyle.FixedSingle
        tboxTester.Font = New Font("Open Sans", 9.75F)
        tboxTester.ForeColor = Color.White
        tboxTester.Location = New Point(273, 96)
        tboxTester.Name = "tboxTester"
        tboxTester.Size = New Size(669, 25)
        tboxTester.TabIndex = 3
        ' 
        ' lblCustomer
        ' 
        lblCustomer.AutoSize = True
        lblCustomer.Font = New Font("Open Sans", 9.75F)
        lblCustomer.Location = New Point(9, 36)
        lblCustomer.Margin = New Padding(9)
        lblCustomer.Name = "lblCustomer"
        lblCustomer.Size = New Size(73, 18)
        lblCustomer.TabIndex = 0
        lblCustomer.Text = "Customer_"
        ' 
        ' lblTester
        ' 
        lblTester.AutoSize = True
        lblTester.Font = New Font("Open Sans", 9.75F)
        lblTester.Location = New Point(9, 98)
        lblTester.Margin = New Padding(9)
        lblTester.Name = "lblTester"
        lblTester.Size = New Size(51, 18)
        lblTester.TabIndex = 0
        lblTester.Text = "Tester_"
        ' 
        ' tboxCustomer
        ' 
        tboxCustomer.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right
        tboxCustomer.BackColor = Color.FromArgb(CByte(63), CByte(83), CByte(90))
        tboxCustomer.BorderStyle = BorderStyle.FixedSingle
        tboxCustomer.Font = New Font("Open Sans", 9.75F)
        tboxCustomer.ForeColor = Color.White
        tboxCustomer.Location = New Point(273, 34)
        tboxCustomer.Name = "tboxCustomer"
        tboxCustomer.Size = New Size(669, 25)
        tboxCustomer.TabIndex = 1
        ' 
        ' tboxTestLocation
        ' 
        tboxTestLocation.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right
        tboxTestLocation.BackColor = Color.FromArgb(CByte(63), CByte(83), CByte(90))
        tboxTestLocation.BorderStyle = BorderStyle.FixedSingle
        tboxTestLocation.Font = New Font("Open Sans", 9.75F)
        tboxTestLocation.ForeColor = Color.White
        tboxTestLocation.Location = New Point(273, 65)
        tboxTestLocation.Name = "tboxTestLocation"
        tboxTestLocation.Size = New Size(669, 25)
        tboxTestLocation.TabIndex = 2
        ' 
        ' lblTestLocation
        ' 
        lblTestLocation.AutoSize = True
        lblTestLocation.Font = New Font("Open Sans", 9.75F)
        lblTestLocation.Location = New Point(9, 67)
        lblTestLocation.Margin = New Padding(9)
        lblTestLocation.Name = "lblTestLocation"
        lblTestLocation.Size = New Size(91, 18)
        lblTestLocation.TabIndex = 0
        lblTestLocation.Text = "TestLocation_"
        ' 
        ' TabPageMachine
        ' 
        TabPageMachine.BackColor = Color.FromArgb(CByte(19), CByte(46), CByte(53))
        TabPageMachine.Controls.Add(TlpCmm)
        TabPageMachine.Location = New Point(4, 27)
        TabPageMachine.Name = "TabPageMachine"
        TabPageMachine.Padding = New Padding(3)
        TabPageMachine.Size = New Size(953, 510)
        TabPageMachine.TabIndex = 2
        TabPageMachine.Text = "Machine_"
        ' 
        ' TlpCmm
        ' 
        TlpCmm.ColumnCount = 2
        TlpCmm.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 50F))
        TlpCmm.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 50F))
        TlpCmm.Controls.Add(panRotaryTable, 1, 1)
        TlpCmm.Controls.Add(panMachine, 0, 0)
        TlpCmm.Controls.Add(panOther, 0, 1)
        TlpCmm.Controls.Add(panSensor, 1, 0)
        TlpCmm.Dock = DockStyle.Fill
        TlpCmm.Location = New Point(3, 3)
        TlpCmm.Name = "TlpCmm"
        TlpCmm.RowCount = 2
        TlpCmm.RowStyles.Add(New RowStyle(SizeType.Percent, 50F))
        TlpCmm.RowStyles.Add(New RowStyle(SizeType.Percent, 50F))
        TlpCmm.Size = New Size(947, 504)
        TlpCmm.TabIndex = 0
        ' 
        ' panRotaryTable
        ' 
        panRotaryTable.BorderStyle = BorderStyle.FixedSingle
        panRotaryTable.Controls.Add(tboxRotaryTableSn)
        panRotaryTable.Controls.Add(lblRotaryTable)
        panRotaryTable.Controls.Add(lblRotaryTableSn)
        panRotaryTable.Controls.Add(lblRotaryTableTyp)
        panRotaryTable.Controls.Add(cbxRotaryTableTyp)
        panRotaryTable.Dock = DockStyle.Fill
        panRotaryTable.Location = New Point(476, 255)
        panRotaryTable.Name = "panRotaryTable"
        panRotaryTable.Size = New Size(468, 246)
        panRotaryTable.TabIndex = 3
        ' 
        ' tboxRotaryTableSn
        ' 
        tboxRotaryTableSn.Anchor = AnchorStyles.Top Or AnchorStyles.Right
        tboxRotaryTableSn.BackColor = Color.FromArgb(CByte(63), CByte(83), CByte(90))
        tboxRotaryTableSn.BorderStyle = BorderStyle.FixedSingle
        tboxRotaryTableSn.Font = New Font("Open Sans", 9.75F)
        tboxRotaryTableSn.ForeColor = Color.White
        tboxRotaryTableSn.Location = New Point(298, 75)
        tboxRotaryTableSn.Margin = New Padding(3, 3, 6, 3)
        tboxRotaryTableSn.Name = "tboxRotaryTableSn"
        tboxRotaryTableSn.Size = New Size(162, 25)
        tboxRotaryTableSn.TabIndex = 4
        tboxRotaryTableSn.TextAlign = HorizontalAlignment.Right
        ' 
        ' lblRotaryTable
        ' 
        lblRotaryTable.AutoSize = True
        lblRotaryTable.Font = New Font("Open Sans", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        lblRotaryTable.Location = New Point(3, 2)
        lblRotaryTable.Name = "lblRotaryTable"
        lblRotaryTable.Size = New Size(77, 15)
        lblRotaryTable.TabIndex = 0
        lblRotaryTable.Text = "Rotary Table_"
        ' 
        ' lblRotaryTableSn
        ' 
        lblRotaryTableSn.AutoSize = True
        lblRotaryTableSn.Font = New Font("Open Sans", 9.75F)
        lblRotaryTableSn.Location = New Point(9, 77)
        lblRotaryTableSn.Margin = New Padding(9)
        lblRotaryTableSn.MaximumSize = New Size(170, 0)
        lblRotaryTableSn.Name = "lblRotaryTableSn"
        lblRotaryTableSn.Size = New Size(115, 18)
        lblRotaryTableSn.TabIndex = 2
        lblRotaryTableSn.Text = "Rotary Table Sno_"
        ' 
        ' lblRotaryTableTyp
        ' 
        lblRotaryTableTyp.AutoSize = True
        lblRotaryTableTyp.Font = New Font("Open Sans", 9.75F)
        lblRotaryTableTyp.Location = New Point(9, 45)
        lblRotaryTableTyp.Margin = New Padding(9)
        lblRotaryTableTyp.MaximumSize = New Size(170, 0)
        lblRotaryTableTyp.Name = "lblRotaryTableTyp"
        lblRotaryTableTyp.Size = New Size(114, 18)
        lblRotaryTableTyp.TabIndex = 1
        lblRotaryTableTyp.Text = "Rotary Table Typ_"
        ' 
        ' cbxRotaryTableTyp
        ' 
        cbxRotaryTableTyp.Anchor = AnchorStyles.Top Or AnchorStyles.Right
        cbxRotaryTableTyp.BackColor = Color.FromArgb(CByte(63), CByte(83), CByte(90))
        cbxRotaryTableTyp.FlatStyle = FlatStyle.Flat
        cbxRotaryTableTyp.Font = New Font("Open Sans", 9.75F)
        cbxRotaryTableTyp.ForeColor = Color.White
        cbxRotaryTableTyp.FormattingEnabled = True
        cbxRotaryTableTyp.Items.AddRange(New Object() {"NoRT", "oRT-2", "oRT-4", "oRT-6", "iRT-2", "iRT-4", "iRT-6", "Other"})
        cbxRotaryTableTyp.Location = New Point(298, 42)
        cbxRotaryTableTyp.Margin = New Padding(3, 3, 6, 3)
        cbxRotaryTableTyp.Name = "cbxRotaryTableTyp"
        cbxRotaryTableTyp.Size = New Size(162, 26)
        cbxRotaryTableTyp.TabIndex = 3
        ' 
        ' panMachine
        ' 
        panMachine.BorderStyle = BorderStyle.FixedSingle
        panMachine.Controls.Add(ChGetCmmType)
        panMachine.Controls.Add(lblMachine)
        panMachine.Controls.Add(tboxCmmSizeZ)
        panMachine.Controls.Add(lblCmmTyp)
        panMachine.Controls.Add(tboxCmmSizeY)
        panMachine.Controls.Add(cbxCmmTyp)
        panMachine.Controls.Add(tboxCmmSizeX)
        panMachine.Controls.Add(lblCmmSn)
        panMachine.Controls.Add(lblCmmSize)
        panMachine.Controls.Add(tboxCmmSn)
        panMachine.Controls.Add(cbxCmmSubTyp)
        panMachine.Controls.Add(lblCmmSubTyp)
        panMachine.Dock = DockStyle.Fill
        panMachine.Location = New Point(3, 3)
        panMachine.Name = "panMachine"
        panMachine.Size = New Size(467, 246)
        panMachine.TabIndex = 0
        ' 
        ' ChGetCmmType
        ' 
        ChGetCmmType.AutoSize = True
        ChGetCmmType.Font = New Font("Open Sans", 9.75F)
        ChGetCmmType.Location = New Point(12, 213)
        ChGetCmmType.Margin = New Padding(9)
        ChGetCmmType.MaximumSize = New Size(347, 0)
        ChGetCmmType.Name = "ChGetCmmType"
        ChGetCmmType.Size = New Size(206, 22)
        ChGetCmmType.TabIndex = 6
        ChGetCmmType.Text = "Get CMM type from controller"
        ChGetCmmType.UseVisualStyleBackColor = True
        ChGetCmmType.Visible = False
        ' 
        ' lblMachine
        ' 
        lblMachine.AutoSize = True
        lblMachine.Font = New Font("Open Sans", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        lblMachine.Location = New Point(3, 2)
        lblMachine.Name = "lblMachine"
        lblMachine.Size = New Size(56, 15)
        lblMachine.TabIndex = 0
        lblMachine.Text = "Machine_"
        ' 
        ' tboxCmmSizeZ
        ' 
        tboxCmmSizeZ.Anchor = AnchorStyles.Top Or AnchorStyles.Right
        tboxCmmSizeZ.BackColor = Color.FromArgb(CByte(63), CByte(83), CByte(90))
        tboxCmmSizeZ.BorderStyle = BorderStyle.FixedSingle
        tboxCmmSizeZ.Font = New Font("Open Sans", 9.75F)
        tboxCmmSizeZ.ForeColor = Color.White
        tboxCmmSizeZ.Location = New Point(409, 104)
        tboxCmmSizeZ.Margin = New Padding(3, 3, 6, 3)
        tboxCmmSizeZ.Name = "tboxCmmSizeZ"
        tboxCmmSizeZ.Size = New Size(50, 25)
        tboxCmmSizeZ.TabIndex = 9
        tboxCmmSizeZ.TextAlign = HorizontalAlignment.Right
        ' 
        ' lblCmmTyp
        ' 
        lblCmmTyp.AutoSize = True
        lblCmmTyp.Font = New Font("Open Sans", 9.75F)
        lblCmmTyp.Location = New Point(9, 42)
        lblCmmTyp.Margin = New Padding(9)
        lblCmmTyp.MaximumSize = New Size(170, 0)
        lblCmmTyp.Name = "lblCmmTyp"
        lblCmmTyp.Size = New Size(90, 18)
        lblCmmTyp.TabIndex = 1
        lblCmmTyp.Text = "Machine Typ_"
        ' 
        ' tboxCmmSizeY
        ' 
        tboxCmmSizeY.Anchor = AnchorStyles.Top Or AnchorStyles.Right
        tboxCmmSizeY.BackColor = Color.FromArgb(CByte(63), CByte(83), CByte(90))
        tboxCmmSizeY.BorderStyle = BorderStyle.FixedSingle
        tboxCmmSizeY.Font = New Font("Open Sans", 9.75F)
        tboxCmmSizeY.ForeColor = Color.White
        tboxCmmSizeY.Location = New Point(353, 104)
        tboxCmmSizeY.Name = "tboxCmmSizeY"
        tboxCmmSizeY.Size = New Size(50, 25)
        tboxCmmSizeY.TabIndex = 8
        tboxCmmSizeY.TextAlign = HorizontalAlignment.Right
        ' 
        ' cbxCmmTyp
        ' 
        cbxCmmTyp.Anchor = AnchorStyles.Top Or AnchorStyles.Right
        cbxCmmTyp.BackColor = Color.FromArgb(CByte(63), CByte(83), CByte(90))
        cbxCmmTyp.FlatStyle = FlatStyle.Flat
        cbxCmmTyp.Font = New Font("Open Sans", 9.75F)
        cbxCmmTyp.ForeColor = Color.White
        cbxCmmTyp.FormattingEnabled = True
        cbxCmmTyp.Location = New Point(297, 39)
        cbxCmmTyp.Margin = New Padding(3, 3, 6, 3)
        cbxCmmTyp.Name = "cbxCmmTyp"
        cbxCmmTyp.Size = New Size(162, 26)
        cbxCmmTyp.TabIndex = 5
        ' 
        ' tboxCmmSizeX
        ' 
        tboxCmmSizeX.Anchor = AnchorStyles.Top Or AnchorStyles.Right
        tboxCmmSizeX.BackColor = Color.FromArgb(CByte(63), CByte(83), CByte(90))
        tboxCmmSizeX.BorderStyle = BorderStyle.FixedSingle
        tboxCmmSizeX.Font = New Font("Open Sans", 9.75F)
        tboxCmmSizeX.ForeColor = Color.White
        tboxCmmSizeX.Location = New Point(297, 104)
        tboxCmmSizeX.Name = "tboxCmmSizeX"
        tboxCmmSizeX.Size = New Size(50, 25)
        tboxCmmSizeX.TabIndex = 7
        tboxCmmSizeX.TextAlign = HorizontalAlignment.Right
        ' 
        ' lblCmmSn
        ' 
        lblCmmSn.AutoSize = True
        lblCmmSn.Font = New Font("Open Sans", 9.75F)
        lblCmmSn.Location = New Point(9, 137)
        lblCmmSn.Margin = New Padding(9)
        lblCmmSn.MaximumSize = New Size(170, 0)
        lblCmmSn.Name = "lblCmmSn"
        lblCmmSn.Size = New Size(91, 18)
        lblCmmSn.TabIndex = 4
        lblCmmSn.Text = "Machine Sno_"
        ' 
        ' lblCmmSize
        ' 
        lblCmmSize.AutoSize = True
        lblCmmSize.Font = New Font("Open Sans", 9.75F)
        lblCmmSize.Location = New Point(9, 106)
        lblCmmSize.Margin = New Padding(9)
        lblCmmSize.MaximumSize = New Size(170, 0)
        lblCmmSize.Name = "lblCmmSize"
        lblCmmSize.Size = New Size(91, 18)
        lblCmmSize.TabIndex = 3
        lblCmmSize.Text = "Machine Size_"
        ' 
        ' tboxCmmSn
        ' 
        tboxCmmSn.Anchor = AnchorStyles.Top Or AnchorStyles.Right
        tboxCmmSn.BackColor = Color.FromArgb(CByte(63), CByte(83), CByte(90))
        tboxCmmSn.BorderStyle = BorderStyle.FixedSingle
        tboxCmmSn.Font = New Font("Open Sans", 9.75F)
        tboxCmmSn.ForeColor = Color.White
        tboxCmmSn.Location = New Point(297, 135)
        tboxCmmSn.Margin = New Padding(3, 3, 6, 3)
        tboxCmmSn.Name = "tboxCmmSn"
        tboxCmmSn.Size = New Size(162, 25)
        tboxCmmSn.TabIndex = 10
        tboxCmmSn.TextAlign = HorizontalAlignment.Right
        ' 
        ' cbxCmmSubTyp
        ' 
        cbxCmmSubTyp.Anchor = AnchorStyles.Top Or AnchorStyles.Right
        cbxCmmSubTyp.BackColor = Color.FromArgb(CByte(63), CByte(83), CByte(90))
        cbxCmmSubTyp.FlatStyle = FlatStyle.Flat
        cbxCmmSubTyp.Font = New Font("Open Sans", 9.75F)
        cbxCmmSubTyp.ForeColor = Color.White
        cbxCmmSubTyp.FormattingEnabled = True
        cbxCmmSubTyp.Location = New Point(297, 71)
        cbxCmmSubTyp.Margin = New Padding(3, 3, 6, 3)
        cbxCmmSubTyp.Name = "cbxCmmSubTyp"
        cbxCmmSubTyp.Size = New Size(162, 26)
        cbxCmmSubTyp.TabIndex = 6
        ' 
        ' lblCmmSubTyp
        ' 
        lblCmmSubTyp.AutoSize = True
        lblCmmSubTyp.Font = New Font("Open Sans", 9.75F)
        lblCmmSubTyp.Location = New Point(9, 74)
        lblCmmSubTyp.Margin = New Padding(9)
        lblCmmSubTyp.MaximumSize = New Size(170, 0)
        lblCmmSubTyp.Name = "lblCmmSubTyp"
        lblCmmSubTyp.Size = New Size(111, 18)
        lblCmmSubTyp.TabIndex = 2
        lblCmmSubTyp.Text = "Machine Subtyp_"
        ' 
        ' panOther
        ' 
        panOther.BorderStyle = BorderStyle.FixedSingle
        panOther.Controls.Add(lblOther)
        panOther.Controls.Add(tboxFirmware)
        panOther.Controls.Add(lblDamping)
        panOther.Controls.Add(cbxDamping)
        panOther.Controls.Add(lblFirmware)
        panOther.Dock = DockStyle.Fill
        panOther.Location = New Point(3, 255)
        panOther.Name = "panOther"
        panOther.Size = New Size(467, 246)
        panOther.TabIndex = 1
        ' 
        ' lblOther
        ' 
        lblOther.AutoSize = True
        lblOther.Font = New Font("Open Sans", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        lblOther.Location = New Point(3, 2)
        lblOther.Name = "lblOther"
        lblOther.Size = New Size(42, 15)
        lblOther.TabIndex = 0
        lblOther.Text = "Other_"
        ' 
        ' tboxFirmware
        ' 
        tboxFirmware.Anchor = AnchorStyles.Top Or AnchorStyles.Right
        tboxFirmware.BackColor = Color.FromArgb(CByte(63), CByte(83), CByte(90))
        tboxFirmware.BorderStyle = BorderStyle.FixedSingle
        tboxFirmware.Font = New Font("Open Sans", 9.75F)
        tboxFirmware.ForeColor = Color.White
        tboxFirmware.Location = New Point(297, 75)
        tboxFirmware.Margin = New Padding(3, 3, 6, 3)
        tboxFirmware.Name = "tboxFirmware"
        tboxFirmware.Size = New Size(162, 25)
        tboxFirmware.TabIndex = 4
        tboxFirmware.TextAlign = HorizontalAlignment.Right
        ' 
        ' lblDamping
        ' 
        lblDamping.AutoSize = True
        lblDamping.Font = New Font("Open Sans", 9.75F)
        lblDamping.Location = New Point(9, 45)
        lblDamping.Margin = New Padding(9)
        lblDamping.MaximumSize = New Size(170, 0)
        lblDamping.Name = "lblDamping"
        lblDamping.Size = New Size(68, 18)
        lblDamping.TabIndex = 1
        lblDamping.Text = "Damping_"
        ' 
        ' cbxDamping
        ' 
        cbxDamping.Anchor = AnchorStyles.Top Or AnchorStyles.Right
        cbxDamping.BackColor = Color.FromArgb(CByte(63), CByte(83), CByte(90))
        cbxDamping.DropDownStyle = ComboBoxStyle.DropDownList
        cbxDamping.FlatStyle = FlatStyle.Flat
        cbxDamping.Font = New Font("Open Sans", 9.75F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        cbxDamping.ForeColor = Color.White
        cbxDamping.FormattingEnabled = True
        cbxDamping.Items.AddRange(New Object() {" ", "Active", "Passive"})
        cbxDamping.Location = New Point(297, 42)
        cbxDamping.Margin = New Padding(3, 3, 6, 3)
        cbxDamping.Name = "cbxDamping"
        cbxDamping.Size = New Size(162, 26)
        cbxDamping.TabIndex = 3
        ' 
        ' lblFirmware
        ' 
        lblFirmware.AutoSize = True
        lblFirmware.Font = New Font("Open Sans", 9.75F)
        lblFirmware.Location = New Point(9, 77)
        lblFirmware.Margin = New Padding(9)
        lblFirmware.MaximumSize = New Size(170, 0)
        lblFirmware.Name = "lblFirmware"
        lblFirmware.Size = New Size(118, 18)
        lblFirmware.TabIndex = 2
        lblFirmware.Text = "Firmware Version_"
        ' 
        ' panSensor
        ' 
        panSensor.BorderStyle = BorderStyle.FixedSingle
        panSensor.Controls.Add(ChSenmation)
        panSensor.Controls.Add(lblSensor)
        panSensor.Controls.Add(tboxSenmationSn)
        panSensor.Controls.Add(lblSensorDescript)
        panSensor.Controls.Add(lblSenmationSn)
        panSensor.Controls.Add(lblSensorSn)
        panSensor.Controls.Add(tboxSensorSn)
        panSensor.Controls.Add(cbxSensorTyp)
        panSensor.Dock = DockStyle.Fill
        panSensor.Location = New Point(476, 3)
        panSensor.Name = "panSensor"
        panSensor.Size = New Size(468, 246)
        panSensor.TabIndex = 2
        ' 
        ' ChSenmation
        ' 
        ChSenmation.AutoSize = True
        ChSenmation.Font = New Font("Open Sans", 9.75F)
        ChSenmation.Location = New Point(12, 104)
        ChSenmation.Margin = New Padding(9)
        ChSenmation.MaximumSize = New Size(347, 0)
        ChSenmation.Name = "ChSenmation"
        ChSenmation.Size = New Size(92, 22)
        ChSenmation.TabIndex = 6
        ChSenmation.Text = "Senmation"
        ChSenmation.UseVisualStyleBackColor = True
        ' 
        ' lblSensor
        ' 
        lblSensor.AutoSize = True
        lblSensor.Font = New Font("Open Sans", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        lblSensor.Location = New Point(3, 2)
        lblSensor.Name = "lblSensor"
        lblSensor.Size = New Size(47, 15)
        lblSensor.TabIndex = 0
        lblSensor.Text = "Sensor_"
        ' 
        ' tboxSenmationSn
        ' 
        tboxSenmationSn.Anchor = AnchorStyles.Top Or AnchorStyles.Right
        tboxSenmationSn.BackColor = Color.FromArgb(CByte(63), CByte(83), CByte(90))
        tboxSenmationSn.BorderStyle = BorderStyle.FixedSingle
        tboxSenmationSn.Font = New Font("Open Sans", 9.75F)
        tboxSenmationSn.ForeColor = Color.White
        tboxSenmationSn.Location = New Point(298, 135)
        tboxSenmationSn.Margin = New Padding(3, 3, 6, 3)
        tboxSenmationSn.Name = "tboxSenmationSn"
        tboxSenmationSn.Size = New Size(162, 25)
        tboxSenmationSn.TabIndex = 8
        tboxSenmationSn.TextAlign = HorizontalAlignment.Right
        tboxSenmationSn.Visible = False
        ' 
        ' lblSensorDescript
        ' 
        lblSensorDescript.AutoSize = True
        lblSensorDescript.Font = New Font("Open Sans", 9.75F)
        lblSensorDescript.Location = New Point(9, 42)
        lblSensorDescript.Margin = New Padding(9)
        lblSensorDescript.MaximumSize = New Size(170, 0)
        lblSensorDescript.Name = "lblSensorDescript"
        lblSensorDescript.Size = New Size(126, 18)
        lblSensorDescript.TabIndex = 2
        lblSensorDescript.Text = "Sensor Description_"
        ' 
        ' lblSenmationSn
        ' 
        lblSenmationSn.AutoSize = True
        lblSenmationSn.Font = New Font("Open Sans", 9.75F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        lblSenmationSn.Location = New Point(24, 137)
        lblSenmationSn.Margin = New Padding(24)
        lblSenmationSn.MaximumSize = New Size(165, 0)
        lblSenmationSn.Name = "lblSenmationSn"
        lblSenmationSn.Size = New Size(105, 18)
        lblSenmationSn.TabIndex = 7
        lblSenmationSn.Text = "Senmation Sno_"
        lblSenmationSn.Visible = False
        ' 
        ' lblSensorSn
        ' 
        lblSensorSn.AutoSize = True
        lblSensorSn.Font = New Font("Open Sans", 9.75F)
        lblSensorSn.Location = New Point(9, 74)
        lblSensorSn.Margin = New Padding(9)
        lblSensorSn.MaximumSize = New Size(170, 0)
        lblSensorSn.Name = "lblSensorSn"
        lblSensorSn.Size = New Size(81, 18)
        lblSensorSn.TabIndex = 3
        lblSensorSn.Text = "Sensor Sno_"
        ' 
        ' tboxSensorSn
        ' 
        tboxSensorSn.Anchor = AnchorStyles.Top Or AnchorStyles.Right
        tboxSensorSn.BackColor = Color.FromArgb(CByte(63), CByte(83), CByte(90))
        tboxSensorSn.BorderStyle = BorderStyle.FixedSingle
        tboxSensorSn.Font = New Font("Open Sans", 9.75F)
        tboxSensorSn.ForeColor = Color.White
        tboxSensorSn.Location = New Point(298, 72)
        tboxSensorSn.Margin = New Padding(3, 3, 6, 3)
        tboxSensorSn.Name = "tboxSensorSn"
        tboxSensorSn.Size = New Size(162, 25)
        tboxSensorSn.TabIndex = 5
        tboxSensorSn.TextAlign = HorizontalAlignment.Right
        ' 
        ' cbxSensorTyp
        ' 
        cbxSensorTyp.Anchor = AnchorStyles.Top Or AnchorStyles.Right
        cbxSensorTyp.BackColor = Color.FromArgb(CByte(63), CByte(83), CByte(90))
        cbxSensorTyp.FlatStyle = FlatStyle.Flat
        cbxSensorTyp.Font = New Font("Open Sans", 9.75F)
        cbxSensorTyp.ForeColor = Color.White
        cbxSensorTyp.FormattingEnabled = True
        cbxSensorTyp.Items.AddRange(New Object() {"LSP-S2", "LSP-S2 Scan+", "LSP-S4", "LSP-S8", "LSP-S10", "HP-S-X1 C / H", "HP-S-X3 C / H", "HP-S-X5 / X5-HD", "PMM", "Anderer / Other"})
        cbxSensorTyp.Location = New Point(298, 39)
        cbxSensorTyp.Margin = New Padding(3, 3, 6, 3)
        cbxSensorTyp.Name = "cbxSensorTyp"
        cbxSensorTyp.Size = New Size(162, 26)
        cbxSensorTyp.TabIndex = 4
        ' 
        ' TabPageSpec
        ' 
        TabPageSpec.BackColor = Color.FromArgb(CByte(19), CByte(46), CByte(53))
        TabPageSpec.Controls.Add(TlpSpecification)
        TabPageSpec.Location = New Point(4, 27)
        TabPageSpec.Name = "TabPageSpec"
        TabPageSpec.Padding = New Padding(3)
        TabPageSpec.Size = New Size(953, 510)
        TabPageSpec.TabIndex = 3
        TabPageSpec.Text = "Specification_"
        ' 
        ' TlpSpecification
        ' 
        TlpSpecification.ColumnCount = 2
        TlpSpecification.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 50F))
        TlpSpecification.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 50F))
        TlpSpecification.Controls.Add(panScanError, 0, 2)
        TlpSpecification.Controls.Add(panSpecRT, 1, 2)
        TlpSpecification.Controls.Add(panSpecDate, 0, 0)
        TlpSpecification.Controls.Add(panSpecProbing, 1, 0)
        TlpSpecification.Controls.Add(panLengthError, 0, 1)
        TlpSpecification.Dock = DockStyle.Fill
        TlpSpecification.Location = New Point(3, 3)
        TlpSpecification.Name = "TlpSpecification"
        TlpSpecification.RowCount = 3
        TlpSpecification.RowStyles.Add(New RowStyle(SizeType.Percent, 15F))
        TlpSpecification.RowStyles.Add(New RowStyle(SizeType.Percent, 35F))
        TlpSpecification.RowStyles.Add(New RowStyle(SizeType.Percent, 50F))
        TlpSpecification.Size = New Size(947, 504)
        TlpSpecification.TabIndex = 0
        ' 
        ' panScanError
        ' 
        panScanError.BorderStyle = BorderStyle.FixedSingle
        panScanError.Controls.Add(tboxSpecRONt)
        panScanError.Controls.Add(lblScanError)
        panScanError.Controls.Add(lblSpecRONt)
        panScanError.Controls.Add(lblSpecTHP)
        panScanError.Controls.Add(lblSpecScan)
        panScanError.Controls.Add(tboxSpecScanTime)
        panScanError.Controls.Add(tboxSpecScanForm)
        panScanError.Dock = DockStyle.Fill
        panScanError.Location = New Point(3, 254)
        panScanError.Name = "panScanError"
        panScanError.Size = New Size(467, 247)
        panScanError.TabIndex = 2
        ' 
        ' tboxSpecRONt
        ' 
        tboxSpecRONt.Anchor = AnchorStyles.Top Or AnchorStyles.Right
        tboxSpecRONt.BackColor = Color.FromArgb(CByte(63), CByte(83), CByte(90))
        tboxSpecRONt.BorderStyle = BorderStyle.FixedSingle
        tboxSpecRONt.Font = New Font("Open Sans", 9.75F)
        tboxSpecRONt.ForeColor = Color.White
        tboxSpecRONt.Location = New Point(409, 76)
        tboxSpecRONt.Margin = New Padding(3, 3, 6, 3)
        tboxSpecRONt.Name = "tboxSpecRONt"
        tboxSpecRONt.Size = New Size(50, 25)
        tboxSpecRONt.TabIndex = 6
        tboxSpecRONt.TextAlign = HorizontalAlignment.Right
        ' 
        ' lblScanError
        ' 
        lblScanError.AutoSize = True
        lblScanError.Location = New Point(3, 2)
        lblScanError.Name = "lblScanError"
        lblScanError.Size = New Size(182, 18)
        lblScanError.TabIndex = 0
        lblScanError.Text = "Max. scanning probing error_"
        ' 
        ' lblSpecRONt
        ' 
        lblSpecRONt.AutoSize = True
        lblSpecRONt.Font = New Font("Open Sans", 9.75F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        lblSpecRONt.Location = New Point(9, 78)
        lblSpecRONt.Margin = New Padding(9)
        lblSpecRONt.Name = "lblSpecRONt"
        lblSpecRONt.Size = New Size(83, 18)
        lblSpecRONt.TabIndex = 2
        lblSpecRONt.Tag = "R"
        lblSpecRONt.Text = "RONt (MZCI)"
        ' 
        ' lblSpecTHP
        ' 
        lblSpecTHP.AutoSize = True
        lblSpecTHP.Font = New Font("Open Sans", 9.75F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        lblSpecTHP.Location = New Point(9, 47)
        lblSpecTHP.Margin = New Padding(9)
        lblSpecTHP.Name = "lblSpecTHP"
        lblSpecTHP.Size = New Size(199, 18)
        lblSpecTHP.TabIndex = 1
        lblSpecTHP.Tag = "THP"
        lblSpecTHP.Text = "P[Form.Sph.Scan: PP: Tact ,MPE]"
        ' 
        ' lblSpecScan
        ' 
        lblSpecScan.Anchor = AnchorStyles.Top Or AnchorStyles.Right
        lblSpecScan.AutoSize = True
        lblSpecScan.Font = New Font("Open Sans", 9.75F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        lblSpecScan.Location = New Point(378, 47)
        lblSpecScan.MinimumSize = New Size(27, 0)
        lblSpecScan.Name = "lblSpecScan"
        lblSpecScan.Size = New Size(27, 18)
        lblSpecScan.TabIndex = 4
        lblSpecScan.Text = "/"
        lblSpecScan.TextAlign = ContentAlignment.TopCenter
        ' 
        ' tboxSpecScanTime
        ' 
        tboxSpecScanTime.Anchor = AnchorStyles.Top Or AnchorStyles.Right
        tboxSpecScanTime.BackColor = Color.FromArgb(CByte(63), CByte(83), CByte(90))
        tboxSpecScanTime.BorderStyle = BorderStyle.FixedSingle
        tboxSpecScanTime.Font = New Font("Open Sans", 9.75F)
        tboxSpecScanTime.ForeColor = Color.White
        tboxSpecScanTime.Location = New Point(409, 45)
        tboxSpecScanTime.Margin = New Padding(3, 3, 6, 3)
        tboxSpecScanTime.Name = "tboxSpecScanTime"
        tboxSpecScanTime.Size = New Size(50, 25)
        tboxSpecScanTime.TabIndex = 5
        tboxSpecScanTime.TextAlign = HorizontalAlignment.Right
        ' 
        ' tboxSpecScanForm
        ' 
        tboxSpecScanForm.Anchor = AnchorStyles.Top Or AnchorStyles.Right
        tboxSpecScanForm.BackColor = Color.FromArgb(CByte(63), CByte(83), CByte(90))
        tboxSpecScanForm.BorderStyle = BorderStyle.FixedSingle
        tboxSpecScanForm.Font = New Font("Open Sans", 9.75F)
        tboxSpecScanForm.ForeColor = Color.White
        tboxSpecScanForm.Location = New Point(322, 45)
        tboxSpecScanForm.Name = "tboxSpecScanForm"
        tboxSpecScanForm.Size = New Size(50, 25)
        tboxSpecScanForm.TabIndex = 3
        tboxSpecScanForm.TextAlign = HorizontalAlignment.Right
        ' 
        ' panSpecRT
        ' 
        panSpecRT.BorderStyle = BorderStyle.FixedSingle
        panSpecRT.Controls.Add(tboxSpecFA)
        panSpecRT.Controls.Add(lblSpecRT)
        panSpecRT.Controls.Add(lblSpecFA)
        panSpecRT.Controls.Add(lblSpecFR)
        panSpecRT.Controls.Add(tboxSpecFT)
        panSpecRT.Controls.Add(tboxSpecFR)
        panSpecRT.Controls.Add(lblSpecFT)
        panSpecRT.Dock = DockStyle.Fill
        panSpecRT.Location = New Point(476, 254)
        panSpecRT.Name = "panSpecRT"
        panSpecRT.Size = New Size(468, 247)
        panSpecRT.TabIndex = 4
        ' 
        ' tboxSpecFA
        ' 
        tboxSpecFA.Anchor = AnchorStyles.Top Or AnchorStyles.Right
        tboxSpecFA.BackColor = Color.FromArgb(CByte(63), CByte(83), CByte(90))
        tboxSpecFA.BorderStyle = BorderStyle.FixedSingle
        tboxSpecFA.Font = New Font("Open Sans", 9.75F)
        tboxSpecFA.ForeColor = Color.White
        tboxSpecFA.Location = New Point(410, 107)
        tboxSpecFA.Margin = New Padding(3, 3, 6, 3)
        tboxSpecFA.Name = "tboxSpecFA"
        tboxSpecFA.Size = New Size(50, 25)
        tboxSpecFA.TabIndex = 6
        tboxSpecFA.TextAlign = HorizontalAlignment.Right
        ' 
        ' lblSpecRT
        ' 
        lblSpecRT.AutoSize = True
        lblSpecRT.Location = New Point(3, 2)
        lblSpecRT.Name = "lblSpecRT"
        lblSpecRT.Size = New Size(75, 18)
        lblSpecRT.TabIndex = 0
        lblSpecRT.Text = "4-axis error"
        ' 
        ' lblSpecFA
        ' 
        lblSpecFA.AutoSize = True
        lblSpecFA.Font = New Font("Open Sans", 9.75F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        lblSpecFA.Location = New Point(9, 109)
        lblSpecFA.Margin = New Padding(9)
        lblSpecFA.Name = "lblSpecFA"
        lblSpecFA.Size = New Size(23, 18)
        lblSpecFA.TabIndex = 3
        lblSpecFA.Text = "FA"
        ' 
        ' lblSpecFR
        ' 
        lblSpecFR.AutoSize = True
        lblSpecFR.Font = New Font("Open Sans", 9.75F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        lblSpecFR.Location = New Point(9, 47)
        lblSpecFR.Margin = New Padding(9)
        lblSpecFR.Name = "lblSpecFR"
        lblSpecFR.Size = New Size(23, 18)
        lblSpecFR.TabIndex = 1
        lblSpecFR.Text = "FR"
        ' 
        ' tboxSpecFT
        ' 
        tboxSpecFT.Anchor = AnchorStyles.Top Or AnchorStyles.Right
        tboxSpecFT.BackColor = Color.FromArgb(CByte(63), CByte(83), CByte(90))
        tboxSpecFT.BorderStyle = BorderStyle.FixedSingle
        tboxSpecFT.Font = New Font("Open Sans", 9.75F)
        tboxSpecFT.ForeColor = Color.White
        tboxSpecFT.Location = New Point(410, 76)
        tboxSpecFT.Margin = New Padding(3, 3, 6, 3)
        tboxSpecFT.Name = "tboxSpecFT"
        tboxSpecFT.Size = New Size(50, 25)
        tboxSpecFT.TabIndex = 5
        tboxSpecFT.TextAlign = HorizontalAlignment.Right
        ' 
        ' tboxSpecFR
        ' 
        tboxSpecFR.Anchor = AnchorStyles.Top Or AnchorStyles.Right
        tboxSpecFR.BackColor = Color.FromArgb(CByte(63), CByte(83), CByte(90))
        tboxSpecFR.BorderStyle = BorderStyle.FixedSingle
        tboxSpecFR.Font = New Font("Open Sans", 9.75F)
        tboxSpecFR.ForeColor = Color.White
        tboxSpecFR.Location = New Point(410, 45)
        tboxSpecFR.Margin = New Padding(3, 3, 6, 3)
        tboxSpecFR.Name = "tboxSpecFR"
        tboxSpecFR.Size = New Size(50, 25)
        tboxSpecFR.TabIndex = 4
        tboxSpecFR.TextAlign = HorizontalAlignment.Right
        ' 
        ' lblSpecFT
        ' 
        lblSpecFT.AutoSize = True
        lblSpecFT.Font = New Font("Open Sans", 9.75F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        lblSpecFT.Location = New Point(9, 78)
        lblSpecFT.Margin = New Padding(9)
        lblSpecFT.Name = "lblSpecFT"
        lblSpecFT.Size = New Size(22, 18)
        lblSpecFT.TabIndex = 2
        lblSpecFT.Text = "FT"
        ' 
        ' panSpecDate
        ' 
        panSpecDate.BorderStyle = BorderStyle.FixedSingle
        panSpecDate.Controls.Add(lblSpecDate)
        panSpecDate.Controls.Add(DPicSpecDate)
        panSpecDate.Dock = DockStyle.Fill
        panSpecDate.Location = New Point(3, 3)
        panSpecDate.Name = "panSpecDate"
        panSpecDate.Size = New Size(467, 69)
        panSpecDate.TabIndex = 0
        ' 
        ' lblSpecDate
        ' 
        lblSpecDate.AutoSize = True
        lblSpecDate.Font = New Font("Open Sans", 9.75F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        lblSpecDate.Location = New Point(3, 24)
        lblSpecDate.Margin = New Padding(0, 9, 9, 9)
        lblSpecDate.Name = "lblSpecDate"
        lblSpecDate.Size = New Size(120, 18)
        lblSpecDate.TabIndex = 0
        lblSpecDate.Text = "Specification date_"
        ' 
        ' DPicSpecDate
        ' 
        DPicSpecDate.Anchor = AnchorStyles.Top Or AnchorStyles.Right
        DPicSpecDate.CalendarMonthBackground = Color.FromArgb(CByte(63), CByte(83), CByte(90))
        DPicSpecDate.CustomFormat = "yyyy-M"
        DPicSpecDate.Font = New Font("Open Sans", 9.75F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        DPicSpecDate.Format = DateTimePickerFormat.Custom
        DPicSpecDate.Location = New Point(323, 19)
        DPicSpecDate.Margin = New Padding(3, 3, 6, 3)
        DPicSpecDate.MaxDate = New Date(2100, 12, 31, 0, 0, 0, 0)
        DPicSpecDate.MinDate = New Date(1972, 1, 1, 0, 0, 0, 0)
        DPicSpecDate.Name = "DPicSpecDate"
        DPicSpecDate.Size = New Size(139, 25)
        DPicSpecDate.TabIndex = 1
        ' 
        ' panSpecProbing
        ' 
        panSpecProbing.BorderStyle = BorderStyle.FixedSingle
        panSpecProbing.Controls.Add(lblSpecProbing)
        panSpecProbing.Controls.Add(lblSpecPLTM)
        panSpecProbing.Controls.Add(lblPFTU)
        panSpecProbing.Controls.Add(tboxSpecPLTM)
        panSpecProbing.Controls.Add(tboxSpecPSTM)
        panSpecProbing.Controls.Add(lblSpecPSTM)
        panSpecProbing.Controls.Add(lblSpecPFTM)
        panSpecProbing.Controls.Add(tboxSpecPFTM)
        panSpecProbing.Controls.Add(tboxSpecPFTU)
        panSpecProbing.Dock = DockStyle.Fill
        panSpecProbing.Location = New Point(476, 3)
        panSpecProbing.Name = "panSpecProbing"
        TlpSpecification.SetRowSpan(panSpecProbing, 2)
        panSpecProbing.Size = New Size(468, 245)
        panSpecProbing.TabIndex = 3
        ' 
        ' lblSpecProbing
        ' 
        lblSpecProbing.AutoSize = True
        lblSpecProbing.Location = New Point(3, 2)
        lblSpecProbing.Name = "lblSpecProbing"
        lblSpecProbing.Size = New Size(94, 18)
        lblSpecProbing.TabIndex = 0
        lblSpecProbing.Text = "Probing error_"
        ' 
        ' lblSpecPLTM
        ' 
        lblSpecPLTM.AutoSize = True
        lblSpecPLTM.Font = New Font("Open Sans", 9.75F)
        lblSpecPLTM.Location = New Point(9, 150)
        lblSpecPLTM.Margin = New Padding(9)
        lblSpecPLTM.Name = "lblSpecPLTM"
        lblSpecPLTM.Size = New Size(137, 18)
        lblSpecPLTM.TabIndex = 4
        lblSpecPLTM.Tag = "PLTM"
        lblSpecPLTM.Text = "L[Dia.5×25:j:Tact,MPE]"
        ' 
        ' lblPFTU
        ' 
        lblPFTU.AutoSize = True
        lblPFTU.Font = New Font("Open Sans", 9.75F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        lblPFTU.Location = New Point(9, 37)
        lblPFTU.Margin = New Padding(9)
        lblPFTU.Name = "lblPFTU"
        lblPFTU.Size = New Size(194, 18)
        lblPFTU.TabIndex = 1
        lblPFTU.Tag = "PFTU"
        lblPFTU.Text = "P[Form.Sph.1×25:SS: Tact ,MPE]"
        ' 
        ' tboxSpecPLTM
        ' 
        tboxSpecPLTM.Anchor = AnchorStyles.Top Or AnchorStyles.Right
        tboxSpecPLTM.BackColor = Color.FromArgb(CByte(63), CByte(83), CByte(90))
        tboxSpecPLTM.BorderStyle = BorderStyle.FixedSingle
        tboxSpecPLTM.Font = New Font("Open Sans", 9.75F)
        tboxSpecPLTM.ForeColor = Color.White
        tboxSpecPLTM.Location = New Point(410, 148)
        tboxSpecPLTM.Margin = New Padding(3, 3, 6, 3)
        tboxSpecPLTM.Name = "tboxSpecPLTM"
        tboxSpecPLTM.Size = New Size(50, 25)
        tboxSpecPLTM.TabIndex = 8
        tboxSpecPLTM.TextAlign = HorizontalAlignment.Right
        ' 
        ' tboxSpecPSTM
        ' 
        tboxSpecPSTM.Anchor = AnchorStyles.Top Or AnchorStyles.Right
        tboxSpecPSTM.BackColor = Color.FromArgb(CByte(63), CByte(83), CByte(90))
        tboxSpecPSTM.BorderStyle = BorderStyle.FixedSingle
        tboxSpecPSTM.Font = New Font("Open Sans", 9.75F)
        tboxSpecPSTM.ForeColor = Color.White
        tboxSpecPSTM.Location = New Point(410, 117)
        tboxSpecPSTM.Margin = New Padding(3, 3, 6, 3)
        tboxSpecPSTM.Name = "tboxSpecPSTM"
        tboxSpecPSTM.Size = New Size(50, 25)
        tboxSpecPSTM.TabIndex = 7
        tboxSpecPSTM.TextAlign = HorizontalAlignment.Right
        ' 
        ' lblSpecPSTM
        ' 
        lblSpecPSTM.AutoSize = True
        lblSpecPSTM.Font = New Font("Open Sans", 9.75F)
        lblSpecPSTM.Location = New Point(9, 119)
        lblSpecPSTM.Margin = New Padding(9)
        lblSpecPSTM.Name = "lblSpecPSTM"
        lblSpecPSTM.Size = New Size(168, 18)
        lblSpecPSTM.TabIndex = 3
        lblSpecPSTM.Tag = "PSTM"
        lblSpecPSTM.Text = "P[Size.Sph.5×25:j:Tact,MPE]"
        ' 
        ' lblSpecPFTM
        ' 
        lblSpecPFTM.AutoSize = True
        lblSpecPFTM.Font = New Font("Open Sans", 9.75F)
        lblSpecPFTM.Location = New Point(9, 88)
        lblSpecPFTM.Margin = New Padding(9)
        lblSpecPFTM.Name = "lblSpecPFTM"
        lblSpecPFTM.Size = New Size(177, 18)
        lblSpecPFTM.TabIndex = 2
        lblSpecPFTM.Tag = "PFTM"
        lblSpecPFTM.Text = "P[Form.Sph.5×25:j:Tact,MPE]"
        ' 
        ' tboxSpecPFTM
        ' 
        tboxSpecPFTM.Anchor = AnchorStyles.Top Or AnchorStyles.Right
        tboxSpecPFTM.BackColor = Color.FromArgb(CByte(63), CByte(83), CByte(90))
        tboxSpecPFTM.BorderStyle = BorderStyle.FixedSingle
        tboxSpecPFTM.Font = New Font("Open Sans", 9.75F)
        tboxSpecPFTM.ForeColor = Color.White
        tboxSpecPFTM.Location = New Point(410, 86)
        tboxSpecPFTM.Margin = New Padding(3, 3, 6, 3)
        tboxSpecPFTM.Name = "tboxSpecPFTM"
        tboxSpecPFTM.Size = New Size(50, 25)
        tboxSpecPFTM.TabIndex = 6
        tboxSpecPFTM.TextAlign = HorizontalAlignment.Right
        ' 
        ' tboxSpecPFTU
        ' 
        tboxSpecPFTU.Anchor = AnchorStyles.Top Or AnchorStyles.Right
        tboxSpecPFTU.BackColor = Color.FromArgb(CByte(63), CByte(83), CByte(90))
        tboxSpecPFTU.BorderStyle = BorderStyle.FixedSingle
        tboxSpecPFTU.Font = New Font("Open Sans", 9.75F)
        tboxSpecPFTU.ForeColor = Color.White
        tboxSpecPFTU.Location = New Point(410, 35)
        tboxSpecPFTU.Margin = New Padding(3, 3, 6, 3)
        tboxSpecPFTU.Name = "tboxSpecPFTU"
        tboxSpecPFTU.Size = New Size(50, 25)
        tboxSpecPFTU.TabIndex = 5
        tboxSpecPFTU.TextAlign = HorizontalAlignment.Right
        ' 
        ' panLengthError
        ' 
        panLengthError.BorderStyle = BorderStyle.FixedSingle
        panLengthError.Controls.Add(tboxSpecA)
        panLengthError.Controls.Add(lblLengthError)
        panLengthError.Controls.Add(lblSpecLength)
        panLengthError.Controls.Add(lblSpecE0)
        panLengthError.Controls.Add(tboxSpecK)
        panLengthError.Controls.Add(tboxSpecR0)
        panLengthError.Controls.Add(lblSpecR0)
        panLengthError.Dock = DockStyle.Fill
        panLengthError.Location = New Point(3, 78)
        panLengthError.Name = "panLengthError"
        panLengthError.Size = New Size(467, 170)
        panLengthError.TabIndex = 1
        ' 
        ' tboxSpecA
        ' 
        tboxSpecA.Anchor = AnchorStyles.Top Or AnchorStyles.Right
        tboxSpecA.BackColor = Color.FromArgb(CByte(63), CByte(83), CByte(90))
        tboxSpecA.BorderStyle = BorderStyle.FixedSingle
        tboxSpecA.Font = New Font("Open Sans", 9.75F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        tboxSpecA.ForeColor = Color.White
        tboxSpecA.Location = New Point(320, 42)
        tboxSpecA.Name = "tboxSpecA"
        tboxSpecA.Size = New Size(50, 25)
        tboxSpecA.TabIndex = 3
        tboxSpecA.TextAlign = HorizontalAlignment.Right
        ' 
        ' lblLengthError
        ' 
        lblLengthError.AutoSize = True
        lblLengthError.Location = New Point(3, 2)
        lblLengthError.Name = "lblLengthError"
        lblLengthError.Size = New Size(183, 18)
        lblLengthError.TabIndex = 0
        lblLengthError.Text = "Max. length measuring error_"
        ' 
        ' lblSpecLength
        ' 
        lblSpecLength.Anchor = AnchorStyles.Top Or AnchorStyles.Right
        lblSpecLength.AutoSize = True
        lblSpecLength.Font = New Font("Open Sans", 9.75F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        lblSpecLength.Location = New Point(376, 44)
        lblSpecLength.Name = "lblSpecLength"
        lblSpecLength.Size = New Size(27, 18)
        lblSpecLength.TabIndex = 4
        lblSpecLength.Text = "+L/"
        ' 
        ' lblSpecE0
        ' 
        lblSpecE0.AutoSize = True
        lblSpecE0.Font = New Font("Open Sans", 9.75F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        lblSpecE0.Location = New Point(9, 44)
        lblSpecE0.Margin = New Padding(9)
        lblSpecE0.Name = "lblSpecE0"
        lblSpecE0.Size = New Size(22, 18)
        lblSpecE0.TabIndex = 1
        lblSpecE0.Text = "E0"
        ' 
        ' tboxSpecK
        ' 
        tboxSpecK.Anchor = AnchorStyles.Top Or AnchorStyles.Right
        tboxSpecK.BackColor = Color.FromArgb(CByte(63), CByte(83), CByte(90))
        tboxSpecK.BorderStyle = BorderStyle.FixedSingle
        tboxSpecK.Font = New Font("Open Sans", 9.75F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        tboxSpecK.ForeColor = Color.White
        tboxSpecK.Location = New Point(409, 42)
        tboxSpecK.Margin = New Padding(3, 3, 6, 3)
        tboxSpecK.Name = "tboxSpecK"
        tboxSpecK.Size = New Size(50, 25)
        tboxSpecK.TabIndex = 5
        tboxSpecK.TextAlign = HorizontalAlignment.Right
        ' 
        ' tboxSpecR0
        ' 
        tboxSpecR0.Anchor = AnchorStyles.Top Or AnchorStyles.Right
        tboxSpecR0.BackColor = Color.FromArgb(CByte(63), CByte(83), CByte(90))
        tboxSpecR0.BorderStyle = BorderStyle.FixedSingle
        tboxSpecR0.Font = New Font("Open Sans", 9.75F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        tboxSpecR0.ForeColor = Color.White
        tboxSpecR0.Location = New Point(409, 73)
        tboxSpecR0.Margin = New Padding(3, 3, 6, 3)
        tboxSpecR0.Name = "tboxSpecR0"
        tboxSpecR0.Size = New Size(50, 25)
        tboxSpecR0.TabIndex = 6
        tboxSpecR0.TextAlign = HorizontalAlignment.Right
        ' 
        ' lblSpecR0
        ' 
        lblSpecR0.AutoSize = True
        lblSpecR0.Font = New Font("Open Sans", 9.75F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        lblSpecR0.Location = New Point(9, 75)
        lblSpecR0.Margin = New Padding(9)
        lblSpecR0.Name = "lblSpecR0"
        lblSpecR0.Size = New Size(23, 18)
        lblSpecR0.TabIndex = 2
        lblSpecR0.Text = "R0"
        ' 
        ' TabPageArtefact
        ' 
        TabPageArtefact.BackColor = Color.FromArgb(CByte(19), CByte(46), CByte(53))
        TabPageArtefact.Controls.Add(TlpArtefact)
        TabPageArtefact.ForeColor = Color.White
        TabPageArtefact.Location = New Point(4, 27)
        TabPageArtefact.Name = "TabPageArtefact"
        TabPageArtefact.Size = New Size(953, 510)
        TabPageArtefact.TabIndex = 5
        TabPageArtefact.Text = "Artefact_"
        ' 
        ' TlpArtefact
        ' 
        TlpArtefact.ColumnCount = 4
        TlpArtefact.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 25F))
        TlpArtefact.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 25F))
        TlpArtefact.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 25F))
        TlpArtefact.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 25F))
        TlpArtefact.Controls.Add(cbxArtName, 1, 2)
        TlpArtefact.Controls.Add(TbArtSNo, 1, 3)
        TlpArtefact.Controls.Add(DgvGauge, 0, 9)
        TlpArtefact.Controls.Add(lblArtName, 0, 2)
        TlpArtefact.Controls.Add(DGVArtefacts, 0, 6)
        TlpArtefact.Controls.Add(LineArt, 0, 4)
        TlpArtefact.Controls.Add(LblSphRing, 0, 5)
        TlpArtefact.Controls.Add(LblGauge, 0, 8)
        TlpArtefact.Controls.Add(LineGauge, 0, 7)
        TlpArtefact.Controls.Add(PanSaveLoadArtefact, 3, 2)
        TlpArtefact.Controls.Add(LblArtSNo, 0, 3)
        TlpArtefact.Controls.Add(LblArtType, 0, 1)
        TlpArtefact.Controls.Add(TbArtType, 1, 1)
        TlpArtefact.Controls.Add(LblArtFullPath, 1, 0)
        TlpArtefact.Controls.Add(LblArtFileName, 0, 0)
        TlpArtefact.Dock = DockStyle.Fill
        TlpArtefact.Location = New Point(0, 0)
        TlpArtefact.Name = "TlpArtefact"
        TlpArtefact.RowCount = 10
        TlpArtefact.RowStyles.Add(New RowStyle(SizeType.Absolute, 25F))
        TlpArtefact.RowStyles.Add(New RowStyle(SizeType.Absolute, 35F))
        TlpArtefact.RowStyles.Add(New RowStyle(SizeType.Absolute, 35F))
        TlpArtefact.RowStyles.Add(New RowStyle(SizeType.Absolute, 35F))
        TlpArtefact.RowStyles.Add(New RowStyle(SizeType.Absolute, 1F))
        TlpArtefact.RowStyles.Add(New RowStyle(SizeType.Absolute, 30F))
        TlpArtefact.RowStyles.Add(New RowStyle(SizeType.Absolute, 130F))
        TlpArtefact.RowStyles.Add(New RowStyle(SizeType.Absolute, 1F))
        TlpArtefact.RowStyles.Add(New RowStyle(SizeType.Absolute, 30F))
        TlpArtefact.RowStyles.Add(New RowStyle())
        TlpArtefact.Size = New Size(953, 510)
        TlpArtefact.TabIndex = 1
        ' 
        ' cbxArtName
        ' 
        cbxArtName.BackColor = Color.FromArgb(CByte(63), CByte(83), CByte(90))
        cbxArtName.FlatStyle = FlatStyle.Flat
        cbxArtName.Font = New Font("Open Sans", 9.75F)
        cbxArtName.ForeColor = Color.White
        cbxArtName.FormattingEnabled = True
        cbxArtName.Items.AddRange(New Object() {"ACC0012"})
        cbxArtName.Location = New Point(241, 64)
        cbxArtName.Margin = New Padding(3, 4, 3, 3)
        cbxArtName.Name = "cbxArtName"
        cbxArtName.Size = New Size(195, 26)
        cbxArtName.TabIndex = 1
        ' 
        ' TbArtSNo
        ' 
        TbArtSNo.BackColor = Color.FromArgb(CByte(63), CByte(83), CByte(90))
        TbArtSNo.BorderStyle = BorderStyle.FixedSingle
        TbArtSNo.Font = New Font("Open Sans", 9.75F)
        TbArtSNo.ForeColor = Color.White
        TbArtSNo.Location = New Point(241, 98)
        TbArtSNo.Name = "TbArtSNo"
        TbArtSNo.Size = New Size(195, 25)
        TbArtSNo.TabIndex = 2
        ' 
        ' DgvGauge
        ' 
        DataGridViewCellStyle1.Alignment = DataGridViewContentAlignment.TopLeft
        DataGridViewCellStyle1.BackColor = SystemColors.Control
        DataGridViewCellStyle1.Font = New Font("Open Sans", 9.75F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        DataGridViewCellStyle1.ForeColor = SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = DataGridViewTriState.True
        DgvGauge.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        DgvGauge.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.AutoSize
        TlpArtefact.SetColumnSpan(DgvGauge, 4)
        DataGridViewCellStyle2.Alignment = DataGridViewContentAlignment.TopLeft
        DataGridViewCellStyle2.BackColor = SystemColors.Window
        DataGridViewCellStyle2.Font = New Font("Open Sans", 9.75F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        DataGridViewCellStyle2.ForeColor = Color.White
        DataGridViewCellStyle2.SelectionBackColor = SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = DataGridViewTriState.False
        DgvGauge.DefaultCellStyle = DataGridViewCellStyle2
        DgvGauge.Dock = DockStyle.Fill
        DgvGauge.Location = New Point(3, 325)
        DgvGauge.Name = "DgvGauge"
        DataGridViewCellStyle3.Alignment = DataGridViewContentAlignment.TopCenter
        DataGridViewCellStyle3.BackColor = SystemColors.Control
        DataGridViewCellStyle3.Font = New Font("Open Sans", 9.75F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        DataGridViewCellStyle3.ForeColor = SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = DataGridViewTriState.True
        DgvGauge.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        DgvGauge.RowHeadersVisible = False
        DgvGauge.RowHeadersWidthSizeMode = DataGridViewRowHeadersWidthSizeMode.DisableResizing
        DgvGauge.Size = New Size(947, 232)
        DgvGauge.TabIndex = 4
        ' 
        ' lblArtName
        ' 
        lblArtName.AutoSize = True
        lblArtName.Font = New Font("Open Sans", 9.75F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        lblArtName.Location = New Point(6, 66)
        lblArtName.Margin = New Padding(6)
        lblArtName.Name = "lblArtName"
        lblArtName.Size = New Size(98, 18)
        lblArtName.TabIndex = 0
        lblArtName.Text = "Artefact name_"
        ' 
        ' DGVArtefacts
        ' 
        DGVArtefacts.AllowUserToAddRows = False
        DataGridViewCellStyle4.Alignment = DataGridViewContentAlignment.TopLeft
        DataGridViewCellStyle4.BackColor = SystemColors.Control
        DataGridViewCellStyle4.Font = New Font("Open Sans", 9.75F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        DataGridViewCellStyle4.ForeColor = SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = DataGridViewTriState.True
        DGVArtefacts.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle4
        DGVArtefacts.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.AutoSize
        TlpArtefact.SetColumnSpan(DGVArtefacts, 4)
        DGVArtefacts.Dock = DockStyle.Fill
        DGVArtefacts.Location = New Point(3, 164)
        DGVArtefacts.Name = "DGVArtefacts"
        DGVArtefacts.RowHeadersVisible = False
        DGVArtefacts.RowHeadersWidth = 10
        DGVArtefacts.Size = New Size(947, 124)
        DGVArtefacts.TabIndex = 3
        ' 
        ' LineArt
        ' 
        LineArt.BackColor = Color.FromArgb(CByte(0), CByte(151), CByte(186))
        TlpArtefact.SetColumnSpan(LineArt, 4)
        LineArt.Dock = DockStyle.Fill
        LineArt.Location = New Point(3, 133)
        LineArt.Name = "LineArt"
        LineArt.Size = New Size(947, 1)
        LineArt.TabIndex = 25
        LineArt.TabStop = False
        ' 
        ' LblSphRing
        ' 
        LblSphRing.AutoSize = True
        LblSphRing.Font = New Font("Open Sans", 9.75F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        LblSphRing.Location = New Point(18, 137)
        LblSphRing.Margin = New Padding(18, 6, 6, 6)
        LblSphRing.Name = "LblSphRing"
        LblSphRing.Size = New Size(111, 18)
        LblSphRing.TabIndex = 0
        LblSphRing.Text = "Sphere and Ring_"
        ' 
        ' LblGauge
        ' 
        LblGauge.AutoSize = True
        LblGauge.Font = New Font("Open Sans", 9.75F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        LblGauge.Location = New Point(18, 298)
        LblGauge.Margin = New Padding(18, 6, 6, 6)
        LblGauge.Name = "LblGauge"
        LblGauge.Size = New Size(52, 18)
        LblGauge.TabIndex = 0
        LblGauge.Text = "Gauge_"
        ' 
        ' LineGauge
        ' 
        LineGauge.BackColor = Color.FromArgb(CByte(0), CByte(151), CByte(186))
        TlpArtefact.SetColumnSpan(LineGauge, 4)
        LineGauge.Dock = DockStyle.Fill
        LineGauge.Location = New Point(3, 294)
        LineGauge.Name = "LineGauge"
        LineGauge.Size = New Size(947, 1)
        LineGauge.TabIndex = 26
        LineGauge.TabStop = False
        ' 
        ' PanSaveLoadArtefact
        ' 
        PanSaveLoadArtefact.Controls.Add(BtSaveArtefact)
        PanSaveLoadArtefact.Controls.Add(BtLoadArtefact)
        PanSaveLoadArtefact.Dock = DockStyle.Fill
        PanSaveLoadArtefact.Location = New Point(714, 60)
        PanSaveLoadArtefact.Margin = New Padding(0)
        PanSaveLoadArtefact.Name = "PanSaveLoadArtefact"
        PanSaveLoadArtefact.Size = New Size(239, 35)
        PanSaveLoadArtefact.TabIndex = 27
        ' 
        ' BtSaveArtefact
        ' 
        BtSaveArtefact.Anchor = AnchorStyles.Top Or AnchorStyles.Right
        BtSaveArtefact.FlatAppearance.BorderColor = Color.FromArgb(CByte(0), CByte(151), CByte(186))
        BtSaveArtefact.FlatStyle = FlatStyle.Flat
        BtSaveArtefact.Font = New Font("Wingdings", 12F)
        BtSaveArtefact.Location = New Point(203, 6)
        BtSaveArtefact.Margin = New Padding(6)
        BtSaveArtefact.Name = "BtSaveArtefact"
        BtSaveArtefact.Size = New Size(30, 25)
        BtSaveArtefact.TabIndex = 0
        BtSaveArtefact.TabStop = False
        BtSaveArtefact.Text = "<"
        BtSaveArtefact.UseVisualStyleBackColor = True
        ' 
        ' BtLoadArtefact
        ' 
        BtLoadArtefact.Anchor = AnchorStyles.Top Or AnchorStyles.Right
        BtLoadArtefact.FlatAppearance.BorderColor = Color.FromArgb(CByte(0), CByte(151), CByte(186))
        BtLoadArtefact.FlatStyle = FlatStyle.Flat
        BtLoadArtefact.Font = New Font("Open Sans", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        BtLoadArtefact.Location = New Point(161, 6)
        BtLoadArtefact.Margin = New Padding(6)
        BtLoadArtefact.Name = "BtLoadArtefact"
        BtLoadArtefact.Size = New Size(30, 25)
        BtLoadArtefact.TabIndex = 0
        BtLoadArtefact.TabStop = False
        BtLoadArtefact.Text = "..."
        BtLoadArtefact.UseVisualStyleBackColor = True
        ' 
        ' LblArtSNo
        ' 
        LblArtSNo.AutoSize = True
        LblArtSNo.Font = New Font("Open Sans", 9.75F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        LblArtSNo.Location = New Point(6, 101)
        LblArtSNo.Margin = New Padding(6)
        LblArtSNo.Name = "LblArtSNo"
        LblArtSNo.Size = New Size(149, 18)
        LblArtSNo.TabIndex = 0
        LblArtSNo.Text = "Artefact Serial Number_"
        ' 
        ' LblArtType
        ' 
        LblArtType.AutoSize = True
        LblArtType.Font = New Font("Open Sans", 9.75F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        LblArtType.Location = New Point(6, 37)
        LblArtType.Margin = New Padding(6, 12, 6, 6)
        LblArtType.Name = "LblArtType"
        LblArtType.Size = New Size(91, 17)
        LblArtType.TabIndex = 0
        LblArtType.Text = "Artefact type_"
        ' 
        ' TbArtType
        ' 
        TbArtType.BackColor = Color.FromArgb(CByte(63), CByte(83), CByte(90))
        TbArtType.BorderStyle = BorderStyle.FixedSingle
        TbArtType.Font = New Font("Open Sans", 9.75F)
        TbArtType.ForeColor = Color.White
        TbArtType.Location = New Point(241, 34)
        TbArtType.Margin = New Padding(3, 9, 3, 3)
        TbArtType.Name = "TbArtType"
        TbArtType.ReadOnly = True
        TbArtType.RightToLeft = RightToLeft.No
        TbArtType.Size = New Size(195, 25)
        TbArtType.TabIndex = 2
        ' 
        ' LblArtFullPath
        ' 
        LblArtFullPath.Anchor = AnchorStyles.Bottom Or AnchorStyles.Left
        LblArtFullPath.AutoSize = True
        TlpArtefact.SetColumnSpan(LblArtFullPath, 3)
        LblArtFullPath.Font = New Font("Open Sans", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        LblArtFullPath.Location = New Point(241, 7)
        LblArtFullPath.Margin = New Padding(3)
        LblArtFullPath.Name = "LblArtFullPath"
        LblArtFullPath.Size = New Size(0, 15)
        LblArtFullPath.TabIndex = 28
        ' 
        ' LblArtFileName
        ' 
        LblArtFileName.AutoSize = True
        LblArtFileName.Font = New Font("Open Sans", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        LblArtFileName.Location = New Point(6, 6)
        LblArtFileName.Margin = New Padding(6, 6, 3, 0)
        LblArtFileName.Name = "LblArtFileName"
        LblArtFileName.Size = New Size(103, 15)
        LblArtFileName.TabIndex = 0
        LblArtFileName.Text = "Artefact file name_"
        ' 
        ' TabPagePcd
        ' 
        TabPagePcd.BackColor = Color.FromArgb(CByte(19), CByte(46), CByte(53))
        TabPagePcd.Controls.Add(panPcdSettings)
        TabPagePcd.Location = New Point(4, 27)
        TabPagePcd.Name = "TabPagePcd"
        TabPagePcd.Size = New Size(953, 510)
        TabPagePcd.TabIndex = 4
        TabPagePcd.Text = "PC-DMIS"
        ' 
        ' panPcdSettings
        ' 
        panPcdSettings.BorderStyle = BorderStyle.FixedSingle
        panPcdSettings.Controls.Add(ChBoxPcdAutoStart)
        panPcdSettings.Controls.Add(tboxWristDir)
        panPcdSettings.Controls.Add(tboxCtsServer)
        panPcdSettings.Controls.Add(cbxInterfac)
        panPcdSettings.Controls.Add(lblInterfac)
        panPcdSettings.Controls.Add(lblCtsServer)
        panPcdSettings.Controls.Add(lblWristDir)
        panPcdSettings.Controls.Add(chboxUseCir)
        panPcdSettings.Controls.Add(lblUnload)
        panPcdSettings.Controls.Add(cbxUnload)
        panPcdSettings.Dock = DockStyle.Fill
        panPcdSettings.Location = New Point(0, 0)
        panPcdSettings.Name = "panPcdSettings"
        panPcdSettings.Size = New Size(953, 510)
        panPcdSettings.TabIndex = 102
        ' 
        ' ChBoxPcdAutoStart
        ' 
        ChBoxPcdAutoStart.AutoSize = True
        ChBoxPcdAutoStart.Font = New Font("Open Sans", 9.75F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        ChBoxPcdAutoStart.Location = New Point(12, 36)
        ChBoxPcdAutoStart.Name = "ChBoxPcdAutoStart"
        ChBoxPcdAutoStart.Size = New Size(191, 22)
        ChBoxPcdAutoStart.TabIndex = 5
        ChBoxPcdAutoStart.Text = "Start PC-DMIS automatical_"
        ChBoxPcdAutoStart.UseVisualStyleBackColor = True
        ' 
        ' tboxWristDir
        ' 
        tboxWristDir.Anchor = AnchorStyles.Top Or AnchorStyles.Right
        tboxWristDir.BackColor = Color.FromArgb(CByte(63), CByte(83), CByte(90))
        tboxWristDir.BorderStyle = BorderStyle.FixedSingle
        tboxWristDir.Font = New Font("Open Sans", 9.75F)
        tboxWristDir.ForeColor = Color.White
        tboxWristDir.Location = New Point(783, 66)
        tboxWristDir.Margin = New Padding(3, 3, 6, 3)
        tboxWristDir.Name = "tboxWristDir"
        tboxWristDir.ReadOnly = True
        tboxWristDir.Size = New Size(162, 25)
        tboxWristDir.TabIndex = 0
        tboxWristDir.TabStop = False
        ' 
        ' tboxCtsServer
        ' 
        tboxCtsServer.Anchor = AnchorStyles.Top Or AnchorStyles.Right
        tboxCtsServer.BackColor = Color.FromArgb(CByte(63), CByte(83), CByte(90))
        tboxCtsServer.BorderStyle = BorderStyle.FixedSingle
        tboxCtsServer.Font = New Font("Open Sans", 9.75F)
        tboxCtsServer.ForeColor = Color.White
        tboxCtsServer.Location = New Point(783, 194)
        tboxCtsServer.Margin = New Padding(3, 3, 6, 3)
        tboxCtsServer.Name = "tboxCtsServer"
        tboxCtsServer.ReadOnly = True
        tboxCtsServer.Size = New Size(162, 25)
        tboxCtsServer.TabIndex = 4
        tboxCtsServer.TextAlign = HorizontalAlignment.Right
        ' 
        ' cbxInterfac
        ' 
        cbxInterfac.Anchor = AnchorStyles.Top Or AnchorStyles.Right
        cbxInterfac.BackColor = Color.FromArgb(CByte(63), CByte(83), CByte(90))
        cbxInterfac.DropDownStyle = ComboBoxStyle.DropDownList
        cbxInterfac.FlatStyle = FlatStyle.Flat
        cbxInterfac.Font = New Font("Open Sans", 9.75F)
        cbxInterfac.ForeColor = Color.White
        cbxInterfac.FormattingEnabled = True
        cbxInterfac.Items.AddRange(New Object() {"LEITZ", "FDC", "I++", "Other"})
        cbxInterfac.Location = New Point(783, 129)
        cbxInterfac.Margin = New Padding(3, 3, 6, 3)
        cbxInterfac.Name = "cbxInterfac"
        cbxInterfac.Size = New Size(162, 26)
        cbxInterfac.TabIndex = 2
        ' 
        ' lblInterfac
        ' 
        lblInterfac.AutoSize = True
        lblInterfac.Font = New Font("Open Sans", 9.75F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        lblInterfac.Location = New Point(9, 132)
        lblInterfac.Margin = New Padding(9, 6, 6, 6)
        lblInterfac.Name = "lblInterfac"
        lblInterfac.Size = New Size(117, 18)
        lblInterfac.TabIndex = 0
        lblInterfac.Text = "Machine Interace_"
        ' 
        ' lblCtsServer
        ' 
        lblCtsServer.AutoSize = True
        lblCtsServer.Font = New Font("Open Sans", 9.75F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        lblCtsServer.Location = New Point(9, 196)
        lblCtsServer.Margin = New Padding(9, 6, 6, 6)
        lblCtsServer.Name = "lblCtsServer"
        lblCtsServer.Size = New Size(155, 18)
        lblCtsServer.TabIndex = 0
        lblCtsServer.Text = "CTSServer ID (IplusPlus)_"
        ' 
        ' lblWristDir
        ' 
        lblWristDir.AutoSize = True
        lblWristDir.Font = New Font("Open Sans", 9.75F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        lblWristDir.Location = New Point(9, 68)
        lblWristDir.Margin = New Padding(9, 6, 6, 6)
        lblWristDir.Name = "lblWristDir"
        lblWristDir.Size = New Size(290, 18)
        lblWristDir.TabIndex = 0
        lblWristDir.Text = "Wrist A90B180 position points in  this direction_"
        ' 
        ' chboxUseCir
        ' 
        chboxUseCir.AutoSize = True
        chboxUseCir.Font = New Font("Open Sans", 9.25F)
        chboxUseCir.Location = New Point(12, 162)
        chboxUseCir.Margin = New Padding(9, 6, 6, 6)
        chboxUseCir.Name = "chboxUseCir"
        chboxUseCir.Size = New Size(140, 22)
        chboxUseCir.TabIndex = 3
        chboxUseCir.Text = "Use Leitz CIR Scan_"
        chboxUseCir.UseVisualStyleBackColor = True
        ' 
        ' lblUnload
        ' 
        lblUnload.AutoSize = True
        lblUnload.Font = New Font("Open Sans", 9.75F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        lblUnload.Location = New Point(9, 100)
        lblUnload.Margin = New Padding(9, 6, 6, 6)
        lblUnload.Name = "lblUnload"
        lblUnload.Size = New Size(162, 18)
        lblUnload.TabIndex = 0
        lblUnload.Text = "Probefile for unload only_"
        ' 
        ' cbxUnload
        ' 
        cbxUnload.Anchor = AnchorStyles.Top Or AnchorStyles.Right
        cbxUnload.BackColor = Color.FromArgb(CByte(63), CByte(83), CByte(90))
        cbxUnload.DropDownStyle = ComboBoxStyle.DropDownList
        cbxUnload.FlatStyle = FlatStyle.Flat
        cbxUnload.Font = New Font("Open Sans", 9.75F)
        cbxUnload.ForeColor = Color.White
        cbxUnload.FormattingEnabled = True
        cbxUnload.Location = New Point(783, 97)
        cbxUnload.Margin = New Padding(3, 3, 6, 3)
        cbxUnload.Name = "cbxUnload"
        cbxUnload.Size = New Size(162, 26)
        cbxUnload.TabIndex = 1
        ' 
        ' TabPageAdvanced
        ' 
        TabPageAdvanced.BackColor = Color.FromArgb(CByte(19), CByte(46), CByte(53))
        TabPageAdvanced.Controls.Add(panAdvanced)
        TabPageAdvanced.Location = New Point(4, 27)
        TabPageAdvanced.Name = "TabPageAdvanced"
        TabPageAdvanced.Size = New Size(953, 510)
        TabPageAdvanced.TabIndex = 6
        TabPageAdvanced.Text = "Advanced"
        ' 
        ' panAdvanced
        ' 
        panAdvanced.BorderStyle = BorderStyle.FixedSingle
        panAdvanced.Controls.Add(panRestartPcd)
        panAdvanced.Controls.Add(chboxStartMonitoring)
        panAdvanced.Controls.Add(lblAlignSaveTimeWarning)
        panAdvanced.Controls.Add(tboxAlignSaveTimeWarning)
        panAdvanced.Controls.Add(tboxRepeats)
        panAdvanced.Controls.Add(lblRepeats)
        panAdvanced.Dock = DockStyle.Fill
        panAdvanced.Location = New Point(0, 0)
        panAdvanced.Name = "panAdvanced"
        panAdvanced.Size = New Size(953, 510)
        panAdvanced.TabIndex = 0
        ' 
        ' panRestartPcd
        ' 
        panRestartPcd.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right
        panRestartPcd.Controls.Add(lblPcdRestart)
        panRestartPcd.Controls.Add(tboxPcdRestart)
        panRestartPcd.Controls.Add(tboxPcdDelayTime)
        panRestartPcd.Controls.Add(lblPcdDelayTime)
        panRestartPcd.Location = New Point(0, 130)
        panRestartPcd.Margin = New Padding(0)
        panRestartPcd.Name = "panRestartPcd"
        panRestartPcd.Size = New Size(956, 72)
        panRestartPcd.TabIndex = 5
        ' 
        ' lblPcdRestart
        ' 
        lblPcdRestart.AutoSize = True
        lblPcdRestart.Font = New Font("Open Sans", 9.75F)
        lblPcdRestart.Location = New Point(31, 3)
        lblPcdRestart.Margin = New Padding(30, 3, 3, 3)
        lblPcdRestart.Name = "lblPcdRestart"
        lblPcdRestart.Size = New Size(244, 18)
        lblPcdRestart.TabIndex = 0
        lblPcdRestart.Text = "Restart PC-DMIS after (measurements)_"
        ' 
        ' tboxPcdRestart
        ' 
        tboxPcdRestart.Anchor = AnchorStyles.Top Or AnchorStyles.Right
        tboxPcdRestart.BackColor = Color.FromArgb(CByte(63), CByte(83), CByte(90))
        tboxPcdRestart.BorderStyle = BorderStyle.FixedSingle
        tboxPcdRestart.Font = New Font("Open Sans", 9.75F)
        tboxPcdRestart.ForeColor = Color.White
        tboxPcdRestart.Location = New Point(853, 0)
        tboxPcdRestart.Margin = New Padding(3, 3, 6, 3)
        tboxPcdRestart.Name = "tboxPcdRestart"
        tboxPcdRestart.Size = New Size(92, 25)
        tboxPcdRestart.TabIndex = 2
        tboxPcdRestart.TextAlign = HorizontalAlignment.Right
        ' 
        ' tboxPcdDelayTime
        ' 
        tboxPcdDelayTime.Anchor = AnchorStyles.Top Or AnchorStyles.Right
        tboxPcdDelayTime.BackColor = Color.FromArgb(CByte(63), CByte(83), CByte(90))
        tboxPcdDelayTime.BorderStyle = BorderStyle.FixedSingle
        tboxPcdDelayTime.Font = New Font("Open Sans", 9.75F)
        tboxPcdDelayTime.ForeColor = Color.White
        tboxPcdDelayTime.Location = New Point(853, 32)
        tboxPcdDelayTime.Margin = New Padding(3, 3, 6, 3)
        tboxPcdDelayTime.Name = "tboxPcdDelayTime"
        tboxPcdDelayTime.Size = New Size(92, 25)
        tboxPcdDelayTime.TabIndex = 3
        tboxPcdDelayTime.TextAlign = HorizontalAlignment.Right
        ' 
        ' lblPcdDelayTime
        ' 
        lblPcdDelayTime.AutoSize = True
        lblPcdDelayTime.Font = New Font("Open Sans", 9.75F)
        lblPcdDelayTime.Location = New Point(31, 34)
        lblPcdDelayTime.Margin = New Padding(30, 3, 3, 3)
        lblPcdDelayTime.Name = "lblPcdDelayTime"
        lblPcdDelayTime.Size = New Size(254, 18)
        lblPcdDelayTime.TabIndex = 1
        lblPcdDelayTime.Text = "Delay time after PC-DMIS start (seconds)_"
        ' 
        ' chboxStartMonitoring
        ' 
        chboxStartMonitoring.AutoSize = True
        chboxStartMonitoring.Font = New Font("Open Sans", 9.25F)
        chboxStartMonitoring.Location = New Point(12, 36)
        chboxStartMonitoring.Margin = New Padding(9)
        chboxStartMonitoring.Name = "chboxStartMonitoring"
        chboxStartMonitoring.Size = New Size(230, 22)
        chboxStartMonitoring.TabIndex = 0
        chboxStartMonitoring.Text = "Start Eltero Cmm Monitoring_"
        chboxStartMonitoring.UseVisualStyleBackColor = True
        ' 
        ' lblAlignSaveTimeWarning
        ' 
        lblAlignSaveTimeWarning.AutoSize = True
        lblAlignSaveTimeWarning.Font = New Font("Open Sans", 9.75F)
        lblAlignSaveTimeWarning.Location = New Point(9, 68)
        lblAlignSaveTimeWarning.Margin = New Padding(9)
        lblAlignSaveTimeWarning.Name = "lblAlignSaveTimeWarning"
        lblAlignSaveTimeWarning.Size = New Size(337, 18)
        lblAlignSaveTimeWarning.TabIndex = 1
        lblAlignSaveTimeWarning.Text = "Warn-limit for the last saving of the external alignment_"
        ' 
        ' tboxAlignSaveTimeWarning
        ' 
        tboxAlignSaveTimeWarning.Anchor = AnchorStyles.Top Or AnchorStyles.Right
        tboxAlignSaveTimeWarning.BackColor = Color.FromArgb(CByte(63), CByte(83), CByte(90))
        tboxAlignSaveTimeWarning.BorderStyle = BorderStyle.FixedSingle
        tboxAlignSaveTimeWarning.Font = New Font("Open Sans", 9.75F)
        tboxAlignSaveTimeWarning.ForeColor = Color.White
        tboxAlignSaveTimeWarning.Location = New Point(853, 66)
        tboxAlignSaveTimeWarning.Margin = New Padding(3, 3, 6, 3)
        tboxAlignSaveTimeWarning.Name = "tboxAlignSaveTimeWarning"
        tboxAlignSaveTimeWarning.Size = New Size(92, 25)
        tboxAlignSaveTimeWarning.TabIndex = 3
        tboxAlignSaveTimeWarning.TextAlign = HorizontalAlignment.Right
        ' 
        ' tboxRepeats
        ' 
        tboxRepeats.Anchor = AnchorStyles.Top Or AnchorStyles.Right
        tboxRepeats.BackColor = Color.FromArgb(CByte(63), CByte(83), CByte(90))
        tboxRepeats.BorderStyle = BorderStyle.FixedSingle
        tboxRepeats.Font = New Font("Open Sans", 9.75F)
        tboxRepeats.ForeColor = Color.White
        tboxRepeats.Location = New Point(853, 97)
        tboxRepeats.Margin = New Padding(3, 3, 6, 3)
        tboxRepeats.Name = "tboxRepeats"
        tboxRepeats.Size = New Size(92, 25)
        tboxRepeats.TabIndex = 4
        tboxRepeats.TextAlign = HorizontalAlignment.Right
        ' 
        ' lblRepeats
        ' 
        lblRepeats.AutoSize = True
        lblRepeats.Font = New Font("Open Sans", 9.75F)
        lblRepeats.Location = New Point(9, 100)
        lblRepeats.Margin = New Padding(9)
        lblRepeats.Name = "lblRepeats"
        lblRepeats.Size = New Size(62, 18)
        lblRepeats.TabIndex = 2
        lblRepeats.Text = "Repeats_"
        ' 
        ' butSave
        ' 
        butSave.Anchor = AnchorStyles.Bottom Or AnchorStyles.Left
        butSave.FlatAppearance.BorderColor = Color.FromArgb(CByte(0), CByte(151), CByte(186))
        butSave.FlatAppearance.BorderSize = 2
        butSave.FlatStyle = FlatStyle.Flat
        butSave.Font = New Font("Open Sans Semibold", 9.75F, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        butSave.Location = New Point(13, 562)
        butSave.Name = "butSave"
        butSave.Size = New Size(112, 37)
        butSave.TabIndex = 102
        butSave.Text = "Save_"
        butSave.UseVisualStyleBackColor = True
        butSave.Visible = False
        ' 
        ' DPicSpecDate2
        ' 
        DPicSpecDate2.AllowDrop = True
        DPicSpecDate2.Anchor = AnchorStyles.Bottom Or AnchorStyles.Left
        DPicSpecDate2.BackColor = Color.FromArgb(CByte(63), CByte(83), CByte(90))
        DPicSpecDate2.BorderColor = Color.FromArgb(CByte(100), CByte(100), CByte(100))
        DPicSpecDate2.CalendarMonthBackground = Color.FromArgb(CByte(63), CByte(83), CByte(90))
        DPicSpecDate2.CustomFormat = "yyyy-M"
        DPicSpecDate2.Font = New Font("Open Sans", 9.75F)
        DPicSpecDate2.Format = DateTimePickerFormat.Custom
        DPicSpecDate2.Image = CType(resources.GetObject("DPicSpecDate2.Image"), Image)
        DPicSpecDate2.Location = New Point(140, 566)
        DPicSpecDate2.MaxDate = New Date(2100, 12, 31, 0, 0, 0, 0)
        DPicSpecDate2.MinDate = New Date(1972, 1, 1, 0, 0, 0, 0)
        DPicSpecDate2.Name = "DPicSpecDate2"
        DPicSpecDate2.Size = New Size(139, 25)
        DPicSpecDate2.TabIndex = 105
        DPicSpecDate2.TextColor = Color.White
        DPicSpecDate2.Visible = False
        ' 
        ' FrmSettings
        ' 
        AutoScaleDimensions = New SizeF(6F, 15F)
        AutoScaleMode = AutoScaleMode.Font
        BackColor = Color.FromArgb(CByte(19), CByte(46), CByte(53))
        ClientSize = New Size(981, 611)
        Controls.Add(DPicSpecDate2)
        Controls.Add(butSave)
        Controls.Add(butOK)
        Controls.Add(butCancel)
        Controls.Add(TabControlSettings)
        Font = New Font("Open Sans", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        ForeColor = Color.White
        Icon = CType(resources.GetObject("$this.Icon"), Icon)
        KeyPreview = True
        MinimumSize = New Size(850, 600)
        Name = "FrmSettings"
        Padding = New Padding(10, 10, 10, 60)
        StartPosition = FormStartPosition.CenterScreen
        Text = "Einstellungen_"
        TabControlSettings.ResumeLayout(False)
        TabPageGeneral.ResumeLayout(False)
        panGeneral.ResumeLayout(False)
        panGeneral.PerformLayout()
        TabPageMachine.ResumeLayout(False)
        TlpCmm.ResumeLayout(False)
        panRotaryTable.ResumeLayout(False)
        panRotaryTable.PerformLayout()
        panMachine.ResumeLayout(False)
        panMachine.PerformLayout()
        panOther.ResumeLayout(False)
        panOther.PerformLayout()
        panSensor.ResumeLayout(False)
        panSensor.PerformLayout()
        TabPageSpec.ResumeLayout(False)
        TlpSpecification.ResumeLayout(False)
        panScanError.ResumeLayout(False)
        panScanError.PerformLayout()
        panSpecRT.ResumeLayout(False)
        panSpecRT.PerformLayout()
        panSpecDate.ResumeLayout(False)
        panSpecDate.PerformLayout()
        panSpecProbing.ResumeLayout(False)
        panSpecProbing.PerformLayout()
        panLengthError.ResumeLayout(False)
        panLengthError.PerformLayout()
        TabPageArtefact.ResumeLayout(False)
        TlpArtefact.ResumeLayout(False)
        TlpArtefact.PerformLayout()
        CType(DgvGauge, ComponentModel.ISupportInitialize).EndInit()
        CType(DGVArtefacts, ComponentModel.ISupportInitialize).EndInit()
        CType(LineArt, ComponentModel.ISupportInitialize).EndInit()
        CType(LineGauge, ComponentModel.ISupportInitialize).EndInit()
        PanSaveLoadArtefact.ResumeLayout(False)
        TabPagePcd.ResumeLayout(False)
        panPcdSettings.ResumeLayout(False)
        panPcdSettings.PerformLayout()
        TabPageAdvanced.ResumeLayout(False)
        panAdvanced.ResumeLayout(False)
        panAdvanced.PerformLayout()
        panRestartPcd.ResumeLayout(False)
        panRestartPcd.PerformLayout()
        ResumeLayout(False)
    End Sub

End Class
