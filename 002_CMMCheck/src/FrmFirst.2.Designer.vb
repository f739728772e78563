Partial Class FrmFirst
    Inherits System.Windows.Forms.Form

    Friend WithEvents TimerThreadStart As System.Windows.Forms.Timer
    Friend WithEvents PicArtOrientation As System.Windows.Forms.PictureBox
    Friend WithEvents cbxTipGauge As System.Windows.Forms.ComboBox
    Friend WithEvents cbxTipSph As System.Windows.Forms.ComboBox
    Friend WithEvents ChUseGauge As System.Windows.Forms.CheckBox

    Friend WithEvents ChUseRONtScan As System.Windows.Forms.CheckBox
    Friend WithEvents ChUseRONtSingle As System.Windows.Forms.CheckBox
    Friend WithEvents ChUseTHP As System.Windows.Forms.CheckBox
    Friend WithEvents ChUseP As System.Windows.Forms.CheckBox
    Friend WithEvents cbxProbe As System.Windows.Forms.ComboBox
    Friend WithEvents ChUseRT As System.Windows.Forms.CheckBox
    Friend WithEvents TimerStartForm As System.Windows.Forms.Timer
    Friend WithEvents ChUseTempComp As System.Windows.Forms.CheckBox
    Friend WithEvents ChManAlign As System.Windows.Forms.CheckBox
    Friend WithEvents TimerPartProgramStart As System.Windows.Forms.Timer
    Friend WithEvents TimerPartProgramEnd As System.Windows.Forms.Timer
    Friend WithEvents TimerPartProgramCancel As System.Windows.Forms.Timer
    Friend WithEvents DgvLengths As System.Windows.Forms.DataGridView
    Friend WithEvents ChRTFull As System.Windows.Forms.CheckBox
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem20 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem21 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem22 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem23 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem24 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem25 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem26 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DateiMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SpracheMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuGerman As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuEnglish As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuChineseSimplified As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuTraditionalChinese As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuCzech As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuDutch As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuFrench As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuHungarian As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItalian As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuJapanese As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuKorean As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuPolish As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuPortuguese As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuRussian As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuSpanish As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuSwedish As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuTurkish As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BeendenMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExtrasMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EinstellungenMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MessparamMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpMenu As System.Windows.Forms.ToolStripMenuItem
End Class
