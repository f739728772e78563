Partial Class FrmTcpDiag
    Inherits Form

    Private cboPreset As ComboBox
    Private cboIp As ComboBox
    Private cboPort As ComboBox
    Private txtQuestion As TextBox
    Private btnTest As Button
    Private txtOutput As TextBox
    Private lblPreset As Label
    Private lblIp As Label
    Private lblPort As Label
    Private lblQuestion As Label

End Class
