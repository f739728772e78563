' Handles the main window's menu items and F1 key: it opens other windows, shows licence
' information, opens documents beside the program and switches the interface language. Most menu
' handlers hide this window before showing another form, so that form must show this one again.
' Errors from the licence, document and language handlers go to WriteErrorMessage instead of
' escaping the event. A language change reloads the texts and then restores the artefact
' orientation selection where it can.
Imports System.ComponentModel
Imports CMM_Check.CustControl

Partial Public Class FrmFirst
    Inherits Form

    Friend WithEvents LizenzinfoMenu As ToolStripMenuItem
    Friend WithEvents InfoUeberMenu As ToolStripMenuItem
    Friend WithEvents MenuLeiste As MenuStrip
    Friend WithEvents Taskmenu As ContextMenuStrip
    Friend WithEvents ToolTipFirst As ToolTip
    Friend WithEvents lblProbeName As Label
    Friend WithEvents cbxTip5 As ComboBox
    Friend WithEvents cbxTip4 As ComboBox
    Friend WithEvents cbxTip3 As ComboBox
    Friend WithEvents cbxTip2 As ComboBox
    Friend WithEvents cbxTip1 As ComboBox
    Friend WithEvents lblTipGauge As Label
    Friend WithEvents lblTipSph As Label
    Friend WithEvents BtRefreshProbes As Button
    Friend WithEvents ChUseMP As CheckBox
    Friend WithEvents ChUseToolCh As CheckBox
    Friend WithEvents cbxArtOrientation As ComboBox
    Friend WithEvents lblArtOrientation As Label
    Friend WithEvents CbArtName As ComboBox
    Friend WithEvents lblMpNom As Label
    Friend WithEvents btnMeas As Button
    Friend WithEvents tboxMpNom As TextBox
    Friend WithEvents TimerMsgEvents As Timer
    Friend WithEvents ManualMenu As ToolStripMenuItem
    Friend WithEvents ToolTipProbeTips As ToolTip
    Friend WithEvents ToolTipCbItems As ToolTip
    Friend WithEvents CbArtType As ComboBox
    Friend WithEvents LblArtefactName As Label
    Friend WithEvents LblArtefactType As Label
    Friend WithEvents TlpFirst As TableLayoutPanel
    Friend WithEvents LineSphRing As PictureBox
    Friend WithEvents LineGauge As PictureBox
    Friend WithEvents LineRT As PictureBox
    Friend WithEvents Panel1 As Panel
    Friend WithEvents LineMidleVert2 As PictureBox
    Friend WithEvents LineBottom As PictureBox
    Friend WithEvents LineMidleVert1 As PictureBox
    Friend WithEvents LineTop As PictureBox
    Friend WithEvents LblMPTips As Label
    Friend WithEvents ChZeroFirst As CheckBox
    Friend WithEvents ChbSensorScan As CheckBox
    Friend WithEvents LblSphRight As Label
    Friend WithEvents TogSphRight As CustomToggleButton
    Friend WithEvents TlpUpdate As TableLayoutPanel
    Friend WithEvents BtClose As Button
    Friend WithEvents BtDownload As Button
    Friend WithEvents LbUpdate As Label
    Friend WithEvents SeparatorHelp As ToolStripSeparator
    Friend WithEvents ReleaseNotesMenu As ToolStripMenuItem
    Friend WithEvents IdeaCenterMenu As ToolStripMenuItem

    ''' <summary>
    ''' The "000" format pads to three digits, so the number 1 gives the text "001".
    ''' </summary>
    Private FileNumber As String = String.Format("{0:000}", 1)   'Richtige Zahl bei Start

    Private WithEvents ThGetCurCmm As Threading.Thread

    ''' <summary>
    ''' Because it is declared WithEvents, this class can handle events raised by the PCDLRN
    ''' application object through Handles clauses.
    ''' </summary>
    Private WithEvents PCDEvents As PCDLRN.ApplicationObjectEvents

#Region "Menus"

    ''' <summary>
    ''' Hiding first leaves only the settings window visible; nothing here shows this window again.
    ''' </summary>
    Private Sub EinstellungenMenu_Click(sender As Object, e As EventArgs) Handles EinstellungenMenu.Click
        Hide()
        FrmSettings.Show()
    End Sub

    Private Sub MessparamMenu_Click(sender As Object, e As EventArgs) Handles MessparamMenu.Click
        Hide()
        FrmMeasParam.Show()
    End Sub

    Private Sub InfoUeberMenu_Click(sender As Object, e As EventArgs) Handles InfoUeberMenu.Click
        Hide()
        FrmInfo.Show()
    End Sub

    Private Sub LizenzinfoMenu_Click(sender As Object, e As EventArgs) Handles LizenzinfoMenu.Click
        Try
            ' The main window stays hidden while the licence information is shown.
            Hide()
            ' The licence data is refreshed before it is displayed, so the display reflects the
            ' current state rather than the state at start-up.
            AppInformations = AllLicenseInformations(AppInformations)
            Call New Engine_PCDLRN.License().ShowLicenseInformations(AppInformations)
        Catch ex As Exception
            WriteErrorMessage(ex, True)
        Finally
            ' Finally brings the window back whether the licence display succeeds or throws.
            Show()
        End Try
    End Sub

    Private Sub ManualMenu_Click(sender As Object, e As EventArgs) Handles ManualMenu.Click
        OpenManual()
    End Sub

    ''' <summary>
    ''' F1 opens the same manual as the Manual menu item.
    ''' </summary>
    Private Sub FrmFirst_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F1 Then OpenManual()
    End Sub

    Private Sub ReleaseNotesMenu_Click(sender As Object, e As EventArgs) Handles ReleaseNotesMenu.Click
        OpenDocument("Release Notes.pdf")
    End Sub

    Private Sub IdeaCenterMenu_Click(sender As Object, e As EventArgs) Handles IdeaCenterMenu.Click
        OpenDocument("Idea Center.url")
    End Sub

    ''' <summary>Opens a document of the .Docs folder beside the program, as the manual is opened.</summary>
    Private Sub OpenDocument(fileName As String)
        Try
            ' UseShellExecute lets the shell choose the handler by extension, such as a PDF viewer
            ' for the release notes or a browser for the .url file; the returned Process object is
            ' released straight away.
            Process.Start(New ProcessStartInfo(IO.Path.Combine(Application.StartupPath, ".Docs", fileName)) With {.UseShellExecute = True}).Dispose()
        Catch ex As Exception
            WriteErrorMessage(ex, True)
        End Try
    End Sub

    ''' <summary>A language item loads its language file and keeps the language for the next start.</summary>
    Private Sub MenuLanguage_Click(sender As Object, e As EventArgs)
        Try
            ' The index is saved because reloading the language can refill the orientation list
            ' and lose the selection.
            Dim index As Integer = cbxArtOrientation.SelectedIndex
            For Each item As ToolStripMenuItem In languageMenuMap.Values
                item.Checked = False
            Next
            ' The sender's menu name is the key into the language table; every item was unchecked
            ' just before.
            SpracheLaden(languageByMenuName(CType(sender, ToolStripMenuItem).Name))
            ' The orientations are loaded again; the rotary table one stays only with its test.
            If Not ChUseRT.Checked Then RemoveRtOrientationItemIfPresent()
            ' An index that no longer fits leaves no selection: an old index of 3 with only 3
            ' items left gives -1, while a saved -1 stays -1.
            cbxArtOrientation.SelectedIndex = If(index < cbxArtOrientation.Items.Count, index, -1)
            ChManAlign.Text = ChManAlignText()
        Catch ex As Exception
            WriteErrorMessage(ex, True)
        End Try
    End Sub

#End Region

End Class
