<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmInfo
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmInfo))
        Me.LabelCompanyName = New System.Windows.Forms.Label()
        Me.LabelCopyright = New System.Windows.Forms.Label()
        Me.LabelVersion = New System.Windows.Forms.Label()
        Me.LabelProductName = New System.Windows.Forms.Label()
        Me.lbl_InfosUeber = New System.Windows.Forms.Label()
        Me.lbl_LizenzUmfang = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Lbl_Lizenzversion = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Lbl_Auftragsnummer = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Lbl_DongleID = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Lbl_Datum = New System.Windows.Forms.Label()
        Me.Lbl_art = New System.Windows.Forms.Label()
        Me.Lbl_Werk = New System.Windows.Forms.Label()
        Me.lbl_Kunde = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.OKButton = New System.Windows.Forms.Button()
        Me.panAllgemein = New System.Windows.Forms.Panel()
        Me.lblAllgemein = New System.Windows.Forms.Label()
        Me.panLizenzinformationen = New System.Windows.Forms.Panel()
        Me.lblLizenzinformationen = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.panAllgemein.SuspendLayout()
        Me.panLizenzinformationen.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LabelCompanyName
        '
        Me.LabelCompanyName.AutoSize = True
        Me.LabelCompanyName.Font = New System.Drawing.Font("Open Sans", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelCompanyName.Location = New System.Drawing.Point(6, 106)
        Me.LabelCompanyName.Margin = New System.Windows.Forms.Padding(3)
        Me.LabelCompanyName.Name = "LabelCompanyName"
        Me.LabelCompanyName.Size = New System.Drawing.Size(93, 18)
        Me.LabelCompanyName.TabIndex = 4
        Me.LabelCompanyName.Text = "Firmenname"
        '
        'LabelCopyright
        '
        Me.LabelCopyright.AutoSize = True
        Me.LabelCopyright.Font = New System.Drawing.Font("Open Sans", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelCopyright.Location = New System.Drawing.Point(6, 82)
        Me.LabelCopyright.Margin = New System.Windows.Forms.Padding(3)
        Me.LabelCopyright.Name = "LabelCopyright"
        Me.LabelCopyright.Size = New System.Drawing.Size(57, 18)
        Me.LabelCopyright.TabIndex = 3
        Me.LabelCopyright.Text = "Copyr..."
        '
        'LabelVersion
        '
        Me.LabelVersion.AutoSize = True
        Me.LabelVersion.Font = New System.Drawing.Font("Open Sans", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelVersion.Location = New System.Drawing.Point(6, 58)
        Me.LabelVersion.Margin = New System.Windows.Forms.Padding(3)
        Me.LabelVersion.Name = "LabelVersion"
        Me.LabelVersion.Size = New System.Drawing.Size(57, 18)
        Me.LabelVersion.TabIndex = 2
        Me.LabelVersion.Text = "Version"
        '
        'LabelProductName
        '
        Me.LabelProductName.AutoSize = True
        Me.LabelProductName.Font = New System.Drawing.Font("Open Sans", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelProductName.Location = New System.Drawing.Point(6, 34)
        Me.LabelProductName.Margin = New System.Windows.Forms.Padding(3)
        Me.LabelProductName.Name = "LabelProductName"
        Me.LabelProductName.Size = New System.Drawing.Size(60, 18)
        Me.LabelProductName.TabIndex = 1
        Me.LabelProductName.Text = "Product"
        '
        'lbl_InfosUeber
        '
        Me.lbl_InfosUeber.Location = New System.Drawing.Point(6, 139)
        Me.lbl_InfosUeber.Margin = New System.Windows.Forms.Padding(6, 12, 6, 6)
        Me.lbl_InfosUeber.Name = "lbl_InfosUeber"
        Me.lbl_InfosUeber.Size = New System.Drawing.Size(429, 152)
        Me.lbl_InfosUeber.TabIndex = 0
        Me.lbl_InfosUeber.Text = "xxxxxXXX"
        '
        'lbl_LizenzUmfang
        '
        Me.lbl_LizenzUmfang.AutoSize = True
        Me.lbl_LizenzUmfang.Location = New System.Drawing.Point(176, 145)
        Me.lbl_LizenzUmfang.Name = "lbl_LizenzUmfang"
        Me.lbl_LizenzUmfang.Size = New System.Drawing.Size(75, 15)
        Me.lbl_LizenzUmfang.TabIndex = 15
        Me.lbl_LizenzUmfang.Text = "Ablaufdatum"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(6, 145)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(79, 15)
        Me.Label10.TabIndex = 14
        Me.Label10.Text = "Lizenzumfang"
        '
        'Lbl_Lizenzversion
        '
        Me.Lbl_Lizenzversion.AutoSize = True
        Me.Lbl_Lizenzversion.Location = New System.Drawing.Point(176, 128)
        Me.Lbl_Lizenzversion.Name = "Lbl_Lizenzversion"
        Me.Lbl_Lizenzversion.Size = New System.Drawing.Size(75, 15)
        Me.Lbl_Lizenzversion.TabIndex = 13
        Me.Lbl_Lizenzversion.Text = "Ablaufdatum"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(7, 128)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(77, 15)
        Me.Label8.TabIndex = 12
        Me.Label8.Text = "Lizenzversion"
        '
        'Lbl_Auftragsnummer
        '
        Me.Lbl_Auftragsnummer.AutoSize = True
        Me.Lbl_Auftragsnummer.Location = New System.Drawing.Point(176, 112)
        Me.Lbl_Auftragsnummer.Name = "Lbl_Auftragsnummer"
        Me.Lbl_Auftragsnummer.Size = New System.Drawing.Size(75, 15)
        Me.Lbl_Auftragsnummer.TabIndex = 11
        Me.Lbl_Auftragsnummer.Text = "Ablaufdatum"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(6, 112)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(94, 15)
        Me.Label7.TabIndex = 10
        Me.Label7.Text = "Auftragsnummer"
        '
        'Lbl_DongleID
        '
        Me.Lbl_DongleID.AutoSize = True
        Me.Lbl_DongleID.Location = New System.Drawing.Point(176, 96)
        Me.Lbl_DongleID.Name = "Lbl_DongleID"
        Me.Lbl_DongleID.Size = New System.Drawing.Size(75, 15)
        Me.Lbl_DongleID.TabIndex = 9
        Me.Lbl_DongleID.Text = "Ablaufdatum"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(6, 96)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(58, 15)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "Dongle ID"
        '
        'Lbl_Datum
        '
        Me.Lbl_Datum.AutoSize = True
        Me.Lbl_Datum.Location = New System.Drawing.Point(176, 80)
        Me.Lbl_Datum.Name = "Lbl_Datum"
        Me.Lbl_Datum.Size = New System.Drawing.Size(75, 15)
        Me.Lbl_Datum.TabIndex = 7
        Me.Lbl_Datum.Text = "Ablaufdatum"
        '
        'Lbl_art
        '
        Me.Lbl_art.AutoSize = True
        Me.Lbl_art.Location = New System.Drawing.Point(176, 64)
        Me.Lbl_art.Name = "Lbl_art"
        Me.Lbl_art.Size = New System.Drawing.Size(53, 15)
        Me.Lbl_art.TabIndex = 6
        Me.Lbl_art.Text = "Lizenzart"
        '
        'Lbl_Werk
        '
        Me.Lbl_Werk.AutoSize = True
        Me.Lbl_Werk.Location = New System.Drawing.Point(176, 47)
        Me.Lbl_Werk.Name = "Lbl_Werk"
        Me.Lbl_Werk.Size = New System.Drawing.Size(62, 15)
        Me.Lbl_Werk.TabIndex = 5
        Me.Lbl_Werk.Text = "Werkname"
        '
        'lbl_Kunde
        '
        Me.lbl_Kunde.AutoSize = True
        Me.lbl_Kunde.Location = New System.Drawing.Point(176, 30)
        Me.lbl_Kunde.Name = "lbl_Kunde"
        Me.lbl_Kunde.Size = New System.Drawing.Size(57, 15)
        Me.lbl_Kunde.TabIndex = 4
        Me.lbl_Kunde.Text = "Lizenz für"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(6, 80)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(75, 15)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "Ablaufdatum"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(6, 64)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(53, 15)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Lizenzart"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(6, 47)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(33, 15)
        Me.Label5.TabIndex = 1
        Me.Label5.Text = "Werk"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 30)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(57, 15)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Lizenz für"
        '
        'OKButton
        '
        Me.OKButton.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(98, Byte), Integer), CType(CType(156, Byte), Integer), CType(CType(86, Byte), Integer))
        Me.OKButton.FlatAppearance.BorderSize = 2
        Me.OKButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.OKButton.Location = New System.Drawing.Point(560, 451)
        Me.OKButton.Name = "OKButton"
        Me.OKButton.Size = New System.Drawing.Size(112, 39)
        Me.OKButton.TabIndex = 9
        Me.OKButton.Text = "OK"
        Me.OKButton.UseVisualStyleBackColor = True
        '
        'panAllgemein
        '
        Me.panAllgemein.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panAllgemein.Controls.Add(Me.lbl_InfosUeber)
        Me.panAllgemein.Controls.Add(Me.LabelCompanyName)
        Me.panAllgemein.Controls.Add(Me.lblAllgemein)
        Me.panAllgemein.Controls.Add(Me.LabelCopyright)
        Me.panAllgemein.Controls.Add(Me.LabelProductName)
        Me.panAllgemein.Controls.Add(Me.LabelVersion)
        Me.panAllgemein.Location = New System.Drawing.Point(12, 12)
        Me.panAllgemein.Name = "panAllgemein"
        Me.panAllgemein.Size = New System.Drawing.Size(443, 294)
        Me.panAllgemein.TabIndex = 13
        '
        'lblAllgemein
        '
        Me.lblAllgemein.AutoSize = True
        Me.lblAllgemein.Location = New System.Drawing.Point(24, 0)
        Me.lblAllgemein.Margin = New System.Windows.Forms.Padding(24, 0, 3, 0)
        Me.lblAllgemein.Name = "lblAllgemein"
        Me.lblAllgemein.Size = New System.Drawing.Size(142, 15)
        Me.lblAllgemein.TabIndex = 0
        Me.lblAllgemein.Text = "Allgemeine Informationen"
        '
        'panLizenzinformationen
        '
        Me.panLizenzinformationen.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panLizenzinformationen.Controls.Add(Me.lbl_LizenzUmfang)
        Me.panLizenzinformationen.Controls.Add(Me.lblLizenzinformationen)
        Me.panLizenzinformationen.Controls.Add(Me.Label10)
        Me.panLizenzinformationen.Controls.Add(Me.Label1)
        Me.panLizenzinformationen.Controls.Add(Me.Lbl_Lizenzversion)
        Me.panLizenzinformationen.Controls.Add(Me.Label5)
        Me.panLizenzinformationen.Controls.Add(Me.Label8)
        Me.panLizenzinformationen.Controls.Add(Me.lbl_Kunde)
        Me.panLizenzinformationen.Controls.Add(Me.Lbl_Auftragsnummer)
        Me.panLizenzinformationen.Controls.Add(Me.Lbl_Werk)
        Me.panLizenzinformationen.Controls.Add(Me.Label7)
        Me.panLizenzinformationen.Controls.Add(Me.Label2)
        Me.panLizenzinformationen.Controls.Add(Me.Lbl_DongleID)
        Me.panLizenzinformationen.Controls.Add(Me.Label3)
        Me.panLizenzinformationen.Controls.Add(Me.Label4)
        Me.panLizenzinformationen.Controls.Add(Me.Lbl_art)
        Me.panLizenzinformationen.Controls.Add(Me.Lbl_Datum)
        Me.panLizenzinformationen.Location = New System.Drawing.Point(12, 313)
        Me.panLizenzinformationen.Name = "panLizenzinformationen"
        Me.panLizenzinformationen.Size = New System.Drawing.Size(443, 177)
        Me.panLizenzinformationen.TabIndex = 14
        '
        'lblLizenzinformationen
        '
        Me.lblLizenzinformationen.AutoSize = True
        Me.lblLizenzinformationen.Location = New System.Drawing.Point(24, 0)
        Me.lblLizenzinformationen.Margin = New System.Windows.Forms.Padding(24, 0, 3, 0)
        Me.lblLizenzinformationen.Name = "lblLizenzinformationen"
        Me.lblLizenzinformationen.Size = New System.Drawing.Size(114, 15)
        Me.lblLizenzinformationen.TabIndex = 5
        Me.lblLizenzinformationen.Text = "Lizenzinformationen"
        '
        'PictureBox1
        '
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox1.ErrorImage = Nothing
        Me.PictureBox1.Image = My.Resources.Resources.Hexagon_MI_RGB_hires
        Me.PictureBox1.InitialImage = Nothing
        Me.PictureBox1.Location = New System.Drawing.Point(461, 12)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(211, 60)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 10
        Me.PictureBox1.TabStop = False
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = My.Resources.Resources.SteelXZ
        Me.PictureBox2.Location = New System.Drawing.Point(461, 144)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(211, 162)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox2.TabIndex = 15
        Me.PictureBox2.TabStop = False
        '
        'frmInfo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(19, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(53, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(684, 504)
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.panLizenzinformationen)
        Me.Controls.Add(Me.panAllgemein)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.OKButton)
        Me.Font = New System.Drawing.Font("Open Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.White
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmInfo"
        Me.Text = "Info"
        Me.panAllgemein.ResumeLayout(False)
        Me.panAllgemein.PerformLayout()
        Me.panLizenzinformationen.ResumeLayout(False)
        Me.panLizenzinformationen.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents LabelCompanyName As Label
    Friend WithEvents LabelCopyright As Label
    Friend WithEvents LabelVersion As Label
    Friend WithEvents LabelProductName As Label
    Friend WithEvents lbl_InfosUeber As Label
    Friend WithEvents lbl_LizenzUmfang As Label
    Friend WithEvents Label10 As Label
    Friend WithEvents Lbl_Lizenzversion As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents Lbl_Auftragsnummer As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents Lbl_DongleID As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents Lbl_Datum As Label
    Friend WithEvents Lbl_art As Label
    Friend WithEvents Lbl_Werk As Label
    Friend WithEvents lbl_Kunde As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents OKButton As Button
    Friend WithEvents panAllgemein As Panel
    Friend WithEvents lblAllgemein As Label
    Friend WithEvents panLizenzinformationen As Panel
    Friend WithEvents lblLizenzinformationen As Label
    Friend WithEvents PictureBox2 As PictureBox
End Class
