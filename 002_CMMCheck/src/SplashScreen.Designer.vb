<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class SplashScreen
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

    Friend WithEvents ApplicationTitle As System.Windows.Forms.Label
    Friend WithEvents Copyright As System.Windows.Forms.Label
    Friend WithEvents MainLayoutPanel As System.Windows.Forms.TableLayoutPanel

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer


    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.MainLayoutPanel = New System.Windows.Forms.TableLayoutPanel()
        Me.Pbar = New System.Windows.Forms.ProgressBar()
        Me.Pb1 = New System.Windows.Forms.PictureBox()
        Me.Pb2 = New System.Windows.Forms.PictureBox()
        Me.ApplicationTitle = New System.Windows.Forms.Label()
        Me.Copyright = New System.Windows.Forms.Label()
        Me.Pb3 = New System.Windows.Forms.PictureBox()
        Me.PbTelmelio = New System.Windows.Forms.PictureBox()
        Me.LbPcdLoading = New System.Windows.Forms.Label()
        Me.LbCompatibility = New System.Windows.Forms.Label()
        Me.MainLayoutPanel.SuspendLayout()
        CType(Me.Pb1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pb2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pb3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PbTelmelio, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MainLayoutPanel
        '
        Me.MainLayoutPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(19, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(53, Byte), Integer))
        Me.MainLayoutPanel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.MainLayoutPanel.ColumnCount = 5
        Me.MainLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 50.0!))
        Me.MainLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33332!))
        Me.MainLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33334!))
        Me.MainLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33334!))
        Me.MainLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 50.0!))
        Me.MainLayoutPanel.Controls.Add(Me.Pbar, 0, 5)
        Me.MainLayoutPanel.Controls.Add(Me.Pb1, 1, 1)
        Me.MainLayoutPanel.Controls.Add(Me.Pb2, 2, 1)
        Me.MainLayoutPanel.Controls.Add(Me.ApplicationTitle, 0, 0)
        Me.MainLayoutPanel.Controls.Add(Me.Copyright, 1, 4)
        Me.MainLayoutPanel.Controls.Add(Me.Pb3, 3, 1)
        Me.MainLayoutPanel.Controls.Add(Me.PbTelmelio, 0, 4)
        Me.MainLayoutPanel.Controls.Add(Me.LbPcdLoading, 1, 3)
        Me.MainLayoutPanel.Controls.Add(Me.LbCompatibility, 1, 2)
        Me.MainLayoutPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MainLayoutPanel.Font = New System.Drawing.Font("Open Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MainLayoutPanel.Location = New System.Drawing.Point(0, 0)
        Me.MainLayoutPanel.Name = "MainLayoutPanel"
        Me.MainLayoutPanel.RowCount = 6
        Me.MainLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 35.0!))
        Me.MainLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 65.0!))
        Me.MainLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.MainLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.MainLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 40.0!))
        Me.MainLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 15.0!))
        Me.MainLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.MainLayoutPanel.Size = New System.Drawing.Size(703, 295)
        Me.MainLayoutPanel.TabIndex = 0
        '
        'Pbar
        '
        Me.MainLayoutPanel.SetColumnSpan(Me.Pbar, 5)
        Me.Pbar.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Pbar.Location = New System.Drawing.Point(2, 282)
        Me.Pbar.Margin = New System.Windows.Forms.Padding(2)
        Me.Pbar.MarqueeAnimationSpeed = 5
        Me.Pbar.Name = "Pbar"
        Me.Pbar.Size = New System.Drawing.Size(699, 11)
        Me.Pbar.TabIndex = 4
        '
        'Pb1
        '
        Me.Pb1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Pb1.Image = My.Resources.Resources.IOL
        Me.Pb1.Location = New System.Drawing.Point(74, 78)
        Me.Pb1.Margin = New System.Windows.Forms.Padding(24, 15, 3, 15)
        Me.Pb1.Name = "Pb1"
        Me.Pb1.Size = New System.Drawing.Size(173, 87)
        Me.Pb1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.Pb1.TabIndex = 5
        Me.Pb1.TabStop = False
        '
        'Pb2
        '
        Me.Pb2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Pb2.Image = My.Resources.Resources.CCH
        Me.Pb2.Location = New System.Drawing.Point(265, 78)
        Me.Pb2.Margin = New System.Windows.Forms.Padding(15)
        Me.Pb2.Name = "Pb2"
        Me.Pb2.Size = New System.Drawing.Size(171, 87)
        Me.Pb2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.Pb2.TabIndex = 5
        Me.Pb2.TabStop = False
        '
        'ApplicationTitle
        '
        Me.ApplicationTitle.BackColor = System.Drawing.Color.FromArgb(CType(CType(19, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(53, Byte), Integer))
        Me.MainLayoutPanel.SetColumnSpan(Me.ApplicationTitle, 5)
        Me.ApplicationTitle.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ApplicationTitle.Font = New System.Drawing.Font("Open Sans", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ApplicationTitle.ForeColor = System.Drawing.Color.White
        Me.ApplicationTitle.Location = New System.Drawing.Point(3, 3)
        Me.ApplicationTitle.Margin = New System.Windows.Forms.Padding(3)
        Me.ApplicationTitle.Name = "ApplicationTitle"
        Me.ApplicationTitle.Size = New System.Drawing.Size(697, 57)
        Me.ApplicationTitle.TabIndex = 0
        Me.ApplicationTitle.Text = "Anwendungstitel"
        Me.ApplicationTitle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Copyright
        '
        Me.Copyright.BackColor = System.Drawing.Color.Transparent
        Me.MainLayoutPanel.SetColumnSpan(Me.Copyright, 4)
        Me.Copyright.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Copyright.Font = New System.Drawing.Font("Open Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Copyright.ForeColor = System.Drawing.Color.White
        Me.Copyright.Location = New System.Drawing.Point(53, 243)
        Me.Copyright.Margin = New System.Windows.Forms.Padding(3)
        Me.Copyright.Name = "Copyright"
        Me.Copyright.Size = New System.Drawing.Size(647, 34)
        Me.Copyright.TabIndex = 2
        Me.Copyright.Text = "Copyright"
        Me.Copyright.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Pb3
        '
        Me.Pb3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Pb3.Image = My.Resources.Resources.IOM
        Me.Pb3.Location = New System.Drawing.Point(454, 78)
        Me.Pb3.Margin = New System.Windows.Forms.Padding(3, 15, 24, 15)
        Me.Pb3.Name = "Pb3"
        Me.Pb3.Size = New System.Drawing.Size(174, 87)
        Me.Pb3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.Pb3.TabIndex = 5
        Me.Pb3.TabStop = False
        '
        'PbTelmelio
        '
        Me.PbTelmelio.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.PbTelmelio.Image = My.Resources.Resources.LogoWhite
        Me.PbTelmelio.Location = New System.Drawing.Point(14, 241)
        Me.PbTelmelio.Margin = New System.Windows.Forms.Padding(1)
        Me.PbTelmelio.Name = "PbTelmelio"
        Me.PbTelmelio.Size = New System.Drawing.Size(35, 35)
        Me.PbTelmelio.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PbTelmelio.TabIndex = 3
        Me.PbTelmelio.TabStop = False
        '
        'LbPcdLoading
        '
        Me.LbPcdLoading.BackColor = System.Drawing.Color.Transparent
        Me.MainLayoutPanel.SetColumnSpan(Me.LbPcdLoading, 4)
        Me.LbPcdLoading.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LbPcdLoading.Font = New System.Drawing.Font("Open Sans", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbPcdLoading.ForeColor = System.Drawing.Color.Yellow
        Me.LbPcdLoading.Location = New System.Drawing.Point(53, 213)
        Me.LbPcdLoading.Margin = New System.Windows.Forms.Padding(3)
        Me.LbPcdLoading.Name = "LbPcdLoading"
        Me.LbPcdLoading.Size = New System.Drawing.Size(647, 24)
        Me.LbPcdLoading.TabIndex = 1
        Me.LbPcdLoading.Text = "Start PC-DMIS ..."
        Me.LbPcdLoading.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LbPcdLoading.Visible = False
        '
        'LbCompatibility
        '
        Me.LbCompatibility.BackColor = System.Drawing.Color.Transparent
        Me.MainLayoutPanel.SetColumnSpan(Me.LbCompatibility, 4)
        Me.LbCompatibility.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LbCompatibility.ForeColor = System.Drawing.Color.White
        Me.LbCompatibility.Location = New System.Drawing.Point(53, 183)
        Me.LbCompatibility.Margin = New System.Windows.Forms.Padding(3)
        Me.LbCompatibility.Name = "LbCompatibility"
        Me.LbCompatibility.Size = New System.Drawing.Size(647, 24)
        Me.LbCompatibility.TabIndex = 6
        Me.LbCompatibility.Text = "Compatible"
        Me.LbCompatibility.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'SplashScreen
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 18.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(703, 295)
        Me.ControlBox = False
        Me.Controls.Add(Me.MainLayoutPanel)
        Me.Font = New System.Drawing.Font("Open Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "SplashScreen"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = " "
        Me.MainLayoutPanel.ResumeLayout(False)
        CType(Me.Pb1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pb2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pb3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PbTelmelio, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PbTelmelio As PictureBox
    Friend WithEvents LbPcdLoading As Label
    Friend WithEvents Pb3 As PictureBox
    Friend WithEvents Pb1 As PictureBox
    Friend WithEvents Pb2 As PictureBox
    Friend WithEvents Pbar As ProgressBar
    Friend WithEvents LbCompatibility As Label
End Class
