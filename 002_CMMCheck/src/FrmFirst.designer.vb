Partial Class FrmFirst
    Inherits System.Windows.Forms.Form

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        components = New ComponentModel.Container()
        Dim DataGridViewCellStyle1 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim resources As ComponentModel.ComponentResourceManager = New ComponentModel.ComponentResourceManager(GetType(FrmFirst))
        Me.ChUseTempComp = New CheckBox()
        Me.cbxProbe = New ComboBox()
        Me.DgvLengths = New DataGridView()
        Me.ChRTFull = New CheckBox()
        Me.cbxTipSph = New ComboBox()
        Me.cbxTipGauge = New ComboBox()
        Me.ChUseRT = New CheckBox()
        Me.ChUseP = New CheckBox()
        Me.ChUseTHP = New CheckBox()
        Me.ChUseRONtSingle = New CheckBox()
        Me.ChUseGauge = New CheckBox()
        Me.ChUseRONtScan = New CheckBox()
        Me.TimerThreadStart = New Timer(components)
        Me.TimerStartForm = New Timer(components)
        Me.ChManAlign = New CheckBox()
        Me.TimerPartProgramStart = New Timer(components)
        Me.TimerPartProgramEnd = New Timer(components)
        Me.TimerPartProgramCancel = New Timer(components)
        Me.ToolStripMenuItem1 = New ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New ToolStripMenuItem()
        Me.ToolStripMenuItem20 = New ToolStripMenuItem()
        Me.ToolStripMenuItem21 = New ToolStripMenuItem()
        Me.ToolStripMenuItem22 = New ToolStripMenuItem()
        Me.ToolStripMenuItem23 = New ToolStripMenuItem()
        Me.ToolStripMenuItem24 = New ToolStripMenuItem()
        Me.ToolStripMenuItem25 = New ToolStripMenuItem()
        Me.ToolStripMenuItem26 = New ToolStripMenuItem()
        Me.DateiMenu = New ToolStripMenuItem()
        Me.SpracheMenu = New ToolStripMenuItem()
        Me.MenuGerman = New ToolStripMenuItem()
        Me.MenuEnglish = New ToolStripMenuItem()
        Me.MenuChineseSimplified = New ToolStripMenuItem()
        Me.MenuTraditionalChinese = New ToolStripMenuItem()
        Me.MenuCzech = New ToolStripMenuItem()
        Me.MenuDutch = New ToolStripMenuItem()
        Me.MenuFrench = New ToolStripMenuItem()
        Me.MenuHungarian = New ToolStripMenuItem()
        Me.MenuItalian = New ToolStripMenuItem()
        Me.MenuJapanese = New ToolStripMenuItem()
        Me.MenuKorean = New ToolStripMenuItem()
        Me.MenuPolish = New ToolStripMenuItem()
        Me.MenuPortuguese = New ToolStripMenuItem()
        Me.MenuRussian = New ToolStripMenuItem()
        Me.MenuSpanish = New ToolStripMenuItem()
        Me.MenuSwedish = New ToolStripMenuItem()
        Me.MenuTurkish = New ToolStripMenuItem()
        Me.BeendenMenu = New ToolStripMenuItem()
        Me.ExtrasMenu = New ToolStripMenuItem()
        Me.EinstellungenMenu = New ToolStripMenuItem()
        Me.MessparamMenu = New ToolStripMenuItem()
        Me.HelpMenu = New ToolStripMenuItem()
        Me.LizenzinfoMenu = New ToolStripMenuItem()
        Me.InfoUeberMenu = New ToolStripMenuItem()
        Me.SeparatorHelp = New ToolStripSeparator()
        Me.ManualMenu = New ToolStripMenuItem()
        Me.ReleaseNotesMenu = New ToolStripMenuItem()
        Me.IdeaCenterMenu = New ToolStripMenuItem()
        Me.MenuLeiste = New MenuStrip()
        Me.Taskmenu = New ContextMenuStrip(components)
        Me.ToolTipFirst = New ToolTip(components)
        Me.btnMeas = New Button()
        Me.CbArtType = New ComboBox()
        Me.CbArtName = New ComboBox()
        Me.LblArtefactName = New Label()
        Me.LblArtefactType = New Label()
        Me.lblArtOrientation = New Label()
        Me.cbxArtOrientation = New ComboBox()
        Me.lblMpNom = New Label()
        Me.tboxMpNom = New TextBox()
        Me.cbxTip5 = New ComboBox()
        Me.cbxTip4 = New ComboBox()
        Me.cbxTip3 = New ComboBox()
        Me.cbxTip2 = New ComboBox()
        Me.cbxTip1 = New ComboBox()
        Me.lblTipGauge = New Label()
        Me.lblTipSph = New Label()
        Me.ChUseMP = New CheckBox()
        Me.ChUseToolCh = New CheckBox()
        Me.BtRefreshProbes = New Button()
        Me.lblProbeName = New Label()
        Me.TimerMsgEvents = New Timer(components)
        Me.ToolTipProbeTips = New ToolTip(components)
        Me.ToolTipCbItems = New ToolTip(components)
        Me.TlpFirst = New TableLayoutPanel()
        Me.LineSphRing = New PictureBox()
        Me.LineRT = New PictureBox()
        Me.LineGauge = New PictureBox()
        Me.LineMidleVert2 = New PictureBox()
        Me.LineBottom = New PictureBox()
        Me.LineMidleVert1 = New PictureBox()
        Me.LineTop = New PictureBox()
        Me.LblMPTips = New Label()
        Me.ChZeroFirst = New CheckBox()
        Me.PicArtOrientation = New PictureBox()
        Me.ChbSensorScan = New CheckBox()
        Me.LblSphRight = New Label()
        Me.TogSphRight = New CustControl.CustomToggleButton()
        Me.TlpUpdate = New TableLayoutPanel()
        Me.BtClose = New Button()
        Me.BtDownload = New Button()
        Me.LbUpdate = New Label()
        Me.Panel1 = New Panel()
        CType(Me.DgvLengths, ComponentModel.ISupportInitialize).BeginInit()
        Me.MenuLeiste.SuspendLayout()
        Me.TlpFirst.SuspendLayout()
        CType(Me.LineSphRing, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LineRT, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LineGauge, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LineMidleVert2, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LineBottom, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LineMidleVert1, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LineTop, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicArtOrientation, ComponentModel.ISupportInitialize).BeginInit()
        Me.TlpUpdate.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ChUseTempComp
        '
        Me.ChUseTempComp.AutoSize = True
        Me.TlpFirst.SetColumnSpan(Me.ChUseTempComp, 2)
        Me.ChUseTempComp.Font = New Font("Open Sans", 9.75F)
        Me.ChUseTempComp.Location = New Point(575, 520)
        Me.ChUseTempComp.Margin = New Padding(9, 2, 2, 2)
        Me.ChUseTempComp.Name = "ChUseTempComp"
        Me.ChUseTempComp.Size = New Size(128, 22)
        Me.ChUseTempComp.TabIndex = 61
        Me.ChUseTempComp.Text = "Use TempComp_"
        Me.ChUseTempComp.UseVisualStyleBackColor = True
        '
        'cbxProbe
        '
        Me.cbxProbe.Anchor = AnchorStyles.Top Or AnchorStyles.Right
        Me.cbxProbe.BackColor = Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(83, Byte), Integer), CType(CType(90, Byte), Integer))
        Me.cbxProbe.DropDownStyle = ComboBoxStyle.DropDownList
        Me.cbxProbe.FlatStyle = FlatStyle.Flat
        Me.cbxProbe.Font = New Font("Open Sans", 9.75F)
        Me.cbxProbe.ForeColor = Color.White
        Me.cbxProbe.FormattingEnabled = True
        Me.cbxProbe.ItemHeight = 18
        Me.cbxProbe.Location = New Point(356, 7)
        Me.cbxProbe.Margin = New Padding(0, 6, 9, 3)
        Me.cbxProbe.Name = "cbxProbe"
        Me.cbxProbe.Size = New Size(200, 26)
        Me.cbxProbe.TabIndex = 13
        '
        'DgvLengths
        '
        Me.DgvLengths.AllowUserToAddRows = False
        Me.DgvLengths.AllowUserToDeleteRows = False
        Me.DgvLengths.AllowUserToResizeColumns = False
        Me.DgvLengths.AllowUserToResizeRows = False
        Me.DgvLengths.BackgroundColor = Color.White
        DataGridViewCellStyle1.Alignment = DataGridViewContentAlignment.TopCenter
        DataGridViewCellStyle1.BackColor = SystemColors.Control
        DataGridViewCellStyle1.Font = New Font("Open Sans", 9.75F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        DataGridViewCellStyle1.ForeColor = SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = DataGridViewTriState.True
        Me.DgvLengths.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.DgvLengths.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.TlpFirst.SetColumnSpan(Me.DgvLengths, 4)
        DataGridViewCellStyle2.Alignment = DataGridViewContentAlignment.TopCenter
        DataGridViewCellStyle2.BackColor = SystemColors.Window
        DataGridViewCellStyle2.Font = New Font("Open Sans", 9.75F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        DataGridViewCellStyle2.ForeColor = Color.White
        DataGridViewCellStyle2.SelectionBackColor = SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = DataGridViewTriState.False
        Me.DgvLengths.DefaultCellStyle = DataGridViewCellStyle2
        Me.DgvLengths.Dock = DockStyle.Fill
        Me.DgvLengths.Location = New Point(3, 271)
        Me.DgvLengths.Name = "DgvLengths"
        Me.DgvLengths.RowHeadersVisible = False
        Me.DgvLengths.RowHeadersWidthSizeMode = DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.TlpFirst.SetRowSpan(Me.DgvLengths, 2)
        Me.DgvLengths.ScrollBars = ScrollBars.None
        Me.DgvLengths.Size = New Size(559, 78)
        Me.DgvLengths.TabIndex = 21
        '
        'ChRTFull
        '
        Me.ChRTFull.Anchor = AnchorStyles.Top Or AnchorStyles.Right
        Me.ChRTFull.Font = New Font("Open Sans", 9.75F)
        Me.ChRTFull.Location = New Point(356, 356)
        Me.ChRTFull.Margin = New Padding(0, 3, 9, 3)
        Me.ChRTFull.Name = "ChRTFull"
        Me.ChRTFull.Size = New Size(200, 29)
        Me.ChRTFull.TabIndex = 32
        Me.ChRTFull.Text = "Full coverage_"
        Me.ChRTFull.UseVisualStyleBackColor = True
        Me.ChRTFull.Visible = False
        '
        'cbxTipSph
        '
        Me.cbxTipSph.Anchor = AnchorStyles.Top Or AnchorStyles.Right
        Me.cbxTipSph.BackColor = Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(83, Byte), Integer), CType(CType(90, Byte), Integer))
        Me.cbxTipSph.DropDownStyle = ComboBoxStyle.DropDownList
        Me.cbxTipSph.FlatStyle = FlatStyle.Flat
        Me.cbxTipSph.Font = New Font("Open Sans", 9.75F)
        Me.cbxTipSph.ForeColor = Color.White
        Me.cbxTipSph.FormattingEnabled = True
        Me.cbxTipSph.Location = New Point(356, 81)
        Me.cbxTipSph.Margin = New Padding(0, 9, 9, 9)
        Me.cbxTipSph.Name = "cbxTipSph"
        Me.cbxTipSph.Size = New Size(200, 26)
        Me.cbxTipSph.TabIndex = 29
        '
        'cbxTipGauge
        '
        Me.cbxTipGauge.Anchor = AnchorStyles.Top Or AnchorStyles.Right
        Me.cbxTipGauge.BackColor = Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(83, Byte), Integer), CType(CType(90, Byte), Integer))
        Me.cbxTipGauge.DropDownStyle = ComboBoxStyle.DropDownList
        Me.cbxTipGauge.FlatStyle = FlatStyle.Flat
        Me.cbxTipGauge.Font = New Font("Open Sans", 9.75F)
        Me.cbxTipGauge.ForeColor = Color.White
        Me.cbxTipGauge.FormattingEnabled = True
        Me.cbxTipGauge.Location = New Point(356, 197)
        Me.cbxTipGauge.Margin = New Padding(0, 9, 9, 9)
        Me.cbxTipGauge.Name = "cbxTipGauge"
        Me.cbxTipGauge.Size = New Size(200, 26)
        Me.cbxTipGauge.TabIndex = 30
        Me.cbxTipGauge.Visible = False
        '
        'ChUseRT
        '
        Me.ChUseRT.AutoSize = True
        Me.TlpFirst.SetColumnSpan(Me.ChUseRT, 3)
        Me.ChUseRT.Font = New Font("Open Sans", 9.75F)
        Me.ChUseRT.Location = New Point(15, 356)
        Me.ChUseRT.Margin = New Padding(15, 3, 3, 3)
        Me.ChUseRT.Name = "ChUseRT"
        Me.ChUseRT.Size = New Size(106, 22)
        Me.ChUseRT.TabIndex = 31
        Me.ChUseRT.Text = "Rotary table_"
        Me.ChUseRT.UseVisualStyleBackColor = True
        '
        'ChUseP
        '
        Me.ChUseP.AutoSize = True
        Me.ChUseP.Font = New Font("Open Sans", 9.75F)
        Me.ChUseP.ForeColor = Color.White
        Me.ChUseP.Location = New Point(15, 120)
        Me.ChUseP.Margin = New Padding(15, 3, 3, 3)
        Me.ChUseP.Name = "ChUseP"
        Me.ChUseP.Padding = New Padding(3, 0, 0, 0)
        Me.ChUseP.Size = New Size(96, 22)
        Me.ChUseP.TabIndex = 21
        Me.ChUseP.Text = "PFTU-Test_"
        Me.ChUseP.UseVisualStyleBackColor = True
        '
        'ChUseTHP
        '
        Me.ChUseTHP.Anchor = AnchorStyles.Top Or AnchorStyles.Right
        Me.ChUseTHP.Font = New Font("Open Sans", 9.75F)
        Me.ChUseTHP.Location = New Point(356, 120)
        Me.ChUseTHP.Margin = New Padding(0, 3, 9, 3)
        Me.ChUseTHP.Name = "ChUseTHP"
        Me.ChUseTHP.Size = New Size(200, 22)
        Me.ChUseTHP.TabIndex = 22
        Me.ChUseTHP.Text = "THP-Test_"
        Me.ChUseTHP.UseVisualStyleBackColor = True
        '
        'ChUseRONtSingle
        '
        Me.ChUseRONtSingle.AutoSize = True
        Me.TlpFirst.SetColumnSpan(Me.ChUseRONtSingle, 3)
        Me.ChUseRONtSingle.Font = New Font("Open Sans", 9.75F)
        Me.ChUseRONtSingle.Location = New Point(15, 155)
        Me.ChUseRONtSingle.Margin = New Padding(15, 3, 3, 3)
        Me.ChUseRONtSingle.Name = "ChUseRONtSingle"
        Me.ChUseRONtSingle.Padding = New Padding(3, 0, 0, 0)
        Me.ChUseRONtSingle.Size = New Size(149, 22)
        Me.ChUseRONtSingle.TabIndex = 23
        Me.ChUseRONtSingle.Text = "RONt-Single points_"
        Me.ChUseRONtSingle.UseVisualStyleBackColor = True
        '
        'ChUseGauge
        '
        Me.ChUseGauge.AutoSize = True
        Me.TlpFirst.SetColumnSpan(Me.ChUseGauge, 3)
        Me.ChUseGauge.Font = New Font("Open Sans", 9.75F)
        Me.ChUseGauge.Location = New Point(15, 236)
        Me.ChUseGauge.Margin = New Padding(15, 3, 3, 3)
        Me.ChUseGauge.Name = "ChUseGauge"
        Me.ChUseGauge.Padding = New Padding(3, 0, 0, 0)
        Me.ChUseGauge.Size = New Size(74, 22)
        Me.ChUseGauge.TabIndex = 25
        Me.ChUseGauge.Text = "Gauge_"
        Me.ChUseGauge.UseVisualStyleBackColor = True
        '
        'ChUseRONtScan
        '
        Me.ChUseRONtScan.Anchor = AnchorStyles.Top Or AnchorStyles.Right
        Me.ChUseRONtScan.Font = New Font("Open Sans", 9.75F)
        Me.ChUseRONtScan.Location = New Point(356, 155)
        Me.ChUseRONtScan.Margin = New Padding(0, 3, 9, 3)
        Me.ChUseRONtScan.Name = "ChUseRONtScan"
        Me.ChUseRONtScan.Size = New Size(200, 22)
        Me.ChUseRONtScan.TabIndex = 24
        Me.ChUseRONtScan.Text = "RONt-Scanning_"
        Me.ChUseRONtScan.UseVisualStyleBackColor = True
        '
        'ChManAlign
        '
        Me.ChManAlign.AutoSize = True
        Me.TlpFirst.SetColumnSpan(Me.ChManAlign, 2)
        Me.ChManAlign.Font = New Font("Open Sans", 9.75F)
        Me.ChManAlign.Location = New Point(575, 550)
        Me.ChManAlign.Margin = New Padding(9, 2, 2, 2)
        Me.ChManAlign.Name = "ChManAlign"
        Me.ChManAlign.Size = New Size(237, 22)
        Me.ChManAlign.TabIndex = 62
        Me.ChManAlign.Text = "CMMCheck CSY manual alignment_"
        Me.ChManAlign.UseVisualStyleBackColor = True
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.BackColor = Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(125, Byte), Integer))
        Me.ToolStripMenuItem1.BackgroundImageLayout = ImageLayout.None
        Me.ToolStripMenuItem1.Font = New Font("Open Sans", 12.0!, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Me.ToolStripMenuItem1.ForeColor = Color.White
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New Size(69, 26)
        Me.ToolStripMenuItem1.Text = "Datei_"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.BackColor = Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(125, Byte), Integer))
        Me.ToolStripMenuItem2.Font = New Font("Open Sans", 9.75F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Me.ToolStripMenuItem2.ForeColor = Color.White
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New Size(180, 22)
        Me.ToolStripMenuItem2.Text = "Sprache_"
        '
        'ToolStripMenuItem20
        '
        Me.ToolStripMenuItem20.BackColor = Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(125, Byte), Integer))
        Me.ToolStripMenuItem20.Font = New Font("Open Sans", 9.75F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Me.ToolStripMenuItem20.ForeColor = Color.White
        Me.ToolStripMenuItem20.Name = "ToolStripMenuItem20"
        Me.ToolStripMenuItem20.Size = New Size(180, 22)
        Me.ToolStripMenuItem20.Text = "Beenden_"
        '
        'ToolStripMenuItem21
        '
        Me.ToolStripMenuItem21.DropDownItems.AddRange(New ToolStripItem() {Me.ToolStripMenuItem22, Me.ToolStripMenuItem23})
        Me.ToolStripMenuItem21.Font = New Font("Open Sans", 12.0!, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Me.ToolStripMenuItem21.ForeColor = Color.White
        Me.ToolStripMenuItem21.Name = "ToolStripMenuItem21"
        Me.ToolStripMenuItem21.Size = New Size(76, 26)
        Me.ToolStripMenuItem21.Text = "Extras_"
        '
        'ToolStripMenuItem22
        '
        Me.ToolStripMenuItem22.BackColor = Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(125, Byte), Integer))
        Me.ToolStripMenuItem22.Font = New Font("Open Sans", 9.75F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Me.ToolStripMenuItem22.ForeColor = Color.White
        Me.ToolStripMenuItem22.ImageTransparentColor = Color.White
        Me.ToolStripMenuItem22.Name = "ToolStripMenuItem22"
        Me.ToolStripMenuItem22.Size = New Size(178, 22)
        Me.ToolStripMenuItem22.Text = "Einstellungen_"
        '
        'ToolStripMenuItem23
        '
        Me.ToolStripMenuItem23.BackColor = Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(125, Byte), Integer))
        Me.ToolStripMenuItem23.Font = New Font("Open Sans", 9.75F)
        Me.ToolStripMenuItem23.ForeColor = Color.White
        Me.ToolStripMenuItem23.Name = "ToolStripMenuItem23"
        Me.ToolStripMenuItem23.Size = New Size(178, 22)
        Me.ToolStripMenuItem23.Text = "Messparameter_"
        '
        'ToolStripMenuItem24
        '
        Me.ToolStripMenuItem24.DropDownItems.AddRange(New ToolStripItem() {Me.ToolStripMenuItem25, Me.ToolStripMenuItem26})
        Me.ToolStripMenuItem24.Font = New Font("Open Sans", 12.0!, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Me.ToolStripMenuItem24.ForeColor = Color.White
        Me.ToolStripMenuItem24.Name = "ToolStripMenuItem24"
        Me.ToolStripMenuItem24.Size = New Size(58, 26)
        Me.ToolStripMenuItem24.Text = "Info_"
        '
        'ToolStripMenuItem25
        '
        Me.ToolStripMenuItem25.BackColor = Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(125, Byte), Integer))
        Me.ToolStripMenuItem25.Font = New Font("Open Sans", 9.75F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Me.ToolStripMenuItem25.ForeColor = Color.White
        Me.ToolStripMenuItem25.Name = "ToolStripMenuItem25"
        Me.ToolStripMenuItem25.Size = New Size(161, 22)
        Me.ToolStripMenuItem25.Text = "Lizenzinfo_"
        '
        'ToolStripMenuItem26
        '
        Me.ToolStripMenuItem26.BackColor = Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(125, Byte), Integer))
        Me.ToolStripMenuItem26.Font = New Font("Open Sans", 9.75F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Me.ToolStripMenuItem26.ForeColor = Color.White
        Me.ToolStripMenuItem26.Name = "ToolStripMenuItem26"
        Me.ToolStripMenuItem26.Size = New Size(161, 22)
        Me.ToolStripMenuItem26.Text = "Info ueber ... _"
        '
        'DateiMenu
        '
        Me.DateiMenu.BackColor = Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(125, Byte), Integer))
        Me.DateiMenu.BackgroundImageLayout = ImageLayout.None
        Me.DateiMenu.DropDownItems.AddRange(New ToolStripItem() {Me.SpracheMenu, Me.BeendenMenu})
        CType(Me.DateiMenu.DropDown, ToolStripDropDownMenu).ShowCheckMargin = False
        CType(Me.DateiMenu.DropDown, ToolStripDropDownMenu).ShowImageMargin = False
        Me.DateiMenu.Font = New Font("Open Sans", 12.0!, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Me.DateiMenu.ForeColor = Color.White
        Me.DateiMenu.Name = "DateiMenu"
        Me.DateiMenu.Size = New Size(69, 26)
        Me.DateiMenu.Text = "Datei_"
        '
        'SpracheMenu
        '
        Me.SpracheMenu.BackColor = Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(125, Byte), Integer))
        Me.SpracheMenu.DropDownItems.AddRange(New ToolStripItem() {Me.MenuGerman, Me.MenuEnglish, Me.MenuChineseSimplified, Me.MenuTraditionalChinese, Me.MenuCzech, Me.MenuDutch, Me.MenuFrench, Me.MenuHungarian, Me.MenuItalian, Me.MenuJapanese, Me.MenuKorean, Me.MenuPolish, Me.MenuPortuguese, Me.MenuRussian, Me.MenuSpanish, Me.MenuSwedish, Me.MenuTurkish})
        Me.SpracheMenu.Font = New Font("Open Sans", 9.75F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Me.SpracheMenu.ForeColor = Color.White
        Me.SpracheMenu.Name = "SpracheMenu"
        Me.SpracheMenu.Size = New Size(137, 22)
        Me.SpracheMenu.Text = "Sprache_"
        '
        'MenuGerman
        '
        Me.MenuGerman.BackColor = Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(125, Byte), Integer))
        Me.MenuGerman.ForeColor = Color.White
        Me.MenuGerman.Image = CType(resources.GetObject("MenuGerman.Image"), Image)
        Me.MenuGerman.Name = "MenuGerman"
        Me.MenuGerman.Size = New Size(205, 22)
        Me.MenuGerman.Text = "German___"
        '
        'MenuEnglish
        '
        Me.MenuEnglish.BackColor = Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(125, Byte), Integer))
        Me.MenuEnglish.ForeColor = Color.White
        Me.MenuEnglish.Image = CType(resources.GetObject("MenuEnglish.Image"), Image)
        Me.MenuEnglish.Name = "MenuEnglish"
        Me.MenuEnglish.Size = New Size(205, 22)
        Me.MenuEnglish.Text = "English___"
        '
        'MenuChineseSimplified
        '
        Me.MenuChineseSimplified.BackColor = Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(125, Byte), Integer))
        Me.MenuChineseSimplified.ForeColor = Color.White
        Me.MenuChineseSimplified.Image = CType(resources.GetObject("MenuChineseSimplified.Image"), Image)
        Me.MenuChineseSimplified.Name = "MenuChineseSimplified"
        Me.MenuChineseSimplified.Size = New Size(205, 22)
        Me.MenuChineseSimplified.Text = "ChineseSimplified___"
        '
        'MenuTraditionalChinese
        '
        Me.MenuTraditionalChinese.BackColor = Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(125, Byte), Integer))
        Me.MenuTraditionalChinese.ForeColor = Color.White
        Me.MenuTraditionalChinese.Image = CType(resources.GetObject("MenuTraditionalChinese.Image"), Image)
        Me.MenuTraditionalChinese.Name = "MenuTraditionalChinese"
        Me.MenuTraditionalChinese.Size = New Size(205, 22)
        Me.MenuTraditionalChinese.Text = "TraditionalChinese___"
        '
        'MenuCzech
        '
        Me.MenuCzech.BackColor = Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(125, Byte), Integer))
        Me.MenuCzech.ForeColor = Color.White
        Me.MenuCzech.Image = CType(resources.GetObject("MenuCzech.Image"), Image)
        Me.MenuCzech.Name = "MenuCzech"
        Me.MenuCzech.Size = New Size(205, 22)
        Me.MenuCzech.Text = "Czech___"
        '
        'MenuDutch
        '
        Me.MenuDutch.BackColor = Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(125, Byte), Integer))
        Me.MenuDutch.ForeColor = Color.White
        Me.MenuDutch.Image = CType(resources.GetObject("MenuDutch.Image"), Image)
        Me.MenuDutch.Name = "MenuDutch"
        Me.MenuDutch.Size = New Size(205, 22)
        Me.MenuDutch.Text = "Dutch___"
        '
        'MenuFrench
        '
        Me.MenuFrench.BackColor = Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(125, Byte), Integer))
        Me.MenuFrench.ForeColor = Color.White
        Me.MenuFrench.Image = CType(resources.GetObject("MenuFrench.Image"), Image)
        Me.MenuFrench.Name = "MenuFrench"
        Me.MenuFrench.Size = New Size(205, 22)
        Me.MenuFrench.Text = "French___"
        '
        'MenuHungarian
        '
        Me.MenuHungarian.BackColor = Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(125, Byte), Integer))
        Me.MenuHungarian.ForeColor = Color.White
        Me.MenuHungarian.Image = CType(resources.GetObject("MenuHungarian.Image"), Image)
        Me.MenuHungarian.Name = "MenuHungarian"
        Me.MenuHungarian.Size = New Size(205, 22)
        Me.MenuHungarian.Text = "Hungarian___"
        '
        'MenuItalian
        '
        Me.MenuItalian.BackColor = Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(125, Byte), Integer))
        Me.MenuItalian.ForeColor = Color.White
        Me.MenuItalian.Image = CType(resources.GetObject("MenuItalian.Image"), Image)
        Me.MenuItalian.Name = "MenuItalian"
        Me.MenuItalian.Size = New Size(205, 22)
        Me.MenuItalian.Text = "Italian___"
        '
        'MenuJapanese
        '
        Me.MenuJapanese.BackColor = Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(125, Byte), Integer))
        Me.MenuJapanese.ForeColor = Color.White
        Me.MenuJapanese.Image = CType(resources.GetObject("MenuJapanese.Image"), Image)
        Me.MenuJapanese.Name = "MenuJapanese"
        Me.MenuJapanese.Size = New Size(205, 22)
        Me.MenuJapanese.Text = "Japanese___"
        '
        'MenuKorean
        '
        Me.MenuKorean.BackColor = Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(125, Byte), Integer))
        Me.MenuKorean.ForeColor = Color.White
        Me.MenuKorean.Image = CType(resources.GetObject("MenuKorean.Image"), Image)
        Me.MenuKorean.Name = "MenuKorean"
        Me.MenuKorean.Size = New Size(205, 22)
        Me.MenuKorean.Text = "Korean___"
        '
        'MenuPolish
        '
        Me.MenuPolish.BackColor = Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(125, Byte), Integer))
        Me.MenuPolish.ForeColor = Color.White
        Me.MenuPolish.Image = CType(resources.GetObject("MenuPolish.Image"), Image)
        Me.MenuPolish.Name = "MenuPolish"
        Me.MenuPolish.Size = New Size(205, 22)
        Me.MenuPolish.Text = "Polish___"
        '
        'MenuPortuguese
        '
        Me.MenuPortuguese.BackColor = Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(125, Byte), Integer))
        Me.MenuPortuguese.ForeColor = Color.White
        Me.MenuPortuguese.Image = CType(resources.GetObject("MenuPortuguese.Image"), Image)
        Me.MenuPortuguese.Name = "MenuPortuguese"
        Me.MenuPortuguese.Size = New Size(205, 22)
        Me.MenuPortuguese.Text = "Portuguese___"
        '
        'MenuRussian
        '
        Me.MenuRussian.BackColor = Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(125, Byte), Integer))
        Me.MenuRussian.ForeColor = Color.White
        Me.MenuRussian.Image = CType(resources.GetObject("MenuRussian.Image"), Image)
        Me.MenuRussian.Name = "MenuRussian"
        Me.MenuRussian.Size = New Size(205, 22)
        Me.MenuRussian.Text = "Russian___"
        '
        'MenuSpanish
        '
        Me.MenuSpanish.BackColor = Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(125, Byte), Integer))
        Me.MenuSpanish.ForeColor = Color.White
        Me.MenuSpanish.Image = CType(resources.GetObject("MenuSpanish.Image"), Image)
        Me.MenuSpanish.Name = "MenuSpanish"
        Me.MenuSpanish.Size = New Size(205, 22)
        Me.MenuSpanish.Text = "Spanish___"
        '
        'MenuSwedish
        '
        Me.MenuSwedish.BackColor = Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(125, Byte), Integer))
        Me.MenuSwedish.ForeColor = Color.White
        Me.MenuSwedish.Image = CType(resources.GetObject("MenuSwedish.Image"), Image)
        Me.MenuSwedish.Name = "MenuSwedish"
        Me.MenuSwedish.Size = New Size(205, 22)
        Me.MenuSwedish.Text = "Swedish___"
        '
        'MenuTurkish
        '
        Me.MenuTurkish.BackColor = Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(125, Byte), Integer))
        Me.MenuTurkish.ForeColor = Color.White
        Me.MenuTurkish.Image = CType(resources.GetObject("MenuTurkish.Image"), Image)
        Me.MenuTurkish.Name = "MenuTurkish"
        Me.MenuTurkish.Size = New Size(205, 22)
        Me.MenuTurkish.Text = "Turkish___"
        '
        'BeendenMenu
        '
        Me.BeendenMenu.BackColor = Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(125, Byte), Integer))
        Me.BeendenMenu.Font = New Font("Open Sans", 9.75F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Me.BeendenMenu.ForeColor = Color.White
        Me.BeendenMenu.Name = "BeendenMenu"
        Me.BeendenMenu.Size = New Size(137, 22)
        Me.BeendenMenu.Text = "Beenden_"
        '
        'ExtrasMenu
        '
        Me.ExtrasMenu.BackColor = Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(125, Byte), Integer))
        Me.ExtrasMenu.DropDownItems.AddRange(New ToolStripItem() {Me.EinstellungenMenu, Me.MessparamMenu})
        CType(Me.ExtrasMenu.DropDown, ToolStripDropDownMenu).ShowCheckMargin = False
        CType(Me.ExtrasMenu.DropDown, ToolStripDropDownMenu).ShowImageMargin = False
        Me.ExtrasMenu.Font = New Font("Open Sans", 12.0!, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Me.ExtrasMenu.ForeColor = Color.White
        Me.ExtrasMenu.Name = "ExtrasMenu"
        Me.ExtrasMenu.Size = New Size(76, 26)
        Me.ExtrasMenu.Text = "Extras_"
        '
        'EinstellungenMenu
        '
        Me.EinstellungenMenu.BackColor = Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(125, Byte), Integer))
        Me.EinstellungenMenu.Font = New Font("Open Sans", 9.75F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Me.EinstellungenMenu.ForeColor = Color.White
        Me.EinstellungenMenu.Name = "EinstellungenMenu"
        Me.EinstellungenMenu.Size = New Size(178, 22)
        Me.EinstellungenMenu.Text = "Einstellungen_"
        '
        'MessparamMenu
        '
        Me.MessparamMenu.BackColor = Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(125, Byte), Integer))
        Me.MessparamMenu.Font = New Font("Open Sans", 9.75F)
        Me.MessparamMenu.ForeColor = Color.White
        Me.MessparamMenu.Name = "MessparamMenu"
        Me.MessparamMenu.Size = New Size(178, 22)
        Me.MessparamMenu.Text = "Messparameter_"
        '
        'HelpMenu
        '
        Me.HelpMenu.BackColor = Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(125, Byte), Integer))
        Me.HelpMenu.DropDownItems.AddRange(New ToolStripItem() {Me.LizenzinfoMenu, Me.InfoUeberMenu, Me.SeparatorHelp, Me.ManualMenu, Me.ReleaseNotesMenu, Me.IdeaCenterMenu})
        CType(Me.HelpMenu.DropDown, ToolStripDropDownMenu).ShowCheckMargin = False
        CType(Me.HelpMenu.DropDown, ToolStripDropDownMenu).ShowImageMargin = False
        Me.HelpMenu.Font = New Font("Open Sans", 12.0!, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Me.HelpMenu.ForeColor = Color.White
        Me.HelpMenu.Name = "HelpMenu"
        Me.HelpMenu.Size = New Size(63, 26)
        Me.HelpMenu.Text = "Hilfe_"
        '
        'LizenzinfoMenu
        '
        Me.LizenzinfoMenu.BackColor = Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(125, Byte), Integer))
        Me.LizenzinfoMenu.Font = New Font("Open Sans", 9.75F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Me.LizenzinfoMenu.ForeColor = Color.White
        Me.LizenzinfoMenu.Name = "LizenzinfoMenu"
        Me.LizenzinfoMenu.Size = New Size(214, 22)
        Me.LizenzinfoMenu.Text = "Lizenzinfo_"
        '
        'InfoUeberMenu
        '
        Me.InfoUeberMenu.BackColor = Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(125, Byte), Integer))
        Me.InfoUeberMenu.Font = New Font("Open Sans", 9.75F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Me.InfoUeberMenu.ForeColor = Color.White
        Me.InfoUeberMenu.Name = "InfoUeberMenu"
        Me.InfoUeberMenu.Size = New Size(214, 22)
        Me.InfoUeberMenu.Text = "Info ueber ... _"
        '
        'SeparatorHelp
        '
        Me.SeparatorHelp.AutoSize = False
        Me.SeparatorHelp.BackColor = Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(125, Byte), Integer))
        Me.SeparatorHelp.Name = "SeparatorHelp"
        Me.SeparatorHelp.Size = New Size(211, 1)
        '
        'ManualMenu
        '
        Me.ManualMenu.BackColor = Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(125, Byte), Integer))
        Me.ManualMenu.Font = New Font("Open Sans", 9.75F)
        Me.ManualMenu.ForeColor = Color.White
        Me.ManualMenu.Name = "ManualMenu"
        Me.ManualMenu.ShortcutKeys = Keys.F1
        Me.ManualMenu.Size = New Size(214, 22)
        Me.ManualMenu.Text = "Bedienerhandbuch"
        '
        'ReleaseNotesMenu
        '
        Me.ReleaseNotesMenu.BackColor = Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(125, Byte), Integer))
        Me.ReleaseNotesMenu.Font = New Font("Open Sans", 9.75F)
        Me.ReleaseNotesMenu.ForeColor = Color.White
        Me.ReleaseNotesMenu.Name = "ReleaseNotesMenu"
        Me.ReleaseNotesMenu.Size = New Size(214, 22)
        Me.ReleaseNotesMenu.Text = "Release notes"
        '
        'IdeaCenterMenu
        '
        Me.IdeaCenterMenu.BackColor = Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(125, Byte), Integer))
        Me.IdeaCenterMenu.Font = New Font("Open Sans", 9.75F)
        Me.IdeaCenterMenu.ForeColor = Color.White
        Me.IdeaCenterMenu.Name = "IdeaCenterMenu"
        Me.IdeaCenterMenu.Size = New Size(214, 22)
        Me.IdeaCenterMenu.Text = "Idea center"
        '
        'MenuLeiste
        '
        Me.MenuLeiste.BackColor = Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(125, Byte), Integer))
        Me.MenuLeiste.BackgroundImageLayout = ImageLayout.Stretch
        Me.MenuLeiste.Font = New Font("Arial", 14.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Me.MenuLeiste.Items.AddRange(New ToolStripItem() {Me.DateiMenu, Me.ExtrasMenu, Me.HelpMenu})
        Me.MenuLeiste.Location = New Point(1, 1)
        Me.MenuLeiste.Name = "MenuLeiste"
        Me.MenuLeiste.Padding = New Padding(0)
        Me.MenuLeiste.Size = New Size(1109, 26)
        Me.MenuLeiste.TabIndex = 101
        Me.MenuLeiste.Text = "MenuStrip1"
        '
        'Taskmenu
        '
        Me.Taskmenu.Name = "taskmenu"
        Me.Taskmenu.Size = New Size(61, 4)
        '
        'btnMeas
        '
        Me.btnMeas.Anchor = AnchorStyles.Bottom Or AnchorStyles.Right
        Me.btnMeas.AutoSize = True
        Me.btnMeas.FlatAppearance.BorderColor = Color.FromArgb(CType(CType(98, Byte), Integer), CType(CType(156, Byte), Integer), CType(CType(86, Byte), Integer))
        Me.btnMeas.FlatAppearance.BorderSize = 2
        Me.btnMeas.FlatStyle = FlatStyle.Flat
        Me.btnMeas.Font = New Font("Open Sans Semibold", 10.0!, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        Me.btnMeas.ImageAlign = ContentAlignment.MiddleLeft
        Me.btnMeas.Location = New Point(920, 623)
        Me.btnMeas.Margin = New Padding(9)
        Me.btnMeas.Name = "btnMeas"
        Me.btnMeas.Size = New Size(162, 33)
        Me.btnMeas.TabIndex = 101
        Me.btnMeas.Text = "Start measurement_"
        Me.btnMeas.UseVisualStyleBackColor = True
        '
        'CbArtType
        '
        Me.CbArtType.Anchor = AnchorStyles.Top Or AnchorStyles.Right
        Me.CbArtType.BackColor = Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(83, Byte), Integer), CType(CType(90, Byte), Integer))
        Me.CbArtType.DropDownStyle = ComboBoxStyle.DropDownList
        Me.CbArtType.FlatStyle = FlatStyle.Flat
        Me.CbArtType.Font = New Font("Open Sans", 9.75F)
        Me.CbArtType.ForeColor = Color.White
        Me.CbArtType.FormattingEnabled = True
        Me.CbArtType.Location = New Point(881, 7)
        Me.CbArtType.Margin = New Padding(0, 6, 9, 3)
        Me.CbArtType.Name = "CbArtType"
        Me.CbArtType.Size = New Size(201, 26)
        Me.CbArtType.TabIndex = 58
        '
        'CbArtName
        '
        Me.CbArtName.Anchor = AnchorStyles.Top Or AnchorStyles.Right
        Me.CbArtName.BackColor = Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(83, Byte), Integer), CType(CType(90, Byte), Integer))
        Me.CbArtName.DropDownStyle = ComboBoxStyle.DropDownList
        Me.CbArtName.FlatStyle = FlatStyle.Flat
        Me.CbArtName.Font = New Font("Open Sans", 9.75F)
        Me.CbArtName.ForeColor = Color.White
        Me.CbArtName.FormattingEnabled = True
        Me.CbArtName.Location = New Point(881, 39)
        Me.CbArtName.Margin = New Padding(0, 3, 9, 3)
        Me.CbArtName.Name = "CbArtName"
        Me.CbArtName.Size = New Size(201, 26)
        Me.CbArtName.TabIndex = 57
        '
        'LblArtefactName
        '
        Me.LblArtefactName.AutoSize = True
        Me.LblArtefactName.Font = New Font("Open Sans", 9.75F, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        Me.LblArtefactName.Location = New Point(575, 39)
        Me.LblArtefactName.Margin = New Padding(9, 3, 3, 3)
        Me.LblArtefactName.Name = "LblArtefactName"
        Me.LblArtefactName.Size = New Size(53, 18)
        Me.LblArtefactName.TabIndex = 56
        Me.LblArtefactName.Text = "Name_"
        '
        'LblArtefactType
        '
        Me.LblArtefactType.AutoSize = True
        Me.LblArtefactType.Font = New Font("Open Sans", 9.75F, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        Me.LblArtefactType.Location = New Point(575, 7)
        Me.LblArtefactType.Margin = New Padding(9, 6, 3, 3)
        Me.LblArtefactType.Name = "LblArtefactType"
        Me.LblArtefactType.Size = New Size(44, 18)
        Me.LblArtefactType.TabIndex = 56
        Me.LblArtefactType.Text = "Type_"
        '
        'lblArtOrientation
        '
        Me.lblArtOrientation.AutoSize = True
        Me.lblArtOrientation.Font = New Font("Open Sans", 9.75F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Me.lblArtOrientation.Location = New Point(575, 84)
        Me.lblArtOrientation.Margin = New Padding(9, 12, 9, 9)
        Me.lblArtOrientation.Name = "lblArtOrientation"
        Me.lblArtOrientation.Size = New Size(164, 18)
        Me.lblArtOrientation.TabIndex = 58
        Me.lblArtOrientation.Text = "Orientation of the artefact"
        '
        'cbxArtOrientation
        '
        Me.cbxArtOrientation.Anchor = AnchorStyles.Top Or AnchorStyles.Right
        Me.cbxArtOrientation.BackColor = Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(83, Byte), Integer), CType(CType(90, Byte), Integer))
        Me.cbxArtOrientation.DropDownStyle = ComboBoxStyle.DropDownList
        Me.cbxArtOrientation.FlatStyle = FlatStyle.Flat
        Me.cbxArtOrientation.Font = New Font("Open Sans", 9.75F)
        Me.cbxArtOrientation.ForeColor = Color.White
        Me.cbxArtOrientation.FormattingEnabled = True
        Me.cbxArtOrientation.Items.AddRange(New Object() {"X-axis", "Y-axis", "Z-axis", "XY-plane", "XZ-plane", "YZ-plane", "Space-0", "Space-1", "Space-2", "Space-3", "Rotary-Table"})
        Me.cbxArtOrientation.Location = New Point(881, 81)
        Me.cbxArtOrientation.Margin = New Padding(0, 9, 9, 9)
        Me.cbxArtOrientation.Name = "cbxArtOrientation"
        Me.cbxArtOrientation.Size = New Size(201, 26)
        Me.cbxArtOrientation.TabIndex = 59
        '
        'lblMpNom
        '
        Me.lblMpNom.AutoSize = True
        Me.TlpFirst.SetColumnSpan(Me.lblMpNom, 3)
        Me.lblMpNom.Font = New Font("Open Sans", 9.75F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Me.lblMpNom.Location = New Point(27, 426)
        Me.lblMpNom.Margin = New Padding(27, 3, 3, 3)
        Me.lblMpNom.Name = "lblMpNom"
        Me.lblMpNom.Size = New Size(119, 18)
        Me.lblMpNom.TabIndex = 36
        Me.lblMpNom.Text = "Sphere diameter__"
        '
        'tboxMpNom
        '
        Me.tboxMpNom.Anchor = AnchorStyles.Top Or AnchorStyles.Right
        Me.tboxMpNom.BackColor = Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(83, Byte), Integer), CType(CType(90, Byte), Integer))
        Me.tboxMpNom.BorderStyle = BorderStyle.FixedSingle
        Me.tboxMpNom.Font = New Font("Open Sans", 9.75F)
        Me.tboxMpNom.ForeColor = Color.White
        Me.tboxMpNom.Location = New Point(356, 426)
        Me.tboxMpNom.Margin = New Padding(0, 3, 9, 3)
        Me.tboxMpNom.Name = "tboxMpNom"
        Me.tboxMpNom.Size = New Size(200, 25)
        Me.tboxMpNom.TabIndex = 41
        Me.tboxMpNom.TextAlign = HorizontalAlignment.Right
        '
        'cbxTip5
        '
        Me.cbxTip5.Anchor = AnchorStyles.Top Or AnchorStyles.Right
        Me.cbxTip5.BackColor = Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(83, Byte), Integer), CType(CType(90, Byte), Integer))
        Me.cbxTip5.DropDownStyle = ComboBoxStyle.DropDownList
        Me.cbxTip5.FlatStyle = FlatStyle.Flat
        Me.cbxTip5.Font = New Font("Open Sans", 9.75F)
        Me.cbxTip5.ForeColor = Color.White
        Me.cbxTip5.FormattingEnabled = True
        Me.cbxTip5.Location = New Point(356, 581)
        Me.cbxTip5.Margin = New Padding(0, 3, 9, 0)
        Me.cbxTip5.Name = "cbxTip5"
        Me.cbxTip5.Size = New Size(200, 26)
        Me.cbxTip5.TabIndex = 45
        '
        'cbxTip4
        '
        Me.cbxTip4.Anchor = AnchorStyles.Top Or AnchorStyles.Right
        Me.cbxTip4.BackColor = Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(83, Byte), Integer), CType(CType(90, Byte), Integer))
        Me.cbxTip4.DropDownStyle = ComboBoxStyle.DropDownList
        Me.cbxTip4.FlatStyle = FlatStyle.Flat
        Me.cbxTip4.Font = New Font("Open Sans", 9.75F)
        Me.cbxTip4.ForeColor = Color.White
        Me.cbxTip4.FormattingEnabled = True
        Me.cbxTip4.Location = New Point(356, 551)
        Me.cbxTip4.Margin = New Padding(0, 3, 9, 0)
        Me.cbxTip4.Name = "cbxTip4"
        Me.cbxTip4.Size = New Size(200, 26)
        Me.cbxTip4.TabIndex = 44
        '
        'cbxTip3
        '
        Me.cbxTip3.Anchor = AnchorStyles.Top Or AnchorStyles.Right
        Me.cbxTip3.BackColor = Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(83, Byte), Integer), CType(CType(90, Byte), Integer))
        Me.cbxTip3.DropDownStyle = ComboBoxStyle.DropDownList
        Me.cbxTip3.FlatStyle = FlatStyle.Flat
        Me.cbxTip3.Font = New Font("Open Sans", 9.75F)
        Me.cbxTip3.ForeColor = Color.White
        Me.cbxTip3.FormattingEnabled = True
        Me.cbxTip3.Location = New Point(356, 521)
        Me.cbxTip3.Margin = New Padding(0, 3, 9, 0)
        Me.cbxTip3.Name = "cbxTip3"
        Me.cbxTip3.Size = New Size(200, 26)
        Me.cbxTip3.TabIndex = 43
        '
        'cbxTip2
        '
        Me.cbxTip2.Anchor = AnchorStyles.Top Or AnchorStyles.Right
        Me.cbxTip2.BackColor = Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(83, Byte), Integer), CType(CType(90, Byte), Integer))
        Me.cbxTip2.DropDownStyle = ComboBoxStyle.DropDownList
        Me.cbxTip2.FlatStyle = FlatStyle.Flat
        Me.cbxTip2.Font = New Font("Open Sans", 9.75F)
        Me.cbxTip2.ForeColor = Color.White
        Me.cbxTip2.FormattingEnabled = True
        Me.cbxTip2.Location = New Point(356, 491)
        Me.cbxTip2.Margin = New Padding(0, 3, 9, 0)
        Me.cbxTip2.Name = "cbxTip2"
        Me.cbxTip2.Size = New Size(200, 26)
        Me.cbxTip2.TabIndex = 42
        '
        'cbxTip1
        '
        Me.cbxTip1.Anchor = AnchorStyles.Top Or AnchorStyles.Right
        Me.cbxTip1.BackColor = Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(83, Byte), Integer), CType(CType(90, Byte), Integer))
        Me.cbxTip1.DropDownStyle = ComboBoxStyle.DropDownList
        Me.cbxTip1.FlatStyle = FlatStyle.Flat
        Me.cbxTip1.Font = New Font("Open Sans", 9.75F)
        Me.cbxTip1.ForeColor = Color.White
        Me.cbxTip1.FormattingEnabled = True
        Me.cbxTip1.Location = New Point(356, 461)
        Me.cbxTip1.Margin = New Padding(0, 3, 9, 0)
        Me.cbxTip1.Name = "cbxTip1"
        Me.cbxTip1.Size = New Size(200, 26)
        Me.cbxTip1.TabIndex = 41
        '
        'lblTipGauge
        '
        Me.lblTipGauge.AutoSize = True
        Me.TlpFirst.SetColumnSpan(Me.lblTipGauge, 3)
        Me.lblTipGauge.Font = New Font("Open Sans", 9.75F, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        Me.lblTipGauge.Location = New Point(6, 200)
        Me.lblTipGauge.Margin = New Padding(6, 12, 9, 9)
        Me.lblTipGauge.Name = "lblTipGauge"
        Me.lblTipGauge.Size = New Size(82, 18)
        Me.lblTipGauge.TabIndex = 20
        Me.lblTipGauge.Text = "Probe tip 2_"
        '
        'lblTipSph
        '
        Me.lblTipSph.AutoSize = True
        Me.TlpFirst.SetColumnSpan(Me.lblTipSph, 3)
        Me.lblTipSph.Font = New Font("Open Sans", 9.75F, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        Me.lblTipSph.Location = New Point(6, 84)
        Me.lblTipSph.Margin = New Padding(6, 12, 9, 9)
        Me.lblTipSph.Name = "lblTipSph"
        Me.lblTipSph.Size = New Size(82, 18)
        Me.lblTipSph.TabIndex = 20
        Me.lblTipSph.Text = "Probe tip 1_"
        '
        'ChUseMP
        '
        Me.ChUseMP.AutoSize = True
        Me.TlpFirst.SetColumnSpan(Me.ChUseMP, 3)
        Me.ChUseMP.Font = New Font("Open Sans", 9.75F)
        Me.ChUseMP.Location = New Point(15, 391)
        Me.ChUseMP.Margin = New Padding(15, 3, 3, 3)
        Me.ChUseMP.Name = "ChUseMP"
        Me.ChUseMP.Size = New Size(82, 22)
        Me.ChUseMP.TabIndex = 33
        Me.ChUseMP.Text = "MP-Test_"
        Me.ChUseMP.UseVisualStyleBackColor = True
        '
        'ChUseToolCh
        '
        Me.ChUseToolCh.Anchor = AnchorStyles.Top Or AnchorStyles.Right
        Me.ChUseToolCh.Font = New Font("Open Sans", 9.75F)
        Me.ChUseToolCh.Location = New Point(356, 391)
        Me.ChUseToolCh.Margin = New Padding(0, 3, 9, 3)
        Me.ChUseToolCh.Name = "ChUseToolCh"
        Me.ChUseToolCh.Size = New Size(200, 29)
        Me.ChUseToolCh.TabIndex = 34
        Me.ChUseToolCh.Text = "With toolchanger_"
        Me.ChUseToolCh.UseVisualStyleBackColor = True
        '
        'BtRefreshProbes
        '
        Me.BtRefreshProbes.Anchor = AnchorStyles.Top Or AnchorStyles.Right
        Me.BtRefreshProbes.BackColor = Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(83, Byte), Integer), CType(CType(90, Byte), Integer))
        Me.BtRefreshProbes.FlatStyle = FlatStyle.Flat
        Me.BtRefreshProbes.ForeColor = Color.White
        Me.BtRefreshProbes.Location = New Point(356, 39)
        Me.BtRefreshProbes.Margin = New Padding(0, 3, 9, 3)
        Me.BtRefreshProbes.Name = "BtRefreshProbes"
        Me.BtRefreshProbes.Size = New Size(200, 26)
        Me.BtRefreshProbes.TabIndex = 14
        Me.BtRefreshProbes.Text = "Refresh probes_"
        Me.BtRefreshProbes.UseVisualStyleBackColor = False
        '
        'lblProbeName
        '
        Me.lblProbeName.AutoSize = True
        Me.lblProbeName.Font = New Font("Open Sans", 9.75F, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        Me.lblProbeName.Location = New Point(6, 7)
        Me.lblProbeName.Margin = New Padding(6, 6, 3, 3)
        Me.lblProbeName.Name = "lblProbeName"
        Me.lblProbeName.Size = New Size(92, 18)
        Me.lblProbeName.TabIndex = 10
        Me.lblProbeName.Text = "Probe name_"
        '
        'TlpFirst
        '
        Me.TlpFirst.ColumnCount = 7
        Me.TlpFirst.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 20.0!))
        Me.TlpFirst.ColumnStyles.Add(New ColumnStyle(SizeType.Absolute, 40.0!))
        Me.TlpFirst.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 10.0!))
        Me.TlpFirst.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 20.0!))
        Me.TlpFirst.ColumnStyles.Add(New ColumnStyle(SizeType.Absolute, 1.0!))
        Me.TlpFirst.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 30.0!))
        Me.TlpFirst.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 20.0!))
        Me.TlpFirst.Controls.Add(Me.ChManAlign, 5, 19)
        Me.TlpFirst.Controls.Add(Me.ChUseTempComp, 5, 18)
        Me.TlpFirst.Controls.Add(Me.CbArtName, 6, 2)
        Me.TlpFirst.Controls.Add(Me.CbArtType, 6, 1)
        Me.TlpFirst.Controls.Add(Me.LblArtefactName, 5, 2)
        Me.TlpFirst.Controls.Add(Me.LblArtefactType, 5, 1)
        Me.TlpFirst.Controls.Add(Me.BtRefreshProbes, 3, 2)
        Me.TlpFirst.Controls.Add(Me.lblMpNom, 0, 15)
        Me.TlpFirst.Controls.Add(Me.ChUseMP, 0, 14)
        Me.TlpFirst.Controls.Add(Me.lblProbeName, 0, 1)
        Me.TlpFirst.Controls.Add(Me.cbxProbe, 3, 1)
        Me.TlpFirst.Controls.Add(Me.ChUseRT, 0, 13)
        Me.TlpFirst.Controls.Add(Me.lblTipGauge, 0, 8)
        Me.TlpFirst.Controls.Add(Me.DgvLengths, 0, 10)
        Me.TlpFirst.Controls.Add(Me.ChUseGauge, 0, 9)
        Me.TlpFirst.Controls.Add(Me.cbxTipGauge, 3, 8)
        Me.TlpFirst.Controls.Add(Me.ChUseTHP, 3, 5)
        Me.TlpFirst.Controls.Add(Me.ChUseRONtSingle, 0, 6)
        Me.TlpFirst.Controls.Add(Me.ChUseRONtScan, 3, 6)
        Me.TlpFirst.Controls.Add(Me.tboxMpNom, 3, 15)
        Me.TlpFirst.Controls.Add(Me.LineSphRing, 0, 3)
        Me.TlpFirst.Controls.Add(Me.LineRT, 0, 12)
        Me.TlpFirst.Controls.Add(Me.LineGauge, 0, 7)
        Me.TlpFirst.Controls.Add(Me.cbxTipSph, 3, 4)
        Me.TlpFirst.Controls.Add(Me.lblArtOrientation, 5, 4)
        Me.TlpFirst.Controls.Add(Me.cbxArtOrientation, 6, 4)
        Me.TlpFirst.Controls.Add(Me.LineMidleVert2, 4, 4)
        Me.TlpFirst.Controls.Add(Me.LineBottom, 0, 21)
        Me.TlpFirst.Controls.Add(Me.cbxTip1, 3, 16)
        Me.TlpFirst.Controls.Add(Me.cbxTip2, 3, 17)
        Me.TlpFirst.Controls.Add(Me.cbxTip3, 3, 18)
        Me.TlpFirst.Controls.Add(Me.cbxTip4, 3, 19)
        Me.TlpFirst.Controls.Add(Me.cbxTip5, 3, 20)
        Me.TlpFirst.Controls.Add(Me.btnMeas, 6, 22)
        Me.TlpFirst.Controls.Add(Me.LineMidleVert1, 4, 1)
        Me.TlpFirst.Controls.Add(Me.LineTop, 0, 0)
        Me.TlpFirst.Controls.Add(Me.LblMPTips, 0, 16)
        Me.TlpFirst.Controls.Add(Me.lblTipSph, 0, 4)
        Me.TlpFirst.Controls.Add(Me.ChUseToolCh, 3, 14)
        Me.TlpFirst.Controls.Add(Me.ChRTFull, 3, 13)
        Me.TlpFirst.Controls.Add(Me.ChZeroFirst, 3, 9)
        Me.TlpFirst.Controls.Add(Me.PicArtOrientation, 5, 5)
        Me.TlpFirst.Controls.Add(Me.ChbSensorScan, 0, 2)
        Me.TlpFirst.Controls.Add(Me.LblSphRight, 2, 5)
        Me.TlpFirst.Controls.Add(Me.ChUseP, 0, 5)
        Me.TlpFirst.Controls.Add(Me.TogSphRight, 1, 5)
        Me.TlpFirst.Controls.Add(Me.TlpUpdate, 0, 22)
        Me.TlpFirst.Dock = DockStyle.Fill
        Me.TlpFirst.Location = New Point(9, 40)
        Me.TlpFirst.Name = "TlpFirst"
        Me.TlpFirst.RowCount = 23
        Me.TlpFirst.RowStyles.Add(New RowStyle(SizeType.Absolute, 1.0!))
        Me.TlpFirst.RowStyles.Add(New RowStyle(SizeType.Absolute, 35.0!))
        Me.TlpFirst.RowStyles.Add(New RowStyle(SizeType.Absolute, 35.0!))
        Me.TlpFirst.RowStyles.Add(New RowStyle(SizeType.Absolute, 1.0!))
        Me.TlpFirst.RowStyles.Add(New RowStyle(SizeType.Absolute, 45.0!))
        Me.TlpFirst.RowStyles.Add(New RowStyle(SizeType.Absolute, 35.0!))
        Me.TlpFirst.RowStyles.Add(New RowStyle(SizeType.Absolute, 35.0!))
        Me.TlpFirst.RowStyles.Add(New RowStyle(SizeType.Absolute, 1.0!))
        Me.TlpFirst.RowStyles.Add(New RowStyle(SizeType.Absolute, 45.0!))
        Me.TlpFirst.RowStyles.Add(New RowStyle(SizeType.Absolute, 35.0!))
        Me.TlpFirst.RowStyles.Add(New RowStyle(SizeType.Absolute, 30.0!))
        Me.TlpFirst.RowStyles.Add(New RowStyle(SizeType.Percent, 100.0!))
        Me.TlpFirst.RowStyles.Add(New RowStyle(SizeType.Absolute, 1.0!))
        Me.TlpFirst.RowStyles.Add(New RowStyle(SizeType.Absolute, 35.0!))
        Me.TlpFirst.RowStyles.Add(New RowStyle(SizeType.Absolute, 35.0!))
        Me.TlpFirst.RowStyles.Add(New RowStyle(SizeType.Absolute, 35.0!))
        Me.TlpFirst.RowStyles.Add(New RowStyle(SizeType.Absolute, 30.0!))
        Me.TlpFirst.RowStyles.Add(New RowStyle(SizeType.Absolute, 30.0!))
        Me.TlpFirst.RowStyles.Add(New RowStyle(SizeType.Absolute, 30.0!))
        Me.TlpFirst.RowStyles.Add(New RowStyle(SizeType.Absolute, 30.0!))
        Me.TlpFirst.RowStyles.Add(New RowStyle(SizeType.Absolute, 35.0!))
        Me.TlpFirst.RowStyles.Add(New RowStyle(SizeType.Absolute, 1.0!))
        Me.TlpFirst.RowStyles.Add(New RowStyle())
        Me.TlpFirst.Size = New Size(1091, 665)
        Me.TlpFirst.TabIndex = 1
        '
        'LineSphRing
        '
        Me.LineSphRing.BackColor = Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(151, Byte), Integer), CType(CType(186, Byte), Integer))
        Me.TlpFirst.SetColumnSpan(Me.LineSphRing, 7)
        Me.LineSphRing.Dock = DockStyle.Fill
        Me.LineSphRing.Location = New Point(0, 71)
        Me.LineSphRing.Margin = New Padding(0)
        Me.LineSphRing.Name = "LineSphRing"
        Me.LineSphRing.Size = New Size(1091, 1)
        Me.LineSphRing.TabIndex = 103
        Me.LineSphRing.TabStop = False
        '
        'LineRT
        '
        Me.LineRT.BackColor = Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(151, Byte), Integer), CType(CType(186, Byte), Integer))
        Me.TlpFirst.SetColumnSpan(Me.LineRT, 4)
        Me.LineRT.Dock = DockStyle.Fill
        Me.LineRT.Location = New Point(0, 352)
        Me.LineRT.Margin = New Padding(0)
        Me.LineRT.Name = "LineRT"
        Me.LineRT.Size = New Size(565, 1)
        Me.LineRT.TabIndex = 103
        Me.LineRT.TabStop = False
        '
        'LineGauge
        '
        Me.LineGauge.BackColor = Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(151, Byte), Integer), CType(CType(186, Byte), Integer))
        Me.TlpFirst.SetColumnSpan(Me.LineGauge, 4)
        Me.LineGauge.Dock = DockStyle.Fill
        Me.LineGauge.Location = New Point(0, 187)
        Me.LineGauge.Margin = New Padding(0)
        Me.LineGauge.Name = "LineGauge"
        Me.LineGauge.Size = New Size(565, 1)
        Me.LineGauge.TabIndex = 103
        Me.LineGauge.TabStop = False
        '
        'LineMidleVert2
        '
        Me.LineMidleVert2.BackColor = Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(151, Byte), Integer), CType(CType(186, Byte), Integer))
        Me.LineMidleVert2.Dock = DockStyle.Fill
        Me.LineMidleVert2.Location = New Point(565, 72)
        Me.LineMidleVert2.Margin = New Padding(0)
        Me.LineMidleVert2.Name = "LineMidleVert2"
        Me.TlpFirst.SetRowSpan(Me.LineMidleVert2, 17)
        Me.LineMidleVert2.Size = New Size(1, 541)
        Me.LineMidleVert2.TabIndex = 104
        Me.LineMidleVert2.TabStop = False
        '
        'LineBottom
        '
        Me.LineBottom.BackColor = Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(151, Byte), Integer), CType(CType(186, Byte), Integer))
        Me.TlpFirst.SetColumnSpan(Me.LineBottom, 7)
        Me.LineBottom.Dock = DockStyle.Fill
        Me.LineBottom.Location = New Point(0, 613)
        Me.LineBottom.Margin = New Padding(0)
        Me.LineBottom.Name = "LineBottom"
        Me.LineBottom.Size = New Size(1091, 1)
        Me.LineBottom.TabIndex = 105
        Me.LineBottom.TabStop = False
        '
        'LineMidleVert1
        '
        Me.LineMidleVert1.BackColor = Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(151, Byte), Integer), CType(CType(186, Byte), Integer))
        Me.LineMidleVert1.Dock = DockStyle.Fill
        Me.LineMidleVert1.Location = New Point(565, 1)
        Me.LineMidleVert1.Margin = New Padding(0)
        Me.LineMidleVert1.Name = "LineMidleVert1"
        Me.TlpFirst.SetRowSpan(Me.LineMidleVert1, 2)
        Me.LineMidleVert1.Size = New Size(1, 70)
        Me.LineMidleVert1.TabIndex = 106
        Me.LineMidleVert1.TabStop = False
        '
        'LineTop
        '
        Me.LineTop.BackColor = Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(151, Byte), Integer), CType(CType(186, Byte), Integer))
        Me.TlpFirst.SetColumnSpan(Me.LineTop, 7)
        Me.LineTop.Dock = DockStyle.Fill
        Me.LineTop.Location = New Point(0, 0)
        Me.LineTop.Margin = New Padding(0)
        Me.LineTop.Name = "LineTop"
        Me.LineTop.Size = New Size(1091, 1)
        Me.LineTop.TabIndex = 2
        Me.LineTop.TabStop = False
        '
        'LblMPTips
        '
        Me.LblMPTips.AutoSize = True
        Me.TlpFirst.SetColumnSpan(Me.LblMPTips, 3)
        Me.LblMPTips.Font = New Font("Open Sans", 9.75F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Me.LblMPTips.Location = New Point(27, 461)
        Me.LblMPTips.Margin = New Padding(27, 3, 3, 3)
        Me.LblMPTips.Name = "LblMPTips"
        Me.LblMPTips.Size = New Size(137, 18)
        Me.LblMPTips.TabIndex = 20
        Me.LblMPTips.Text = "Multiprobe Tips (1-5)_"
        '
        'ChZeroFirst
        '
        Me.ChZeroFirst.Anchor = AnchorStyles.Top Or AnchorStyles.Right
        Me.ChZeroFirst.Font = New Font("Open Sans", 9.75F)
        Me.ChZeroFirst.Location = New Point(356, 236)
        Me.ChZeroFirst.Margin = New Padding(0, 3, 9, 3)
        Me.ChZeroFirst.Name = "ChZeroFirst"
        Me.ChZeroFirst.Size = New Size(200, 22)
        Me.ChZeroFirst.TabIndex = 28
        Me.ChZeroFirst.Text = "Always measure ""0"" at first_"
        Me.ChZeroFirst.UseVisualStyleBackColor = True
        '
        'PicArtOrientation
        '
        Me.TlpFirst.SetColumnSpan(Me.PicArtOrientation, 2)
        Me.PicArtOrientation.Dock = DockStyle.Fill
        Me.PicArtOrientation.Location = New Point(575, 126)
        Me.PicArtOrientation.Margin = New Padding(9)
        Me.PicArtOrientation.Name = "PicArtOrientation"
        Me.PicArtOrientation.Padding = New Padding(3)
        Me.TlpFirst.SetRowSpan(Me.PicArtOrientation, 12)
        Me.PicArtOrientation.Size = New Size(507, 353)
        Me.PicArtOrientation.SizeMode = PictureBoxSizeMode.Zoom
        Me.PicArtOrientation.TabIndex = 2
        Me.PicArtOrientation.TabStop = False
        '
        'ChbSensorScan
        '
        Me.ChbSensorScan.AutoSize = True
        Me.TlpFirst.SetColumnSpan(Me.ChbSensorScan, 3)
        Me.ChbSensorScan.Font = New Font("Open Sans", 9.75F)
        Me.ChbSensorScan.Location = New Point(18, 39)
        Me.ChbSensorScan.Margin = New Padding(18, 3, 3, 3)
        Me.ChbSensorScan.MaximumSize = New Size(347, 0)
        Me.ChbSensorScan.Name = "ChbSensorScan"
        Me.ChbSensorScan.Size = New Size(131, 22)
        Me.ChbSensorScan.TabIndex = 107
        Me.ChbSensorScan.Text = "Scanning Sensor_"
        Me.ChbSensorScan.UseVisualStyleBackColor = True
        '
        'LblSphRight
        '
        Me.LblSphRight.AutoSize = True
        Me.LblSphRight.Font = New Font("Open Sans", 9.75F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Me.LblSphRight.Location = New Point(253, 123)
        Me.LblSphRight.Margin = New Padding(3, 6, 3, 3)
        Me.LblSphRight.Name = "LblSphRight"
        Me.LblSphRight.Size = New Size(37, 18)
        Me.LblSphRight.TabIndex = 36
        Me.LblSphRight.Text = "Left_"
        Me.LblSphRight.Visible = False
        '
        'TogSphRight
        '
        Me.TogSphRight.AutoSize = True
        Me.TogSphRight.DisabledColor = Color.FromArgb(CType(CType(20, Byte), Integer), CType(CType(35, Byte), Integer), CType(CType(45, Byte), Integer))
        Me.TogSphRight.Location = New Point(211, 123)
        Me.TogSphRight.Margin = New Padding(1, 6, 1, 1)
        Me.TogSphRight.MinimumSize = New Size(36, 18)
        Me.TogSphRight.Name = "TogSphRight"
        Me.TogSphRight.OffBackColor = Color.FromArgb(CType(CType(44, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(124, Byte), Integer))
        Me.TogSphRight.OffToggleColor = Color.White
        Me.TogSphRight.OnBackColor = Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(151, Byte), Integer), CType(CType(186, Byte), Integer))
        Me.TogSphRight.OnToggleColor = Color.White
        Me.TogSphRight.Size = New Size(36, 18)
        Me.TogSphRight.SolidStyle = False
        Me.TogSphRight.TabIndex = 108
        Me.TogSphRight.UseVisualStyleBackColor = True
        Me.TogSphRight.Visible = False
        '
        'TlpUpdate
        '
        Me.TlpUpdate.ColumnCount = 3
        Me.TlpFirst.SetColumnSpan(Me.TlpUpdate, 6)
        Me.TlpUpdate.ColumnStyles.Add(New ColumnStyle())
        Me.TlpUpdate.ColumnStyles.Add(New ColumnStyle())
        Me.TlpUpdate.ColumnStyles.Add(New ColumnStyle())
        Me.TlpUpdate.Controls.Add(Me.BtClose, 2, 0)
        Me.TlpUpdate.Controls.Add(Me.BtDownload, 1, 0)
        Me.TlpUpdate.Controls.Add(Me.LbUpdate, 0, 0)
        Me.TlpUpdate.Dock = DockStyle.Fill
        Me.TlpUpdate.Location = New Point(3, 617)
        Me.TlpUpdate.Name = "TlpUpdate"
        Me.TlpUpdate.RowCount = 1
        Me.TlpUpdate.RowStyles.Add(New RowStyle(SizeType.Percent, 100.0!))
        Me.TlpUpdate.Size = New Size(875, 45)
        Me.TlpUpdate.TabIndex = 109
        Me.TlpUpdate.Visible = False
        '
        'BtClose
        '
        Me.BtClose.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left
        Me.BtClose.FlatAppearance.BorderColor = Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(151, Byte), Integer), CType(CType(186, Byte), Integer))
        Me.BtClose.FlatAppearance.BorderSize = 0
        Me.BtClose.FlatStyle = FlatStyle.Flat
        Me.BtClose.Font = New Font("Microsoft Sans Serif", 9.0!, FontStyle.Bold)
        Me.BtClose.ImeMode = ImeMode.NoControl
        Me.BtClose.Location = New Point(286, 12)
        Me.BtClose.Margin = New Padding(6, 12, 12, 12)
        Me.BtClose.Name = "BtClose"
        Me.BtClose.Size = New Size(16, 21)
        Me.BtClose.TabIndex = 37
        Me.BtClose.TabStop = False
        Me.BtClose.Text = "x"
        Me.BtClose.UseCompatibleTextRendering = True
        Me.BtClose.UseVisualStyleBackColor = True
        '
        'BtDownload
        '
        Me.BtDownload.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left
        Me.BtDownload.AutoSize = True
        Me.BtDownload.AutoSizeMode = AutoSizeMode.GrowAndShrink
        Me.BtDownload.FlatAppearance.BorderColor = Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(151, Byte), Integer), CType(CType(186, Byte), Integer))
        Me.BtDownload.FlatStyle = FlatStyle.Flat
        Me.BtDownload.ImeMode = ImeMode.NoControl
        Me.BtDownload.Location = New Point(193, 5)
        Me.BtDownload.Margin = New Padding(6, 5, 6, 5)
        Me.BtDownload.Name = "BtDownload"
        Me.BtDownload.Size = New Size(81, 35)
        Me.BtDownload.TabIndex = 36
        Me.BtDownload.TabStop = False
        Me.BtDownload.Text = "Download"
        Me.BtDownload.UseVisualStyleBackColor = True
        '
        'LbUpdate
        '
        Me.LbUpdate.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left
        Me.LbUpdate.AutoSize = True
        Me.LbUpdate.Font = New Font("Open Sans", 9.75F, FontStyle.Bold Or FontStyle.Italic)
        Me.LbUpdate.ImeMode = ImeMode.NoControl
        Me.LbUpdate.Location = New Point(3, 3)
        Me.LbUpdate.Margin = New Padding(3)
        Me.LbUpdate.Name = "LbUpdate"
        Me.LbUpdate.Size = New Size(181, 39)
        Me.LbUpdate.TabIndex = 2
        Me.LbUpdate.Text = "New version {0} is available!"
        Me.LbUpdate.TextAlign = ContentAlignment.MiddleCenter
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.TlpFirst)
        Me.Panel1.Dock = DockStyle.Fill
        Me.Panel1.Location = New Point(1, 1)
        Me.Panel1.Margin = New Padding(9, 35, 9, 9)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Padding = New Padding(9, 40, 9, 9)
        Me.Panel1.Size = New Size(1109, 714)
        Me.Panel1.TabIndex = 104
        '
        'FrmFirst
        '
        Me.AutoScaleDimensions = New SizeF(7.0!, 18.0!)
        Me.AutoScaleMode = AutoScaleMode.Font
        Me.BackColor = Color.FromArgb(CType(CType(19, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(53, Byte), Integer))
        Me.ClientSize = New Size(1111, 716)
        Me.Controls.Add(Me.MenuLeiste)
        Me.Controls.Add(Me.Panel1)
        Me.Font = New Font("Open Sans", 9.75F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Me.ForeColor = Color.White
        Me.Icon = CType(resources.GetObject("$this.Icon"), Icon)
        Me.KeyPreview = True
        Me.Margin = New Padding(3, 4, 3, 4)
        Me.MinimumSize = New Size(1127, 755)
        Me.Name = "FrmFirst"
        Me.Padding = New Padding(1)
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.Text = "Haupt"
        CType(Me.DgvLengths, ComponentModel.ISupportInitialize).EndInit()
        Me.MenuLeiste.ResumeLayout(False)
        Me.MenuLeiste.PerformLayout()
        Me.TlpFirst.ResumeLayout(False)
        Me.TlpFirst.PerformLayout()
        CType(Me.LineSphRing, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LineRT, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LineGauge, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LineMidleVert2, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LineBottom, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LineMidleVert1, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LineTop, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicArtOrientation, ComponentModel.ISupportInitialize).EndInit()
        Me.TlpUpdate.ResumeLayout(False)
        Me.TlpUpdate.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
