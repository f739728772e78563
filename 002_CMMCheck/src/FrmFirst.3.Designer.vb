Partial Class FrmFirst
    Inherits System.Windows.Forms.Form
    
    '''<summary>
    '''Required method for Designer support - do not modify
    '''the contents of this method with the code editor.
    '''</summary>
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmFirst))
        Me.ChUseTempComp = New System.Windows.Forms.CheckBox()
        Me.cbxProbe = New System.Windows.Forms.ComboBox()
        Me.DgvLengths = New System.Windows.Forms.DataGridView()
        Me.ChRTFull = New System.Windows.Forms.CheckBox()
        Me.cbxTipSph = New System.Windows.Forms.ComboBox()
        Me.cbxTipGauge = New System.Windows.Forms.ComboBox()
        Me.ChUseRT = New System.Windows.Forms.CheckBox()
        Me.ChUseP = New System.Windows.Forms.CheckBox()
        Me.ChUseTHP = New System.Windows.Forms.CheckBox()
        Me.ChUseRONtSingle = New System.Windows.Forms.CheckBox()
        Me.ChUseGauge = New System.Windows.Forms.CheckBox()
        Me.ChUseRONtScan = New System.Windows.Forms.CheckBox()
        Me.TimerThreadStart = New System.Windows.Forms.Timer(Me.components)
        Me.TimerStartForm = New System.Windows.Forms.Timer(Me.components)
        Me.ChManAlign = New System.Windows.Forms.CheckBox()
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
        Me.LizenzinfoMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.InfoUeberMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.SeparatorHelp = New System.Windows.Forms.ToolStripSeparator()
        Me.ManualMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ReleaseNotesMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.IdeaCenterMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuLeiste = New System.Windows.Forms.MenuStrip()
        Me.Taskmenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolTipFirst = New System.Windows.Forms.ToolTip(Me.components)
        Me.btnMeas = New System.Windows.Forms.Button()
        Me.CbArtType = New System.Windows.Forms.ComboBox()
        Me.CbArtName = New System.Windows.Forms.ComboBox()
        Me.LblArtefactName = New System.Windows.Forms.Label()
        Me.LblArtefactType = New System.Windows.Forms.Label()
        Me.lblArtOrientation = New System.Windows.Forms.Label()
        Me.cbxArtOrientation = New System.Windows.Forms.ComboBox()
        Me.lblMpNom = New System.Windows.Forms.Label()
        Me.tboxMpNom = New System.Windows.Forms.TextBox()
        Me.cbxTip5 = New System.Windows.Forms.ComboBox()
        Me.cbxTip4 = New System.Windows.Forms.ComboBox()
        Me.cbxTip3 = New System.Windows.Forms.ComboBox()
        Me.cbxTip2 = New System.Windows.Forms.ComboBox()
        Me.cbxTip1 = New System.Windows.Forms.ComboBox()
        Me.lblTipGauge = New System.Windows.Forms.Label()
        Me.lblTipSph = New System.Windows.Forms.Label()
        Me.ChUseMP = New System.Windows.Forms.CheckBox()
        Me.ChUseToolCh = New System.Windows.Forms.CheckBox()
        Me.BtRefreshProbes = New System.Windows.Forms.Button()
        Me.lblProbeName = New System.Windows.Forms.Label()
        Me.TimerMsgEvents = New System.Windows.Forms.Timer(Me.components)
        Me.ToolTipProbeTips = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolTipCbItems = New System.Windows.Forms.ToolTip(Me.components)
        Me.TlpFirst = New System.Windows.Forms.TableLayoutPanel()
        Me.LineSphRing = New System.Windows.Forms.PictureBox()
        Me.LineRT = New System.Windows.Forms.PictureBox()
        Me.LineGauge = New System.Windows.Forms.PictureBox()
        Me.LineMidleVert2 = New System.Windows.Forms.PictureBox()
        Me.LineBottom = New System.Windows.Forms.PictureBox()
        Me.LineMidleVert1 = New System.Windows.Forms.PictureBox()
        Me.LineTop = New System.Windows.Forms.PictureBox()
        Me.LblMPTips = New System.Windows.Forms.Label()
        Me.ChZeroFirst = New System.Windows.Forms.CheckBox()
        Me.PicArtOrientation = New System.Windows.Forms.PictureBox()
        Me.ChbSensorScan = New System.Windows.Forms.CheckBox()
        Me.LblSphRight = New System.Windows.Forms.Label()
        Me.TogSphRight = New CMM_Check.CustControl.CustomToggleButton()
        Me.TlpUpdate = New System.Windows.Forms.TableLayoutPanel()
        Me.BtClose = New System.Windows.Forms.Button()
        Me.BtDownload = New System.Windows.Forms.Button()
        Me.LbUpdate = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        CType(Me.DgvLengths, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MenuLeiste.SuspendLayout()
        Me.TlpFirst.SuspendLayout()
        CType(Me.LineSphRing, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LineRT, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LineGauge, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LineMidleVert2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LineBottom, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LineMidleVert1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LineTop, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicArtOrientation, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TlpUpdate.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ChUseTempComp
        '
        Me.ChUseTempComp.AutoSize = True
        Me.TlpFirst.SetColumnSpan(Me.ChUseTempComp, 2)
        Me.ChUseTempComp.Font = New System.Drawing.Font("Open Sans", 9.75!)
        Me.ChUseTempComp.Location = New System.Drawing.Point(575, 520)
        Me.ChUseTempComp.Margin = New System.Windows.Forms.Padding(9, 2, 2, 2)
        Me.ChUseTempComp.Name = "ChUseTempComp"
        Me.ChUseTempComp.Size = New System.Drawing.Size(128, 22)
        Me.ChUseTempComp.TabIndex = 61
        Me.ChUseTempComp.Text = "Use TempComp_"
        Me.ChUseTempComp.UseVisualStyleBackColor = True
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
        Me.cbxProbe.Location = New System.Drawing.Point(356, 7)
        Me.cbxProbe.Margin = New System.Windows.Forms.Padding(0, 6, 9, 3)
        Me.cbxProbe.Name = "cbxProbe"
        Me.cbxProbe.Size = New System.Drawing.Size(200, 26)
        Me.cbxProbe.TabIndex = 13
        '
        'DgvLengths
        '
        Me.DgvLengths.AllowUserToAddRows = False
        Me.DgvLengths.AllowUserToDeleteRows = False
        Me.DgvLengths.AllowUserToResizeColumns = False
        Me.DgvLengths.AllowUserToResizeRows = False
        Me.DgvLengths.BackgroundColor = System.Drawing.Color.White
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Open Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DgvLengths.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.DgvLengths.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.TlpFirst.SetColumnSpan(Me.DgvLengths, 4)
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopCenter
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Open Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DgvLengths.DefaultCellStyle = DataGridViewCellStyle3
        Me.DgvLengths.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DgvLengths.Location = New System.Drawing.Point(3, 271)
        Me.DgvLengths.Name = "DgvLengths"
        Me.DgvLengths.RowHeadersVisible = False
        Me.DgvLengths.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.TlpFirst.SetRowSpan(Me.DgvLengths, 2)
        Me.DgvLengths.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.DgvLengths.Size = New System.Drawing.Size(559, 78)
        Me.DgvLengths.TabIndex = 21
        '
        'ChRTFull
        '
        Me.ChRTFull.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ChRTFull.Font = New System.Drawing.Font("Open Sans", 9.75!)
        Me.ChRTFull.Location = New System.Drawing.Point(356, 356)
        Me.ChRTFull.Margin = New System.Windows.Forms.Padding(0, 3, 9, 3)
        Me.ChRTFull.Name = "ChRTFull"
        Me.ChRTFull.Size = New System.Drawing.Size(200, 29)
        Me.ChRTFull.TabIndex = 32
        Me.ChRTFull.Text = "Full coverage_"
        Me.ChRTFull.UseVisualStyleBackColor = True
        Me.ChRTFull.Visible = False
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
        Me.cbxTipSph.Location = New System.Drawing.Point(356, 81)
        Me.cbxTipSph.Margin = New System.Windows.Forms.Padding(0, 9, 9, 9)
        Me.cbxTipSph.Name = "cbxTipSph"
        Me.cbxTipSph.Size = New System.Drawing.Size(200, 26)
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
        Me.cbxTipGauge.Location = New System.Drawing.Point(356, 197)
        Me.cbxTipGauge.Margin = New System.Windows.Forms.Padding(0, 9, 9, 9)
        Me.cbxTipGauge.Name = "cbxTipGauge"
        Me.cbxTipGauge.Size = New System.Drawing.Size(200, 26)
        Me.cbxTipGauge.TabIndex = 30
        Me.cbxTipGauge.Visible = False
        '
        'ChUseRT
        '
        Me.ChUseRT.AutoSize = True
        Me.TlpFirst.SetColumnSpan(Me.ChUseRT, 3)
        Me.ChUseRT.Font = New System.Drawing.Font("Open Sans", 9.75!)
        Me.ChUseRT.Location = New System.Drawing.Point(15, 356)
        Me.ChUseRT.Margin = New System.Windows.Forms.Padding(15, 3, 3, 3)
        Me.ChUseRT.Name = "ChUseRT"
        Me.ChUseRT.Size = New System.Drawing.Size(106, 22)
        Me.ChUseRT.TabIndex = 31
        Me.ChUseRT.Text = "Rotary table_"
        Me.ChUseRT.UseVisualStyleBackColor = True
        '
        'ChUseP
        '
        Me.ChUseP.AutoSize = True
        Me.ChUseP.Font = New System.Drawing.Font("Open Sans", 9.75!)
        Me.ChUseP.ForeColor = System.Drawing.Color.White
        Me.ChUseP.Location = New System.Drawing.Point(15, 120)
        Me.ChUseP.Margin = New System.Windows.Forms.Padding(15, 3, 3, 3)
        Me.ChUseP.Name = "ChUseP"
        Me.ChUseP.Padding = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.ChUseP.Size = New System.Drawing.Size(96, 22)
        Me.ChUseP.TabIndex = 21
        Me.ChUseP.Text = "PFTU-Test_"
        Me.ChUseP.UseVisualStyleBackColor = True
        '
        'ChUseTHP
        '
        Me.ChUseTHP.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ChUseTHP.Font = New System.Drawing.Font("Open Sans", 9.75!)
        Me.ChUseTHP.Location = New System.Drawing.Point(356, 120)
        Me.ChUseTHP.Margin = New System.Windows.Forms.Padding(0, 3, 9, 3)
        Me.ChUseTHP.Name = "ChUseTHP"
        Me.ChUseTHP.Size = New System.Drawing.Size(200, 22)
        Me.ChUseTHP.TabIndex = 22
        Me.ChUseTHP.Text = "THP-Test_"
        Me.ChUseTHP.UseVisualStyleBackColor = True
        '
        'ChUseRONtSingle
        '
        Me.ChUseRONtSingle.AutoSize = True
        Me.TlpFirst.SetColumnSpan(Me.ChUseRONtSingle, 3)
        Me.ChUseRONtSingle.Font = New System.Drawing.Font("Open Sans", 9.75!)
        Me.ChUseRONtSingle.Location = New System.Drawing.Point(15, 155)
        Me.ChUseRONtSingle.Margin = New System.Windows.Forms.Padding(15, 3, 3, 3)
        Me.ChUseRONtSingle.Name = "ChUseRONtSingle"
        Me.ChUseRONtSingle.Padding = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.ChUseRONtSingle.Size = New System.Drawing.Size(149, 22)
        Me.ChUseRONtSingle.TabIndex = 23
        Me.ChUseRONtSingle.Text = "RONt-Single points_"
        Me.ChUseRONtSingle.UseVisualStyleBackColor = True
        '
        'ChUseGauge
        '
        Me.ChUseGauge.AutoSize = True
        Me.TlpFirst.SetColumnSpan(Me.ChUseGauge, 3)
        Me.ChUseGauge.Font = New System.Drawing.Font("Open Sans", 9.75!)
        Me.ChUseGauge.Location = New System.Drawing.Point(15, 236)
        Me.ChUseGauge.Margin = New System.Windows.Forms.Padding(15, 3, 3, 3)
        Me.ChUseGauge.Name = "ChUseGauge"
        Me.ChUseGauge.Padding = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.ChUseGauge.Size = New System.Drawing.Size(74, 22)
        Me.ChUseGauge.TabIndex = 25
        Me.ChUseGauge.Text = "Gauge_"
        Me.ChUseGauge.UseVisualStyleBackColor = True
        '
        'ChUseRONtScan
        '
        Me.ChUseRONtScan.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ChUseRONtScan.Font = New System.Drawing.Font("Open Sans", 9.75!)
        Me.ChUseRONtScan.Location = New System.Drawing.Point(356, 155)
        Me.ChUseRONtScan.Margin = New System.Windows.Forms.Padding(0, 3, 9, 3)
        Me.ChUseRONtScan.Name = "ChUseRONtScan"
        Me.ChUseRONtScan.Size = New System.Drawing.Size(200, 22)
        Me.ChUseRONtScan.TabIndex = 24
        Me.ChUseRONtScan.Text = "RONt-Scanning_"
        Me.ChUseRONtScan.UseVisualStyleBackColor = True
        '
        'ChManAlign
        '
        Me.ChManAlign.AutoSize = True
        Me.TlpFirst.SetColumnSpan(Me.ChManAlign, 2)
        Me.ChManAlign.Font = New System.Drawing.Font("Open Sans", 9.75!)
        Me.ChManAlign.Location = New System.Drawing.Point(575, 550)
        Me.ChManAlign.Margin = New System.Windows.Forms.Padding(9, 2, 2, 2)
        Me.ChManAlign.Name = "ChManAlign"
        Me.ChManAlign.Size = New System.Drawing.Size(237, 22)
        Me.ChManAlign.TabIndex = 62
        Me.ChManAlign.Text = "CMMCheck CSY manual alignment_"
        Me.ChManAlign.UseVisualStyleBackColor = True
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
        Me.EinstellungenMenu.Image = CType(resources.GetObject("EinstellungenMenu.Image"), System.Drawing.Image)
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
        Me.MessparamMenu.Image = CType(resources.GetObject("MessparamMenu.Image"), System.Drawing.Image)
        Me.MessparamMenu.Name = "MessparamMenu"
        Me.MessparamMenu.Size = New System.Drawing.Size(178, 22)
        Me.MessparamMenu.Text = "Messparameter_"
        '
        'HelpMenu
        '
        Me.HelpMenu.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(125, Byte), Integer))
        Me.HelpMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.LizenzinfoMenu, Me.InfoUeberMenu, Me.SeparatorHelp, Me.ManualMenu, Me.ReleaseNotesMenu, Me.IdeaCenterMenu})
        Me.HelpMenu.Font = New System.Drawing.Font("Open Sans", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HelpMenu.ForeColor = System.Drawing.Color.White
        Me.HelpMenu.Name = "HelpMenu"
        Me.HelpMenu.Size = New System.Drawing.Size(63, 26)
        Me.HelpMenu.Text = "Hilfe_"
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
        'SeparatorHelp
        '
        Me.SeparatorHelp.AutoSize = False
        Me.SeparatorHelp.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(125, Byte), Integer))
        Me.SeparatorHelp.Name = "SeparatorHelp"
        Me.SeparatorHelp.Size = New System.Drawing.Size(211, 1)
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
        'ReleaseNotesMenu
        '
        Me.ReleaseNotesMenu.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(125, Byte), Integer))
        Me.ReleaseNotesMenu.Font = New System.Drawing.Font("Open Sans", 9.75!)
        Me.ReleaseNotesMenu.ForeColor = System.Drawing.Color.White
        Me.ReleaseNotesMenu.Name = "ReleaseNotesMenu"
        Me.ReleaseNotesMenu.Size = New System.Drawing.Size(214, 22)
        Me.ReleaseNotesMenu.Text = "Release notes"
        '
        'IdeaCenterMenu
        '
        Me.IdeaCenterMenu.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(125, Byte), Integer))
        Me.IdeaCenterMenu.Font = New System.Drawing.Font("Open Sans", 9.75!)
        Me.IdeaCenterMenu.ForeColor = System.Drawing.Color.White
        Me.IdeaCenterMenu.Name = "IdeaCenterMenu"
        Me.IdeaCenterMenu.Size = New System.Drawing.Size(214, 22)
        Me.IdeaCenterMenu.Text = "Idea center"
        '
        'MenuLeiste
        '
        Me.MenuLeiste.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(125, Byte), Integer))
        Me.MenuLeiste.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.MenuLeiste.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MenuLeiste.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DateiMenu, Me.ExtrasMenu, Me.HelpMenu})
        Me.MenuLeiste.Location = New System.Drawing.Point(1, 1)
        Me.MenuLeiste.Name = "MenuLeiste"
        Me.MenuLeiste.Padding = New System.Windows.Forms.Padding(0)
        Me.MenuLeiste.Size = New System.Drawing.Size(1109, 26)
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
        Me.btnMeas.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnMeas.AutoSize = True
        Me.btnMeas.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(98, Byte), Integer), CType(CType(156, Byte), Integer), CType(CType(86, Byte), Integer))
        Me.btnMeas.FlatAppearance.BorderSize = 2
        Me.btnMeas.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMeas.Font = New System.Drawing.Font("Open Sans Semibold", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMeas.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnMeas.Location = New System.Drawing.Point(920, 623)
        Me.btnMeas.Margin = New System.Windows.Forms.Padding(9)
        Me.btnMeas.Name = "btnMeas"
        Me.btnMeas.Size = New System.Drawing.Size(162, 33)
        Me.btnMeas.TabIndex = 101
        Me.btnMeas.Text = "Start measurement_"
        Me.btnMeas.UseVisualStyleBackColor = True
        '
        'CbArtType
        '
        Me.CbArtType.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CbArtType.BackColor = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(83, Byte), Integer), CType(CType(90, Byte), Integer))
        Me.CbArtType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CbArtType.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CbArtType.Font = New System.Drawing.Font("Open Sans", 9.75!)
        Me.CbArtType.ForeColor = System.Drawing.Color.White
        Me.CbArtType.FormattingEnabled = True
        Me.CbArtType.Location = New System.Drawing.Point(881, 7)
        Me.CbArtType.Margin = New System.Windows.Forms.Padding(0, 6, 9, 3)
        Me.CbArtType.Name = "CbArtType"
        Me.CbArtType.Size = New System.Drawing.Size(201, 26)
        Me.CbArtType.TabIndex = 58
        '
        'CbArtName
        '
        Me.CbArtName.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CbArtName.BackColor = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(83, Byte), Integer), CType(CType(90, Byte), Integer))
        Me.CbArtName.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CbArtName.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CbArtName.Font = New System.Drawing.Font("Open Sans", 9.75!)
        Me.CbArtName.ForeColor = System.Drawing.Color.White
        Me.CbArtName.FormattingEnabled = True
        Me.CbArtName.Location = New System.Drawing.Point(881, 39)
        Me.CbArtName.Margin = New System.Windows.Forms.Padding(0, 3, 9, 3)
        Me.CbArtName.Name = "CbArtName"
        Me.CbArtName.Size = New System.Drawing.Size(201, 26)
        Me.CbArtName.TabIndex = 57
        '
        'LblArtefactName
        '
        Me.LblArtefactName.AutoSize = True
        Me.LblArtefactName.Font = New System.Drawing.Font("Open Sans", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblArtefactName.Location = New System.Drawing.Point(575, 39)
        Me.LblArtefactName.Margin = New System.Windows.Forms.Padding(9, 3, 3, 3)
        Me.LblArtefactName.Name = "LblArtefactName"
        Me.LblArtefactName.Size = New System.Drawing.Size(53, 18)
        Me.LblArtefactName.TabIndex = 56
        Me.LblArtefactName.Text = "Name_"
        '
        'LblArtefactType
        '
        Me.LblArtefactType.AutoSize = True
        Me.LblArtefactType.Font = New System.Drawing.Font("Open Sans", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblArtefactType.Location = New System.Drawing.Point(575, 7)
        Me.LblArtefactType.Margin = New System.Windows.Forms.Padding(9, 6, 3, 3)
        Me.LblArtefactType.Name = "LblArtefactType"
        Me.LblArtefactType.Size = New System.Drawing.Size(44, 18)
        Me.LblArtefactType.TabIndex = 56
        Me.LblArtefactType.Text = "Type_"
        '
        'lblArtOrientation
        '
        Me.lblArtOrientation.AutoSize = True
        Me.lblArtOrientation.Font = New System.Drawing.Font("Open Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblArtOrientation.Location = New System.Drawing.Point(575, 84)
        Me.lblArtOrientation.Margin = New System.Windows.Forms.Padding(9, 12, 9, 9)
        Me.lblArtOrientation.Name = "lblArtOrientation"
        Me.lblArtOrientation.Size = New System.Drawing.Size(164, 18)
        Me.lblArtOrientation.TabIndex = 58
        Me.lblArtOrientation.Text = "Orientation of the artefact"
        '
        'cbxArtOrientation
        '
        Me.cbxArtOrientation.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbxArtOrientation.BackColor = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(83, Byte), Integer), CType(CType(90, Byte), Integer))
        Me.cbxArtOrientation.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxArtOrientation.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cbxArtOrientation.Font = New System.Drawing.Font("Open Sans", 9.75!)
        Me.cbxArtOrientation.ForeColor = System.Drawing.Color.White
        Me.cbxArtOrientation.FormattingEnabled = True
        Me.cbxArtOrientation.Items.AddRange(New Object() {"X-axis", "Y-axis", "Z-axis", "XY-plane", "XZ-plane", "YZ-plane", "Space-0", "Space-1", "Space-2", "Space-3", "Rotary-Table"})
        Me.cbxArtOrientation.Location = New System.Drawing.Point(881, 81)
        Me.cbxArtOrientation.Margin = New System.Windows.Forms.Padding(0, 9, 9, 9)
        Me.cbxArtOrientation.Name = "cbxArtOrientation"
        Me.cbxArtOrientation.Size = New System.Drawing.Size(201, 26)
        Me.cbxArtOrientation.TabIndex = 59
        '
        'lblMpNom
        '
        Me.lblMpNom.AutoSize = True
        Me.TlpFirst.SetColumnSpan(Me.lblMpNom, 3)
        Me.lblMpNom.Font = New System.Drawing.Font("Open Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMpNom.Location = New System.Drawing.Point(27, 426)
        Me.lblMpNom.Margin = New System.Windows.Forms.Padding(27, 3, 3, 3)
        Me.lblMpNom.Name = "lblMpNom"
        Me.lblMpNom.Size = New System.Drawing.Size(119, 18)
        Me.lblMpNom.TabIndex = 36
        Me.lblMpNom.Text = "Sphere diameter__"
        '
        'tboxMpNom
        '
        Me.tboxMpNom.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tboxMpNom.BackColor = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(83, Byte), Integer), CType(CType(90, Byte), Integer))
        Me.tboxMpNom.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tboxMpNom.Font = New System.Drawing.Font("Open Sans", 9.75!)
        Me.tboxMpNom.ForeColor = System.Drawing.Color.White
        Me.tboxMpNom.Location = New System.Drawing.Point(356, 426)
        Me.tboxMpNom.Margin = New System.Windows.Forms.Padding(0, 3, 9, 3)
        Me.tboxMpNom.Name = "tboxMpNom"
        Me.tboxMpNom.Size = New System.Drawing.Size(200, 25)
        Me.tboxMpNom.TabIndex = 41
        Me.tboxMpNom.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cbxTip5
        '
        Me.cbxTip5.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbxTip5.BackColor = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(83, Byte), Integer), CType(CType(90, Byte), Integer))
        Me.cbxTip5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxTip5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cbxTip5.Font = New System.Drawing.Font("Open Sans", 9.75!)
        Me.cbxTip5.ForeColor = System.Drawing.Color.White
        Me.cbxTip5.FormattingEnabled = True
        Me.cbxTip5.Location = New System.Drawing.Point(356, 581)
        Me.cbxTip5.Margin = New System.Windows.Forms.Padding(0, 3, 9, 0)
        Me.cbxTip5.Name = "cbxTip5"
        Me.cbxTip5.Size = New System.Drawing.Size(200, 26)
        Me.cbxTip5.TabIndex = 45
        '
        'cbxTip4
        '
        Me.cbxTip4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbxTip4.BackColor = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(83, Byte), Integer), CType(CType(90, Byte), Integer))
        Me.cbxTip4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxTip4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cbxTip4.Font = New System.Drawing.Font("Open Sans", 9.75!)
        Me.cbxTip4.ForeColor = System.Drawing.Color.White
        Me.cbxTip4.FormattingEnabled = True
        Me.cbxTip4.Location = New System.Drawing.Point(356, 551)
        Me.cbxTip4.Margin = New System.Windows.Forms.Padding(0, 3, 9, 0)
        Me.cbxTip4.Name = "cbxTip4"
        Me.cbxTip4.Size = New System.Drawing.Size(200, 26)
        Me.cbxTip4.TabIndex = 44
        '
        'cbxTip3
        '
        Me.cbxTip3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbxTip3.BackColor = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(83, Byte), Integer), CType(CType(90, Byte), Integer))
        Me.cbxTip3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxTip3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cbxTip3.Font = New System.Drawing.Font("Open Sans", 9.75!)
        Me.cbxTip3.ForeColor = System.Drawing.Color.White
        Me.cbxTip3.FormattingEnabled = True
        Me.cbxTip3.Location = New System.Drawing.Point(356, 521)
        Me.cbxTip3.Margin = New System.Windows.Forms.Padding(0, 3, 9, 0)
        Me.cbxTip3.Name = "cbxTip3"
        Me.cbxTip3.Size = New System.Drawing.Size(200, 26)
        Me.cbxTip3.TabIndex = 43
        '
        'cbxTip2
        '
        Me.cbxTip2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbxTip2.BackColor = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(83, Byte), Integer), CType(CType(90, Byte), Integer))
        Me.cbxTip2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxTip2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cbxTip2.Font = New System.Drawing.Font("Open Sans", 9.75!)
        Me.cbxTip2.ForeColor = System.Drawing.Color.White
        Me.cbxTip2.FormattingEnabled = True
        Me.cbxTip2.Location = New System.Drawing.Point(356, 491)
        Me.cbxTip2.Margin = New System.Windows.Forms.Padding(0, 3, 9, 0)
        Me.cbxTip2.Name = "cbxTip2"
        Me.cbxTip2.Size = New System.Drawing.Size(200, 26)
        Me.cbxTip2.TabIndex = 42
        '
        'cbxTip1
        '
        Me.cbxTip1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbxTip1.BackColor = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(83, Byte), Integer), CType(CType(90, Byte), Integer))
        Me.cbxTip1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxTip1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cbxTip1.Font = New System.Drawing.Font("Open Sans", 9.75!)
        Me.cbxTip1.ForeColor = System.Drawing.Color.White
        Me.cbxTip1.FormattingEnabled = True
        Me.cbxTip1.Location = New System.Drawing.Point(356, 461)
        Me.cbxTip1.Margin = New System.Windows.Forms.Padding(0, 3, 9, 0)
        Me.cbxTip1.Name = "cbxTip1"
        Me.cbxTip1.Size = New System.Drawing.Size(200, 26)
        Me.cbxTip1.TabIndex = 41
        '
        'lblTipGauge
        '
        Me.lblTipGauge.AutoSize = True
        Me.TlpFirst.SetColumnSpan(Me.lblTipGauge, 3)
        Me.lblTipGauge.Font = New System.Drawing.Font("Open Sans", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTipGauge.Location = New System.Drawing.Point(6, 200)
        Me.lblTipGauge.Margin = New System.Windows.Forms.Padding(6, 12, 9, 9)
        Me.lblTipGauge.Name = "lblTipGauge"
        Me.lblTipGauge.Size = New System.Drawing.Size(82, 18)
        Me.lblTipGauge.TabIndex = 20
        Me.lblTipGauge.Text = "Probe tip 2_"
        '
        'lblTipSph
        '
        Me.lblTipSph.AutoSize = True
        Me.TlpFirst.SetColumnSpan(Me.lblTipSph, 3)
        Me.lblTipSph.Font = New System.Drawing.Font("Open Sans", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTipSph.Location = New System.Drawing.Point(6, 84)
        Me.lblTipSph.Margin = New System.Windows.Forms.Padding(6, 12, 9, 9)
        Me.lblTipSph.Name = "lblTipSph"
        Me.lblTipSph.Size = New System.Drawing.Size(82, 18)
        Me.lblTipSph.TabIndex = 20
        Me.lblTipSph.Text = "Probe tip 1_"
        '
        'ChUseMP
        '
        Me.ChUseMP.AutoSize = True
        Me.TlpFirst.SetColumnSpan(Me.ChUseMP, 3)
        Me.ChUseMP.Font = New System.Drawing.Font("Open Sans", 9.75!)
        Me.ChUseMP.Location = New System.Drawing.Point(15, 391)
        Me.ChUseMP.Margin = New System.Windows.Forms.Padding(15, 3, 3, 3)
        Me.ChUseMP.Name = "ChUseMP"
        Me.ChUseMP.Size = New System.Drawing.Size(82, 22)
        Me.ChUseMP.TabIndex = 33
        Me.ChUseMP.Text = "MP-Test_"
        Me.ChUseMP.UseVisualStyleBackColor = True
        '
        'ChUseToolCh
        '
        Me.ChUseToolCh.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ChUseToolCh.Font = New System.Drawing.Font("Open Sans", 9.75!)
        Me.ChUseToolCh.Location = New System.Drawing.Point(356, 391)
        Me.ChUseToolCh.Margin = New System.Windows.Forms.Padding(0, 3, 9, 3)
        Me.ChUseToolCh.Name = "ChUseToolCh"
        Me.ChUseToolCh.Size = New System.Drawing.Size(200, 29)
        Me.ChUseToolCh.TabIndex = 34
        Me.ChUseToolCh.Text = "With toolchanger_"
        Me.ChUseToolCh.UseVisualStyleBackColor = True
        '
        'BtRefreshProbes
        '
        Me.BtRefreshProbes.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtRefreshProbes.BackColor = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(83, Byte), Integer), CType(CType(90, Byte), Integer))
        Me.BtRefreshProbes.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtRefreshProbes.ForeColor = System.Drawing.Color.White
        Me.BtRefreshProbes.Location = New System.Drawing.Point(356, 39)
        Me.BtRefreshProbes.Margin = New System.Windows.Forms.Padding(0, 3, 9, 3)
        Me.BtRefreshProbes.Name = "BtRefreshProbes"
        Me.BtRefreshProbes.Size = New System.Drawing.Size(200, 26)
        Me.BtRefreshProbes.TabIndex = 14
        Me.BtRefreshProbes.Text = "Refresh probes_"
        Me.BtRefreshProbes.UseVisualStyleBackColor = False
        '
        'lblProbeName
        '
        Me.lblProbeName.AutoSize = True
        Me.lblProbeName.Font = New System.Drawing.Font("Open Sans", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProbeName.Location = New System.Drawing.Point(6, 7)
        Me.lblProbeName.Margin = New System.Windows.Forms.Padding(6, 6, 3, 3)
        Me.lblProbeName.Name = "lblProbeName"
        Me.lblProbeName.Size = New System.Drawing.Size(92, 18)
        Me.lblProbeName.TabIndex = 10
        Me.lblProbeName.Text = "Probe name_"
        '
        'TlpFirst
        '
        Me.TlpFirst.ColumnCount = 7
        Me.TlpFirst.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TlpFirst.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 40.0!))
        Me.TlpFirst.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.TlpFirst.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TlpFirst.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 1.0!))
        Me.TlpFirst.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 30.0!))
        Me.TlpFirst.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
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
        Me.TlpFirst.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TlpFirst.Location = New System.Drawing.Point(9, 40)
        Me.TlpFirst.Name = "TlpFirst"
        Me.TlpFirst.RowCount = 23
        Me.TlpFirst.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 1.0!))
        Me.TlpFirst.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.TlpFirst.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.TlpFirst.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 1.0!))
        Me.TlpFirst.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 45.0!))
        Me.TlpFirst.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.TlpFirst.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.TlpFirst.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 1.0!))
        Me.TlpFirst.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 45.0!))
        Me.TlpFirst.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.TlpFirst.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TlpFirst.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TlpFirst.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 1.0!))
        Me.TlpFirst.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.TlpFirst.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.TlpFirst.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.TlpFirst.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TlpFirst.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TlpFirst.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TlpFirst.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TlpFirst.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.TlpFirst.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 1.0!))
        Me.TlpFirst.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TlpFirst.Size = New System.Drawing.Size(1091, 665)
        Me.TlpFirst.TabIndex = 1
        '
        'LineSphRing
        '
        Me.LineSphRing.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(151, Byte), Integer), CType(CType(186, Byte), Integer))
        Me.TlpFirst.SetColumnSpan(Me.LineSphRing, 7)
        Me.LineSphRing.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LineSphRing.Location = New System.Drawing.Point(0, 71)
        Me.LineSphRing.Margin = New System.Windows.Forms.Padding(0)
        Me.LineSphRing.Name = "LineSphRing"
        Me.LineSphRing.Size = New System.Drawing.Size(1091, 1)
        Me.LineSphRing.TabIndex = 103
        Me.LineSphRing.TabStop = False
        '
        'LineRT
        '
        Me.LineRT.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(151, Byte), Integer), CType(CType(186, Byte), Integer))
        Me.TlpFirst.SetColumnSpan(Me.LineRT, 4)
        Me.LineRT.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LineRT.Location = New System.Drawing.Point(0, 352)
        Me.LineRT.Margin = New System.Windows.Forms.Padding(0)
        Me.LineRT.Name = "LineRT"
        Me.LineRT.Size = New System.Drawing.Size(565, 1)
        Me.LineRT.TabIndex = 103
        Me.LineRT.TabStop = False
        '
        'LineGauge
        '
        Me.LineGauge.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(151, Byte), Integer), CType(CType(186, Byte), Integer))
        Me.TlpFirst.SetColumnSpan(Me.LineGauge, 4)
        Me.LineGauge.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LineGauge.Location = New System.Drawing.Point(0, 187)
        Me.LineGauge.Margin = New System.Windows.Forms.Padding(0)
        Me.LineGauge.Name = "LineGauge"
        Me.LineGauge.Size = New System.Drawing.Size(565, 1)
        Me.LineGauge.TabIndex = 103
        Me.LineGauge.TabStop = False
        '
        'LineMidleVert2
        '
        Me.LineMidleVert2.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(151, Byte), Integer), CType(CType(186, Byte), Integer))
        Me.LineMidleVert2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LineMidleVert2.Location = New System.Drawing.Point(565, 72)
        Me.LineMidleVert2.Margin = New System.Windows.Forms.Padding(0)
        Me.LineMidleVert2.Name = "LineMidleVert2"
        Me.TlpFirst.SetRowSpan(Me.LineMidleVert2, 17)
        Me.LineMidleVert2.Size = New System.Drawing.Size(1, 541)
        Me.LineMidleVert2.TabIndex = 104
        Me.LineMidleVert2.TabStop = False
        '
        'LineBottom
        '
        Me.LineBottom.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(151, Byte), Integer), CType(CType(186, Byte), Integer))
        Me.TlpFirst.SetColumnSpan(Me.LineBottom, 7)
        Me.LineBottom.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LineBottom.Location = New System.Drawing.Point(0, 613)
        Me.LineBottom.Margin = New System.Windows.Forms.Padding(0)
        Me.LineBottom.Name = "LineBottom"
        Me.LineBottom.Size = New System.Drawing.Size(1091, 1)
        Me.LineBottom.TabIndex = 105
        Me.LineBottom.TabStop = False
        '
        'LineMidleVert1
        '
        Me.LineMidleVert1.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(151, Byte), Integer), CType(CType(186, Byte), Integer))
        Me.LineMidleVert1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LineMidleVert1.Location = New System.Drawing.Point(565, 1)
        Me.LineMidleVert1.Margin = New System.Windows.Forms.Padding(0)
        Me.LineMidleVert1.Name = "LineMidleVert1"
        Me.TlpFirst.SetRowSpan(Me.LineMidleVert1, 2)
        Me.LineMidleVert1.Size = New System.Drawing.Size(1, 70)
        Me.LineMidleVert1.TabIndex = 106
        Me.LineMidleVert1.TabStop = False
        '
        'LineTop
        '
        Me.LineTop.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(151, Byte), Integer), CType(CType(186, Byte), Integer))
        Me.TlpFirst.SetColumnSpan(Me.LineTop, 7)
        Me.LineTop.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LineTop.Location = New System.Drawing.Point(0, 0)
        Me.LineTop.Margin = New System.Windows.Forms.Padding(0)
        Me.LineTop.Name = "LineTop"
        Me.LineTop.Size = New System.Drawing.Size(1091, 1)
        Me.LineTop.TabIndex = 2
        Me.LineTop.TabStop = False
        '
        'LblMPTips
        '
        Me.LblMPTips.AutoSize = True
        Me.TlpFirst.SetColumnSpan(Me.LblMPTips, 3)
        Me.LblMPTips.Font = New System.Drawing.Font("Open Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblMPTips.Location = New System.Drawing.Point(27, 461)
        Me.LblMPTips.Margin = New System.Windows.Forms.Padding(27, 3, 3, 3)
        Me.LblMPTips.Name = "LblMPTips"
        Me.LblMPTips.Size = New System.Drawing.Size(137, 18)
        Me.LblMPTips.TabIndex = 20
        Me.LblMPTips.Text = "Multiprobe Tips (1-5)_"
        '
        'ChZeroFirst
        '
        Me.ChZeroFirst.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ChZeroFirst.Font = New System.Drawing.Font("Open Sans", 9.75!)
        Me.ChZeroFirst.Location = New System.Drawing.Point(356, 236)
        Me.ChZeroFirst.Margin = New System.Windows.Forms.Padding(0, 3, 9, 3)
        Me.ChZeroFirst.Name = "ChZeroFirst"
        Me.ChZeroFirst.Size = New System.Drawing.Size(200, 22)
        Me.ChZeroFirst.TabIndex = 28
        Me.ChZeroFirst.Text = "Always measure ""0"" at first_"
        Me.ChZeroFirst.UseVisualStyleBackColor = True
        '
        'PicArtOrientation
        '
        Me.TlpFirst.SetColumnSpan(Me.PicArtOrientation, 2)
        Me.PicArtOrientation.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PicArtOrientation.Location = New System.Drawing.Point(575, 126)
        Me.PicArtOrientation.Margin = New System.Windows.Forms.Padding(9)
        Me.PicArtOrientation.Name = "PicArtOrientation"
        Me.PicArtOrientation.Padding = New System.Windows.Forms.Padding(3)
        Me.TlpFirst.SetRowSpan(Me.PicArtOrientation, 12)
        Me.PicArtOrientation.Size = New System.Drawing.Size(507, 353)
        Me.PicArtOrientation.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PicArtOrientation.TabIndex = 2
        Me.PicArtOrientation.TabStop = False
        '
        'ChbSensorScan
        '
        Me.ChbSensorScan.AutoSize = True
        Me.TlpFirst.SetColumnSpan(Me.ChbSensorScan, 3)
        Me.ChbSensorScan.Font = New System.Drawing.Font("Open Sans", 9.75!)
        Me.ChbSensorScan.Location = New System.Drawing.Point(18, 39)
        Me.ChbSensorScan.Margin = New System.Windows.Forms.Padding(18, 3, 3, 3)
        Me.ChbSensorScan.MaximumSize = New System.Drawing.Size(347, 0)
        Me.ChbSensorScan.Name = "ChbSensorScan"
        Me.ChbSensorScan.Size = New System.Drawing.Size(131, 22)
        Me.ChbSensorScan.TabIndex = 107
        Me.ChbSensorScan.Text = "Scanning Sensor_"
        Me.ChbSensorScan.UseVisualStyleBackColor = True
        '
        'LblSphRight
        '
        Me.LblSphRight.AutoSize = True
        Me.LblSphRight.Font = New System.Drawing.Font("Open Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblSphRight.Location = New System.Drawing.Point(253, 123)
        Me.LblSphRight.Margin = New System.Windows.Forms.Padding(3, 6, 3, 3)
        Me.LblSphRight.Name = "LblSphRight"
        Me.LblSphRight.Size = New System.Drawing.Size(37, 18)
        Me.LblSphRight.TabIndex = 36
        Me.LblSphRight.Text = "Left_"
        Me.LblSphRight.Visible = False
        '
        'TogSphRight
        '
        Me.TogSphRight.AutoSize = True
        Me.TogSphRight.DisabledColor = System.Drawing.Color.FromArgb(CType(CType(20, Byte), Integer), CType(CType(35, Byte), Integer), CType(CType(45, Byte), Integer))
        Me.TogSphRight.Location = New System.Drawing.Point(211, 123)
        Me.TogSphRight.Margin = New System.Windows.Forms.Padding(1, 6, 1, 1)
        Me.TogSphRight.MinimumSize = New System.Drawing.Size(36, 18)
        Me.TogSphRight.Name = "TogSphRight"
        Me.TogSphRight.OffBackColor = System.Drawing.Color.FromArgb(CType(CType(44, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(124, Byte), Integer))
        Me.TogSphRight.OffToggleColor = System.Drawing.Color.White
        Me.TogSphRight.OnBackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(151, Byte), Integer), CType(CType(186, Byte), Integer))
        Me.TogSphRight.OnToggleColor = System.Drawing.Color.White
        Me.TogSphRight.Size = New System.Drawing.Size(36, 18)
        Me.TogSphRight.SolidStyle = False
        Me.TogSphRight.TabIndex = 108
        Me.TogSphRight.UseVisualStyleBackColor = True
        Me.TogSphRight.Visible = False
        '
        'TlpUpdate
        '
        Me.TlpUpdate.ColumnCount = 3
        Me.TlpFirst.SetColumnSpan(Me.TlpUpdate, 6)
        Me.TlpUpdate.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TlpUpdate.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TlpUpdate.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TlpUpdate.Controls.Add(Me.BtClose, 2, 0)
        Me.TlpUpdate.Controls.Add(Me.BtDownload, 1, 0)
        Me.TlpUpdate.Controls.Add(Me.LbUpdate, 0, 0)
        Me.TlpUpdate.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TlpUpdate.Location = New System.Drawing.Point(3, 617)
        Me.TlpUpdate.Name = "TlpUpdate"
        Me.TlpUpdate.RowCount = 1
        Me.TlpUpdate.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TlpUpdate.Size = New System.Drawing.Size(875, 45)
        Me.TlpUpdate.TabIndex = 109
        Me.TlpUpdate.Visible = False
        '
        'BtClose
        '
        Me.BtClose.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BtClose.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(151, Byte), Integer), CType(CType(186, Byte), Integer))
        Me.BtClose.FlatAppearance.BorderSize = 0
        Me.BtClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtClose.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtClose.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtClose.Location = New System.Drawing.Point(286, 12)
        Me.BtClose.Margin = New System.Windows.Forms.Padding(6, 12, 12, 12)
        Me.BtClose.Name = "BtClose"
        Me.BtClose.Size = New System.Drawing.Size(16, 21)
        Me.BtClose.TabIndex = 37
        Me.BtClose.TabStop = False
        Me.BtClose.Text = "x"
        Me.BtClose.UseCompatibleTextRendering = True
        Me.BtClose.UseVisualStyleBackColor = True
        '
        'BtDownload
        '
        Me.BtDownload.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BtDownload.AutoSize = True
        Me.BtDownload.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BtDownload.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(151, Byte), Integer), CType(CType(186, Byte), Integer))
        Me.BtDownload.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtDownload.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtDownload.Location = New System.Drawing.Point(193, 5)
        Me.BtDownload.Margin = New System.Windows.Forms.Padding(6, 5, 6, 5)
        Me.BtDownload.Name = "BtDownload"
        Me.BtDownload.Size = New System.Drawing.Size(81, 35)
        Me.BtDownload.TabIndex = 36
        Me.BtDownload.TabStop = False
        Me.BtDownload.Text = "Download"
        Me.BtDownload.UseVisualStyleBackColor = True
        '
        'LbUpdate
        '
        Me.LbUpdate.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LbUpdate.AutoSize = True
        Me.LbUpdate.Font = New System.Drawing.Font("Open Sans", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle))
        Me.LbUpdate.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LbUpdate.Location = New System.Drawing.Point(3, 3)
        Me.LbUpdate.Margin = New System.Windows.Forms.Padding(3)
        Me.LbUpdate.Name = "LbUpdate"
        Me.LbUpdate.Size = New System.Drawing.Size(181, 39)
        Me.LbUpdate.TabIndex = 2
        Me.LbUpdate.Text = "New version {0} is available!"
        Me.LbUpdate.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.TlpFirst)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(1, 1)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(9, 35, 9, 9)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Padding = New System.Windows.Forms.Padding(9, 40, 9, 9)
        Me.Panel1.Size = New System.Drawing.Size(1109, 714)
        Me.Panel1.TabIndex = 104
        '
        'FrmFirst
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 18.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(19, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(53, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1111, 716)
        Me.Controls.Add(Me.MenuLeiste)
        Me.Controls.Add(Me.Panel1)
        Me.Font = New System.Drawing.Font("Open Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.White
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MinimumSize = New System.Drawing.Size(1127, 755)
        Me.Name = "FrmFirst"
        Me.Padding = New System.Windows.Forms.Padding(1)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Haupt"
        CType(Me.DgvLengths, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MenuLeiste.ResumeLayout(False)
        Me.MenuLeiste.PerformLayout()
        Me.TlpFirst.ResumeLayout(False)
        Me.TlpFirst.PerformLayout()
        CType(Me.LineSphRing, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LineRT, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LineGauge, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LineMidleVert2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LineBottom, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LineMidleVert1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LineTop, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicArtOrientation, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TlpUpdate.ResumeLayout(False)
        Me.TlpUpdate.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
