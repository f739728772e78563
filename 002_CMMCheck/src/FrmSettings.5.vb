' Handlers of the settings dialog. OK copies the controls into AppSettings (global, general, CMM
' attributes and specification), into PC-DMIS registry values when PCD.App is set, and into
' My.Settings. It then passes a changed artefact and the theme on to FrmFirst. If a newly imported
' artefact is unsaved, the user is asked first and can keep the dialog open. Folder buttons and
' drag-and-drop fill the path boxes or load an .ACDX artefact, and closing the dialog shows
' FrmFirst again.
Imports System.IO
Imports CMM_Check.mdlFunktionen
Imports CMM_Check.MdlMsgBoxes
Imports Engine
Imports Engine_PCDLRN
Imports Newtonsoft.Json

Partial Public Class FrmSettings
    Inherits System.Windows.Forms.Form

#Region "Declarations"

#End Region

#Region "Main"

    Private Sub ButOK_Click(sender As Object, e As EventArgs) Handles butOK.Click
        ' Finally reads this flag to decide whether to close; Exit Sub inside Try still runs
        ' Finally, so the flag must be set before each Exit Sub to keep the dialog open.
        Dim cancel = False

        Try
            SuspendLayout()

            If newArtefactImport AndAlso newArtefactSaved = False Then
                ' Result 1 goes on without saving; 2 goes on only if CanSaveArtefact returns True;
                ' any other result aborts before any setting is written.
                Select Case MsgArtefactNotSaved(cbxArtName.Text)
                    Case 1

                    Case 2
                        If CanSaveArtefact() = False Then
                            cancel = True
                            Exit Sub
                        End If

                    Case Else
                        cancel = True
                        Exit Sub
                End Select
            End If

            '-----------------
            'User und Location
            With AppSettings.AppGlobal
                .Customer = tboxCustomer.Text
                .InspectPlace = tboxTestLocation.Text
                .Inspector = tboxTester.Text
            End With

            '------------------------------
            'Measurement | Repeats & Timers
            With AppSettings.AppGeneral
                .WarnLimitExtAlign = tboxAlignSaveTimeWarning.Text
                .MeasRepeats = GetValue(tboxRepeats.Text, GetType(Integer), 1)
                .PcdShutDown = GetValue(tboxPcdRestart.Text, GetType(Integer), 50)
                .PcdDelayTime = GetValue(tboxPcdDelayTime.Text, GetType(Integer), 5)

                .AutoStartCmmMonitoring = chboxStartMonitoring.Checked

                .UsedArtefact = tempGeneral.UsedArtefact
            End With

            '---------
            'CMM Infos
            With AppSettings.CMM.CmmAttributes
                ' Type and Size are stored as hyphen-joined text, e.g. sizes 1000, 700 and 600
                ' give "1000-700-600"; empty boxes still leave the hyphens, e.g. "--".
                .Type = String.Join("-"c, {cbxCmmTyp.Text, cbxCmmSubTyp.Text})
                .Size = String.Join("-"c, {tboxCmmSizeX.Text, tboxCmmSizeY.Text, tboxCmmSizeZ.Text})
                .SNo = tboxCmmSn.Text

                .Sensor = cbxSensorTyp.Text
                .SensorSNo = tboxSensorSn.Text
                .Senmation = ChSenmation.Checked
                .SenmationSNo = tboxSenmationSn.Text

                .Damping = cbxDamping.Text
                .Interface = cbxInterfac.Text

                .Firmware = tboxFirmware.Text

                ' A rotary table counts only when picked from the list; typed text matching no
                ' item leaves SelectedIndex at -1, so the value is cleared and FrmFirst's
                ' rotary-table checkbox is disabled and unchecked.
                If (cbxRotaryTableTyp.Text.Length > 0) AndAlso
                        (cbxRotaryTableTyp.SelectedIndex > -1) Then

                    .RotaryTable = cbxRotaryTableTyp.Text
                    FrmFirst.ChUseRT.Enabled = True
                Else
                    .RotaryTable = ""
                    FrmFirst.ChUseRT.Enabled = False
                    FrmFirst.ChUseRT.Checked = False
                End If
                .RotaryTableSNo = tboxRotaryTableSn.Text

                .GetCmmFromController = ChGetCmmType.Checked
            End With

            '------------------------------------
            'Spec Infos
            With AppSettings.CMM.CmmSpecification
                ' Year and month are joined without zero padding, so month 3 ends in "-3".
                .SpecDate = CStr(DPicSpecDate.Value.Year) & "-" & CStr(DPicSpecDate.Value.Month)

                .SpecE0_A = CDbl(GetValue(tboxSpecA.Text, GetType(Double), 1))

                ' K is read as Double and CInt rounds half to even (2.5 gives 2); a result of 0 is
                ' replaced by 400, so 0 is never stored.
                .SpecE0_K = CInt(GetValue(tboxSpecK.Text, GetType(Double), 400))
                If .SpecE0_K = 0 Then .SpecE0_K = 400

                .SpecR0 = CDbl(GetValue(tboxSpecR0.Text, GetType(Double), 1))
                .SpecPftu = CDbl(GetValue(tboxSpecPFTU.Text, GetType(Double), 1))
                .SpecPftm = CDbl(GetValue(tboxSpecPFTM.Text, GetType(Double), 1))
                .SpecPstm = CDbl(GetValue(tboxSpecPSTM.Text, GetType(Double), 1))
                .SpecPltm = CDbl(GetValue(tboxSpecPLTM.Text, GetType(Double), 1))

                .SpecThp_F = CDbl(GetValue(tboxSpecScanForm.Text, GetType(Double), 1))

                ' As with K, a scan time of 0 becomes 40.
                .SpecThp_T = CInt(GetValue(tboxSpecScanTime.Text, GetType(Integer), 40))
                If .SpecThp_T = 0 Then .SpecThp_T = 40

                .SpecRont = CDbl(GetValue(tboxSpecRONt.Text, GetType(Double), 1))

                .SpecFr = CDbl(GetValue(tboxSpecFR.Text, GetType(Double), 1))
                .SpecFt = CDbl(GetValue(tboxSpecFT.Text, GetType(Double), 1))
                .SpecFa = CDbl(GetValue(tboxSpecFA.Text, GetType(Double), 1))
            End With

            '-----------------
            'PC-DMIS Settings
            If Not PCD.App Is Nothing Then
                With Pcd_Settings
                    ' Registry values are written only when the control differs from the cached
                    ' value, and the cache takes whatever SetPcdRegValue returns, converted to the
                    ' setting's type.
                    If cbxUnload.Text.Equals(.UnloadProbe) = False Then
                        .UnloadProbe = CStr(SetPcdRegValue("USER_Option", "ProbeFileUsedToForceUnloadWithNoPickup", cbxUnload.Text, GetType(String)))
                    End If

                    If chboxUseCir.Checked.Equals(.LeitzCirScan) = False Then
                        .LeitzCirScan = CBool(SetPcdRegValue("LEITZ", "PMMNewScanCircle", chboxUseCir.Checked, GetType(Boolean)))
                    End If
                End With
            End If

            AppSettings.AppGeneral.PcdAutoStart = ChBoxPcdAutoStart.Checked

            '--------------------------
            'Themes und App Eigenschaft
            If My.Settings.ThemeLight.Equals(TogButTheme.Checked) = False Then
                Dim logInfos As New Engine_PCDLRN.License.MSGBoxComments_ApplicationInformations
                AppInformations = AllLicenseInformations(logInfos)
            End If

            With My.Settings
                .ThemeLight = TogButTheme.Checked
                .OutputPath = TbOutputPath.Text
                .ArtefactPath = TbArtefactPath.Text
                .DampingIndex = cbxDamping.SelectedIndex
                ' Save persists the user settings, so theme and paths outlive the session.
                .Save()
            End With

            ' With ?. a Nothing tempArtefact or Name yields Nothing, which fails the "= False"
            ' test, so only a non-null, different name switches the artefact.
            If tempArtefact?.Name?.Equals(Artefact.Name) = False Then
                Artefact = tempArtefact

                With AppSettings.AppGeneral.UsedArtefact
                    .Type = Artefact.Type
                    .Name = Artefact.Name
                    .SNo = Artefact.SNo

                End With

                Dim artList As List(Of String) = cbxArtName.DataSource
                ' Empty entries are dropped so FrmFirst's list has no blank choices.
                artList = artList.Where(Function(x) Not String.IsNullOrEmpty(x)).ToList

                Dim index = -1

                ' The handler is detached so that rebinding and resetting the index do not trigger
                ' FrmFirst's selection logic with a half-built list.
                RemoveHandler FrmFirst.CbArtName.SelectedIndexChanged, AddressOf FrmFirst.CbArtName_SelectedIndexChanged

                FrmFirst.CbArtName.DataSource = Nothing
                FrmFirst.CbArtName.DataSource = artList
                FrmFirst.CbArtName.SelectedIndex = index

                AddHandler FrmFirst.CbArtName.SelectedIndexChanged, AddressOf FrmFirst.CbArtName_SelectedIndexChanged

                ' The handler is back in place here, so selecting the artefact by Text runs
                ' FrmFirst's normal selection handling.
                FrmFirst.CbArtName.Text = Artefact.Name

                ' If the name matched no item, SelectedIndex stays -1, the handler did not run,
                ' and the gauge grid is filled directly instead.
                If FrmFirst.CbArtName.SelectedIndex.Equals(index) Then
                    FillDgvGauge(FrmFirst.DgvLengths)
                End If
            End If

            '---------------------------
            'Colors changes due to theme
            RecolorThemes(FrmFirst, My.Settings.ThemeLight)
            ' FrmFirst is recoloured only here on OK; the toggle itself recolours just this
            ' dialog.
            ColorizeManCSYBox(FrmFirst.ChManAlign)
        Catch ex As Exception
            WriteErrorMessage(ex, True)
        Finally
            ' Layout always resumes, even after an error, and an error still closes the dialog
            ' because only the cancel flag stops Close.
            ResumeLayout(True)
            If cancel = False Then Close()
        End Try

    End Sub

#Region "Path select"

    Private Sub BtArtefactPath_Click(sender As Object, e As EventArgs) Handles BtArtefactPath.Click
        Try
            ' The browser starts at the saved setting, not at the text currently in the box.
            Dim objSaveFile As New FolderBrowserDialog With {
                .SelectedPath = My.Settings.ArtefactPath
            }

            If objSaveFile.ShowDialog = DialogResult.OK Then
                TbArtefactPath.Text = objSaveFile.SelectedPath
            End If

        Catch ex As Exception
            WriteErrorMessage(ex, True)
        End Try

    End Sub

    Private Sub BtOutputPath_Click(sender As Object, e As EventArgs) Handles BtOutputPath.Click
        Try
            ' Same pattern as the artefact path: only OK changes the box, and nothing is saved
            ' until the settings are confirmed.
            Dim objSaveFile As New FolderBrowserDialog With {
                .SelectedPath = My.Settings.OutputPath
            }

            If objSaveFile.ShowDialog = DialogResult.OK Then
                TbOutputPath.Text = objSaveFile.SelectedPath
            End If

        Catch ex As Exception
            WriteErrorMessage(ex, True)
        End Try
    End Sub

#End Region

    Private Sub TogButtonThemes_CheckedChanged(sender As Object, e As EventArgs) Handles TogButTheme.CheckedChanged

        ' Gives a live preview on this dialog only; leaving without OK keeps the stored theme.
        Dim toggle As CustControl.CustomToggleButton = DirectCast(sender, CustControl.CustomToggleButton)

        RecolorThemes(Me, toggle.Checked)

    End Sub

    Private Sub FrmSettings_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed

        Try
            ' FrmFirst is centred and shown on every close, whether by OK or any other means.
            With FrmFirst
                .StartPosition = FormStartPosition.CenterScreen
                .Show()
            End With
        Catch ex As Exception
            WriteErrorMessage(ex, True)
        End Try

    End Sub

    Private Sub FrmSettings_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' F1 opens the manual from anywhere on the form.
        If e.KeyCode = Keys.F1 Then
            OpenManual()
        End If
    End Sub

#Region "Drag and drops"

    Private Sub FrmSettings_DragDrop(sender As Object, e As DragEventArgs) Handles Me.DragDrop
        Try
            Dim draggedElement() As String = CType(e.Data.GetData(DataFormats.FileDrop), String())

            ' Only drops of exactly one item are handled.
            If draggedElement.Length <> 1 Then Exit Sub


            ' Artefact files load only on tab index 3 and only while BtLoadArtefact is enabled;
            ' directories and files without the .ACDX extension (compared case-insensitively) are
            ' ignored.
            If (TabControlSettings.SelectedIndex = 3) AndAlso
                BtLoadArtefact.Enabled Then

                If IsDirectory(draggedElement(0)) Then Exit Sub

                Dim acdxExt = ".ACDX"
                If Path.GetExtension(draggedElement(0)) _
                    .Equals(acdxExt, StringComparison.OrdinalIgnoreCase) Then

                    LoadArtefact(draggedElement(0))
                End If
            End If


        Catch ex As Exception
            WriteErrorMessage(ex, True)
        End Try
    End Sub

    ''' <summary>
    ''' For TextBox senders: a single dropped directory replaces the text, and dropped files are
    ''' ignored.
    ''' </summary>
    Private Sub Control_DragDrop(sender As Object, e As DragEventArgs)

        Try
            Dim box = DirectCast(sender, TextBox)
            Dim draggedElement() As String = CType(e.Data.GetData(DataFormats.FileDrop), String())

            If draggedElement.Length <> 1 Then Exit Sub

            If IsDirectory(draggedElement(0)) Then
                box.Text = draggedElement(0)
            End If

        Catch ex As Exception
            WriteErrorMessage(ex, True)
        End Try

    End Sub

    Private Sub Control_DragEnter(sender As Object, e As DragEventArgs)

        ' Copy is allowed only for file drops; for anything else the effect is left unchanged and
        ' the drop is refused.
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            e.Effect = DragDropEffects.Copy
        End If

    End Sub

#End Region

#End Region


End Class
