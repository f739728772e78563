Partial Class FrmHaupt
    Inherits System.Windows.Forms.Form

    Friend WithEvents InfoUeberMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuLeiste As System.Windows.Forms.MenuStrip
    Friend WithEvents Taskmenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents rbScanning As System.Windows.Forms.RadioButton
    Friend WithEvents rbTouchTrigger As System.Windows.Forms.RadioButton
    Friend WithEvents ToolTipFirst As ToolTip
    Friend WithEvents panDivers As Panel
    Friend WithEvents panAnother As Panel
    Friend WithEvents panUseTest As Panel
    Friend WithEvents lblUseTest As Label
    Friend WithEvents panProbe As Panel
    Friend WithEvents lblPHeadType As Label
    Friend WithEvents lblProbeName As Label
    Friend WithEvents chboxMeasZero As CheckBox
    Friend WithEvents panMPTips As Panel
    Friend WithEvents cbxTip5 As ComboBox
    Friend WithEvents cbxTip4 As ComboBox
    Friend WithEvents cbxTip3 As ComboBox
    Friend WithEvents cbxTip2 As ComboBox
    Friend WithEvents cbxTip1 As ComboBox
    Friend WithEvents lblTipGauge As Label
    Friend WithEvents lblTipSph As Label
    Friend WithEvents btnRefreshProbes As Button
    Friend WithEvents chboxUseMP As CheckBox
    Friend WithEvents chboxUseToolCh As CheckBox
    Friend WithEvents cbxArtOrientation As ComboBox
    Friend WithEvents lblArtOrientation As Label
    Friend WithEvents lblArtName As Label
    Friend WithEvents cbxArtName As ComboBox
    Friend WithEvents lblMpNom As Label
    Friend WithEvents lblTipForManAlign As Label
    Friend WithEvents btnMeas As Button
    Friend WithEvents SplitContainer1 As SplitContainer
    Friend WithEvents SplitContainer2 As SplitContainer
    Friend WithEvents SplitContainer3 As SplitContainer
    Friend WithEvents SplitContainer4 As SplitContainer
    Friend WithEvents SplitContainer5 As SplitContainer
    Friend WithEvents tboxMpNom As TextBox
    Friend WithEvents TimerMsgEvents As System.Windows.Forms.Timer
    Friend WithEvents ManualMenu As ToolStripMenuItem
    Friend WithEvents ToolTipProbeTips As ToolTip
    Friend WithEvents ToolTipCbItems As ToolTip
    Private WithEvents PCDEvents As PCDLRN.ApplicationObjectEvents
End Class
