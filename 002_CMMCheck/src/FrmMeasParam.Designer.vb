<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FrmMeasParam
    Inherits System.Windows.Forms.Form


    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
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

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmMeasParam))
        unitScanFlt = New Label()
        unitDensity = New Label()
        unitScanSpd = New Label()
        unitPrehit = New Label()
        unitMeasSpd = New Label()
        unitMoveSpd = New Label()
        tboxPrehit = New TextBox()
        lblPrehit = New Label()
        tboxDensity = New TextBox()
        lblDensity = New Label()
        cbxScanFlt = New ComboBox()
        lblScanFlt = New Label()
        tboxScanSpd = New TextBox()
        lblScanSpd = New Label()
        tboxMeasSpd = New TextBox()
        lblMeasSpd = New Label()
        tboxMoveSpd = New TextBox()
        lblMoveSpd = New Label()
        butOK = New Button()
        panMeasParam = New Panel()
        ToggleFly = New CustControl.CustomToggleButton()
        LblFlyState = New Label()
        LblFly = New Label()
        butCancel = New Button()
        panMeasParam.SuspendLayout()
        SuspendLayout()
        ' 
        ' unitScanFlt
        ' 
        unitScanFlt.AutoSize = True
        unitScanFlt.Font = New Font("Open Sans", 9.75F)
        unitScanFlt.Location = New Point(458, 179)
        unitScanFlt.Name = "unitScanFlt"
        unitScanFlt.Size = New Size(35, 18)
        unitScanFlt.TabIndex = 0
        unitScanFlt.Text = "upr_"
        ' 
        ' unitDensity
        ' 
        unitDensity.AutoSize = True
        unitDensity.Font = New Font("Open Sans", 9.75F)
        unitDensity.Location = New Point(458, 147)
        unitDensity.Name = "unitDensity"
        unitDensity.Size = New Size(62, 18)
        unitDensity.TabIndex = 0
        unitDensity.Text = "pts/mm_"
        ' 
        ' unitScanSpd
        ' 
        unitScanSpd.AutoSize = True
        unitScanSpd.Font = New Font("Open Sans", 9.75F)
        unitScanSpd.Location = New Point(458, 116)
        unitScanSpd.Name = "unitScanSpd"
        unitScanSpd.Size = New Size(49, 18)
        unitScanSpd.TabIndex = 0
        unitScanSpd.Text = "mm/s_"
        ' 
        ' unitPrehit
        ' 
        unitPrehit.AutoSize = True
        unitPrehit.Font = New Font("Open Sans", 9.75F)
        unitPrehit.Location = New Point(458, 85)
        unitPrehit.Name = "unitPrehit"
        unitPrehit.Size = New Size(38, 18)
        unitPrehit.TabIndex = 0
        unitPrehit.Text = "mm_"
        ' 
        ' unitMeasSpd
        ' 
        unitMeasSpd.AutoSize = True
        unitMeasSpd.Font = New Font("Open Sans", 9.75F)
        unitMeasSpd.Location = New Point(458, 54)
        unitMeasSpd.Name = "unitMeasSpd"
        unitMeasSpd.Size = New Size(49, 18)
        unitMeasSpd.TabIndex = 0
        unitMeasSpd.Text = "mm/s_"
        ' 
        ' unitMoveSpd
        ' 
        unitMoveSpd.AutoSize = True
        unitMoveSpd.Font = New Font("Open Sans", 9.75F)
        unitMoveSpd.Location = New Point(458, 23)
        unitMoveSpd.Name = "unitMoveSpd"
        unitMoveSpd.Size = New Size(49, 18)
        unitMoveSpd.TabIndex = 0
        unitMoveSpd.Text = "mm/s_"
        ' 
        ' tboxPrehit
        ' 
        tboxPrehit.BackColor = Color.FromArgb(CByte(63), CByte(83), CByte(90))
        tboxPrehit.BorderStyle = BorderStyle.FixedSingle
        tboxPrehit.Font = New Font("Open Sans", 9.75F)
        tboxPrehit.ForeColor = Color.White
        tboxPrehit.Location = New Point(382, 83)
        tboxPrehit.Name = "tboxPrehit"
        tboxPrehit.Size = New Size(70, 25)
        tboxPrehit.TabIndex = 3
        tboxPrehit.TextAlign = HorizontalAlignment.Right
        ' 
        ' lblPrehit
        ' 
        lblPrehit.AutoSize = True
        lblPrehit.Font = New Font("Open Sans", 9.75F)
        lblPrehit.Location = New Point(11, 85)
        lblPrehit.Margin = New Padding(9)
        lblPrehit.MaximumSize = New Size(300, 0)
        lblPrehit.MinimumSize = New Size(300, 0)
        lblPrehit.Name = "lblPrehit"
        lblPrehit.Size = New Size(300, 18)
        lblPrehit.TabIndex = 0
        lblPrehit.Text = "Prehit_"
        ' 
        ' tboxDensity
        ' 
        tboxDensity.BackColor = Color.FromArgb(CByte(63), CByte(83), CByte(90))
        tboxDensity.BorderStyle = BorderStyle.FixedSingle
        tboxDensity.Font = New Font("Open Sans", 9.75F)
        tboxDensity.ForeColor = Color.White
        tboxDensity.Location = New Point(382, 145)
        tboxDensity.Name = "tboxDensity"
        tboxDensity.Size = New Size(70, 25)
        tboxDensity.TabIndex = 5
        tboxDensity.TextAlign = HorizontalAlignment.Right
        ' 
        ' lblDensity
        ' 
        lblDensity.AutoSize = True
        lblDensity.Font = New Font("Open Sans", 9.75F)
        lblDensity.Location = New Point(11, 147)
        lblDensity.Margin = New Padding(9)
        lblDensity.MaximumSize = New Size(300, 0)
        lblDensity.MinimumSize = New Size(300, 0)
        lblDensity.Name = "lblDensity"
        lblDensity.Size = New Size(300, 18)
        lblDensity.TabIndex = 0
        lblDensity.Text = "Density points_"
        ' 
        ' cbxScanFlt
        ' 
        cbxScanFlt.BackColor = Color.FromArgb(CByte(63), CByte(83), CByte(90))
        cbxScanFlt.FlatStyle = FlatStyle.Flat
        cbxScanFlt.Font = New Font("Open Sans", 9.75F)
        cbxScanFlt.ForeColor = Color.White
        cbxScanFlt.FormattingEnabled = True
        cbxScanFlt.Items.AddRange(New Object() {"15", "50", "150"})
        cbxScanFlt.Location = New Point(382, 176)
        cbxScanFlt.Name = "cbxScanFlt"
        cbxScanFlt.Size = New Size(70, 26)
        cbxScanFlt.TabIndex = 6
        ' 
        ' lblScanFlt
        ' 
        lblScanFlt.AutoSize = True
        lblScanFlt.Font = New Font("Open Sans", 9.75F)
        lblScanFlt.Location = New Point(11, 179)
        lblScanFlt.Margin = New Padding(9)
        lblScanFlt.MaximumSize = New Size(300, 0)
        lblScanFlt.MinimumSize = New Size(300, 0)
        lblScanFlt.Name = "lblScanFlt"
        lblScanFlt.Size = New Size(300, 18)
        lblScanFlt.TabIndex = 0
        lblScanFlt.Text = "Scan filter_"
        ' 
        ' tboxScanSpd
        ' 
        tboxScanSpd.BackColor = Color.FromArgb(CByte(63), CByte(83), CByte(90))
        tboxScanSpd.BorderStyle = BorderStyle.FixedSingle
        tboxScanSpd.Font = New Font("Open Sans", 9.75F)
        tboxScanSpd.ForeColor = Color.White
        tboxScanSpd.Location = New Point(382, 114)
        tboxScanSpd.Name = "tboxScanSpd"
        tboxScanSpd.Size = New Size(70, 25)
        tboxScanSpd.TabIndex = 4
        tboxScanSpd.TextAlign = HorizontalAlignment.Right
        ' 
        ' lblScanSpd
        ' 
        lblScanSpd.AutoSize = True
        lblScanSpd.Font = New Font("Open Sans", 9.75F)
        lblScanSpd.Location = New Point(11, 116)
        lblScanSpd.Margin = New Padding(9)
        lblScanSpd.MaximumSize = New Size(300, 0)
        lblScanSpd.MinimumSize = New Size(300, 0)
        lblScanSpd.Name = "lblScanSpd"
        lblScanSpd.Size = New Size(300, 18)
        lblScanSpd.TabIndex = 0
        lblScanSpd.Text = "Scan speed_"
        ' 
        ' tboxMeasSpd
        ' 
        tboxMeasSpd.BackColor = Color.FromArgb(CByte(63), CByte(83), CByte(90))
        tboxMeasSpd.BorderStyle = BorderStyle.FixedSingle
        tboxMeasSpd.Font = New Font("Open Sans", 9.75F)
        tboxMeasSpd.ForeColor = Color.White
        tboxMeasSpd.Location = New Point(382, 52)
        tboxMeasSpd.Name = "tboxMeasSpd"
        tboxMeasSpd.Size = New Size(70, 25)
        tboxMeasSpd.TabIndex = 2
        tboxMeasSpd.TextAlign = HorizontalAlignment.Right
        ' 
        ' lblMeasSpd
        ' 
        lblMeasSpd.AutoSize = True
        lblMeasSpd.Font = New Font("Open Sans", 9.75F)
        lblMeasSpd.Location = New Point(9, 54)
        lblMeasSpd.Margin = New Padding(9)
        lblMeasSpd.MaximumSize = New Size(300, 0)
        lblMeasSpd.MinimumSize = New Size(300, 0)
        lblMeasSpd.Name = "lblMeasSpd"
        lblMeasSpd.Size = New Size(300, 18)
        lblMeasSpd.TabIndex = 0
        lblMeasSpd.Text = "Meas speed_"
        ' 
        ' tboxMoveSpd
        ' 
        tboxMoveSpd.BackColor = Color.FromArgb(CByte(63), CByte(83), CByte(90))
        tboxMoveSpd.BorderStyle = BorderStyle.FixedSingle
        tboxMoveSpd.Font = New Font("Open Sans", 9.75F)
        tboxMoveSpd.ForeColor = Color.White
        tboxMoveSpd.Location = New Point(382, 21)
        tboxMoveSpd.Name = "tboxMoveSpd"
        tboxMoveSpd.Size = New Size(70, 25)
        tboxMoveSpd.TabIndex = 1
        tboxMoveSpd.TextAlign = HorizontalAlignment.Right
        ' 
        ' lblMoveSpd
        ' 
        lblMoveSpd.AutoSize = True
        lblMoveSpd.Font = New Font("Open Sans", 9.75F)
        lblMoveSpd.Location = New Point(9, 23)
        lblMoveSpd.Margin = New Padding(9)
        lblMoveSpd.MaximumSize = New Size(300, 0)
        lblMoveSpd.MinimumSize = New Size(300, 0)
        lblMoveSpd.Name = "lblMoveSpd"
        lblMoveSpd.Size = New Size(300, 18)
        lblMoveSpd.TabIndex = 0
        lblMoveSpd.Text = "Move speed_"
        ' 
        ' butOK
        ' 
        butOK.Anchor = AnchorStyles.Bottom Or AnchorStyles.Right
        butOK.FlatAppearance.BorderColor = Color.FromArgb(CByte(98), CByte(156), CByte(86))
        butOK.FlatAppearance.BorderSize = 2
        butOK.FlatStyle = FlatStyle.Flat
        butOK.Font = New Font("Open Sans Semibold", 9.75F, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        butOK.Location = New Point(342, 275)
        butOK.Name = "butOK"
        butOK.Size = New Size(112, 37)
        butOK.TabIndex = 20
        butOK.Text = "OK_"
        butOK.UseVisualStyleBackColor = True
        ' 
        ' panMeasParam
        ' 
        panMeasParam.BorderStyle = BorderStyle.FixedSingle
        panMeasParam.Controls.Add(ToggleFly)
        panMeasParam.Controls.Add(LblFlyState)
        panMeasParam.Controls.Add(LblFly)
        panMeasParam.Controls.Add(lblMeasSpd)
        panMeasParam.Controls.Add(unitScanFlt)
        panMeasParam.Controls.Add(lblMoveSpd)
        panMeasParam.Controls.Add(unitDensity)
        panMeasParam.Controls.Add(tboxMoveSpd)
        panMeasParam.Controls.Add(unitScanSpd)
        panMeasParam.Controls.Add(unitMoveSpd)
        panMeasParam.Controls.Add(unitPrehit)
        panMeasParam.Controls.Add(tboxMeasSpd)
        panMeasParam.Controls.Add(tboxPrehit)
        panMeasParam.Controls.Add(lblPrehit)
        panMeasParam.Controls.Add(unitMeasSpd)
        panMeasParam.Controls.Add(tboxDensity)
        panMeasParam.Controls.Add(lblScanSpd)
        panMeasParam.Controls.Add(lblDensity)
        panMeasParam.Controls.Add(tboxScanSpd)
        panMeasParam.Controls.Add(cbxScanFlt)
        panMeasParam.Controls.Add(lblScanFlt)
        panMeasParam.Location = New Point(12, 12)
        panMeasParam.Name = "panMeasParam"
        panMeasParam.Size = New Size(560, 252)
        panMeasParam.TabIndex = 21
        ' 
        ' ToggleFly
        ' 
        ToggleFly.AutoSize = True
        ToggleFly.BackColor = Color.FromArgb(CByte(19), CByte(46), CByte(53))
        ToggleFly.Checked = True
        ToggleFly.CheckState = CheckState.Checked
        ToggleFly.DisabledColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        ToggleFly.Location = New Point(382, 214)
        ToggleFly.Margin = New Padding(9)
        ToggleFly.MinimumSize = New Size(36, 18)
        ToggleFly.Name = "ToggleFly"
        ToggleFly.OffBackColor = Color.Silver
        ToggleFly.OffToggleColor = Color.DimGray
        ToggleFly.OnBackColor = Color.FromArgb(CByte(44), CByte(109), CByte(124))
        ToggleFly.OnToggleColor = Color.White
        ToggleFly.Size = New Size(36, 18)
        ToggleFly.TabIndex = 9
        ToggleFly.UseVisualStyleBackColor = False
        ' 
        ' LblFlyState
        ' 
        LblFlyState.AutoSize = True
        LblFlyState.Font = New Font("Open Sans", 9.75F)
        LblFlyState.Location = New Point(458, 214)
        LblFlyState.Margin = New Padding(3)
        LblFlyState.MaximumSize = New Size(170, 0)
        LblFlyState.Name = "LblFlyState"
        LblFlyState.Size = New Size(28, 18)
        LblFlyState.TabIndex = 7
        LblFlyState.Text = "ON"
        ' 
        ' LblFly
        ' 
        LblFly.AutoSize = True
        LblFly.Font = New Font("Open Sans", 9.75F)
        LblFly.Location = New Point(9, 213)
        LblFly.Margin = New Padding(9)
        LblFly.MaximumSize = New Size(170, 0)
        LblFly.Name = "LblFly"
        LblFly.Size = New Size(69, 18)
        LblFly.TabIndex = 8
        LblFly.Text = "Fly mode_"
        ' 
        ' butCancel
        ' 
        butCancel.Anchor = AnchorStyles.Bottom Or AnchorStyles.Right
        butCancel.FlatAppearance.BorderColor = Color.FromArgb(CByte(237), CByte(64), CByte(74))
        butCancel.FlatAppearance.BorderSize = 2
        butCancel.FlatStyle = FlatStyle.Flat
        butCancel.Font = New Font("Open Sans Semibold", 9.75F, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        butCancel.Location = New Point(460, 275)
        butCancel.Name = "butCancel"
        butCancel.Size = New Size(112, 37)
        butCancel.TabIndex = 21
        butCancel.Text = "Cancel_"
        butCancel.UseVisualStyleBackColor = True
        ' 
        ' FrmMeasParam
        ' 
        AutoScaleDimensions = New SizeF(6F, 15F)
        AutoScaleMode = AutoScaleMode.Font
        BackColor = Color.FromArgb(CByte(19), CByte(46), CByte(53))
        ClientSize = New Size(584, 321)
        Controls.Add(butCancel)
        Controls.Add(panMeasParam)
        Controls.Add(butOK)
        Font = New Font("Open Sans", 8.25F)
        ForeColor = Color.White
        FormBorderStyle = FormBorderStyle.FixedDialog
        Icon = CType(resources.GetObject("$this.Icon"), Icon)
        KeyPreview = True
        MaximizeBox = False
        MinimizeBox = False
        Name = "FrmMeasParam"
        StartPosition = FormStartPosition.CenterScreen
        Text = "Messparameter_"
        panMeasParam.ResumeLayout(False)
        panMeasParam.PerformLayout()
        ResumeLayout(False)
    End Sub

    Friend WithEvents butOK As Button
    Friend WithEvents lblScanFlt As Label
    Friend WithEvents tboxScanSpd As TextBox
    Friend WithEvents lblScanSpd As Label
    Friend WithEvents tboxMeasSpd As TextBox
    Friend WithEvents lblMeasSpd As Label
    Friend WithEvents tboxMoveSpd As TextBox
    Friend WithEvents lblMoveSpd As Label
    Friend WithEvents cbxScanFlt As ComboBox
    Friend WithEvents unitScanFlt As Label
    Friend WithEvents unitDensity As Label
    Friend WithEvents unitScanSpd As Label
    Friend WithEvents unitPrehit As Label
    Friend WithEvents unitMeasSpd As Label
    Friend WithEvents unitMoveSpd As Label
    Friend WithEvents tboxPrehit As TextBox
    Friend WithEvents lblPrehit As Label
    Friend WithEvents tboxDensity As TextBox
    Friend WithEvents lblDensity As Label
    Friend WithEvents panMeasParam As Panel
    Friend WithEvents butCancel As Button
    Friend WithEvents ToggleFly As CustControl.CustomToggleButton
    Friend WithEvents LblFlyState As Label
    Friend WithEvents LblFly As Label
End Class
