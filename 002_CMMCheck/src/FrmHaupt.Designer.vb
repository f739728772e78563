Partial Class FrmHaupt
    Inherits System.Windows.Forms.Form

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmHaupt))
        Me.chboxUseTempComp = New System.Windows.Forms.CheckBox()
        Me.cbxProbe = New System.Windows.Forms.ComboBox()
        Me.rbScanning = New System.Windows.Forms.RadioButton()
        Me.rbTouchTrigger = New System.Windows.Forms.RadioButton()
        Me.DgvLengths = New System.Windows.Forms.DataGridView()
        Me.chboxRTcover = New System.Windows.Forms.CheckBox()
        Me.cbxTipSph = New System.Windows.Forms.ComboBox()
        Me.cbxTipGauge = New System.Windows.Forms.ComboBox()
        Me.rbNexcera = New System.Windows.Forms.RadioButton()
        Me.rbSteel = New System.Windows.Forms.RadioButton()
        Me.chboxUseRT = New System.Windows.Forms.CheckBox()
        Me.chboxUsePFTU = New System.Windows.Forms.CheckBox()
        Me.chboxUseTHPScan = New System.Windows.Forms.CheckBox()
        Me.chboxUseRONtSingle = New System.Windows.Forms.CheckBox()
        Me.chboxUseGauge = New System.Windows.Forms.CheckBox()
        Me.chboxUseRONtScan = New System.Windows.Forms.CheckBox()
        Me.TimerThreadStart = New System.Windows.Forms.Timer(Me.components)
        Me.TimerStartForm = New System.Windows.Forms.Timer(Me.components)
        Me.chboxManAlig = New System.Windows.Forms.CheckBox()
        Me.TimerPartProgramStart = New System.Windows.Forms.Timer(Me.components)
        Me.TimerPartProgramEnd = New System.Windows.Forms.Timer(Me.components)
        Me.TimerPartProgramCancel = New System.Windows.Forms.Timer(Me.components)
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem20 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem21 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem22 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem23 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem24 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem25 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem26 = New System.Windows.Forms.ToolStripMenuItem()
        Me.DateiMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.SpracheMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuGerman = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuEnglish = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuChineseSimplified = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuTraditionalChinese = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuCzech = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuDutch = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuFrench = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuHungarian = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItalian = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuJapanese = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuKorean = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuPolish = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuPortuguese = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuRussian = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuSpanish = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuSwedish = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuTurkish = New System.Windows.Forms.ToolStripMenuItem()
        Me.BeendenMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExtrasMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.EinstellungenMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.MessparamMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ManualMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.LizenzinfoMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.InfoUeberMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuLeiste = New System.Windows.Forms.MenuStrip()
        Me.Taskmenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolTipFirst = New System.Windows.Forms.ToolTip(Me.components)
        Me.btnMeas = New System.Windows.Forms.Button()
        Me.panDivers = New System.Windows.Forms.Panel()
        Me.lblTipForManAlign = New System.Windows.Forms.Label()
        Me.panAnother = New System.Windows.Forms.Panel()
        Me.SplitContainer4 = New System.Windows.Forms.SplitContainer()
        Me.cbxArtName = New System.Windows.Forms.ComboBox()
        Me.lblArtName = New System.Windows.Forms.Label()
        Me.SplitContainer5 = New System.Windows.Forms.SplitContainer()
        Me.lblArtOrientation = New System.Windows.Forms.Label()
        Me.cbxArtOrientation = New System.Windows.Forms.ComboBox()
        Me.picArtOrientation = New System.Windows.Forms.PictureBox()
        Me.lblMpNom = New System.Windows.Forms.Label()
        Me.panUseTest = New System.Windows.Forms.Panel()
        Me.tboxMpNom = New System.Windows.Forms.TextBox()
        Me.panMPTips = New System.Windows.Forms.Panel()
        Me.cbxTip5 = New System.Windows.Forms.ComboBox()
        Me.cbxTip4 = New System.Windows.Forms.ComboBox()
        Me.cbxTip3 = New System.Windows.Forms.ComboBox()
        Me.cbxTip2 = New System.Windows.Forms.ComboBox()
        Me.cbxTip1 = New System.Windows.Forms.ComboBox()
        Me.lblTipGauge = New System.Windows.Forms.Label()
        Me.lblTipSph = New System.Windows.Forms.Label()
        Me.chboxUseMP = New System.Windows.Forms.CheckBox()
        Me.chboxUseToolCh = New System.Windows.Forms.CheckBox()
        Me.chboxMeasZero = New System.Windows.Forms.CheckBox()
        Me.lblUseTest = New System.Windows.Forms.Label()
        Me.panProbe = New System.Windows.Forms.Panel()
        Me.btnRefreshProbes = New System.Windows.Forms.Button()
        Me.lblPHeadType = New System.Windows.Forms.Label()
        Me.lblProbeName = New System.Windows.Forms.Label()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer()
        Me.SplitContainer3 = New System.Windows.Forms.SplitContainer()
        Me.TimerMsgEvents = New System.Windows.Forms.Timer(Me.components)
        Me.ToolTipProbeTips = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolTipCbItems = New System.Windows.Forms.ToolTip(Me.components)
        CType(Me.DgvLengths, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MenuLeiste.SuspendLayout()
        Me.panDivers.SuspendLayout()
        Me.panAnother.SuspendLayout()
        CType(Me.SplitContainer4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer4.Panel1.SuspendLayout()
        Me.SplitContainer4.Panel2.SuspendLayout()
        Me.SplitContainer4.SuspendLayout()
        CType(Me.SplitContainer5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer5.Panel1.SuspendLayout()
        Me.SplitContainer5.Panel2.SuspendLayout()
        Me.SplitContainer5.SuspendLayout()
        CType(Me.picArtOrientation, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panUseTest.SuspendLayout()
        Me.panMPTips.SuspendLayout()
        Me.panProbe.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer2.Panel1.SuspendLayout()
        Me.SplitContainer2.Panel2.SuspendLayout()
        Me.SplitContainer2.SuspendLayout()
        CType(Me.SplitContainer3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer3.Panel1.SuspendLayout()
        Me.SplitContainer3.Panel2.SuspendLayout()
        Me.SplitContainer3.SuspendLayout()
        Me.SuspendLayout()
        '
        'chboxUseTempComp
        '
        Me.chboxUseTempComp.AutoSize = True
        Me.chboxUseTempComp.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chboxUseTempComp.Font = New System.Drawing.Font("Open Sans", 9.75!)
        Me.chboxUseTempComp.Location = New System.Drawing.Point(11, 3)
        Me.chboxUseTempComp.Margin = New System.Windows.Forms.Padding(9, 2, 2, 2)
        Me.chboxUseTempComp.Name = "chboxUseTempComp"
        Me.chboxUseTempComp.Size = New System.Drawing.Size(125, 22)
        Me.chboxUseTempComp.TabIndex = 61
        Me.chboxUseTempComp.Text = "Use TempComp_"
        Me.chboxUseTempComp.UseVisualStyleBackColor = True
        '
        'cbxProbe
        '
        Me.cbxProbe.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbxProbe.BackColor = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(83, Byte), Integer), CType(CType(90, Byte), Integer))
        Me.cbxProbe.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxProbe.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cbxProbe.Font = New System.Drawing.Font("Open Sans", 9.75!)
        Me.cbxProbe.ForeColor = System.Drawing.Color.White
        Me.cbxProbe.FormattingEnabled = True
        Me.cbxProbe.ItemHeight = 18
        Me.cbxProbe.Location = New System.Drawing.Point(320, 21)
        Me.cbxProbe.Name = "cbxProbe"
        Me.cbxProbe.Size = New System.Drawing.Size(235, 26)
        Me.cbxProbe.TabIndex = 13
        '
        'rbScanning
        '
        Me.rbScanning.AutoSize = True
        Me.rbScanning.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.rbScanning.Location = New System.Drawing.Point(9, 52)
        Me.rbScanning.Margin = New System.Windows.Forms.Padding(9)
        Me.rbScanning.Name = "rbScanning"
        Me.rbScanning.Size = New System.Drawing.Size(124, 22)
        Me.rbScanning.TabIndex = 12
        Me.rbScanning.Text = "Scanning probe_"
        Me.rbScanning.UseVisualStyleBackColor = True
        '
        'rbTouchTrigger
        '
        Me.rbTouchTrigger.AutoSize = True
        Me.rbTouchTrigger.Checked = True
        Me.rbTouchTrigger.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.rbTouchTrigger.Location = New System.Drawing.Point(9, 27)
        Me.rbTouchTrigger.Margin = New System.Windows.Forms.Padding(9)
        Me.rbTouchTrigger.Name = "rbTouchTrigger"
        Me.rbTouchTrigger.Size = New System.Drawing.Size(149, 22)
        Me.rbTouchTrigger.TabIndex = 11
        Me.rbTouchTrigger.TabStop = True
        Me.rbTouchTrigger.Text = "Touch trigger probe_"
        Me.rbTouchTrigger.UseVisualStyleBackColor = True
        '
        'DgvLengths
        '
        Me.DgvLengths.AllowUserToAddRows = False
        Me.DgvLengths.AllowUserToDeleteRows = False
        Me.DgvLengths.AllowUserToResizeColumns = False
        Me.DgvLengths.AllowUserToResizeRows = False
        Me.DgvLengths.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Open Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DgvLengths.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.DgvLengths.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Open Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DgvLengths.DefaultCellStyle = DataGridViewCellStyle2
        Me.DgvLengths.Location = New System.Drawing.Point(-2, 220)
        Me.DgvLengths.Name = "DgvLengths"
        Me.DgvLengths.RowHeadersVisible = False
        Me.DgvLengths.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.DgvLengths.Size = New System.Drawing.Size(561, 48)
        Me.DgvLengths.TabIndex = 21
        '
        'chboxRTcover
        '
        Me.chboxRTcover.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chboxRTcover.AutoSize = True
        Me.chboxRTcover.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chboxRTcover.Font = New System.Drawing.Font("Open Sans", 9.75!)
        Me.chboxRTcover.Location = New System.Drawing.Point(320, 282)
        Me.chboxRTcover.Margin = New System.Windows.Forms.Padding(30, 2, 2, 3)
        Me.chboxRTcover.MaximumSize = New System.Drawing.Size(245, 0)
        Me.chboxRTcover.Name = "chboxRTcover"
        Me.chboxRTcover.Size = New System.Drawing.Size(108, 22)
        Me.chboxRTcover.TabIndex = 32
        Me.chboxRTcover.Text = "Full coverage_"
        Me.chboxRTcover.UseVisualStyleBackColor = True
        Me.chboxRTcover.Visible = False
        '
        'cbxTipSph
        '
        Me.cbxTipSph.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbxTipSph.BackColor = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(83, Byte), Integer), CType(CType(90, Byte), Integer))
        Me.cbxTipSph.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxTipSph.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cbxTipSph.Font = New System.Drawing.Font("Open Sans", 9.75!)
        Me.cbxTipSph.ForeColor = System.Drawing.Color.White
        Me.cbxTipSph.FormattingEnabled = True
        Me.cbxTipSph.Location = New System.Drawing.Point(320, 21)
        Me.cbxTipSph.Name = "cbxTipSph"
        Me.cbxTipSph.Size = New System.Drawing.Size(235, 26)
        Me.cbxTipSph.TabIndex = 29
        '
        'cbxTipGauge
        '
        Me.cbxTipGauge.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbxTipGauge.BackColor = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(83, Byte), Integer), CType(CType(90, Byte), Integer))
        Me.cbxTipGauge.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxTipGauge.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cbxTipGauge.Font = New System.Drawing.Font("Open Sans", 9.75!)
        Me.cbxTipGauge.ForeColor = System.Drawing.Color.White
        Me.cbxTipGauge.FormattingEnabled = True
        Me.cbxTipGauge.Location = New System.Drawing.Point(320, 160)
        Me.cbxTipGauge.Name = "cbxTipGauge"
        Me.cbxTipGauge.Size = New System.Drawing.Size(235, 26)
        Me.cbxTipGauge.TabIndex = 30
        Me.cbxTipGauge.Visible = False
        '
        'rbNexcera
        '
        Me.rbNexcera.AutoSize = True
        Me.rbNexcera.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.rbNexcera.Font = New System.Drawing.Font("Open Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbNexcera.Location = New System.Drawing.Point(30, 191)
        Me.rbNexcera.Margin = New System.Windows.Forms.Padding(30, 2, 2, 2)
        Me.rbNexcera.Name = "rbNexcera"
        Me.rbNexcera.Size = New System.Drawing.Size(80, 22)
        Me.rbNexcera.TabIndex = 27
        Me.rbNexcera.TabStop = True
        Me.rbNexcera.Text = "Nexcera_"
        Me.rbNexcera.UseVisualStyleBackColor = True
        '
        'rbSteel
        '
        Me.rbSteel.AutoSize = True
        Me.rbSteel.BackColor = System.Drawing.Color.FromArgb(CType(CType(19, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(53, Byte), Integer))
        Me.rbSteel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.rbSteel.Font = New System.Drawing.Font("Open Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbSteel.Location = New System.Drawing.Point(30, 165)
        Me.rbSteel.Margin = New System.Windows.Forms.Padding(30, 2, 2, 2)
        Me.rbSteel.Name = "rbSteel"
        Me.rbSteel.Size = New System.Drawing.Size(60, 22)
        Me.rbSteel.TabIndex = 26
        Me.rbSteel.TabStop = True
        Me.rbSteel.Text = "Steel_"
        Me.rbSteel.UseVisualStyleBackColor = False
        '
        'chboxUseRT
        '
        Me.chboxUseRT.AutoSize = True
        Me.chboxUseRT.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chboxUseRT.Font = New System.Drawing.Font("Open Sans", 9.75!)
        Me.chboxUseRT.Location = New System.Drawing.Point(9, 282)
        Me.chboxUseRT.Margin = New System.Windows.Forms.Padding(9, 24, 2, 2)
        Me.chboxUseRT.MaximumSize = New System.Drawing.Size(270, 0)
        Me.chboxUseRT.Name = "chboxUseRT"
        Me.chboxUseRT.Size = New System.Drawing.Size(103, 22)
        Me.chboxUseRT.TabIndex = 31
        Me.chboxUseRT.Text = "Rotary table_"
        Me.chboxUseRT.UseVisualStyleBackColor = True
        '
        'chboxUsePFTU
        '
        Me.chboxUsePFTU.AutoSize = True
        Me.chboxUsePFTU.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chboxUsePFTU.Font = New System.Drawing.Font("Open Sans", 9.75!)
        Me.chboxUsePFTU.ForeColor = System.Drawing.Color.White
        Me.chboxUsePFTU.Location = New System.Drawing.Point(9, 25)
        Me.chboxUsePFTU.Margin = New System.Windows.Forms.Padding(9, 2, 2, 2)
        Me.chboxUsePFTU.Name = "chboxUsePFTU"
        Me.chboxUsePFTU.Padding = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.chboxUsePFTU.Size = New System.Drawing.Size(93, 22)
        Me.chboxUsePFTU.TabIndex = 21
        Me.chboxUsePFTU.Text = "PFTU-Test_"
        Me.chboxUsePFTU.UseVisualStyleBackColor = True
        '
        'chboxUseTHPScan
        '
        Me.chboxUseTHPScan.AutoSize = True
        Me.chboxUseTHPScan.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chboxUseTHPScan.Font = New System.Drawing.Font("Open Sans", 9.75!)
        Me.chboxUseTHPScan.Location = New System.Drawing.Point(9, 51)
        Me.chboxUseTHPScan.Margin = New System.Windows.Forms.Padding(9, 2, 2, 2)
        Me.chboxUseTHPScan.Name = "chboxUseTHPScan"
        Me.chboxUseTHPScan.Padding = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.chboxUseTHPScan.Size = New System.Drawing.Size(87, 22)
        Me.chboxUseTHPScan.TabIndex = 22
        Me.chboxUseTHPScan.Text = "THP-Test_"
        Me.chboxUseTHPScan.UseVisualStyleBackColor = True
        '
        'chboxUseRONtSingle
        '
        Me.chboxUseRONtSingle.AutoSize = True
        Me.chboxUseRONtSingle.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chboxUseRONtSingle.Font = New System.Drawing.Font("Open Sans", 9.75!)
        Me.chboxUseRONtSingle.Location = New System.Drawing.Point(9, 77)
        Me.chboxUseRONtSingle.Margin = New System.Windows.Forms.Padding(9, 2, 2, 2)
        Me.chboxUseRONtSingle.Name = "chboxUseRONtSingle"
        Me.chboxUseRONtSingle.Padding = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.chboxUseRONtSingle.Size = New System.Drawing.Size(146, 22)
        Me.chboxUseRONtSingle.TabIndex = 23
        Me.chboxUseRONtSingle.Text = "RONt-Single points_"
        Me.chboxUseRONtSingle.UseVisualStyleBackColor = True
        '
        'chboxUseGauge
        '
        Me.chboxUseGauge.AutoSize = True
        Me.chboxUseGauge.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chboxUseGauge.Font = New System.Drawing.Font("Open Sans", 9.75!)
        Me.chboxUseGauge.Location = New System.Drawing.Point(9, 139)
        Me.chboxUseGauge.Margin = New System.Windows.Forms.Padding(9, 12, 2, 2)
        Me.chboxUseGauge.Name = "chboxUseGauge"
        Me.chboxUseGauge.Padding = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.chboxUseGauge.Size = New System.Drawing.Size(71, 22)
        Me.chboxUseGauge.TabIndex = 25
        Me.chboxUseGauge.Text = "Gauge_"
        Me.chboxUseGauge.UseVisualStyleBackColor = True
        '
        'chboxUseRONtScan
        '
        Me.chboxUseRONtScan.AutoSize = True
        Me.chboxUseRONtScan.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chboxUseRONtScan.Font = New System.Drawing.Font("Open Sans", 9.75!)
        Me.chboxUseRONtScan.Location = New System.Drawing.Point(9, 103)
        Me.chboxUseRONtScan.Margin = New System.Windows.Forms.Padding(9, 2, 2, 2)
        Me.chboxUseRONtScan.Name = "chboxUseRONtScan"
        Me.chboxUseRONtScan.Padding = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.chboxUseRONtScan.Size = New System.Drawing.Size(124, 22)
        Me.chboxUseRONtScan.TabIndex = 24
        Me.chboxUseRONtScan.Text = "RONt-Scanning_"
        Me.chboxUseRONtScan.UseVisualStyleBackColor = True
        '
        'chboxManAlig
        '
        Me.chboxManAlig.AutoSize = True
        Me.chboxManAlig.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chboxManAlig.Font = New System.Drawing.Font("Open Sans", 9.75!)
        Me.chboxManAlig.Location = New System.Drawing.Point(11, 29)
        Me.chboxManAlig.Margin = New System.Windows.Forms.Padding(9, 2, 2, 2)
        Me.chboxManAlig.Name = "chboxManAlig"
        Me.chboxManAlig.Size = New System.Drawing.Size(234, 22)
        Me.chboxManAlig.TabIndex = 62
        Me.chboxManAlig.Text = "CMMCheck CSY manual alignment_"
        Me.chboxManAlig.UseVisualStyleBackColor = True
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(125, Byte), Integer))
        Me.ToolStripMenuItem1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ToolStripMenuItem1.Font = New System.Drawing.Font("Open Sans", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripMenuItem1.ForeColor = System.Drawing.Color.White
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(69, 26)
        Me.ToolStripMenuItem1.Text = "Datei_"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(125, Byte), Integer))
        Me.ToolStripMenuItem2.Font = New System.Drawing.Font("Open Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripMenuItem2.ForeColor = System.Drawing.Color.White
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(180, 22)
        Me.ToolStripMenuItem2.Text = "Sprache_"
        '
        'ToolStripMenuItem20
        '
        Me.ToolStripMenuItem20.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(125, Byte), Integer))
        Me.ToolStripMenuItem20.Font = New System.Drawing.Font("Open Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripMenuItem20.ForeColor = System.Drawing.Color.White
        Me.ToolStripMenuItem20.Name = "ToolStripMenuItem20"
        Me.ToolStripMenuItem20.Size = New System.Drawing.Size(180, 22)
        Me.ToolStripMenuItem20.Text = "Beenden_"
        '
        'ToolStripMenuItem21
        '
        Me.ToolStripMenuItem21.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem22, Me.ToolStripMenuItem23})
        Me.ToolStripMenuItem21.Font = New System.Drawing.Font("Open Sans", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripMenuItem21.ForeColor = System.Drawing.Color.White
        Me.ToolStripMenuItem21.Name = "ToolStripMenuItem21"
        Me.ToolStripMenuItem21.Size = New System.Drawing.Size(76, 26)
        Me.ToolStripMenuItem21.Text = "Extras_"
        '
        'ToolStripMenuItem22
        '
        Me.ToolStripMenuItem22.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(125, Byte), Integer))
        Me.ToolStripMenuItem22.Font = New System.Drawing.Font("Open Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripMenuItem22.ForeColor = System.Drawing.Color.White
        Me.ToolStripMenuItem22.ImageTransparentColor = System.Drawing.Color.White
        Me.ToolStripMenuItem22.Name = "ToolStripMenuItem22"
        Me.ToolStripMenuItem22.Size = New System.Drawing.Size(178, 22)
        Me.ToolStripMenuItem22.Text = "Einstellungen_"
        '
        'ToolStripMenuItem23
        '
        Me.ToolStripMenuItem23.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(125, Byte), Integer))
        Me.ToolStripMenuItem23.Font = New System.Drawing.Font("Open Sans", 9.75!)
        Me.ToolStripMenuItem23.ForeColor = System.Drawing.Color.White
        Me.ToolStripMenuItem23.Name = "ToolStripMenuItem23"
        Me.ToolStripMenuItem23.Size = New System.Drawing.Size(178, 22)
        Me.ToolStripMenuItem23.Text = "Messparameter_"
        '
        'ToolStripMenuItem24
        '
        Me.ToolStripMenuItem24.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem25, Me.ToolStripMenuItem26})
        Me.ToolStripMenuItem24.Font = New System.Drawing.Font("Open Sans", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripMenuItem24.ForeColor = System.Drawing.Color.White
        Me.ToolStripMenuItem24.Name = "ToolStripMenuItem24"
        Me.ToolStripMenuItem24.Size = New System.Drawing.Size(58, 26)
        Me.ToolStripMenuItem24.Text = "Info_"
        '
        'ToolStripMenuItem25
        '
        Me.ToolStripMenuItem25.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(125, Byte), Integer))
        Me.ToolStripMenuItem25.Font = New System.Drawing.Font("Open Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripMenuItem25.ForeColor = System.Drawing.Color.White
        Me.ToolStripMenuItem25.Name = "ToolStripMenuItem25"
        Me.ToolStripMenuItem25.Size = New System.Drawing.Size(161, 22)
        Me.ToolStripMenuItem25.Text = "Lizenzinfo_"
        '
        'ToolStripMenuItem26
        '
        Me.ToolStripMenuItem26.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(125, Byte), Integer))
        Me.ToolStripMenuItem26.Font = New System.Drawing.Font("Open Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripMenuItem26.ForeColor = System.Drawing.Color.White
        Me.ToolStripMenuItem26.Name = "ToolStripMenuItem26"
        Me.ToolStripMenuItem26.Size = New System.Drawing.Size(161, 22)
        Me.ToolStripMenuItem26.Text = "Info ueber ... _"
        '
        'DateiMenu
        '
        Me.DateiMenu.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(125, Byte), Integer))
        Me.DateiMenu.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.DateiMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SpracheMenu, Me.BeendenMenu})
        Me.DateiMenu.Font = New System.Drawing.Font("Open Sans", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DateiMenu.ForeColor = System.Drawing.Color.White
        Me.DateiMenu.Name = "DateiMenu"
        Me.DateiMenu.Size = New System.Drawing.Size(69, 26)
        Me.DateiMenu.Text = "Datei_"
        '
        'SpracheMenu
        '
        Me.SpracheMenu.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(125, Byte), Integer))
        Me.SpracheMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuGerman, Me.MenuEnglish, Me.MenuChineseSimplified, Me.MenuTraditionalChinese, Me.MenuCzech, Me.MenuDutch, Me.MenuFrench, Me.MenuHungarian, Me.MenuItalian, Me.MenuJapanese, Me.MenuKorean, Me.MenuPolish, Me.MenuPortuguese, Me.MenuRussian, Me.MenuSpanish, Me.MenuSwedish, Me.MenuTurkish})
        Me.SpracheMenu.Font = New System.Drawing.Font("Open Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SpracheMenu.ForeColor = System.Drawing.Color.White
        Me.SpracheMenu.Name = "SpracheMenu"
        Me.SpracheMenu.Size = New System.Drawing.Size(137, 22)
        Me.SpracheMenu.Text = "Sprache_"
        '
        'MenuGerman
        '
        Me.MenuGerman.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(125, Byte), Integer))
        Me.MenuGerman.ForeColor = System.Drawing.Color.White
        Me.MenuGerman.Image = CType(resources.GetObject("MenuGerman.Image"), System.Drawing.Image)
        Me.MenuGerman.Name = "MenuGerman"
        Me.MenuGerman.Size = New System.Drawing.Size(205, 22)
        Me.MenuGerman.Text = "German___"
        '
        'MenuEnglish
        '
        Me.MenuEnglish.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(125, Byte), Integer))
        Me.MenuEnglish.ForeColor = System.Drawing.Color.White
        Me.MenuEnglish.Image = CType(resources.GetObject("MenuEnglish.Image"), System.Drawing.Image)
        Me.MenuEnglish.Name = "MenuEnglish"
        Me.MenuEnglish.Size = New System.Drawing.Size(205, 22)
        Me.MenuEnglish.Text = "English___"
        '
        'MenuChineseSimplified
        '
        Me.MenuChineseSimplified.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(125, Byte), Integer))
        Me.MenuChineseSimplified.ForeColor = System.Drawing.Color.White
        Me.MenuChineseSimplified.Image = CType(resources.GetObject("MenuChineseSimplified.Image"), System.Drawing.Image)
        Me.MenuChineseSimplified.Name = "MenuChineseSimplified"
        Me.MenuChineseSimplified.Size = New System.Drawing.Size(205, 22)
        Me.MenuChineseSimplified.Text = "ChineseSimplified___"
        '
        'MenuTraditionalChinese
        '
        Me.MenuTraditionalChinese.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(125, Byte), Integer))
        Me.MenuTraditionalChinese.ForeColor = System.Drawing.Color.White
        Me.MenuTraditionalChinese.Image = CType(resources.GetObject("MenuTraditionalChinese.Image"), System.Drawing.Image)
        Me.MenuTraditionalChinese.Name = "MenuTraditionalChinese"
        Me.MenuTraditionalChinese.Size = New System.Drawing.Size(205, 22)
        Me.MenuTraditionalChinese.Text = "TraditionalChinese___"
        '
        'MenuCzech
        '
        Me.MenuCzech.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(125, Byte), Integer))
        Me.MenuCzech.ForeColor = System.Drawing.Color.White
        Me.MenuCzech.Image = CType(resources.GetObject("MenuCzech.Image"), System.Drawing.Image)
        Me.MenuCzech.Name = "MenuCzech"
        Me.MenuCzech.Size = New System.Drawing.Size(205, 22)
        Me.MenuCzech.Text = "Czech___"
        '
        'MenuDutch
        '
        Me.MenuDutch.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(125, Byte), Integer))
        Me.MenuDutch.ForeColor = System.Drawing.Color.White
        Me.MenuDutch.Image = CType(resources.GetObject("MenuDutch.Image"), System.Drawing.Image)
        Me.MenuDutch.Name = "MenuDutch"
        Me.MenuDutch.Size = New System.Drawing.Size(205, 22)
        Me.MenuDutch.Text = "Dutch___"
        '
        'MenuFrench
        '
        Me.MenuFrench.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(125, Byte), Integer))
        Me.MenuFrench.ForeColor = System.Drawing.Color.White
        Me.MenuFrench.Image = CType(resources.GetObject("MenuFrench.Image"), System.Drawing.Image)
        Me.MenuFrench.Name = "MenuFrench"
        Me.MenuFrench.Size = New System.Drawing.Size(205, 22)
        Me.MenuFrench.Text = "French___"
        '
        'MenuHungarian
        '
        Me.MenuHungarian.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(125, Byte), Integer))
        Me.MenuHungarian.ForeColor = System.Drawing.Color.White
        Me.MenuHungarian.Image = CType(resources.GetObject("MenuHungarian.Image"), System.Drawing.Image)
        Me.MenuHungarian.Name = "MenuHungarian"
        Me.MenuHungarian.Size = New System.Drawing.Size(205, 22)
        Me.MenuHungarian.Text = "Hungarian___"
        '
        'MenuItalian
        '
        Me.MenuItalian.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(125, Byte), Integer))
        Me.MenuItalian.ForeColor = System.Drawing.Color.White
        Me.MenuItalian.Image = CType(resources.GetObject("MenuItalian.Image"), System.Drawing.Image)
        Me.MenuItalian.Name = "MenuItalian"
        Me.MenuItalian.Size = New System.Drawing.Size(205, 22)
        Me.MenuItalian.Text = "Italian___"
        '
        'MenuJapanese
        '
        Me.MenuJapanese.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(125, Byte), Integer))
        Me.MenuJapanese.ForeColor = System.Drawing.Color.White
        Me.MenuJapanese.Image = CType(resources.GetObject("MenuJapanese.Image"), System.Drawing.Image)
        Me.MenuJapanese.Name = "MenuJapanese"
        Me.MenuJapanese.Size = New System.Drawing.Size(205, 22)
        Me.MenuJapanese.Text = "Japanese___"
        '
        'MenuKorean
        '
        Me.MenuKorean.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(125, Byte), Integer))
        Me.MenuKorean.ForeColor = System.Drawing.Color.White
        Me.MenuKorean.Image = CType(resources.GetObject("MenuKorean.Image"), System.Drawing.Image)
        Me.MenuKorean.Name = "MenuKorean"
        Me.MenuKorean.Size = New System.Drawing.Size(205, 22)
        Me.MenuKorean.Text = "Korean___"
        '
        'MenuPolish
        '
        Me.MenuPolish.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(125, Byte), Integer))
        Me.MenuPolish.ForeColor = System.Drawing.Color.White
        Me.MenuPolish.Image = CType(resources.GetObject("MenuPolish.Image"), System.Drawing.Image)
        Me.MenuPolish.Name = "MenuPolish"
        Me.MenuPolish.Size = New System.Drawing.Size(205, 22)
        Me.MenuPolish.Text = "Polish___"
        '
        'MenuPortuguese
        '
        Me.MenuPortuguese.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(125, Byte), Integer))
        Me.MenuPortuguese.ForeColor = System.Drawing.Color.White
        Me.MenuPortuguese.Image = CType(resources.GetObject("MenuPortuguese.Image"), System.Drawing.Image)
        Me.MenuPortuguese.Name = "MenuPortuguese"
        Me.MenuPortuguese.Size = New System.Drawing.Size(205, 22)
        Me.MenuPortuguese.Text = "Portuguese___"
        '
        'MenuRussian
        '
        Me.MenuRussian.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(125, Byte), Integer))
        Me.MenuRussian.ForeColor = System.Drawing.Color.White
        Me.MenuRussian.Image = CType(resources.GetObject("MenuRussian.Image"), System.Drawing.Image)
        Me.MenuRussian.Name = "MenuRussian"
        Me.MenuRussian.Size = New System.Drawing.Size(205, 22)
        Me.MenuRussian.Text = "Russian___"
        '
        'MenuSpanish
        '
        Me.MenuSpanish.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(125, Byte), Integer))
        Me.MenuSpanish.ForeColor = System.Drawing.Color.White
        Me.MenuSpanish.Image = CType(resources.GetObject("MenuSpanish.Image"), System.Drawing.Image)
        Me.MenuSpanish.Name = "MenuSpanish"
        Me.MenuSpanish.Size = New System.Drawing.Size(205, 22)
        Me.MenuSpanish.Text = "Spanish___"
        '
        'MenuSwedish
        '
        Me.MenuSwedish.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(125, Byte), Integer))
        Me.MenuSwedish.ForeColor = System.Drawing.Color.White
        Me.MenuSwedish.Image = CType(resources.GetObject("MenuSwedish.Image"), System.Drawing.Image)
        Me.MenuSwedish.Name = "MenuSwedish"
        Me.MenuSwedish.Size = New System.Drawing.Size(205, 22)
        Me.MenuSwedish.Text = "Swedish___"
        '
        'MenuTurkish
        '
        Me.MenuTurkish.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(125, Byte), Integer))
        Me.MenuTurkish.ForeColor = System.Drawing.Color.White
        Me.MenuTurkish.Image = CType(resources.GetObject("MenuTurkish.Image"), System.Drawing.Image)
        Me.MenuTurkish.Name = "MenuTurkish"
        Me.MenuTurkish.Size = New System.Drawing.Size(205, 22)
        Me.MenuTurkish.Text = "Turkish___"
        '
        'BeendenMenu
        '
        Me.BeendenMenu.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(125, Byte), Integer))
        Me.BeendenMenu.Font = New System.Drawing.Font("Open Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BeendenMenu.ForeColor = System.Drawing.Color.White
        Me.BeendenMenu.Name = "BeendenMenu"
        Me.BeendenMenu.Size = New System.Drawing.Size(137, 22)
        Me.BeendenMenu.Text = "Beenden_"
        '
        'ExtrasMenu
        '
        Me.ExtrasMenu.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(125, Byte), Integer))
        Me.ExtrasMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EinstellungenMenu, Me.MessparamMenu})
        Me.ExtrasMenu.Font = New System.Drawing.Font("Open Sans", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ExtrasMenu.ForeColor = System.Drawing.Color.White
        Me.ExtrasMenu.Name = "ExtrasMenu"
        Me.ExtrasMenu.Size = New System.Drawing.Size(76, 26)
        Me.ExtrasMenu.Text = "Extras_"
        '
        'EinstellungenMenu
        '
        Me.EinstellungenMenu.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(125, Byte), Integer))
        Me.EinstellungenMenu.Font = New System.Drawing.Font("Open Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EinstellungenMenu.ForeColor = System.Drawing.Color.White
        Me.EinstellungenMenu.Image = My.Resources.Resources.Setting
        Me.EinstellungenMenu.ImageTransparentColor = System.Drawing.Color.White
        Me.EinstellungenMenu.Name = "EinstellungenMenu"
        Me.EinstellungenMenu.Size = New System.Drawing.Size(178, 22)
        Me.EinstellungenMenu.Text = "Einstellungen_"
        '
        'MessparamMenu
        '
        Me.MessparamMenu.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(125, Byte), Integer))
        Me.MessparamMenu.Font = New System.Drawing.Font("Open Sans", 9.75!)
        Me.MessparamMenu.ForeColor = System.Drawing.Color.White
        Me.MessparamMenu.Image = My.Resources.Resources.Parameter
        Me.MessparamMenu.Name = "MessparamMenu"
        Me.MessparamMenu.Size = New System.Drawing.Size(178, 22)
        Me.MessparamMenu.Text = "Messparameter_"
        '
        'HelpMenu
        '
        Me.HelpMenu.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(125, Byte), Integer))
        Me.HelpMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ManualMenu, Me.LizenzinfoMenu, Me.InfoUeberMenu})
        Me.HelpMenu.Font = New System.Drawing.Font("Open Sans", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HelpMenu.ForeColor = System.Drawing.Color.White
        Me.HelpMenu.Name = "HelpMenu"
        Me.HelpMenu.Size = New System.Drawing.Size(63, 26)
        Me.HelpMenu.Text = "Hilfe_"
        '
        'ManualMenu
        '
        Me.ManualMenu.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(125, Byte), Integer))
        Me.ManualMenu.Font = New System.Drawing.Font("Open Sans", 9.75!)
        Me.ManualMenu.ForeColor = System.Drawing.Color.White
        Me.ManualMenu.Name = "ManualMenu"
        Me.ManualMenu.ShortcutKeys = System.Windows.Forms.Keys.F1
        Me.ManualMenu.Size = New System.Drawing.Size(214, 22)
        Me.ManualMenu.Text = "Bedienerhandbuch"
        '
        'LizenzinfoMenu
        '
        Me.LizenzinfoMenu.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(125, Byte), Integer))
        Me.LizenzinfoMenu.Font = New System.Drawing.Font("Open Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LizenzinfoMenu.ForeColor = System.Drawing.Color.White
        Me.LizenzinfoMenu.Name = "LizenzinfoMenu"
        Me.LizenzinfoMenu.Size = New System.Drawing.Size(214, 22)
        Me.LizenzinfoMenu.Text = "Lizenzinfo_"
        '
        'InfoUeberMenu
        '
        Me.InfoUeberMenu.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(125, Byte), Integer))
        Me.InfoUeberMenu.Font = New System.Drawing.Font("Open Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InfoUeberMenu.ForeColor = System.Drawing.Color.White
        Me.InfoUeberMenu.Name = "InfoUeberMenu"
        Me.InfoUeberMenu.Size = New System.Drawing.Size(214, 22)
        Me.InfoUeberMenu.Text = "Info ueber ... _"
        '
        'MenuLeiste
        '
        Me.MenuLeiste.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(125, Byte), Integer))
        Me.MenuLeiste.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.MenuLeiste.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MenuLeiste.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DateiMenu, Me.ExtrasMenu, Me.HelpMenu})
        Me.MenuLeiste.Location = New System.Drawing.Point(0, 0)
        Me.MenuLeiste.Name = "MenuLeiste"
        Me.MenuLeiste.Padding = New System.Windows.Forms.Padding(9, 2, 0, 2)
        Me.MenuLeiste.Size = New System.Drawing.Size(914, 30)
        Me.MenuLeiste.TabIndex = 101
        Me.MenuLeiste.Text = "MenuStrip1"
        '
        'Taskmenu
        '
        Me.Taskmenu.Name = "taskmenu"
        Me.Taskmenu.Size = New System.Drawing.Size(61, 4)
        '
        'btnMeas
        '
        Me.btnMeas.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnMeas.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(98, Byte), Integer), CType(CType(156, Byte), Integer), CType(CType(86, Byte), Integer))
        Me.btnMeas.FlatAppearance.BorderSize = 2
        Me.btnMeas.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMeas.Font = New System.Drawing.Font("Open Sans Semibold", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMeas.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnMeas.Location = New System.Drawing.Point(3, 100)
        Me.btnMeas.Name = "btnMeas"
        Me.btnMeas.Size = New System.Drawing.Size(314, 51)
        Me.btnMeas.TabIndex = 101
        Me.btnMeas.Text = "Start measurement_"
        Me.btnMeas.UseVisualStyleBackColor = True
        '
        'panDivers
        '
        Me.panDivers.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panDivers.Controls.Add(Me.btnMeas)
        Me.panDivers.Controls.Add(Me.lblTipForManAlign)
        Me.panDivers.Controls.Add(Me.chboxManAlig)
        Me.panDivers.Controls.Add(Me.chboxUseTempComp)
        Me.panDivers.Dock = System.Windows.Forms.DockStyle.Fill
        Me.panDivers.Location = New System.Drawing.Point(2, 3)
        Me.panDivers.Name = "panDivers"
        Me.panDivers.Size = New System.Drawing.Size(322, 156)
        Me.panDivers.TabIndex = 60
        '
        'lblTipForManAlign
        '
        Me.lblTipForManAlign.AutoSize = True
        Me.lblTipForManAlign.Font = New System.Drawing.Font("Open Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTipForManAlign.Location = New System.Drawing.Point(237, 33)
        Me.lblTipForManAlign.Name = "lblTipForManAlign"
        Me.lblTipForManAlign.Size = New System.Drawing.Size(37, 15)
        Me.lblTipForManAlign.TabIndex = 63
        Me.lblTipForManAlign.Text = "[TIP1]"
        Me.lblTipForManAlign.Visible = False
        '
        'panAnother
        '
        Me.panAnother.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panAnother.Controls.Add(Me.SplitContainer4)
        Me.panAnother.Dock = System.Windows.Forms.DockStyle.Fill
        Me.panAnother.Location = New System.Drawing.Point(2, 6)
        Me.panAnother.Margin = New System.Windows.Forms.Padding(6)
        Me.panAnother.Name = "panAnother"
        Me.panAnother.Size = New System.Drawing.Size(322, 401)
        Me.panAnother.TabIndex = 50
        '
        'SplitContainer4
        '
        Me.SplitContainer4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer4.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer4.Margin = New System.Windows.Forms.Padding(0)
        Me.SplitContainer4.Name = "SplitContainer4"
        Me.SplitContainer4.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer4.Panel1
        '
        Me.SplitContainer4.Panel1.Controls.Add(Me.cbxArtName)
        Me.SplitContainer4.Panel1.Controls.Add(Me.lblArtName)
        '
        'SplitContainer4.Panel2
        '
        Me.SplitContainer4.Panel2.Controls.Add(Me.SplitContainer5)
        Me.SplitContainer4.Size = New System.Drawing.Size(320, 399)
        Me.SplitContainer4.SplitterDistance = 86
        Me.SplitContainer4.TabIndex = 60
        '
        'cbxArtName
        '
        Me.cbxArtName.BackColor = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(83, Byte), Integer), CType(CType(90, Byte), Integer))
        Me.cbxArtName.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxArtName.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cbxArtName.Font = New System.Drawing.Font("Open Sans", 9.75!)
        Me.cbxArtName.ForeColor = System.Drawing.Color.White
        Me.cbxArtName.FormattingEnabled = True
        Me.cbxArtName.Items.AddRange(New Object() {"ACC0012"})
        Me.cbxArtName.Location = New System.Drawing.Point(9, 21)
        Me.cbxArtName.Margin = New System.Windows.Forms.Padding(9, 3, 3, 3)
        Me.cbxArtName.Name = "cbxArtName"
        Me.cbxArtName.Size = New System.Drawing.Size(238, 26)
        Me.cbxArtName.TabIndex = 57
        '
        'lblArtName
        '
        Me.lblArtName.AutoSize = True
        Me.lblArtName.Font = New System.Drawing.Font("Open Sans", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblArtName.Location = New System.Drawing.Point(9, 0)
        Me.lblArtName.Margin = New System.Windows.Forms.Padding(9, 0, 0, 0)
        Me.lblArtName.Name = "lblArtName"
        Me.lblArtName.Size = New System.Drawing.Size(109, 18)
        Me.lblArtName.TabIndex = 56
        Me.lblArtName.Text = "Artefact name_"
        '
        'SplitContainer5
        '
        Me.SplitContainer5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer5.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer5.Name = "SplitContainer5"
        Me.SplitContainer5.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer5.Panel1
        '
        Me.SplitContainer5.Panel1.Controls.Add(Me.lblArtOrientation)
        Me.SplitContainer5.Panel1.Controls.Add(Me.cbxArtOrientation)
        '
        'SplitContainer5.Panel2
        '
        Me.SplitContainer5.Panel2.Controls.Add(Me.picArtOrientation)
        Me.SplitContainer5.Size = New System.Drawing.Size(320, 309)
        Me.SplitContainer5.SplitterDistance = 58
        Me.SplitContainer5.TabIndex = 3
        '
        'lblArtOrientation
        '
        Me.lblArtOrientation.AutoSize = True
        Me.lblArtOrientation.Font = New System.Drawing.Font("Open Sans", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblArtOrientation.Location = New System.Drawing.Point(9, 3)
        Me.lblArtOrientation.Margin = New System.Windows.Forms.Padding(9, 0, 0, 0)
        Me.lblArtOrientation.Name = "lblArtOrientation"
        Me.lblArtOrientation.Size = New System.Drawing.Size(190, 18)
        Me.lblArtOrientation.TabIndex = 58
        Me.lblArtOrientation.Text = "Orientation of the artefact_"
        '
        'cbxArtOrientation
        '
        Me.cbxArtOrientation.BackColor = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(83, Byte), Integer), CType(CType(90, Byte), Integer))
        Me.cbxArtOrientation.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cbxArtOrientation.Font = New System.Drawing.Font("Open Sans", 9.75!)
        Me.cbxArtOrientation.ForeColor = System.Drawing.Color.White
        Me.cbxArtOrientation.FormattingEnabled = True
        Me.cbxArtOrientation.Items.AddRange(New Object() {"X-axis", "Y-axis", "Z-axis", "XY-plane", "XZ-plane", "YZ-plane", "Space-0", "Space-1", "Space-2", "Space-3", "Rotary-Table"})
        Me.cbxArtOrientation.Location = New System.Drawing.Point(9, 24)
        Me.cbxArtOrientation.Margin = New System.Windows.Forms.Padding(9, 3, 3, 3)
        Me.cbxArtOrientation.Name = "cbxArtOrientation"
        Me.cbxArtOrientation.Size = New System.Drawing.Size(235, 26)
        Me.cbxArtOrientation.TabIndex = 59
        '
        'picArtOrientation
        '
        Me.picArtOrientation.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picArtOrientation.Location = New System.Drawing.Point(0, 0)
        Me.picArtOrientation.Name = "picArtOrientation"
        Me.picArtOrientation.Padding = New System.Windows.Forms.Padding(3)
        Me.picArtOrientation.Size = New System.Drawing.Size(320, 247)
        Me.picArtOrientation.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picArtOrientation.TabIndex = 2
        Me.picArtOrientation.TabStop = False
        '
        'lblMpNom
        '
        Me.lblMpNom.AutoSize = True
        Me.lblMpNom.Font = New System.Drawing.Font("Open Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMpNom.Location = New System.Drawing.Point(109, 369)
        Me.lblMpNom.MaximumSize = New System.Drawing.Size(180, 0)
        Me.lblMpNom.Name = "lblMpNom"
        Me.lblMpNom.Size = New System.Drawing.Size(119, 18)
        Me.lblMpNom.TabIndex = 36
        Me.lblMpNom.Text = "Sphere diameter__"
        '
        'panUseTest
        '
        Me.panUseTest.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panUseTest.Controls.Add(Me.chboxRTcover)
        Me.panUseTest.Controls.Add(Me.tboxMpNom)
        Me.panUseTest.Controls.Add(Me.panMPTips)
        Me.panUseTest.Controls.Add(Me.chboxUseRT)
        Me.panUseTest.Controls.Add(Me.lblTipGauge)
        Me.panUseTest.Controls.Add(Me.lblTipSph)
        Me.panUseTest.Controls.Add(Me.chboxUseMP)
        Me.panUseTest.Controls.Add(Me.chboxUseToolCh)
        Me.panUseTest.Controls.Add(Me.chboxMeasZero)
        Me.panUseTest.Controls.Add(Me.lblMpNom)
        Me.panUseTest.Controls.Add(Me.cbxTipGauge)
        Me.panUseTest.Controls.Add(Me.chboxUseGauge)
        Me.panUseTest.Controls.Add(Me.rbNexcera)
        Me.panUseTest.Controls.Add(Me.DgvLengths)
        Me.panUseTest.Controls.Add(Me.lblUseTest)
        Me.panUseTest.Controls.Add(Me.rbSteel)
        Me.panUseTest.Controls.Add(Me.cbxTipSph)
        Me.panUseTest.Controls.Add(Me.chboxUsePFTU)
        Me.panUseTest.Controls.Add(Me.chboxUseTHPScan)
        Me.panUseTest.Controls.Add(Me.chboxUseRONtSingle)
        Me.panUseTest.Controls.Add(Me.chboxUseRONtScan)
        Me.panUseTest.Dock = System.Windows.Forms.DockStyle.Fill
        Me.panUseTest.Location = New System.Drawing.Point(6, 0)
        Me.panUseTest.Margin = New System.Windows.Forms.Padding(0)
        Me.panUseTest.Name = "panUseTest"
        Me.panUseTest.Size = New System.Drawing.Size(560, 475)
        Me.panUseTest.TabIndex = 20
        '
        'tboxMpNom
        '
        Me.tboxMpNom.BackColor = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(83, Byte), Integer), CType(CType(90, Byte), Integer))
        Me.tboxMpNom.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tboxMpNom.Font = New System.Drawing.Font("Open Sans", 9.75!)
        Me.tboxMpNom.ForeColor = System.Drawing.Color.White
        Me.tboxMpNom.Location = New System.Drawing.Point(30, 362)
        Me.tboxMpNom.Margin = New System.Windows.Forms.Padding(30, 3, 3, 3)
        Me.tboxMpNom.Name = "tboxMpNom"
        Me.tboxMpNom.Size = New System.Drawing.Size(73, 25)
        Me.tboxMpNom.TabIndex = 41
        Me.tboxMpNom.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'panMPTips
        '
        Me.panMPTips.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.panMPTips.Controls.Add(Me.cbxTip5)
        Me.panMPTips.Controls.Add(Me.cbxTip4)
        Me.panMPTips.Controls.Add(Me.cbxTip3)
        Me.panMPTips.Controls.Add(Me.cbxTip2)
        Me.panMPTips.Controls.Add(Me.cbxTip1)
        Me.panMPTips.Location = New System.Drawing.Point(317, 310)
        Me.panMPTips.Name = "panMPTips"
        Me.panMPTips.Size = New System.Drawing.Size(241, 161)
        Me.panMPTips.TabIndex = 40
        Me.panMPTips.Visible = False
        '
        'cbxTip5
        '
        Me.cbxTip5.BackColor = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(83, Byte), Integer), CType(CType(90, Byte), Integer))
        Me.cbxTip5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxTip5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cbxTip5.Font = New System.Drawing.Font("Open Sans", 9.75!)
        Me.cbxTip5.ForeColor = System.Drawing.Color.White
        Me.cbxTip5.FormattingEnabled = True
        Me.cbxTip5.Location = New System.Drawing.Point(3, 131)
        Me.cbxTip5.Name = "cbxTip5"
        Me.cbxTip5.Size = New System.Drawing.Size(235, 26)
        Me.cbxTip5.TabIndex = 45
        '
        'cbxTip4
        '
        Me.cbxTip4.BackColor = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(83, Byte), Integer), CType(CType(90, Byte), Integer))
        Me.cbxTip4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxTip4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cbxTip4.Font = New System.Drawing.Font("Open Sans", 9.75!)
        Me.cbxTip4.ForeColor = System.Drawing.Color.White
        Me.cbxTip4.FormattingEnabled = True
        Me.cbxTip4.Location = New System.Drawing.Point(3, 99)
        Me.cbxTip4.Name = "cbxTip4"
        Me.cbxTip4.Size = New System.Drawing.Size(235, 26)
        Me.cbxTip4.TabIndex = 44
        '
        'cbxTip3
        '
        Me.cbxTip3.BackColor = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(83, Byte), Integer), CType(CType(90, Byte), Integer))
        Me.cbxTip3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxTip3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cbxTip3.Font = New System.Drawing.Font("Open Sans", 9.75!)
        Me.cbxTip3.ForeColor = System.Drawing.Color.White
        Me.cbxTip3.FormattingEnabled = True
        Me.cbxTip3.Location = New System.Drawing.Point(3, 67)
        Me.cbxTip3.Name = "cbxTip3"
        Me.cbxTip3.Size = New System.Drawing.Size(235, 26)
        Me.cbxTip3.TabIndex = 43
        '
        'cbxTip2
        '
        Me.cbxTip2.BackColor = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(83, Byte), Integer), CType(CType(90, Byte), Integer))
        Me.cbxTip2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxTip2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cbxTip2.Font = New System.Drawing.Font("Open Sans", 9.75!)
        Me.cbxTip2.ForeColor = System.Drawing.Color.White
        Me.cbxTip2.FormattingEnabled = True
        Me.cbxTip2.Location = New System.Drawing.Point(3, 35)
        Me.cbxTip2.Name = "cbxTip2"
        Me.cbxTip2.Size = New System.Drawing.Size(235, 26)
        Me.cbxTip2.TabIndex = 42
        '
        'cbxTip1
        '
        Me.cbxTip1.BackColor = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(83, Byte), Integer), CType(CType(90, Byte), Integer))
        Me.cbxTip1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxTip1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cbxTip1.Font = New System.Drawing.Font("Open Sans", 9.75!)
        Me.cbxTip1.ForeColor = System.Drawing.Color.White
        Me.cbxTip1.FormattingEnabled = True
        Me.cbxTip1.Location = New System.Drawing.Point(3, 3)
        Me.cbxTip1.Name = "cbxTip1"
        Me.cbxTip1.Size = New System.Drawing.Size(235, 26)
        Me.cbxTip1.TabIndex = 41
        '
        'lblTipGauge
        '
        Me.lblTipGauge.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblTipGauge.AutoSize = True
        Me.lblTipGauge.Font = New System.Drawing.Font("Open Sans", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTipGauge.Location = New System.Drawing.Point(318, 139)
        Me.lblTipGauge.Name = "lblTipGauge"
        Me.lblTipGauge.Size = New System.Drawing.Size(82, 18)
        Me.lblTipGauge.TabIndex = 20
        Me.lblTipGauge.Text = "Probe tip 2_"
        '
        'lblTipSph
        '
        Me.lblTipSph.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblTipSph.AutoSize = True
        Me.lblTipSph.Font = New System.Drawing.Font("Open Sans", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTipSph.Location = New System.Drawing.Point(318, 0)
        Me.lblTipSph.Margin = New System.Windows.Forms.Padding(0)
        Me.lblTipSph.Name = "lblTipSph"
        Me.lblTipSph.Size = New System.Drawing.Size(82, 18)
        Me.lblTipSph.TabIndex = 20
        Me.lblTipSph.Text = "Probe tip 1_"
        '
        'chboxUseMP
        '
        Me.chboxUseMP.AutoSize = True
        Me.chboxUseMP.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chboxUseMP.Font = New System.Drawing.Font("Open Sans", 9.75!)
        Me.chboxUseMP.Location = New System.Drawing.Point(9, 309)
        Me.chboxUseMP.Margin = New System.Windows.Forms.Padding(9, 3, 2, 2)
        Me.chboxUseMP.MaximumSize = New System.Drawing.Size(275, 0)
        Me.chboxUseMP.Name = "chboxUseMP"
        Me.chboxUseMP.Size = New System.Drawing.Size(79, 22)
        Me.chboxUseMP.TabIndex = 33
        Me.chboxUseMP.Text = "MP-Test_"
        Me.chboxUseMP.UseVisualStyleBackColor = True
        '
        'chboxUseToolCh
        '
        Me.chboxUseToolCh.AutoSize = True
        Me.chboxUseToolCh.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chboxUseToolCh.Font = New System.Drawing.Font("Open Sans", 9.75!)
        Me.chboxUseToolCh.Location = New System.Drawing.Point(30, 335)
        Me.chboxUseToolCh.Margin = New System.Windows.Forms.Padding(30, 2, 2, 2)
        Me.chboxUseToolCh.MaximumSize = New System.Drawing.Size(255, 0)
        Me.chboxUseToolCh.Name = "chboxUseToolCh"
        Me.chboxUseToolCh.Size = New System.Drawing.Size(133, 22)
        Me.chboxUseToolCh.TabIndex = 34
        Me.chboxUseToolCh.Text = "With toolchanger_"
        Me.chboxUseToolCh.UseVisualStyleBackColor = True
        '
        'chboxMeasZero
        '
        Me.chboxMeasZero.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chboxMeasZero.AutoSize = True
        Me.chboxMeasZero.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chboxMeasZero.Font = New System.Drawing.Font("Open Sans", 9.75!)
        Me.chboxMeasZero.Location = New System.Drawing.Point(320, 192)
        Me.chboxMeasZero.MaximumSize = New System.Drawing.Size(245, 0)
        Me.chboxMeasZero.Name = "chboxMeasZero"
        Me.chboxMeasZero.Size = New System.Drawing.Size(188, 22)
        Me.chboxMeasZero.TabIndex = 28
        Me.chboxMeasZero.Text = "Always measure ""0"" at first_"
        Me.chboxMeasZero.UseVisualStyleBackColor = True
        '
        'lblUseTest
        '
        Me.lblUseTest.AutoSize = True
        Me.lblUseTest.Font = New System.Drawing.Font("Open Sans", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUseTest.Location = New System.Drawing.Point(0, 0)
        Me.lblUseTest.Margin = New System.Windows.Forms.Padding(0)
        Me.lblUseTest.Name = "lblUseTest"
        Me.lblUseTest.Size = New System.Drawing.Size(82, 18)
        Me.lblUseTest.TabIndex = 20
        Me.lblUseTest.Text = "Select test_"
        '
        'panProbe
        '
        Me.panProbe.AccessibleName = ""
        Me.panProbe.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panProbe.Controls.Add(Me.btnRefreshProbes)
        Me.panProbe.Controls.Add(Me.rbScanning)
        Me.panProbe.Controls.Add(Me.lblPHeadType)
        Me.panProbe.Controls.Add(Me.rbTouchTrigger)
        Me.panProbe.Controls.Add(Me.lblProbeName)
        Me.panProbe.Controls.Add(Me.cbxProbe)
        Me.panProbe.Dock = System.Windows.Forms.DockStyle.Fill
        Me.panProbe.Location = New System.Drawing.Point(6, 6)
        Me.panProbe.Margin = New System.Windows.Forms.Padding(6)
        Me.panProbe.Name = "panProbe"
        Me.panProbe.Size = New System.Drawing.Size(560, 84)
        Me.panProbe.TabIndex = 10
        '
        'btnRefreshProbes
        '
        Me.btnRefreshProbes.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnRefreshProbes.BackColor = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(83, Byte), Integer), CType(CType(90, Byte), Integer))
        Me.btnRefreshProbes.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnRefreshProbes.ForeColor = System.Drawing.Color.White
        Me.btnRefreshProbes.Location = New System.Drawing.Point(320, 53)
        Me.btnRefreshProbes.Name = "btnRefreshProbes"
        Me.btnRefreshProbes.Size = New System.Drawing.Size(235, 26)
        Me.btnRefreshProbes.TabIndex = 14
        Me.btnRefreshProbes.Text = "Refresh probes_"
        Me.btnRefreshProbes.UseVisualStyleBackColor = False
        '
        'lblPHeadType
        '
        Me.lblPHeadType.AutoSize = True
        Me.lblPHeadType.Font = New System.Drawing.Font("Open Sans", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPHeadType.Location = New System.Drawing.Point(0, 0)
        Me.lblPHeadType.Margin = New System.Windows.Forms.Padding(0)
        Me.lblPHeadType.Name = "lblPHeadType"
        Me.lblPHeadType.Size = New System.Drawing.Size(119, 18)
        Me.lblPHeadType.TabIndex = 10
        Me.lblPHeadType.Text = "Probe head type_"
        '
        'lblProbeName
        '
        Me.lblProbeName.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblProbeName.AutoSize = True
        Me.lblProbeName.Font = New System.Drawing.Font("Open Sans", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProbeName.Location = New System.Drawing.Point(318, 0)
        Me.lblProbeName.Margin = New System.Windows.Forms.Padding(0)
        Me.lblProbeName.Name = "lblProbeName"
        Me.lblProbeName.Size = New System.Drawing.Size(92, 18)
        Me.lblProbeName.TabIndex = 10
        Me.lblProbeName.Text = "Probe name_"
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 30)
        Me.SplitContainer1.Margin = New System.Windows.Forms.Padding(6)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.SplitContainer2)
        Me.SplitContainer1.Panel1.Margin = New System.Windows.Forms.Padding(6, 6, 3, 6)
        Me.SplitContainer1.Panel1.Padding = New System.Windows.Forms.Padding(6, 6, 0, 6)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.SplitContainer3)
        Me.SplitContainer1.Panel2.Margin = New System.Windows.Forms.Padding(3, 6, 6, 6)
        Me.SplitContainer1.Panel2.Padding = New System.Windows.Forms.Padding(0, 6, 6, 6)
        Me.SplitContainer1.Size = New System.Drawing.Size(914, 591)
        Me.SplitContainer1.SplitterDistance = 574
        Me.SplitContainer1.TabIndex = 102
        '
        'SplitContainer2
        '
        Me.SplitContainer2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer2.Location = New System.Drawing.Point(6, 6)
        Me.SplitContainer2.Margin = New System.Windows.Forms.Padding(6)
        Me.SplitContainer2.Name = "SplitContainer2"
        Me.SplitContainer2.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer2.Panel1
        '
        Me.SplitContainer2.Panel1.Controls.Add(Me.panProbe)
        Me.SplitContainer2.Panel1.Margin = New System.Windows.Forms.Padding(3)
        Me.SplitContainer2.Panel1.Padding = New System.Windows.Forms.Padding(6, 6, 2, 4)
        '
        'SplitContainer2.Panel2
        '
        Me.SplitContainer2.Panel2.Controls.Add(Me.panUseTest)
        Me.SplitContainer2.Panel2.Margin = New System.Windows.Forms.Padding(3)
        Me.SplitContainer2.Panel2.Padding = New System.Windows.Forms.Padding(6, 0, 2, 6)
        Me.SplitContainer2.Size = New System.Drawing.Size(568, 579)
        Me.SplitContainer2.SplitterDistance = 94
        Me.SplitContainer2.TabIndex = 0
        '
        'SplitContainer3
        '
        Me.SplitContainer3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer3.Location = New System.Drawing.Point(0, 6)
        Me.SplitContainer3.Name = "SplitContainer3"
        Me.SplitContainer3.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer3.Panel1
        '
        Me.SplitContainer3.Panel1.Controls.Add(Me.panAnother)
        Me.SplitContainer3.Panel1.Margin = New System.Windows.Forms.Padding(3)
        Me.SplitContainer3.Panel1.Padding = New System.Windows.Forms.Padding(2, 6, 6, 3)
        '
        'SplitContainer3.Panel2
        '
        Me.SplitContainer3.Panel2.Controls.Add(Me.panDivers)
        Me.SplitContainer3.Panel2.Margin = New System.Windows.Forms.Padding(3)
        Me.SplitContainer3.Panel2.Padding = New System.Windows.Forms.Padding(2, 3, 6, 6)
        Me.SplitContainer3.Size = New System.Drawing.Size(330, 579)
        Me.SplitContainer3.SplitterDistance = 410
        Me.SplitContainer3.TabIndex = 0
        '
        'FrmHaupt
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 18.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(19, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(53, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(914, 621)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.MenuLeiste)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Open Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.White
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MinimumSize = New System.Drawing.Size(800, 660)
        Me.Name = "FrmHaupt"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Haupt"
        CType(Me.DgvLengths, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MenuLeiste.ResumeLayout(False)
        Me.MenuLeiste.PerformLayout()
        Me.panDivers.ResumeLayout(False)
        Me.panDivers.PerformLayout()
        Me.panAnother.ResumeLayout(False)
        Me.SplitContainer4.Panel1.ResumeLayout(False)
        Me.SplitContainer4.Panel1.PerformLayout()
        Me.SplitContainer4.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer4.ResumeLayout(False)
        Me.SplitContainer5.Panel1.ResumeLayout(False)
        Me.SplitContainer5.Panel1.PerformLayout()
        Me.SplitContainer5.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer5.ResumeLayout(False)
        CType(Me.picArtOrientation, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panUseTest.ResumeLayout(False)
        Me.panUseTest.PerformLayout()
        Me.panMPTips.ResumeLayout(False)
        Me.panProbe.ResumeLayout(False)
        Me.panProbe.PerformLayout()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.SplitContainer2.Panel1.ResumeLayout(False)
        Me.SplitContainer2.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer2.ResumeLayout(False)
        Me.SplitContainer3.Panel1.ResumeLayout(False)
        Me.SplitContainer3.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer3.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
