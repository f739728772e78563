Partial Class FrmEinstellungen
    Inherits System.Windows.Forms.Form

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich. Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmEinstellungen))
        Me.butOK = New System.Windows.Forms.Button()
        Me.butCancel = New System.Windows.Forms.Button()
        Me.TabControlSettings = New System.Windows.Forms.TabControl()
        Me.TabPageGeneral = New System.Windows.Forms.TabPage()
        Me.panGeneral = New System.Windows.Forms.Panel()
        Me.tboxTester = New System.Windows.Forms.TextBox()
        Me.lblCustomer = New System.Windows.Forms.Label()
        Me.lblTester = New System.Windows.Forms.Label()
        Me.tboxCustomer = New System.Windows.Forms.TextBox()
        Me.tboxTestLocation = New System.Windows.Forms.TextBox()
        Me.lblTestLocation = New System.Windows.Forms.Label()
        Me.TabPageMachine = New System.Windows.Forms.TabPage()
        Me.panCmm = New System.Windows.Forms.Panel()
        Me.panMachine = New System.Windows.Forms.Panel()
        Me.lblMachine = New System.Windows.Forms.Label()
        Me.tboxCmmSizeZ = New System.Windows.Forms.TextBox()
        Me.lblCmmTyp = New System.Windows.Forms.Label()
        Me.tboxCmmSizeY = New System.Windows.Forms.TextBox()
        Me.cbxCmmTyp = New System.Windows.Forms.ComboBox()
        Me.tboxCmmSizeX = New System.Windows.Forms.TextBox()
        Me.lblCmmSn = New System.Windows.Forms.Label()
        Me.lblCmmSize = New System.Windows.Forms.Label()
        Me.tboxCmmSn = New System.Windows.Forms.TextBox()
        Me.cbxCmmSubTyp = New System.Windows.Forms.ComboBox()
        Me.lblCmmSubTyp = New System.Windows.Forms.Label()
        Me.panRotaryTable = New System.Windows.Forms.Panel()
        Me.tboxRotaryTableSn = New System.Windows.Forms.TextBox()
        Me.lblRotaryTable = New System.Windows.Forms.Label()
        Me.lblRotaryTableSn = New System.Windows.Forms.Label()
        Me.lblRotaryTableTyp = New System.Windows.Forms.Label()
        Me.cbxRotaryTableTyp = New System.Windows.Forms.ComboBox()
        Me.panSensor = New System.Windows.Forms.Panel()
        Me.chboxSenmation = New System.Windows.Forms.CheckBox()
        Me.lblSensor = New System.Windows.Forms.Label()
        Me.tboxSenmationSn = New System.Windows.Forms.TextBox()
        Me.lblSensorTyp = New System.Windows.Forms.Label()
        Me.lblSenmationSn = New System.Windows.Forms.Label()
        Me.lblSensorSn = New System.Windows.Forms.Label()
        Me.tboxSensorSn = New System.Windows.Forms.TextBox()
        Me.cbxSensorTyp = New System.Windows.Forms.ComboBox()
        Me.panOther = New System.Windows.Forms.Panel()
        Me.lblOther = New System.Windows.Forms.Label()
        Me.tboxFirmware = New System.Windows.Forms.TextBox()
        Me.lblDamping = New System.Windows.Forms.Label()
        Me.cbxDamping = New System.Windows.Forms.ComboBox()
        Me.lblFirmware = New System.Windows.Forms.Label()
        Me.TabPageSpec = New System.Windows.Forms.TabPage()
        Me.panSpec = New System.Windows.Forms.Panel()
        Me.panSpecDate = New System.Windows.Forms.Panel()
        Me.DPicSpecDate = New System.Windows.Forms.DateTimePicker()
        Me.lblSpecDate = New System.Windows.Forms.Label()
        Me.panScanError = New System.Windows.Forms.Panel()
        Me.tboxSpecRONt = New System.Windows.Forms.TextBox()
        Me.lblScanError = New System.Windows.Forms.Label()
        Me.lblSpecRONt = New System.Windows.Forms.Label()
        Me.lblSpecTHP = New System.Windows.Forms.Label()
        Me.lblSpecScan = New System.Windows.Forms.Label()
        Me.tboxSpecScanTime = New System.Windows.Forms.TextBox()
        Me.tboxSpecScanForm = New System.Windows.Forms.TextBox()
        Me.panSpecRT = New System.Windows.Forms.Panel()
        Me.tboxSpecFA = New System.Windows.Forms.TextBox()
        Me.lblSpecRT = New System.Windows.Forms.Label()
        Me.lblSpecFA = New System.Windows.Forms.Label()
        Me.lblSpecFR = New System.Windows.Forms.Label()
        Me.tboxSpecFT = New System.Windows.Forms.TextBox()
        Me.tboxSpecFR = New System.Windows.Forms.TextBox()
        Me.lblSpecFT = New System.Windows.Forms.Label()
        Me.panSpecProbing = New System.Windows.Forms.Panel()
        Me.lblSpecProbing = New System.Windows.Forms.Label()
        Me.lblSpecPLTM = New System.Windows.Forms.Label()
        Me.lblPFTU = New System.Windows.Forms.Label()
        Me.tboxSpecPLTM = New System.Windows.Forms.TextBox()
        Me.tboxSpecPSTM = New System.Windows.Forms.TextBox()
        Me.lblSpecPSTM = New System.Windows.Forms.Label()
        Me.lblSpecPFTM = New System.Windows.Forms.Label()
        Me.tboxSpecPFTM = New System.Windows.Forms.TextBox()
        Me.tboxSpecPFTU = New System.Windows.Forms.TextBox()
        Me.panLengthError = New System.Windows.Forms.Panel()
        Me.tboxSpecA = New System.Windows.Forms.TextBox()
        Me.lblLengthError = New System.Windows.Forms.Label()
        Me.lblSpecLength = New System.Windows.Forms.Label()
        Me.lblSpecE0 = New System.Windows.Forms.Label()
        Me.tboxSpecK = New System.Windows.Forms.TextBox()
        Me.tboxSpecR0 = New System.Windows.Forms.TextBox()
        Me.lblSpecR0 = New System.Windows.Forms.Label()
        Me.TabPageArtefact = New System.Windows.Forms.TabPage()
        Me.panArtefact = New System.Windows.Forms.Panel()
        Me.txtArtID = New System.Windows.Forms.TextBox()
        Me.cbxArtName = New System.Windows.Forms.ComboBox()
        Me.DGVArtefacts = New System.Windows.Forms.DataGridView()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.panGauge = New System.Windows.Forms.Panel()
        Me.lblGaugeMaterial = New System.Windows.Forms.Label()
        Me.txtGaugeMaterial = New System.Windows.Forms.TextBox()
        Me.DgvLengthsSet = New System.Windows.Forms.DataGridView()
        Me.lblGaugeAlpha = New System.Windows.Forms.Label()
        Me.txtGaugeAlpha = New System.Windows.Forms.TextBox()
        Me.lblGaugeCalDate = New System.Windows.Forms.Label()
        Me.txtGaugeCalDate = New System.Windows.Forms.TextBox()
        Me.txtGauge = New System.Windows.Forms.TextBox()
        Me.lblGaugeIG = New System.Windows.Forms.Label()
        Me.lblArtName = New System.Windows.Forms.Label()
        Me.TabPagePcd = New System.Windows.Forms.TabPage()
        Me.panPcdSettings = New System.Windows.Forms.Panel()
        Me.tboxWristDir = New System.Windows.Forms.TextBox()
        Me.tboxCtsServer = New System.Windows.Forms.TextBox()
        Me.cbxInterfac = New System.Windows.Forms.ComboBox()
        Me.lblInterfac = New System.Windows.Forms.Label()
        Me.lblCtsServer = New System.Windows.Forms.Label()
        Me.lblWristDir = New System.Windows.Forms.Label()
        Me.chboxUseCir = New System.Windows.Forms.CheckBox()
        Me.lblUnload = New System.Windows.Forms.Label()
        Me.cbxUnload = New System.Windows.Forms.ComboBox()
        Me.TabPageAdvanced = New System.Windows.Forms.TabPage()
        Me.panAdvanced = New System.Windows.Forms.Panel()
        Me.panRestartPcd = New System.Windows.Forms.Panel()
        Me.lblPcdRestart = New System.Windows.Forms.Label()
        Me.tboxPcdRestart = New System.Windows.Forms.TextBox()
        Me.tboxPcdDelayTime = New System.Windows.Forms.TextBox()
        Me.lblPcdDelayTime = New System.Windows.Forms.Label()
        Me.chboxStartMonitoring = New System.Windows.Forms.CheckBox()
        Me.lblAlignSaveTimeWarning = New System.Windows.Forms.Label()
        Me.tboxAlignSaveTimeWarning = New System.Windows.Forms.TextBox()
        Me.tboxRepeats = New System.Windows.Forms.TextBox()
        Me.lblRepeats = New System.Windows.Forms.Label()
        Me.butSave = New System.Windows.Forms.Button()
        Me.ToolTipSettings = New System.Windows.Forms.ToolTip(Me.components)
        Me.TabControlSettings.SuspendLayout()
        Me.TabPageGeneral.SuspendLayout()
        Me.panGeneral.SuspendLayout()
        Me.TabPageMachine.SuspendLayout()
        Me.panCmm.SuspendLayout()
        Me.panMachine.SuspendLayout()
        Me.panRotaryTable.SuspendLayout()
        Me.panSensor.SuspendLayout()
        Me.panOther.SuspendLayout()
        Me.TabPageSpec.SuspendLayout()
        Me.panSpec.SuspendLayout()
        Me.panSpecDate.SuspendLayout()
        Me.panScanError.SuspendLayout()
        Me.panSpecRT.SuspendLayout()
        Me.panSpecProbing.SuspendLayout()
        Me.panLengthError.SuspendLayout()
        Me.TabPageArtefact.SuspendLayout()
        Me.panArtefact.SuspendLayout()
        CType(Me.DGVArtefacts, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panGauge.SuspendLayout()
        CType(Me.DgvLengthsSet, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPagePcd.SuspendLayout()
        Me.panPcdSettings.SuspendLayout()
        Me.TabPageAdvanced.SuspendLayout()
        Me.panAdvanced.SuspendLayout()
        Me.panRestartPcd.SuspendLayout()
        Me.SuspendLayout()
        '
        'butOK
        '
        Me.butOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.butOK.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(98, Byte), Integer), CType(CType(156, Byte), Integer), CType(CType(86, Byte), Integer))
        Me.butOK.FlatAppearance.BorderSize = 2
        Me.butOK.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.butOK.Font = New System.Drawing.Font("Open Sans Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butOK.Location = New System.Drawing.Point(542, 412)
        Me.butOK.Name = "butOK"
        Me.butOK.Size = New System.Drawing.Size(112, 37)
        Me.butOK.TabIndex = 100
        Me.butOK.Text = "OK_"
        Me.butOK.UseVisualStyleBackColor = True
        '
        'butCancel
        '
        Me.butCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.butCancel.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(237, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(74, Byte), Integer))
        Me.butCancel.FlatAppearance.BorderSize = 2
        Me.butCancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.butCancel.Font = New System.Drawing.Font("Open Sans Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butCancel.Location = New System.Drawing.Point(660, 412)
        Me.butCancel.Name = "butCancel"
        Me.butCancel.Size = New System.Drawing.Size(112, 37)
        Me.butCancel.TabIndex = 101
        Me.butCancel.Text = "Cancel_"
        Me.butCancel.UseVisualStyleBackColor = True
        '
        'TabControlSettings
        '
        Me.TabControlSettings.Controls.Add(Me.TabPageGeneral)
        Me.TabControlSettings.Controls.Add(Me.TabPageMachine)
        Me.TabControlSettings.Controls.Add(Me.TabPageSpec)
        Me.TabControlSettings.Controls.Add(Me.TabPageArtefact)
        Me.TabControlSettings.Controls.Add(Me.TabPagePcd)
        Me.TabControlSettings.Controls.Add(Me.TabPageAdvanced)
        Me.TabControlSettings.DrawMode = System.Windows.Forms.TabDrawMode.OwnerDrawFixed
        Me.TabControlSettings.Location = New System.Drawing.Point(12, 12)
        Me.TabControlSettings.Name = "TabControlSettings"
        Me.TabControlSettings.SelectedIndex = 0
        Me.TabControlSettings.Size = New System.Drawing.Size(760, 390)
        Me.TabControlSettings.TabIndex = 4
        '
        'TabPageGeneral
        '
        Me.TabPageGeneral.BackColor = System.Drawing.Color.FromArgb(CType(CType(19, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(53, Byte), Integer))
        Me.TabPageGeneral.Controls.Add(Me.panGeneral)
        Me.TabPageGeneral.Location = New System.Drawing.Point(4, 24)
        Me.TabPageGeneral.Name = "TabPageGeneral"
        Me.TabPageGeneral.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageGeneral.Size = New System.Drawing.Size(752, 362)
        Me.TabPageGeneral.TabIndex = 1
        Me.TabPageGeneral.Text = "General_"
        '
        'panGeneral
        '
        Me.panGeneral.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panGeneral.Controls.Add(Me.tboxTester)
        Me.panGeneral.Controls.Add(Me.lblCustomer)
        Me.panGeneral.Controls.Add(Me.lblTester)
        Me.panGeneral.Controls.Add(Me.tboxCustomer)
        Me.panGeneral.Controls.Add(Me.tboxTestLocation)
        Me.panGeneral.Controls.Add(Me.lblTestLocation)
        Me.panGeneral.Location = New System.Drawing.Point(12, 12)
        Me.panGeneral.Name = "panGeneral"
        Me.panGeneral.Size = New System.Drawing.Size(728, 343)
        Me.panGeneral.TabIndex = 1
        '
        'tboxTester
        '
        Me.tboxTester.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tboxTester.BackColor = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(83, Byte), Integer), CType(CType(90, Byte), Integer))
        Me.tboxTester.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tboxTester.Font = New System.Drawing.Font("Open Sans", 9.75!)
        Me.tboxTester.ForeColor = System.Drawing.Color.White
        Me.tboxTester.Location = New System.Drawing.Point(273, 96)
        Me.tboxTester.Name = "tboxTester"
        Me.tboxTester.Size = New System.Drawing.Size(450, 25)
        Me.tboxTester.TabIndex = 3
        '
        'lblCustomer
        '
        Me.lblCustomer.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblCustomer.AutoSize = True
        Me.lblCustomer.Font = New System.Drawing.Font("Open Sans", 9.75!)
        Me.lblCustomer.Location = New System.Drawing.Point(9, 36)
        Me.lblCustomer.Margin = New System.Windows.Forms.Padding(9)
        Me.lblCustomer.Name = "lblCustomer"
        Me.lblCustomer.Size = New System.Drawing.Size(73, 18)
        Me.lblCustomer.TabIndex = 0
        Me.lblCustomer.Text = "Customer_"
        '
        'lblTester
        '
        Me.lblTester.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblTester.AutoSize = True
        Me.lblTester.Font = New System.Drawing.Font("Open Sans", 9.75!)
        Me.lblTester.Location = New System.Drawing.Point(9, 98)
        Me.lblTester.Margin = New System.Windows.Forms.Padding(9)
        Me.lblTester.Name = "lblTester"
        Me.lblTester.Size = New System.Drawing.Size(51, 18)
        Me.lblTester.TabIndex = 0
        Me.lblTester.Text = "Tester_"
        '
        'tboxCustomer
        '
        Me.tboxCustomer.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tboxCustomer.BackColor = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(83, Byte), Integer), CType(CType(90, Byte), Integer))
        Me.tboxCustomer.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tboxCustomer.Font = New System.Drawing.Font("Open Sans", 9.75!)
        Me.tboxCustomer.ForeColor = System.Drawing.Color.White
        Me.tboxCustomer.Location = New System.Drawing.Point(273, 34)
        Me.tboxCustomer.Name = "tboxCustomer"
        Me.tboxCustomer.Size = New System.Drawing.Size(450, 25)
        Me.tboxCustomer.TabIndex = 1
        '
        'tboxTestLocation
        '
        Me.tboxTestLocation.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tboxTestLocation.BackColor = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(83, Byte), Integer), CType(CType(90, Byte), Integer))
        Me.tboxTestLocation.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tboxTestLocation.Font = New System.Drawing.Font("Open Sans", 9.75!)
        Me.tboxTestLocation.ForeColor = System.Drawing.Color.White
        Me.tboxTestLocation.Location = New System.Drawing.Point(273, 65)
        Me.tboxTestLocation.Name = "tboxTestLocation"
        Me.tboxTestLocation.Size = New System.Drawing.Size(450, 25)
        Me.tboxTestLocation.TabIndex = 2
        '
        'lblTestLocation
        '
        Me.lblTestLocation.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblTestLocation.AutoSize = True
        Me.lblTestLocation.Font = New System.Drawing.Font("Open Sans", 9.75!)
        Me.lblTestLocation.Location = New System.Drawing.Point(9, 67)
        Me.lblTestLocation.Margin = New System.Windows.Forms.Padding(9)
        Me.lblTestLocation.Name = "lblTestLocation"
        Me.lblTestLocation.Size = New System.Drawing.Size(91, 18)
        Me.lblTestLocation.TabIndex = 0
        Me.lblTestLocation.Text = "TestLocation_"
        '
        'TabPageMachine
        '
        Me.TabPageMachine.BackColor = System.Drawing.Color.FromArgb(CType(CType(19, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(53, Byte), Integer))
        Me.TabPageMachine.Controls.Add(Me.panCmm)
        Me.TabPageMachine.Location = New System.Drawing.Point(4, 24)
        Me.TabPageMachine.Name = "TabPageMachine"
        Me.TabPageMachine.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageMachine.Size = New System.Drawing.Size(752, 362)
        Me.TabPageMachine.TabIndex = 2
        Me.TabPageMachine.Text = "Machine_"
        '
        'panCmm
        '
        Me.panCmm.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panCmm.Controls.Add(Me.panMachine)
        Me.panCmm.Controls.Add(Me.panRotaryTable)
        Me.panCmm.Controls.Add(Me.panSensor)
        Me.panCmm.Controls.Add(Me.panOther)
        Me.panCmm.Location = New System.Drawing.Point(12, 12)
        Me.panCmm.Name = "panCmm"
        Me.panCmm.Size = New System.Drawing.Size(728, 343)
        Me.panCmm.TabIndex = 35
        '
        'panMachine
        '
        Me.panMachine.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panMachine.Controls.Add(Me.lblMachine)
        Me.panMachine.Controls.Add(Me.tboxCmmSizeZ)
        Me.panMachine.Controls.Add(Me.lblCmmTyp)
        Me.panMachine.Controls.Add(Me.tboxCmmSizeY)
        Me.panMachine.Controls.Add(Me.cbxCmmTyp)
        Me.panMachine.Controls.Add(Me.tboxCmmSizeX)
        Me.panMachine.Controls.Add(Me.lblCmmSn)
        Me.panMachine.Controls.Add(Me.lblCmmSize)
        Me.panMachine.Controls.Add(Me.tboxCmmSn)
        Me.panMachine.Controls.Add(Me.cbxCmmSubTyp)
        Me.panMachine.Controls.Add(Me.lblCmmSubTyp)
        Me.panMachine.Location = New System.Drawing.Point(3, 3)
        Me.panMachine.Name = "panMachine"
        Me.panMachine.Size = New System.Drawing.Size(355, 193)
        Me.panMachine.TabIndex = 31
        '
        'lblMachine
        '
        Me.lblMachine.AutoSize = True
        Me.lblMachine.Font = New System.Drawing.Font("Open Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMachine.Location = New System.Drawing.Point(3, 2)
        Me.lblMachine.Name = "lblMachine"
        Me.lblMachine.Size = New System.Drawing.Size(56, 15)
        Me.lblMachine.TabIndex = 7
        Me.lblMachine.Text = "Machine_"
        '
        'tboxCmmSizeZ
        '
        Me.tboxCmmSizeZ.BackColor = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(83, Byte), Integer), CType(CType(90, Byte), Integer))
        Me.tboxCmmSizeZ.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tboxCmmSizeZ.Font = New System.Drawing.Font("Open Sans", 9.75!)
        Me.tboxCmmSizeZ.ForeColor = System.Drawing.Color.White
        Me.tboxCmmSizeZ.Location = New System.Drawing.Point(300, 104)
        Me.tboxCmmSizeZ.Name = "tboxCmmSizeZ"
        Me.tboxCmmSizeZ.Size = New System.Drawing.Size(50, 25)
        Me.tboxCmmSizeZ.TabIndex = 5
        Me.tboxCmmSizeZ.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblCmmTyp
        '
        Me.lblCmmTyp.AutoSize = True
        Me.lblCmmTyp.Font = New System.Drawing.Font("Open Sans", 9.75!)
        Me.lblCmmTyp.Location = New System.Drawing.Point(9, 42)
        Me.lblCmmTyp.Margin = New System.Windows.Forms.Padding(9)
        Me.lblCmmTyp.MaximumSize = New System.Drawing.Size(170, 0)
        Me.lblCmmTyp.MinimumSize = New System.Drawing.Size(170, 0)
        Me.lblCmmTyp.Name = "lblCmmTyp"
        Me.lblCmmTyp.Size = New System.Drawing.Size(170, 18)
        Me.lblCmmTyp.TabIndex = 0
        Me.lblCmmTyp.Text = "Machine Typ_"
        '
        'tboxCmmSizeY
        '
        Me.tboxCmmSizeY.BackColor = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(83, Byte), Integer), CType(CType(90, Byte), Integer))
        Me.tboxCmmSizeY.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tboxCmmSizeY.Font = New System.Drawing.Font("Open Sans", 9.75!)
        Me.tboxCmmSizeY.ForeColor = System.Drawing.Color.White
        Me.tboxCmmSizeY.Location = New System.Drawing.Point(244, 104)
        Me.tboxCmmSizeY.Name = "tboxCmmSizeY"
        Me.tboxCmmSizeY.Size = New System.Drawing.Size(50, 25)
        Me.tboxCmmSizeY.TabIndex = 4
        Me.tboxCmmSizeY.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cbxCmmTyp
        '
        Me.cbxCmmTyp.BackColor = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(83, Byte), Integer), CType(CType(90, Byte), Integer))
        Me.cbxCmmTyp.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cbxCmmTyp.Font = New System.Drawing.Font("Open Sans", 9.75!)
        Me.cbxCmmTyp.ForeColor = System.Drawing.Color.White
        Me.cbxCmmTyp.FormattingEnabled = True
        Me.cbxCmmTyp.Location = New System.Drawing.Point(188, 39)
        Me.cbxCmmTyp.Name = "cbxCmmTyp"
        Me.cbxCmmTyp.Size = New System.Drawing.Size(162, 26)
        Me.cbxCmmTyp.TabIndex = 1
        '
        'tboxCmmSizeX
        '
        Me.tboxCmmSizeX.BackColor = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(83, Byte), Integer), CType(CType(90, Byte), Integer))
        Me.tboxCmmSizeX.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tboxCmmSizeX.Font = New System.Drawing.Font("Open Sans", 9.75!)
        Me.tboxCmmSizeX.ForeColor = System.Drawing.Color.White
        Me.tboxCmmSizeX.Location = New System.Drawing.Point(188, 104)
        Me.tboxCmmSizeX.Name = "tboxCmmSizeX"
        Me.tboxCmmSizeX.Size = New System.Drawing.Size(50, 25)
        Me.tboxCmmSizeX.TabIndex = 3
        Me.tboxCmmSizeX.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblCmmSn
        '
        Me.lblCmmSn.AutoSize = True
        Me.lblCmmSn.Font = New System.Drawing.Font("Open Sans", 9.75!)
        Me.lblCmmSn.Location = New System.Drawing.Point(9, 137)
        Me.lblCmmSn.Margin = New System.Windows.Forms.Padding(9)
        Me.lblCmmSn.MaximumSize = New System.Drawing.Size(170, 0)
        Me.lblCmmSn.MinimumSize = New System.Drawing.Size(170, 0)
        Me.lblCmmSn.Name = "lblCmmSn"
        Me.lblCmmSn.Size = New System.Drawing.Size(170, 18)
        Me.lblCmmSn.TabIndex = 0
        Me.lblCmmSn.Text = "Machine Sno_"
        '
        'lblCmmSize
        '
        Me.lblCmmSize.AutoSize = True
        Me.lblCmmSize.Font = New System.Drawing.Font("Open Sans", 9.75!)
        Me.lblCmmSize.Location = New System.Drawing.Point(9, 106)
        Me.lblCmmSize.Margin = New System.Windows.Forms.Padding(9)
        Me.lblCmmSize.MaximumSize = New System.Drawing.Size(170, 0)
        Me.lblCmmSize.MinimumSize = New System.Drawing.Size(170, 0)
        Me.lblCmmSize.Name = "lblCmmSize"
        Me.lblCmmSize.Size = New System.Drawing.Size(170, 18)
        Me.lblCmmSize.TabIndex = 0
        Me.lblCmmSize.Text = "Machine Size_"
        '
        'tboxCmmSn
        '
        Me.tboxCmmSn.BackColor = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(83, Byte), Integer), CType(CType(90, Byte), Integer))
        Me.tboxCmmSn.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tboxCmmSn.Font = New System.Drawing.Font("Open Sans", 9.75!)
        Me.tboxCmmSn.ForeColor = System.Drawing.Color.White
        Me.tboxCmmSn.Location = New System.Drawing.Point(188, 135)
        Me.tboxCmmSn.Name = "tboxCmmSn"
        Me.tboxCmmSn.Size = New System.Drawing.Size(162, 25)
        Me.tboxCmmSn.TabIndex = 6
        Me.tboxCmmSn.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cbxCmmSubTyp
        '
        Me.cbxCmmSubTyp.BackColor = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(83, Byte), Integer), CType(CType(90, Byte), Integer))
        Me.cbxCmmSubTyp.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cbxCmmSubTyp.Font = New System.Drawing.Font("Open Sans", 9.75!)
        Me.cbxCmmSubTyp.ForeColor = System.Drawing.Color.White
        Me.cbxCmmSubTyp.FormattingEnabled = True
        Me.cbxCmmSubTyp.Location = New System.Drawing.Point(188, 71)
        Me.cbxCmmSubTyp.Name = "cbxCmmSubTyp"
        Me.cbxCmmSubTyp.Size = New System.Drawing.Size(162, 26)
        Me.cbxCmmSubTyp.TabIndex = 2
        '
        'lblCmmSubTyp
        '
        Me.lblCmmSubTyp.AutoSize = True
        Me.lblCmmSubTyp.Font = New System.Drawing.Font("Open Sans", 9.75!)
        Me.lblCmmSubTyp.Location = New System.Drawing.Point(9, 74)
        Me.lblCmmSubTyp.Margin = New System.Windows.Forms.Padding(9)
        Me.lblCmmSubTyp.MaximumSize = New System.Drawing.Size(170, 0)
        Me.lblCmmSubTyp.MinimumSize = New System.Drawing.Size(170, 0)
        Me.lblCmmSubTyp.Name = "lblCmmSubTyp"
        Me.lblCmmSubTyp.Size = New System.Drawing.Size(170, 18)
        Me.lblCmmSubTyp.TabIndex = 0
        Me.lblCmmSubTyp.Text = "Machine Subtyp_"
        '
        'panRotaryTable
        '
        Me.panRotaryTable.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panRotaryTable.Controls.Add(Me.tboxRotaryTableSn)
        Me.panRotaryTable.Controls.Add(Me.lblRotaryTable)
        Me.panRotaryTable.Controls.Add(Me.lblRotaryTableSn)
        Me.panRotaryTable.Controls.Add(Me.lblRotaryTableTyp)
        Me.panRotaryTable.Controls.Add(Me.cbxRotaryTableTyp)
        Me.panRotaryTable.Location = New System.Drawing.Point(368, 202)
        Me.panRotaryTable.Name = "panRotaryTable"
        Me.panRotaryTable.Size = New System.Drawing.Size(355, 136)
        Me.panRotaryTable.TabIndex = 34
        '
        'tboxRotaryTableSn
        '
        Me.tboxRotaryTableSn.BackColor = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(83, Byte), Integer), CType(CType(90, Byte), Integer))
        Me.tboxRotaryTableSn.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tboxRotaryTableSn.Font = New System.Drawing.Font("Open Sans", 9.75!)
        Me.tboxRotaryTableSn.ForeColor = System.Drawing.Color.White
        Me.tboxRotaryTableSn.Location = New System.Drawing.Point(188, 75)
        Me.tboxRotaryTableSn.Name = "tboxRotaryTableSn"
        Me.tboxRotaryTableSn.Size = New System.Drawing.Size(162, 25)
        Me.tboxRotaryTableSn.TabIndex = 32
        Me.tboxRotaryTableSn.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.tboxRotaryTableSn.Visible = False
        '
        'lblRotaryTable
        '
        Me.lblRotaryTable.AutoSize = True
        Me.lblRotaryTable.Font = New System.Drawing.Font("Open Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRotaryTable.Location = New System.Drawing.Point(3, 2)
        Me.lblRotaryTable.Name = "lblRotaryTable"
        Me.lblRotaryTable.Size = New System.Drawing.Size(77, 15)
        Me.lblRotaryTable.TabIndex = 15
        Me.lblRotaryTable.Text = "Rotary Table_"
        '
        'lblRotaryTableSn
        '
        Me.lblRotaryTableSn.AutoSize = True
        Me.lblRotaryTableSn.Font = New System.Drawing.Font("Open Sans", 9.75!)
        Me.lblRotaryTableSn.Location = New System.Drawing.Point(9, 77)
        Me.lblRotaryTableSn.Margin = New System.Windows.Forms.Padding(9)
        Me.lblRotaryTableSn.MaximumSize = New System.Drawing.Size(170, 0)
        Me.lblRotaryTableSn.MinimumSize = New System.Drawing.Size(170, 0)
        Me.lblRotaryTableSn.Name = "lblRotaryTableSn"
        Me.lblRotaryTableSn.Size = New System.Drawing.Size(170, 18)
        Me.lblRotaryTableSn.TabIndex = 0
        Me.lblRotaryTableSn.Text = "Rotary Table Sno_"
        Me.lblRotaryTableSn.Visible = False
        '
        'lblRotaryTableTyp
        '
        Me.lblRotaryTableTyp.AutoSize = True
        Me.lblRotaryTableTyp.Font = New System.Drawing.Font("Open Sans", 9.75!)
        Me.lblRotaryTableTyp.Location = New System.Drawing.Point(9, 45)
        Me.lblRotaryTableTyp.Margin = New System.Windows.Forms.Padding(9)
        Me.lblRotaryTableTyp.MaximumSize = New System.Drawing.Size(170, 0)
        Me.lblRotaryTableTyp.MinimumSize = New System.Drawing.Size(170, 0)
        Me.lblRotaryTableTyp.Name = "lblRotaryTableTyp"
        Me.lblRotaryTableTyp.Size = New System.Drawing.Size(170, 18)
        Me.lblRotaryTableTyp.TabIndex = 0
        Me.lblRotaryTableTyp.Text = "Rotary Table Typ_"
        '
        'cbxRotaryTableTyp
        '
        Me.cbxRotaryTableTyp.BackColor = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(83, Byte), Integer), CType(CType(90, Byte), Integer))
        Me.cbxRotaryTableTyp.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cbxRotaryTableTyp.Font = New System.Drawing.Font("Open Sans", 9.75!)
        Me.cbxRotaryTableTyp.ForeColor = System.Drawing.Color.White
        Me.cbxRotaryTableTyp.FormattingEnabled = True
        Me.cbxRotaryTableTyp.Items.AddRange(New Object() {"NoRT", "oRT-2", "oRT-4", "oRT-6", "iRT-2", "iRT-4", "iRT-6", "Other"})
        Me.cbxRotaryTableTyp.Location = New System.Drawing.Point(188, 42)
        Me.cbxRotaryTableTyp.Name = "cbxRotaryTableTyp"
        Me.cbxRotaryTableTyp.Size = New System.Drawing.Size(162, 26)
        Me.cbxRotaryTableTyp.TabIndex = 31
        '
        'panSensor
        '
        Me.panSensor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panSensor.Controls.Add(Me.chboxSenmation)
        Me.panSensor.Controls.Add(Me.lblSensor)
        Me.panSensor.Controls.Add(Me.tboxSenmationSn)
        Me.panSensor.Controls.Add(Me.lblSensorTyp)
        Me.panSensor.Controls.Add(Me.lblSenmationSn)
        Me.panSensor.Controls.Add(Me.lblSensorSn)
        Me.panSensor.Controls.Add(Me.tboxSensorSn)
        Me.panSensor.Controls.Add(Me.cbxSensorTyp)
        Me.panSensor.Location = New System.Drawing.Point(368, 3)
        Me.panSensor.Name = "panSensor"
        Me.panSensor.Size = New System.Drawing.Size(355, 193)
        Me.panSensor.TabIndex = 32
        '
        'chboxSenmation
        '
        Me.chboxSenmation.AutoSize = True
        Me.chboxSenmation.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chboxSenmation.Font = New System.Drawing.Font("Open Sans", 9.75!)
        Me.chboxSenmation.Location = New System.Drawing.Point(9, 106)
        Me.chboxSenmation.Margin = New System.Windows.Forms.Padding(9)
        Me.chboxSenmation.MaximumSize = New System.Drawing.Size(347, 0)
        Me.chboxSenmation.MinimumSize = New System.Drawing.Size(339, 0)
        Me.chboxSenmation.Name = "chboxSenmation"
        Me.chboxSenmation.Size = New System.Drawing.Size(339, 22)
        Me.chboxSenmation.TabIndex = 13
        Me.chboxSenmation.Text = "Senmation"
        Me.chboxSenmation.UseVisualStyleBackColor = True
        '
        'lblSensor
        '
        Me.lblSensor.AutoSize = True
        Me.lblSensor.Font = New System.Drawing.Font("Open Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSensor.Location = New System.Drawing.Point(3, 2)
        Me.lblSensor.Name = "lblSensor"
        Me.lblSensor.Size = New System.Drawing.Size(47, 15)
        Me.lblSensor.TabIndex = 8
        Me.lblSensor.Text = "Sensor_"
        '
        'tboxSenmationSn
        '
        Me.tboxSenmationSn.BackColor = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(83, Byte), Integer), CType(CType(90, Byte), Integer))
        Me.tboxSenmationSn.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tboxSenmationSn.Font = New System.Drawing.Font("Open Sans", 9.75!)
        Me.tboxSenmationSn.ForeColor = System.Drawing.Color.White
        Me.tboxSenmationSn.Location = New System.Drawing.Point(188, 135)
        Me.tboxSenmationSn.Name = "tboxSenmationSn"
        Me.tboxSenmationSn.Size = New System.Drawing.Size(162, 25)
        Me.tboxSenmationSn.TabIndex = 14
        Me.tboxSenmationSn.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.tboxSenmationSn.Visible = False
        '
        'lblSensorTyp
        '
        Me.lblSensorTyp.AutoSize = True
        Me.lblSensorTyp.Font = New System.Drawing.Font("Open Sans", 9.75!)
        Me.lblSensorTyp.Location = New System.Drawing.Point(9, 42)
        Me.lblSensorTyp.Margin = New System.Windows.Forms.Padding(9)
        Me.lblSensorTyp.MaximumSize = New System.Drawing.Size(170, 0)
        Me.lblSensorTyp.MinimumSize = New System.Drawing.Size(170, 0)
        Me.lblSensorTyp.Name = "lblSensorTyp"
        Me.lblSensorTyp.Size = New System.Drawing.Size(170, 18)
        Me.lblSensorTyp.TabIndex = 0
        Me.lblSensorTyp.Text = "Sensor Typ_"
        '
        'lblSenmationSn
        '
        Me.lblSenmationSn.AutoSize = True
        Me.lblSenmationSn.Font = New System.Drawing.Font("Open Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSenmationSn.Location = New System.Drawing.Point(24, 137)
        Me.lblSenmationSn.Margin = New System.Windows.Forms.Padding(24)
        Me.lblSenmationSn.MaximumSize = New System.Drawing.Size(165, 0)
        Me.lblSenmationSn.MinimumSize = New System.Drawing.Size(160, 0)
        Me.lblSenmationSn.Name = "lblSenmationSn"
        Me.lblSenmationSn.Size = New System.Drawing.Size(160, 18)
        Me.lblSenmationSn.TabIndex = 0
        Me.lblSenmationSn.Text = "Senmation Sno_"
        Me.lblSenmationSn.Visible = False
        '
        'lblSensorSn
        '
        Me.lblSensorSn.AutoSize = True
        Me.lblSensorSn.Font = New System.Drawing.Font("Open Sans", 9.75!)
        Me.lblSensorSn.Location = New System.Drawing.Point(9, 74)
        Me.lblSensorSn.Margin = New System.Windows.Forms.Padding(9)
        Me.lblSensorSn.MaximumSize = New System.Drawing.Size(170, 0)
        Me.lblSensorSn.MinimumSize = New System.Drawing.Size(170, 0)
        Me.lblSensorSn.Name = "lblSensorSn"
        Me.lblSensorSn.Size = New System.Drawing.Size(170, 18)
        Me.lblSensorSn.TabIndex = 0
        Me.lblSensorSn.Text = "Sensor Sno_"
        '
        'tboxSensorSn
        '
        Me.tboxSensorSn.BackColor = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(83, Byte), Integer), CType(CType(90, Byte), Integer))
        Me.tboxSensorSn.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tboxSensorSn.Font = New System.Drawing.Font("Open Sans", 9.75!)
        Me.tboxSensorSn.ForeColor = System.Drawing.Color.White
        Me.tboxSensorSn.Location = New System.Drawing.Point(188, 72)
        Me.tboxSensorSn.Name = "tboxSensorSn"
        Me.tboxSensorSn.Size = New System.Drawing.Size(162, 25)
        Me.tboxSensorSn.TabIndex = 12
        Me.tboxSensorSn.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cbxSensorTyp
        '
        Me.cbxSensorTyp.BackColor = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(83, Byte), Integer), CType(CType(90, Byte), Integer))
        Me.cbxSensorTyp.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cbxSensorTyp.Font = New System.Drawing.Font("Open Sans", 9.75!)
        Me.cbxSensorTyp.ForeColor = System.Drawing.Color.White
        Me.cbxSensorTyp.FormattingEnabled = True
        Me.cbxSensorTyp.Items.AddRange(New Object() {"LSP-S2", "LSP-S2 Scan+", "LSP-S4", "LSP-S8", "LSP-S10", "HP-S-X1 C / H", "HP-S-X3 C / H", "HP-S-X5 / X5-HD", "PMM", "Anderer / Other"})
        Me.cbxSensorTyp.Location = New System.Drawing.Point(188, 39)
        Me.cbxSensorTyp.Name = "cbxSensorTyp"
        Me.cbxSensorTyp.Size = New System.Drawing.Size(162, 26)
        Me.cbxSensorTyp.TabIndex = 11
        '
        'panOther
        '
        Me.panOther.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panOther.Controls.Add(Me.lblOther)
        Me.panOther.Controls.Add(Me.tboxFirmware)
        Me.panOther.Controls.Add(Me.lblDamping)
        Me.panOther.Controls.Add(Me.cbxDamping)
        Me.panOther.Controls.Add(Me.lblFirmware)
        Me.panOther.Location = New System.Drawing.Point(3, 202)
        Me.panOther.Name = "panOther"
        Me.panOther.Size = New System.Drawing.Size(355, 136)
        Me.panOther.TabIndex = 33
        '
        'lblOther
        '
        Me.lblOther.AutoSize = True
        Me.lblOther.Font = New System.Drawing.Font("Open Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOther.Location = New System.Drawing.Point(3, 2)
        Me.lblOther.Name = "lblOther"
        Me.lblOther.Size = New System.Drawing.Size(42, 15)
        Me.lblOther.TabIndex = 8
        Me.lblOther.Text = "Other_"
        '
        'tboxFirmware
        '
        Me.tboxFirmware.BackColor = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(83, Byte), Integer), CType(CType(90, Byte), Integer))
        Me.tboxFirmware.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tboxFirmware.Font = New System.Drawing.Font("Open Sans", 9.75!)
        Me.tboxFirmware.ForeColor = System.Drawing.Color.White
        Me.tboxFirmware.Location = New System.Drawing.Point(188, 75)
        Me.tboxFirmware.Name = "tboxFirmware"
        Me.tboxFirmware.Size = New System.Drawing.Size(162, 25)
        Me.tboxFirmware.TabIndex = 22
        Me.tboxFirmware.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblDamping
        '
        Me.lblDamping.AutoSize = True
        Me.lblDamping.Font = New System.Drawing.Font("Open Sans", 9.75!)
        Me.lblDamping.Location = New System.Drawing.Point(9, 45)
        Me.lblDamping.Margin = New System.Windows.Forms.Padding(9)
        Me.lblDamping.MaximumSize = New System.Drawing.Size(170, 0)
        Me.lblDamping.MinimumSize = New System.Drawing.Size(170, 0)
        Me.lblDamping.Name = "lblDamping"
        Me.lblDamping.Size = New System.Drawing.Size(170, 18)
        Me.lblDamping.TabIndex = 0
        Me.lblDamping.Text = "Damping_"
        '
        'cbxDamping
        '
        Me.cbxDamping.BackColor = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(83, Byte), Integer), CType(CType(90, Byte), Integer))
        Me.cbxDamping.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxDamping.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cbxDamping.Font = New System.Drawing.Font("Open Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbxDamping.ForeColor = System.Drawing.Color.White
        Me.cbxDamping.FormattingEnabled = True
        Me.cbxDamping.Items.AddRange(New Object() {" ", "Active", "Passive"})
        Me.cbxDamping.Location = New System.Drawing.Point(188, 42)
        Me.cbxDamping.Name = "cbxDamping"
        Me.cbxDamping.Size = New System.Drawing.Size(162, 26)
        Me.cbxDamping.TabIndex = 21
        '
        'lblFirmware
        '
        Me.lblFirmware.AutoSize = True
        Me.lblFirmware.Font = New System.Drawing.Font("Open Sans", 9.75!)
        Me.lblFirmware.Location = New System.Drawing.Point(9, 77)
        Me.lblFirmware.Margin = New System.Windows.Forms.Padding(9)
        Me.lblFirmware.MaximumSize = New System.Drawing.Size(170, 0)
        Me.lblFirmware.MinimumSize = New System.Drawing.Size(170, 0)
        Me.lblFirmware.Name = "lblFirmware"
        Me.lblFirmware.Size = New System.Drawing.Size(170, 18)
        Me.lblFirmware.TabIndex = 0
        Me.lblFirmware.Text = "Firmware Version_"
        '
        'TabPageSpec
        '
        Me.TabPageSpec.BackColor = System.Drawing.Color.FromArgb(CType(CType(19, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(53, Byte), Integer))
        Me.TabPageSpec.Controls.Add(Me.panSpec)
        Me.TabPageSpec.Location = New System.Drawing.Point(4, 24)
        Me.TabPageSpec.Name = "TabPageSpec"
        Me.TabPageSpec.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageSpec.Size = New System.Drawing.Size(752, 362)
        Me.TabPageSpec.TabIndex = 3
        Me.TabPageSpec.Text = "Specification_"
        '
        'panSpec
        '
        Me.panSpec.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panSpec.Controls.Add(Me.panSpecDate)
        Me.panSpec.Controls.Add(Me.panScanError)
        Me.panSpec.Controls.Add(Me.panSpecRT)
        Me.panSpec.Controls.Add(Me.panSpecProbing)
        Me.panSpec.Controls.Add(Me.panLengthError)
        Me.panSpec.Location = New System.Drawing.Point(12, 12)
        Me.panSpec.Name = "panSpec"
        Me.panSpec.Size = New System.Drawing.Size(728, 343)
        Me.panSpec.TabIndex = 36
        '
        'panSpecDate
        '
        Me.panSpecDate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panSpecDate.Controls.Add(Me.DPicSpecDate)
        Me.panSpecDate.Controls.Add(Me.lblSpecDate)
        Me.panSpecDate.Location = New System.Drawing.Point(3, 3)
        Me.panSpecDate.Name = "panSpecDate"
        Me.panSpecDate.Size = New System.Drawing.Size(355, 56)
        Me.panSpecDate.TabIndex = 35
        '
        'DPicSpecDate
        '
        Me.DPicSpecDate.CalendarMonthBackground = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(83, Byte), Integer), CType(CType(90, Byte), Integer))
        Me.DPicSpecDate.CustomFormat = "yyyy-M"
        Me.DPicSpecDate.Font = New System.Drawing.Font("Open Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DPicSpecDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DPicSpecDate.Location = New System.Drawing.Point(211, 14)
        Me.DPicSpecDate.MaxDate = New Date(2100, 12, 31, 0, 0, 0, 0)
        Me.DPicSpecDate.MinDate = New Date(1972, 1, 1, 0, 0, 0, 0)
        Me.DPicSpecDate.Name = "DPicSpecDate"
        Me.DPicSpecDate.Size = New System.Drawing.Size(139, 25)
        Me.DPicSpecDate.TabIndex = 1
        '
        'lblSpecDate
        '
        Me.lblSpecDate.AutoSize = True
        Me.lblSpecDate.Font = New System.Drawing.Font("Open Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSpecDate.Location = New System.Drawing.Point(9, 19)
        Me.lblSpecDate.Margin = New System.Windows.Forms.Padding(9)
        Me.lblSpecDate.Name = "lblSpecDate"
        Me.lblSpecDate.Size = New System.Drawing.Size(120, 18)
        Me.lblSpecDate.TabIndex = 0
        Me.lblSpecDate.Text = "Specification date_"
        '
        'panScanError
        '
        Me.panScanError.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panScanError.Controls.Add(Me.tboxSpecRONt)
        Me.panScanError.Controls.Add(Me.lblScanError)
        Me.panScanError.Controls.Add(Me.lblSpecRONt)
        Me.panScanError.Controls.Add(Me.lblSpecTHP)
        Me.panScanError.Controls.Add(Me.lblSpecScan)
        Me.panScanError.Controls.Add(Me.tboxSpecScanTime)
        Me.panScanError.Controls.Add(Me.tboxSpecScanForm)
        Me.panScanError.Location = New System.Drawing.Point(3, 183)
        Me.panScanError.Name = "panScanError"
        Me.panScanError.Size = New System.Drawing.Size(355, 155)
        Me.panScanError.TabIndex = 32
        '
        'tboxSpecRONt
        '
        Me.tboxSpecRONt.BackColor = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(83, Byte), Integer), CType(CType(90, Byte), Integer))
        Me.tboxSpecRONt.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tboxSpecRONt.Font = New System.Drawing.Font("Open Sans", 9.75!)
        Me.tboxSpecRONt.ForeColor = System.Drawing.Color.White
        Me.tboxSpecRONt.Location = New System.Drawing.Point(211, 75)
        Me.tboxSpecRONt.Name = "tboxSpecRONt"
        Me.tboxSpecRONt.Size = New System.Drawing.Size(50, 25)
        Me.tboxSpecRONt.TabIndex = 33
        Me.tboxSpecRONt.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblScanError
        '
        Me.lblScanError.AutoSize = True
        Me.lblScanError.Location = New System.Drawing.Point(3, 2)
        Me.lblScanError.Name = "lblScanError"
        Me.lblScanError.Size = New System.Drawing.Size(158, 15)
        Me.lblScanError.TabIndex = 14
        Me.lblScanError.Text = "Max. scanning probing error_"
        '
        'lblSpecRONt
        '
        Me.lblSpecRONt.AutoSize = True
        Me.lblSpecRONt.Font = New System.Drawing.Font("Open Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSpecRONt.Location = New System.Drawing.Point(9, 77)
        Me.lblSpecRONt.Margin = New System.Windows.Forms.Padding(9)
        Me.lblSpecRONt.Name = "lblSpecRONt"
        Me.lblSpecRONt.Size = New System.Drawing.Size(41, 18)
        Me.lblSpecRONt.TabIndex = 0
        Me.lblSpecRONt.Text = "RONt"
        '
        'lblSpecTHP
        '
        Me.lblSpecTHP.AutoSize = True
        Me.lblSpecTHP.Font = New System.Drawing.Font("Open Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSpecTHP.Location = New System.Drawing.Point(9, 47)
        Me.lblSpecTHP.Margin = New System.Windows.Forms.Padding(9)
        Me.lblSpecTHP.Name = "lblSpecTHP"
        Me.lblSpecTHP.Size = New System.Drawing.Size(33, 18)
        Me.lblSpecTHP.TabIndex = 0
        Me.lblSpecTHP.Text = "THP"
        '
        'lblSpecScan
        '
        Me.lblSpecScan.AutoSize = True
        Me.lblSpecScan.Font = New System.Drawing.Font("Open Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSpecScan.Location = New System.Drawing.Point(269, 46)
        Me.lblSpecScan.MinimumSize = New System.Drawing.Size(27, 0)
        Me.lblSpecScan.Name = "lblSpecScan"
        Me.lblSpecScan.Size = New System.Drawing.Size(27, 18)
        Me.lblSpecScan.TabIndex = 0
        Me.lblSpecScan.Text = "/"
        Me.lblSpecScan.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'tboxSpecScanTime
        '
        Me.tboxSpecScanTime.BackColor = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(83, Byte), Integer), CType(CType(90, Byte), Integer))
        Me.tboxSpecScanTime.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tboxSpecScanTime.Font = New System.Drawing.Font("Open Sans", 9.75!)
        Me.tboxSpecScanTime.ForeColor = System.Drawing.Color.White
        Me.tboxSpecScanTime.Location = New System.Drawing.Point(300, 44)
        Me.tboxSpecScanTime.Name = "tboxSpecScanTime"
        Me.tboxSpecScanTime.Size = New System.Drawing.Size(50, 25)
        Me.tboxSpecScanTime.TabIndex = 32
        Me.tboxSpecScanTime.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tboxSpecScanForm
        '
        Me.tboxSpecScanForm.BackColor = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(83, Byte), Integer), CType(CType(90, Byte), Integer))
        Me.tboxSpecScanForm.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tboxSpecScanForm.Font = New System.Drawing.Font("Open Sans", 9.75!)
        Me.tboxSpecScanForm.ForeColor = System.Drawing.Color.White
        Me.tboxSpecScanForm.Location = New System.Drawing.Point(211, 44)
        Me.tboxSpecScanForm.Name = "tboxSpecScanForm"
        Me.tboxSpecScanForm.Size = New System.Drawing.Size(50, 25)
        Me.tboxSpecScanForm.TabIndex = 31
        Me.tboxSpecScanForm.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'panSpecRT
        '
        Me.panSpecRT.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panSpecRT.Controls.Add(Me.tboxSpecFA)
        Me.panSpecRT.Controls.Add(Me.lblSpecRT)
        Me.panSpecRT.Controls.Add(Me.lblSpecFA)
        Me.panSpecRT.Controls.Add(Me.lblSpecFR)
        Me.panSpecRT.Controls.Add(Me.tboxSpecFT)
        Me.panSpecRT.Controls.Add(Me.tboxSpecFR)
        Me.panSpecRT.Controls.Add(Me.lblSpecFT)
        Me.panSpecRT.Location = New System.Drawing.Point(368, 184)
        Me.panSpecRT.Name = "panSpecRT"
        Me.panSpecRT.Size = New System.Drawing.Size(355, 154)
        Me.panSpecRT.TabIndex = 34
        '
        'tboxSpecFA
        '
        Me.tboxSpecFA.BackColor = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(83, Byte), Integer), CType(CType(90, Byte), Integer))
        Me.tboxSpecFA.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tboxSpecFA.Font = New System.Drawing.Font("Open Sans", 9.75!)
        Me.tboxSpecFA.ForeColor = System.Drawing.Color.White
        Me.tboxSpecFA.Location = New System.Drawing.Point(300, 106)
        Me.tboxSpecFA.Name = "tboxSpecFA"
        Me.tboxSpecFA.Size = New System.Drawing.Size(50, 25)
        Me.tboxSpecFA.TabIndex = 43
        Me.tboxSpecFA.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblSpecRT
        '
        Me.lblSpecRT.AutoSize = True
        Me.lblSpecRT.Location = New System.Drawing.Point(3, 2)
        Me.lblSpecRT.Name = "lblSpecRT"
        Me.lblSpecRT.Size = New System.Drawing.Size(65, 15)
        Me.lblSpecRT.TabIndex = 35
        Me.lblSpecRT.Text = "4-axis error"
        '
        'lblSpecFA
        '
        Me.lblSpecFA.AutoSize = True
        Me.lblSpecFA.Font = New System.Drawing.Font("Open Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSpecFA.Location = New System.Drawing.Point(9, 108)
        Me.lblSpecFA.Margin = New System.Windows.Forms.Padding(9)
        Me.lblSpecFA.Name = "lblSpecFA"
        Me.lblSpecFA.Size = New System.Drawing.Size(23, 18)
        Me.lblSpecFA.TabIndex = 0
        Me.lblSpecFA.Text = "FA"
        '
        'lblSpecFR
        '
        Me.lblSpecFR.AutoSize = True
        Me.lblSpecFR.Font = New System.Drawing.Font("Open Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSpecFR.Location = New System.Drawing.Point(9, 46)
        Me.lblSpecFR.Margin = New System.Windows.Forms.Padding(9)
        Me.lblSpecFR.Name = "lblSpecFR"
        Me.lblSpecFR.Size = New System.Drawing.Size(23, 18)
        Me.lblSpecFR.TabIndex = 0
        Me.lblSpecFR.Text = "FR"
        '
        'tboxSpecFT
        '
        Me.tboxSpecFT.BackColor = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(83, Byte), Integer), CType(CType(90, Byte), Integer))
        Me.tboxSpecFT.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tboxSpecFT.Font = New System.Drawing.Font("Open Sans", 9.75!)
        Me.tboxSpecFT.ForeColor = System.Drawing.Color.White
        Me.tboxSpecFT.Location = New System.Drawing.Point(300, 75)
        Me.tboxSpecFT.Name = "tboxSpecFT"
        Me.tboxSpecFT.Size = New System.Drawing.Size(50, 25)
        Me.tboxSpecFT.TabIndex = 42
        Me.tboxSpecFT.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tboxSpecFR
        '
        Me.tboxSpecFR.BackColor = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(83, Byte), Integer), CType(CType(90, Byte), Integer))
        Me.tboxSpecFR.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tboxSpecFR.Font = New System.Drawing.Font("Open Sans", 9.75!)
        Me.tboxSpecFR.ForeColor = System.Drawing.Color.White
        Me.tboxSpecFR.Location = New System.Drawing.Point(300, 44)
        Me.tboxSpecFR.Name = "tboxSpecFR"
        Me.tboxSpecFR.Size = New System.Drawing.Size(50, 25)
        Me.tboxSpecFR.TabIndex = 41
        Me.tboxSpecFR.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblSpecFT
        '
        Me.lblSpecFT.AutoSize = True
        Me.lblSpecFT.Font = New System.Drawing.Font("Open Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSpecFT.Location = New System.Drawing.Point(9, 77)
        Me.lblSpecFT.Margin = New System.Windows.Forms.Padding(9)
        Me.lblSpecFT.Name = "lblSpecFT"
        Me.lblSpecFT.Size = New System.Drawing.Size(22, 18)
        Me.lblSpecFT.TabIndex = 0
        Me.lblSpecFT.Text = "FT"
        '
        'panSpecProbing
        '
        Me.panSpecProbing.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panSpecProbing.Controls.Add(Me.lblSpecProbing)
        Me.panSpecProbing.Controls.Add(Me.lblSpecPLTM)
        Me.panSpecProbing.Controls.Add(Me.lblPFTU)
        Me.panSpecProbing.Controls.Add(Me.tboxSpecPLTM)
        Me.panSpecProbing.Controls.Add(Me.tboxSpecPSTM)
        Me.panSpecProbing.Controls.Add(Me.lblSpecPSTM)
        Me.panSpecProbing.Controls.Add(Me.lblSpecPFTM)
        Me.panSpecProbing.Controls.Add(Me.tboxSpecPFTM)
        Me.panSpecProbing.Controls.Add(Me.tboxSpecPFTU)
        Me.panSpecProbing.Location = New System.Drawing.Point(368, 3)
        Me.panSpecProbing.Name = "panSpecProbing"
        Me.panSpecProbing.Size = New System.Drawing.Size(355, 175)
        Me.panSpecProbing.TabIndex = 33
        '
        'lblSpecProbing
        '
        Me.lblSpecProbing.AutoSize = True
        Me.lblSpecProbing.Location = New System.Drawing.Point(3, 2)
        Me.lblSpecProbing.Name = "lblSpecProbing"
        Me.lblSpecProbing.Size = New System.Drawing.Size(81, 15)
        Me.lblSpecProbing.TabIndex = 34
        Me.lblSpecProbing.Text = "Probing error_"
        '
        'lblSpecPLTM
        '
        Me.lblSpecPLTM.AutoSize = True
        Me.lblSpecPLTM.Font = New System.Drawing.Font("Open Sans", 9.75!)
        Me.lblSpecPLTM.Location = New System.Drawing.Point(9, 130)
        Me.lblSpecPLTM.Margin = New System.Windows.Forms.Padding(9)
        Me.lblSpecPLTM.Name = "lblSpecPLTM"
        Me.lblSpecPLTM.Size = New System.Drawing.Size(42, 18)
        Me.lblSpecPLTM.TabIndex = 0
        Me.lblSpecPLTM.Text = "PLTM"
        '
        'lblPFTU
        '
        Me.lblPFTU.AutoSize = True
        Me.lblPFTU.Font = New System.Drawing.Font("Open Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPFTU.Location = New System.Drawing.Point(9, 37)
        Me.lblPFTU.Margin = New System.Windows.Forms.Padding(9)
        Me.lblPFTU.Name = "lblPFTU"
        Me.lblPFTU.Size = New System.Drawing.Size(39, 18)
        Me.lblPFTU.TabIndex = 0
        Me.lblPFTU.Text = "PFTU"
        '
        'tboxSpecPLTM
        '
        Me.tboxSpecPLTM.BackColor = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(83, Byte), Integer), CType(CType(90, Byte), Integer))
        Me.tboxSpecPLTM.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tboxSpecPLTM.Font = New System.Drawing.Font("Open Sans", 9.75!)
        Me.tboxSpecPLTM.ForeColor = System.Drawing.Color.White
        Me.tboxSpecPLTM.Location = New System.Drawing.Point(300, 128)
        Me.tboxSpecPLTM.Name = "tboxSpecPLTM"
        Me.tboxSpecPLTM.Size = New System.Drawing.Size(50, 25)
        Me.tboxSpecPLTM.TabIndex = 24
        Me.tboxSpecPLTM.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tboxSpecPSTM
        '
        Me.tboxSpecPSTM.BackColor = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(83, Byte), Integer), CType(CType(90, Byte), Integer))
        Me.tboxSpecPSTM.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tboxSpecPSTM.Font = New System.Drawing.Font("Open Sans", 9.75!)
        Me.tboxSpecPSTM.ForeColor = System.Drawing.Color.White
        Me.tboxSpecPSTM.Location = New System.Drawing.Point(300, 97)
        Me.tboxSpecPSTM.Name = "tboxSpecPSTM"
        Me.tboxSpecPSTM.Size = New System.Drawing.Size(50, 25)
        Me.tboxSpecPSTM.TabIndex = 23
        Me.tboxSpecPSTM.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblSpecPSTM
        '
        Me.lblSpecPSTM.AutoSize = True
        Me.lblSpecPSTM.Font = New System.Drawing.Font("Open Sans", 9.75!)
        Me.lblSpecPSTM.Location = New System.Drawing.Point(9, 99)
        Me.lblSpecPSTM.Margin = New System.Windows.Forms.Padding(9)
        Me.lblSpecPSTM.Name = "lblSpecPSTM"
        Me.lblSpecPSTM.Size = New System.Drawing.Size(42, 18)
        Me.lblSpecPSTM.TabIndex = 0
        Me.lblSpecPSTM.Text = "PSTM"
        '
        'lblSpecPFTM
        '
        Me.lblSpecPFTM.AutoSize = True
        Me.lblSpecPFTM.Font = New System.Drawing.Font("Open Sans", 9.75!)
        Me.lblSpecPFTM.Location = New System.Drawing.Point(9, 68)
        Me.lblSpecPFTM.Margin = New System.Windows.Forms.Padding(9)
        Me.lblSpecPFTM.Name = "lblSpecPFTM"
        Me.lblSpecPFTM.Size = New System.Drawing.Size(42, 18)
        Me.lblSpecPFTM.TabIndex = 0
        Me.lblSpecPFTM.Text = "PFTM"
        '
        'tboxSpecPFTM
        '
        Me.tboxSpecPFTM.BackColor = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(83, Byte), Integer), CType(CType(90, Byte), Integer))
        Me.tboxSpecPFTM.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tboxSpecPFTM.Font = New System.Drawing.Font("Open Sans", 9.75!)
        Me.tboxSpecPFTM.ForeColor = System.Drawing.Color.White
        Me.tboxSpecPFTM.Location = New System.Drawing.Point(300, 66)
        Me.tboxSpecPFTM.Name = "tboxSpecPFTM"
        Me.tboxSpecPFTM.Size = New System.Drawing.Size(50, 25)
        Me.tboxSpecPFTM.TabIndex = 22
        Me.tboxSpecPFTM.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tboxSpecPFTU
        '
        Me.tboxSpecPFTU.BackColor = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(83, Byte), Integer), CType(CType(90, Byte), Integer))
        Me.tboxSpecPFTU.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tboxSpecPFTU.Font = New System.Drawing.Font("Open Sans", 9.75!)
        Me.tboxSpecPFTU.ForeColor = System.Drawing.Color.White
        Me.tboxSpecPFTU.Location = New System.Drawing.Point(300, 35)
        Me.tboxSpecPFTU.Name = "tboxSpecPFTU"
        Me.tboxSpecPFTU.Size = New System.Drawing.Size(50, 25)
        Me.tboxSpecPFTU.TabIndex = 21
        Me.tboxSpecPFTU.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'panLengthError
        '
        Me.panLengthError.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panLengthError.Controls.Add(Me.tboxSpecA)
        Me.panLengthError.Controls.Add(Me.lblLengthError)
        Me.panLengthError.Controls.Add(Me.lblSpecLength)
        Me.panLengthError.Controls.Add(Me.lblSpecE0)
        Me.panLengthError.Controls.Add(Me.tboxSpecK)
        Me.panLengthError.Controls.Add(Me.tboxSpecR0)
        Me.panLengthError.Controls.Add(Me.lblSpecR0)
        Me.panLengthError.Location = New System.Drawing.Point(3, 65)
        Me.panLengthError.Name = "panLengthError"
        Me.panLengthError.Size = New System.Drawing.Size(355, 112)
        Me.panLengthError.TabIndex = 31
        '
        'tboxSpecA
        '
        Me.tboxSpecA.BackColor = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(83, Byte), Integer), CType(CType(90, Byte), Integer))
        Me.tboxSpecA.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tboxSpecA.Font = New System.Drawing.Font("Open Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tboxSpecA.ForeColor = System.Drawing.Color.White
        Me.tboxSpecA.Location = New System.Drawing.Point(211, 42)
        Me.tboxSpecA.Name = "tboxSpecA"
        Me.tboxSpecA.Size = New System.Drawing.Size(50, 25)
        Me.tboxSpecA.TabIndex = 11
        Me.tboxSpecA.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblLengthError
        '
        Me.lblLengthError.AutoSize = True
        Me.lblLengthError.Location = New System.Drawing.Point(3, 2)
        Me.lblLengthError.Name = "lblLengthError"
        Me.lblLengthError.Size = New System.Drawing.Size(158, 15)
        Me.lblLengthError.TabIndex = 0
        Me.lblLengthError.Text = "Max. length measuring error_"
        '
        'lblSpecLength
        '
        Me.lblSpecLength.AutoSize = True
        Me.lblSpecLength.Font = New System.Drawing.Font("Open Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSpecLength.Location = New System.Drawing.Point(267, 44)
        Me.lblSpecLength.Name = "lblSpecLength"
        Me.lblSpecLength.Size = New System.Drawing.Size(27, 18)
        Me.lblSpecLength.TabIndex = 0
        Me.lblSpecLength.Text = "+L/"
        '
        'lblSpecE0
        '
        Me.lblSpecE0.AutoSize = True
        Me.lblSpecE0.Font = New System.Drawing.Font("Open Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSpecE0.Location = New System.Drawing.Point(9, 44)
        Me.lblSpecE0.Margin = New System.Windows.Forms.Padding(9)
        Me.lblSpecE0.Name = "lblSpecE0"
        Me.lblSpecE0.Size = New System.Drawing.Size(57, 18)
        Me.lblSpecE0.TabIndex = 0
        Me.lblSpecE0.Text = "MPE(E0)"
        '
        'tboxSpecK
        '
        Me.tboxSpecK.BackColor = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(83, Byte), Integer), CType(CType(90, Byte), Integer))
        Me.tboxSpecK.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tboxSpecK.Font = New System.Drawing.Font("Open Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tboxSpecK.ForeColor = System.Drawing.Color.White
        Me.tboxSpecK.Location = New System.Drawing.Point(300, 42)
        Me.tboxSpecK.Name = "tboxSpecK"
        Me.tboxSpecK.Size = New System.Drawing.Size(50, 25)
        Me.tboxSpecK.TabIndex = 12
        Me.tboxSpecK.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tboxSpecR0
        '
        Me.tboxSpecR0.BackColor = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(83, Byte), Integer), CType(CType(90, Byte), Integer))
        Me.tboxSpecR0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tboxSpecR0.Font = New System.Drawing.Font("Open Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tboxSpecR0.ForeColor = System.Drawing.Color.White
        Me.tboxSpecR0.Location = New System.Drawing.Point(211, 73)
        Me.tboxSpecR0.Name = "tboxSpecR0"
        Me.tboxSpecR0.Size = New System.Drawing.Size(50, 25)
        Me.tboxSpecR0.TabIndex = 13
        Me.tboxSpecR0.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblSpecR0
        '
        Me.lblSpecR0.AutoSize = True
        Me.lblSpecR0.Font = New System.Drawing.Font("Open Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSpecR0.Location = New System.Drawing.Point(9, 75)
        Me.lblSpecR0.Margin = New System.Windows.Forms.Padding(9)
        Me.lblSpecR0.Name = "lblSpecR0"
        Me.lblSpecR0.Size = New System.Drawing.Size(58, 18)
        Me.lblSpecR0.TabIndex = 0
        Me.lblSpecR0.Text = "MPE(R0)"
        '
        'TabPageArtefact
        '
        Me.TabPageArtefact.BackColor = System.Drawing.Color.FromArgb(CType(CType(19, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(53, Byte), Integer))
        Me.TabPageArtefact.Controls.Add(Me.panArtefact)
        Me.TabPageArtefact.ForeColor = System.Drawing.Color.White
        Me.TabPageArtefact.Location = New System.Drawing.Point(4, 24)
        Me.TabPageArtefact.Name = "TabPageArtefact"
        Me.TabPageArtefact.Size = New System.Drawing.Size(752, 362)
        Me.TabPageArtefact.TabIndex = 5
        Me.TabPageArtefact.Text = "Artefact_"
        '
        'panArtefact
        '
        Me.panArtefact.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panArtefact.Controls.Add(Me.txtArtID)
        Me.panArtefact.Controls.Add(Me.cbxArtName)
        Me.panArtefact.Controls.Add(Me.DGVArtefacts)
        Me.panArtefact.Controls.Add(Me.panGauge)
        Me.panArtefact.Controls.Add(Me.lblArtName)
        Me.panArtefact.Location = New System.Drawing.Point(12, 12)
        Me.panArtefact.Name = "panArtefact"
        Me.panArtefact.Size = New System.Drawing.Size(728, 343)
        Me.panArtefact.TabIndex = 0
        '
        'txtArtID
        '
        Me.txtArtID.BackColor = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(83, Byte), Integer), CType(CType(90, Byte), Integer))
        Me.txtArtID.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtArtID.Font = New System.Drawing.Font("Open Sans", 9.75!)
        Me.txtArtID.ForeColor = System.Drawing.Color.White
        Me.txtArtID.Location = New System.Drawing.Point(363, 3)
        Me.txtArtID.Name = "txtArtID"
        Me.txtArtID.Size = New System.Drawing.Size(120, 25)
        Me.txtArtID.TabIndex = 21
        Me.txtArtID.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtArtID.Visible = False
        '
        'cbxArtName
        '
        Me.cbxArtName.BackColor = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(83, Byte), Integer), CType(CType(90, Byte), Integer))
        Me.cbxArtName.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cbxArtName.Font = New System.Drawing.Font("Open Sans", 9.75!)
        Me.cbxArtName.ForeColor = System.Drawing.Color.White
        Me.cbxArtName.FormattingEnabled = True
        Me.cbxArtName.Items.AddRange(New Object() {"ACC0012"})
        Me.cbxArtName.Location = New System.Drawing.Point(237, 2)
        Me.cbxArtName.Name = "cbxArtName"
        Me.cbxArtName.Size = New System.Drawing.Size(120, 26)
        Me.cbxArtName.TabIndex = 2
        '
        'DGVArtefacts
        '
        Me.DGVArtefacts.AllowUserToAddRows = False
        Me.DGVArtefacts.AllowUserToDeleteRows = False
        Me.DGVArtefacts.AllowUserToResizeColumns = False
        Me.DGVArtefacts.AllowUserToResizeRows = False
        Me.DGVArtefacts.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DGVArtefacts.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGVArtefacts.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column2, Me.Column3, Me.Column4, Me.Column5})
        Me.DGVArtefacts.Location = New System.Drawing.Point(3, 48)
        Me.DGVArtefacts.Name = "DGVArtefacts"
        Me.DGVArtefacts.RowHeadersVisible = False
        Me.DGVArtefacts.RowHeadersWidth = 10
        Me.DGVArtefacts.Size = New System.Drawing.Size(720, 150)
        Me.DGVArtefacts.TabIndex = 3
        '
        'Column1
        '
        Me.Column1.HeaderText = "Column1"
        Me.Column1.Name = "Column1"
        Me.Column1.Width = 320
        '
        'Column2
        '
        Me.Column2.HeaderText = "Column2"
        Me.Column2.Name = "Column2"
        '
        'Column3
        '
        Me.Column3.HeaderText = "Column3"
        Me.Column3.Name = "Column3"
        '
        'Column4
        '
        Me.Column4.HeaderText = "Column4"
        Me.Column4.Name = "Column4"
        '
        'Column5
        '
        Me.Column5.HeaderText = "Column5"
        Me.Column5.Name = "Column5"
        '
        'panGauge
        '
        Me.panGauge.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panGauge.Controls.Add(Me.lblGaugeMaterial)
        Me.panGauge.Controls.Add(Me.txtGaugeMaterial)
        Me.panGauge.Controls.Add(Me.DgvLengthsSet)
        Me.panGauge.Controls.Add(Me.lblGaugeAlpha)
        Me.panGauge.Controls.Add(Me.txtGaugeAlpha)
        Me.panGauge.Controls.Add(Me.lblGaugeCalDate)
        Me.panGauge.Controls.Add(Me.txtGaugeCalDate)
        Me.panGauge.Controls.Add(Me.txtGauge)
        Me.panGauge.Controls.Add(Me.lblGaugeIG)
        Me.panGauge.Location = New System.Drawing.Point(3, 204)
        Me.panGauge.Name = "panGauge"
        Me.panGauge.Size = New System.Drawing.Size(720, 134)
        Me.panGauge.TabIndex = 0
        Me.panGauge.Visible = False
        '
        'lblGaugeMaterial
        '
        Me.lblGaugeMaterial.AutoSize = True
        Me.lblGaugeMaterial.Location = New System.Drawing.Point(367, 7)
        Me.lblGaugeMaterial.Name = "lblGaugeMaterial"
        Me.lblGaugeMaterial.Size = New System.Drawing.Size(90, 15)
        Me.lblGaugeMaterial.TabIndex = 0
        Me.lblGaugeMaterial.Text = "Gauge Material_"
        '
        'txtGaugeMaterial
        '
        Me.txtGaugeMaterial.BackColor = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(83, Byte), Integer), CType(CType(90, Byte), Integer))
        Me.txtGaugeMaterial.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtGaugeMaterial.Font = New System.Drawing.Font("Open Sans", 9.75!)
        Me.txtGaugeMaterial.ForeColor = System.Drawing.Color.White
        Me.txtGaugeMaterial.Location = New System.Drawing.Point(595, 3)
        Me.txtGaugeMaterial.Name = "txtGaugeMaterial"
        Me.txtGaugeMaterial.ReadOnly = True
        Me.txtGaugeMaterial.Size = New System.Drawing.Size(120, 25)
        Me.txtGaugeMaterial.TabIndex = 21
        Me.txtGaugeMaterial.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'DgvLengthsSet
        '
        Me.DgvLengthsSet.AllowUserToAddRows = False
        Me.DgvLengthsSet.AllowUserToDeleteRows = False
        Me.DgvLengthsSet.AllowUserToResizeColumns = False
        Me.DgvLengthsSet.AllowUserToResizeRows = False
        Me.DgvLengthsSet.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Open Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DgvLengthsSet.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.DgvLengthsSet.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Open Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DgvLengthsSet.DefaultCellStyle = DataGridViewCellStyle2
        Me.DgvLengthsSet.Location = New System.Drawing.Point(6, 81)
        Me.DgvLengthsSet.Name = "DgvLengthsSet"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopCenter
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Open Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DgvLengthsSet.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.DgvLengthsSet.RowHeadersVisible = False
        Me.DgvLengthsSet.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.DgvLengthsSet.Size = New System.Drawing.Size(709, 48)
        Me.DgvLengthsSet.TabIndex = 24
        '
        'lblGaugeAlpha
        '
        Me.lblGaugeAlpha.AutoSize = True
        Me.lblGaugeAlpha.Location = New System.Drawing.Point(367, 38)
        Me.lblGaugeAlpha.Name = "lblGaugeAlpha"
        Me.lblGaugeAlpha.Size = New System.Drawing.Size(78, 15)
        Me.lblGaugeAlpha.TabIndex = 0
        Me.lblGaugeAlpha.Text = "Alpha Gauge_"
        '
        'txtGaugeAlpha
        '
        Me.txtGaugeAlpha.BackColor = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(83, Byte), Integer), CType(CType(90, Byte), Integer))
        Me.txtGaugeAlpha.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtGaugeAlpha.Font = New System.Drawing.Font("Open Sans", 9.75!)
        Me.txtGaugeAlpha.ForeColor = System.Drawing.Color.White
        Me.txtGaugeAlpha.Location = New System.Drawing.Point(595, 34)
        Me.txtGaugeAlpha.Name = "txtGaugeAlpha"
        Me.txtGaugeAlpha.Size = New System.Drawing.Size(120, 25)
        Me.txtGaugeAlpha.TabIndex = 23
        Me.txtGaugeAlpha.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblGaugeCalDate
        '
        Me.lblGaugeCalDate.AutoSize = True
        Me.lblGaugeCalDate.Location = New System.Drawing.Point(3, 38)
        Me.lblGaugeCalDate.Name = "lblGaugeCalDate"
        Me.lblGaugeCalDate.Size = New System.Drawing.Size(129, 15)
        Me.lblGaugeCalDate.TabIndex = 0
        Me.lblGaugeCalDate.Text = "Gauge calibration date_"
        '
        'txtGaugeCalDate
        '
        Me.txtGaugeCalDate.BackColor = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(83, Byte), Integer), CType(CType(90, Byte), Integer))
        Me.txtGaugeCalDate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtGaugeCalDate.Font = New System.Drawing.Font("Open Sans", 9.75!)
        Me.txtGaugeCalDate.ForeColor = System.Drawing.Color.White
        Me.txtGaugeCalDate.Location = New System.Drawing.Point(233, 34)
        Me.txtGaugeCalDate.Name = "txtGaugeCalDate"
        Me.txtGaugeCalDate.Size = New System.Drawing.Size(120, 25)
        Me.txtGaugeCalDate.TabIndex = 22
        Me.txtGaugeCalDate.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtGauge
        '
        Me.txtGauge.BackColor = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(83, Byte), Integer), CType(CType(90, Byte), Integer))
        Me.txtGauge.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtGauge.Font = New System.Drawing.Font("Open Sans", 9.75!)
        Me.txtGauge.ForeColor = System.Drawing.Color.White
        Me.txtGauge.Location = New System.Drawing.Point(233, 3)
        Me.txtGauge.Name = "txtGauge"
        Me.txtGauge.Size = New System.Drawing.Size(120, 25)
        Me.txtGauge.TabIndex = 20
        Me.txtGauge.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblGaugeIG
        '
        Me.lblGaugeIG.AutoSize = True
        Me.lblGaugeIG.Location = New System.Drawing.Point(3, 7)
        Me.lblGaugeIG.Name = "lblGaugeIG"
        Me.lblGaugeIG.Size = New System.Drawing.Size(59, 15)
        Me.lblGaugeIG.TabIndex = 0
        Me.lblGaugeIG.Text = "Gauge ID_"
        '
        'lblArtName
        '
        Me.lblArtName.AutoSize = True
        Me.lblArtName.Location = New System.Drawing.Point(3, 7)
        Me.lblArtName.Name = "lblArtName"
        Me.lblArtName.Size = New System.Drawing.Size(84, 15)
        Me.lblArtName.TabIndex = 0
        Me.lblArtName.Text = "Artefact name_"
        '
        'TabPagePcd
        '
        Me.TabPagePcd.BackColor = System.Drawing.Color.FromArgb(CType(CType(19, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(53, Byte), Integer))
        Me.TabPagePcd.Controls.Add(Me.panPcdSettings)
        Me.TabPagePcd.Location = New System.Drawing.Point(4, 24)
        Me.TabPagePcd.Name = "TabPagePcd"
        Me.TabPagePcd.Size = New System.Drawing.Size(752, 362)
        Me.TabPagePcd.TabIndex = 4
        Me.TabPagePcd.Text = "PC-DMIS"
        '
        'panPcdSettings
        '
        Me.panPcdSettings.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panPcdSettings.Controls.Add(Me.tboxWristDir)
        Me.panPcdSettings.Controls.Add(Me.tboxCtsServer)
        Me.panPcdSettings.Controls.Add(Me.cbxInterfac)
        Me.panPcdSettings.Controls.Add(Me.lblInterfac)
        Me.panPcdSettings.Controls.Add(Me.lblCtsServer)
        Me.panPcdSettings.Controls.Add(Me.lblWristDir)
        Me.panPcdSettings.Controls.Add(Me.chboxUseCir)
        Me.panPcdSettings.Controls.Add(Me.lblUnload)
        Me.panPcdSettings.Controls.Add(Me.cbxUnload)
        Me.panPcdSettings.Location = New System.Drawing.Point(12, 12)
        Me.panPcdSettings.Name = "panPcdSettings"
        Me.panPcdSettings.Size = New System.Drawing.Size(728, 343)
        Me.panPcdSettings.TabIndex = 102
        '
        'tboxWristDir
        '
        Me.tboxWristDir.BackColor = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(83, Byte), Integer), CType(CType(90, Byte), Integer))
        Me.tboxWristDir.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tboxWristDir.Font = New System.Drawing.Font("Open Sans", 9.75!)
        Me.tboxWristDir.ForeColor = System.Drawing.Color.White
        Me.tboxWristDir.Location = New System.Drawing.Point(561, 34)
        Me.tboxWristDir.Name = "tboxWristDir"
        Me.tboxWristDir.ReadOnly = True
        Me.tboxWristDir.Size = New System.Drawing.Size(162, 25)
        Me.tboxWristDir.TabIndex = 1
        '
        'tboxCtsServer
        '
        Me.tboxCtsServer.BackColor = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(83, Byte), Integer), CType(CType(90, Byte), Integer))
        Me.tboxCtsServer.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tboxCtsServer.Font = New System.Drawing.Font("Open Sans", 9.75!)
        Me.tboxCtsServer.ForeColor = System.Drawing.Color.White
        Me.tboxCtsServer.Location = New System.Drawing.Point(561, 157)
        Me.tboxCtsServer.Name = "tboxCtsServer"
        Me.tboxCtsServer.ReadOnly = True
        Me.tboxCtsServer.Size = New System.Drawing.Size(162, 25)
        Me.tboxCtsServer.TabIndex = 5
        Me.tboxCtsServer.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cbxInterfac
        '
        Me.cbxInterfac.BackColor = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(83, Byte), Integer), CType(CType(90, Byte), Integer))
        Me.cbxInterfac.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxInterfac.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cbxInterfac.Font = New System.Drawing.Font("Open Sans", 9.75!)
        Me.cbxInterfac.ForeColor = System.Drawing.Color.White
        Me.cbxInterfac.FormattingEnabled = True
        Me.cbxInterfac.Items.AddRange(New Object() {"LEITZ", "FDC", "I++", "Other"})
        Me.cbxInterfac.Location = New System.Drawing.Point(561, 97)
        Me.cbxInterfac.Name = "cbxInterfac"
        Me.cbxInterfac.Size = New System.Drawing.Size(162, 26)
        Me.cbxInterfac.TabIndex = 3
        '
        'lblInterfac
        '
        Me.lblInterfac.AutoSize = True
        Me.lblInterfac.Font = New System.Drawing.Font("Open Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInterfac.Location = New System.Drawing.Point(9, 100)
        Me.lblInterfac.Margin = New System.Windows.Forms.Padding(9)
        Me.lblInterfac.Name = "lblInterfac"
        Me.lblInterfac.Size = New System.Drawing.Size(117, 18)
        Me.lblInterfac.TabIndex = 0
        Me.lblInterfac.Text = "Machine Interace_"
        '
        'lblCtsServer
        '
        Me.lblCtsServer.AutoSize = True
        Me.lblCtsServer.Font = New System.Drawing.Font("Open Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCtsServer.Location = New System.Drawing.Point(9, 159)
        Me.lblCtsServer.Margin = New System.Windows.Forms.Padding(9)
        Me.lblCtsServer.Name = "lblCtsServer"
        Me.lblCtsServer.Size = New System.Drawing.Size(149, 18)
        Me.lblCtsServer.TabIndex = 0
        Me.lblCtsServer.Text = "CTSServer ID (IplusPlus)"
        '
        'lblWristDir
        '
        Me.lblWristDir.AutoSize = True
        Me.lblWristDir.Font = New System.Drawing.Font("Open Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWristDir.Location = New System.Drawing.Point(9, 36)
        Me.lblWristDir.Margin = New System.Windows.Forms.Padding(9)
        Me.lblWristDir.Name = "lblWristDir"
        Me.lblWristDir.Size = New System.Drawing.Size(290, 18)
        Me.lblWristDir.TabIndex = 0
        Me.lblWristDir.Text = "Wrist A90B180 position points in  this direction_"
        '
        'chboxUseCir
        '
        Me.chboxUseCir.AutoSize = True
        Me.chboxUseCir.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chboxUseCir.Font = New System.Drawing.Font("Open Sans", 9.25!)
        Me.chboxUseCir.Location = New System.Drawing.Point(12, 130)
        Me.chboxUseCir.Margin = New System.Windows.Forms.Padding(9)
        Me.chboxUseCir.Name = "chboxUseCir"
        Me.chboxUseCir.Size = New System.Drawing.Size(137, 22)
        Me.chboxUseCir.TabIndex = 4
        Me.chboxUseCir.Text = "Use Leitz CIR Scan_"
        Me.chboxUseCir.UseVisualStyleBackColor = True
        '
        'lblUnload
        '
        Me.lblUnload.AutoSize = True
        Me.lblUnload.Font = New System.Drawing.Font("Open Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUnload.Location = New System.Drawing.Point(9, 68)
        Me.lblUnload.Margin = New System.Windows.Forms.Padding(9)
        Me.lblUnload.Name = "lblUnload"
        Me.lblUnload.Size = New System.Drawing.Size(162, 18)
        Me.lblUnload.TabIndex = 0
        Me.lblUnload.Text = "Probefile for unload only_"
        '
        'cbxUnload
        '
        Me.cbxUnload.BackColor = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(83, Byte), Integer), CType(CType(90, Byte), Integer))
        Me.cbxUnload.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxUnload.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cbxUnload.Font = New System.Drawing.Font("Open Sans", 9.75!)
        Me.cbxUnload.ForeColor = System.Drawing.Color.White
        Me.cbxUnload.FormattingEnabled = True
        Me.cbxUnload.Location = New System.Drawing.Point(561, 65)
        Me.cbxUnload.Name = "cbxUnload"
        Me.cbxUnload.Size = New System.Drawing.Size(162, 26)
        Me.cbxUnload.TabIndex = 2
        '
        'TabPageAdvanced
        '
        Me.TabPageAdvanced.BackColor = System.Drawing.Color.FromArgb(CType(CType(19, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(53, Byte), Integer))
        Me.TabPageAdvanced.Controls.Add(Me.panAdvanced)
        Me.TabPageAdvanced.Location = New System.Drawing.Point(4, 24)
        Me.TabPageAdvanced.Name = "TabPageAdvanced"
        Me.TabPageAdvanced.Size = New System.Drawing.Size(752, 362)
        Me.TabPageAdvanced.TabIndex = 6
        Me.TabPageAdvanced.Text = "Advanced"
        '
        'panAdvanced
        '
        Me.panAdvanced.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panAdvanced.Controls.Add(Me.panRestartPcd)
        Me.panAdvanced.Controls.Add(Me.chboxStartMonitoring)
        Me.panAdvanced.Controls.Add(Me.lblAlignSaveTimeWarning)
        Me.panAdvanced.Controls.Add(Me.tboxAlignSaveTimeWarning)
        Me.panAdvanced.Controls.Add(Me.tboxRepeats)
        Me.panAdvanced.Controls.Add(Me.lblRepeats)
        Me.panAdvanced.Location = New System.Drawing.Point(12, 12)
        Me.panAdvanced.Name = "panAdvanced"
        Me.panAdvanced.Size = New System.Drawing.Size(728, 343)
        Me.panAdvanced.TabIndex = 2
        '
        'panRestartPcd
        '
        Me.panRestartPcd.Controls.Add(Me.lblPcdRestart)
        Me.panRestartPcd.Controls.Add(Me.tboxPcdRestart)
        Me.panRestartPcd.Controls.Add(Me.tboxPcdDelayTime)
        Me.panRestartPcd.Controls.Add(Me.lblPcdDelayTime)
        Me.panRestartPcd.Location = New System.Drawing.Point(-1, 128)
        Me.panRestartPcd.Name = "panRestartPcd"
        Me.panRestartPcd.Size = New System.Drawing.Size(728, 64)
        Me.panRestartPcd.TabIndex = 12
        '
        'lblPcdRestart
        '
        Me.lblPcdRestart.AutoSize = True
        Me.lblPcdRestart.Font = New System.Drawing.Font("Open Sans", 9.75!)
        Me.lblPcdRestart.Location = New System.Drawing.Point(18, 5)
        Me.lblPcdRestart.Name = "lblPcdRestart"
        Me.lblPcdRestart.Size = New System.Drawing.Size(244, 18)
        Me.lblPcdRestart.TabIndex = 8
        Me.lblPcdRestart.Text = "Restart PC-DMIS after (measurements)_"
        '
        'tboxPcdRestart
        '
        Me.tboxPcdRestart.BackColor = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(83, Byte), Integer), CType(CType(90, Byte), Integer))
        Me.tboxPcdRestart.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tboxPcdRestart.Font = New System.Drawing.Font("Open Sans", 9.75!)
        Me.tboxPcdRestart.ForeColor = System.Drawing.Color.White
        Me.tboxPcdRestart.Location = New System.Drawing.Point(632, 3)
        Me.tboxPcdRestart.Name = "tboxPcdRestart"
        Me.tboxPcdRestart.Size = New System.Drawing.Size(92, 25)
        Me.tboxPcdRestart.TabIndex = 9
        Me.tboxPcdRestart.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tboxPcdDelayTime
        '
        Me.tboxPcdDelayTime.BackColor = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(83, Byte), Integer), CType(CType(90, Byte), Integer))
        Me.tboxPcdDelayTime.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tboxPcdDelayTime.Font = New System.Drawing.Font("Open Sans", 9.75!)
        Me.tboxPcdDelayTime.ForeColor = System.Drawing.Color.White
        Me.tboxPcdDelayTime.Location = New System.Drawing.Point(632, 35)
        Me.tboxPcdDelayTime.Name = "tboxPcdDelayTime"
        Me.tboxPcdDelayTime.Size = New System.Drawing.Size(92, 25)
        Me.tboxPcdDelayTime.TabIndex = 11
        Me.tboxPcdDelayTime.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblPcdDelayTime
        '
        Me.lblPcdDelayTime.AutoSize = True
        Me.lblPcdDelayTime.Font = New System.Drawing.Font("Open Sans", 9.75!)
        Me.lblPcdDelayTime.Location = New System.Drawing.Point(18, 37)
        Me.lblPcdDelayTime.Name = "lblPcdDelayTime"
        Me.lblPcdDelayTime.Size = New System.Drawing.Size(254, 18)
        Me.lblPcdDelayTime.TabIndex = 10
        Me.lblPcdDelayTime.Text = "Delay time after PC-DMIS start (seconds)_"
        '
        'chboxStartMonitoring
        '
        Me.chboxStartMonitoring.AutoSize = True
        Me.chboxStartMonitoring.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chboxStartMonitoring.Font = New System.Drawing.Font("Open Sans", 9.25!)
        Me.chboxStartMonitoring.Location = New System.Drawing.Point(12, 36)
        Me.chboxStartMonitoring.Margin = New System.Windows.Forms.Padding(9)
        Me.chboxStartMonitoring.Name = "chboxStartMonitoring"
        Me.chboxStartMonitoring.Size = New System.Drawing.Size(227, 22)
        Me.chboxStartMonitoring.TabIndex = 3
        Me.chboxStartMonitoring.Text = "Start Eltero Cmm Monitoring_"
        Me.chboxStartMonitoring.UseVisualStyleBackColor = True
        '
        'lblAlignSaveTimeWarning
        '
        Me.lblAlignSaveTimeWarning.AutoSize = True
        Me.lblAlignSaveTimeWarning.Font = New System.Drawing.Font("Open Sans", 9.75!)
        Me.lblAlignSaveTimeWarning.Location = New System.Drawing.Point(9, 68)
        Me.lblAlignSaveTimeWarning.Margin = New System.Windows.Forms.Padding(9)
        Me.lblAlignSaveTimeWarning.Name = "lblAlignSaveTimeWarning"
        Me.lblAlignSaveTimeWarning.Size = New System.Drawing.Size(337, 18)
        Me.lblAlignSaveTimeWarning.TabIndex = 4
        Me.lblAlignSaveTimeWarning.Text = "Warn-limit for the last saving of the external alignment_"
        '
        'tboxAlignSaveTimeWarning
        '
        Me.tboxAlignSaveTimeWarning.BackColor = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(83, Byte), Integer), CType(CType(90, Byte), Integer))
        Me.tboxAlignSaveTimeWarning.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tboxAlignSaveTimeWarning.Font = New System.Drawing.Font("Open Sans", 9.75!)
        Me.tboxAlignSaveTimeWarning.ForeColor = System.Drawing.Color.White
        Me.tboxAlignSaveTimeWarning.Location = New System.Drawing.Point(631, 66)
        Me.tboxAlignSaveTimeWarning.Name = "tboxAlignSaveTimeWarning"
        Me.tboxAlignSaveTimeWarning.Size = New System.Drawing.Size(92, 25)
        Me.tboxAlignSaveTimeWarning.TabIndex = 5
        Me.tboxAlignSaveTimeWarning.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tboxRepeats
        '
        Me.tboxRepeats.BackColor = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(83, Byte), Integer), CType(CType(90, Byte), Integer))
        Me.tboxRepeats.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tboxRepeats.Font = New System.Drawing.Font("Open Sans", 9.75!)
        Me.tboxRepeats.ForeColor = System.Drawing.Color.White
        Me.tboxRepeats.Location = New System.Drawing.Point(631, 98)
        Me.tboxRepeats.Name = "tboxRepeats"
        Me.tboxRepeats.Size = New System.Drawing.Size(92, 25)
        Me.tboxRepeats.TabIndex = 7
        Me.tboxRepeats.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblRepeats
        '
        Me.lblRepeats.AutoSize = True
        Me.lblRepeats.Font = New System.Drawing.Font("Open Sans", 9.75!)
        Me.lblRepeats.Location = New System.Drawing.Point(9, 100)
        Me.lblRepeats.Margin = New System.Windows.Forms.Padding(9)
        Me.lblRepeats.Name = "lblRepeats"
        Me.lblRepeats.Size = New System.Drawing.Size(62, 18)
        Me.lblRepeats.TabIndex = 6
        Me.lblRepeats.Text = "Repeats_"
        '
        'butSave
        '
        Me.butSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.butSave.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(151, Byte), Integer), CType(CType(186, Byte), Integer))
        Me.butSave.FlatAppearance.BorderSize = 2
        Me.butSave.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.butSave.Font = New System.Drawing.Font("Open Sans Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butSave.Location = New System.Drawing.Point(12, 412)
        Me.butSave.Name = "butSave"
        Me.butSave.Size = New System.Drawing.Size(112, 37)
        Me.butSave.TabIndex = 102
        Me.butSave.Text = "Save_"
        Me.butSave.UseVisualStyleBackColor = True
        Me.butSave.Visible = False
        '
        'FrmEinstellungen
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(19, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(53, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(784, 461)
        Me.Controls.Add(Me.butSave)
        Me.Controls.Add(Me.TabControlSettings)
        Me.Controls.Add(Me.butCancel)
        Me.Controls.Add(Me.butOK)
        Me.Font = New System.Drawing.Font("Open Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.White
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "FrmEinstellungen"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Einstellungen_"
        Me.TabControlSettings.ResumeLayout(False)
        Me.TabPageGeneral.ResumeLayout(False)
        Me.panGeneral.ResumeLayout(False)
        Me.panGeneral.PerformLayout()
        Me.TabPageMachine.ResumeLayout(False)
        Me.panCmm.ResumeLayout(False)
        Me.panMachine.ResumeLayout(False)
        Me.panMachine.PerformLayout()
        Me.panRotaryTable.ResumeLayout(False)
        Me.panRotaryTable.PerformLayout()
        Me.panSensor.ResumeLayout(False)
        Me.panSensor.PerformLayout()
        Me.panOther.ResumeLayout(False)
        Me.panOther.PerformLayout()
        Me.TabPageSpec.ResumeLayout(False)
        Me.panSpec.ResumeLayout(False)
        Me.panSpecDate.ResumeLayout(False)
        Me.panSpecDate.PerformLayout()
        Me.panScanError.ResumeLayout(False)
        Me.panScanError.PerformLayout()
        Me.panSpecRT.ResumeLayout(False)
        Me.panSpecRT.PerformLayout()
        Me.panSpecProbing.ResumeLayout(False)
        Me.panSpecProbing.PerformLayout()
        Me.panLengthError.ResumeLayout(False)
        Me.panLengthError.PerformLayout()
        Me.TabPageArtefact.ResumeLayout(False)
        Me.panArtefact.ResumeLayout(False)
        Me.panArtefact.PerformLayout()
        CType(Me.DGVArtefacts, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panGauge.ResumeLayout(False)
        Me.panGauge.PerformLayout()
        CType(Me.DgvLengthsSet, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPagePcd.ResumeLayout(False)
        Me.panPcdSettings.ResumeLayout(False)
        Me.panPcdSettings.PerformLayout()
        Me.TabPageAdvanced.ResumeLayout(False)
        Me.panAdvanced.ResumeLayout(False)
        Me.panAdvanced.PerformLayout()
        Me.panRestartPcd.ResumeLayout(False)
        Me.panRestartPcd.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
