' Fills the settings dialog from stored configuration and wires its input handling. Load sets up
' drawing, drag-and-drop, key filters and localized captions, then calls SetExtraSettings to copy
' values from AppSettings, My.Settings, Pcd_Settings, Artefact and the main form's artefact list
' into the controls. Item lists must be filled before SetExtraSettings runs, because it selects
' entries by Text or SelectedIndex. FrmLoaded becomes True only at the end of a load that throws
' nothing, and theme colours are applied later, on Shown.
Imports System.Drawing.Text
Imports System.Runtime.CompilerServices
Imports CMM_Check.Engine
Imports Engine_PCDLRN

Partial Public Class FrmSettings
    Inherits Form

    ''' <summary>
    ''' Runs on Shown rather than Load, so the recolouring reaches the controls after Load has
    ''' filled them.
    ''' </summary>
    Private Sub Me_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        RecolorThemes(Me, My.Settings.ThemeLight)
    End Sub

    Private Sub FrmSettings_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ' Double buffering covers the form's own painting, but the grids need separate
            ' handling through SetDoubleBuffered.
            SetStyle(ControlStyles.OptimizedDoubleBuffer Or
                         ControlStyles.AllPaintingInWmPaint, True)
            UpdateStyles()
            SetDoubleBuffered(DGVArtefacts)
            SetDoubleBuffered(DgvGauge)
            ' Paired with ResumeLayout in Finally, so layout resumes after the early Exit Sub and
            ' after a caught exception alike.
            Me.SuspendLayout()
            Me.AllowDrop = True
            TbOutputPath.AllowDrop = True
            TbArtefactPath.AllowDrop = True

            ' DragEnter is wired on the form and both path boxes, but DragDrop only on the two
            ' text boxes, so a drop on the form itself is not handled here.
            AddHandler Me.DragEnter, AddressOf Control_DragEnter
            AddHandler TbOutputPath.DragEnter, AddressOf Control_DragEnter
            AddHandler TbArtefactPath.DragEnter, AddressOf Control_DragEnter

            AddHandler TbOutputPath.DragDrop, AddressOf Control_DragDrop
            AddHandler TbArtefactPath.DragDrop, AddressOf Control_DragDrop

            AddHandler TbArtefactPath.Leave, AddressOf CheckPathExists
            AddHandler TbOutputPath.Leave, AddressOf CheckPathExists

            ' Both are assigned before any control is filled; SetExtraSettings later reads
            ' tempArtefact to pick the artefact name and to decide the monitoring checkbox state.
            tempArtefact = Artefact
            tempGeneral = AppSettings.AppGeneral

            butSave.Visible = False

            TogButTheme.Checked = My.Settings.ThemeLight

            'global
            With cbxCmmTyp
                ' BeginUpdate/EndUpdate suppress repainting while the whole CmmList is added in
                ' one call.
                .BeginUpdate()
                .Items.Clear()
                .Items.AddRange(CmmList)
                .EndUpdate()
            End With
            ' These lists are cleared here and filled further down, after the captions, so
            ' SetExtraSettings can match stored text against their items.
            cbxCmmSubTyp.Items.Clear()
            cbxSensorTyp.Items.Clear()
            cbxDamping.Items.Clear()
            cbxRotaryTableTyp.Items.Clear()

            ' The match is a case-sensitive substring test on the control name, so any TextBox
            ' with "Spec" anywhere in its name gets EingabeFilter.
            For Each txt In GetAllControls(Of TextBox)(Me)
                If txt.Name.Contains("Spec") Then
                    AddHandler txt.KeyPress, AddressOf EingabeFilter
                End If
            Next
            AddHandler tboxRepeats.KeyPress, AddressOf NumberOnly
            AddHandler tboxPcdRestart.KeyPress, AddressOf NumberOnly
            AddHandler tboxPcdDelayTime.KeyPress, AddressOf NumberOnly
            AddHandler tboxAlignSaveTimeWarning.KeyPress, AddressOf NumberOnly

            ' A missing index in any language list throws; the Catch below reports it and every
            ' later step of Load is skipped.
            Me.Text = LngSettings(0)
            butOK.Text = LngSettings(1)
            butCancel.Text = LngSettings(2)
            butSave.Text = LngSettings(4)

            With TabControlSettings
                ' Tab pages are addressed by position 0 to 5, so the captions depend on the
                ' designer's tab order.
                .TabPages(0).Text = LngSettingsGeneral(0)
                .TabPages(1).Text = LngSettingsCMM(0)
                .TabPages(2).Text = LngSettingsSpec(0)
                .TabPages(3).Text = LngSettingsArt(0)
                .TabPages(4).Text = LngSettingsPCD(0)
                .TabPages(5).Text = LngSettingsAdv(0)
            End With

            ' Item 0 of each section list is the tab caption set above, so label captions start at
            ' index 1.
            With LngSettingsGeneral
                lblCustomer.Text = .Item(1)
                lblTestLocation.Text = .Item(2)
                lblTester.Text = .Item(3)
                LblTheme.Text = .Item(4)
                LblArtefactPath.Text = .Item(5)
                LblOutputPath.Text = .Item(6)
            End With
            With LngSettingsCMM
                lblMachine.Text = .Item(0)
                lblCmmTyp.Text = .Item(1)
                lblCmmSubTyp.Text = .Item(2)
                lblCmmSize.Text = .Item(3)
                lblCmmSn.Text = .Item(4)
                lblSensor.Text = .Item(5)
                lblSensorDescript.Text = .Item(6)
                lblSensorSn.Text = .Item(7)
                ChSenmation.Text = .Item(8)
                lblSenmationSn.Text = .Item(9)
                lblOther.Text = .Item(10)
                lblDamping.Text = .Item(11)
                lblFirmware.Text = .Item(12)
                lblRotaryTable.Text = .Item(13)
                lblRotaryTableTyp.Text = .Item(14)
                lblRotaryTableSn.Text = .Item(15)
                ChGetCmmType.Text = .Item(16)
            End With
            cbxSensorTyp.Items.AddRange(MdlLanguage.LngSensorTyp.ToArray)
            cbxDamping.Items.AddRange(MdlLanguage.LngDamping.ToArray)
            cbxRotaryTableTyp.Items.AddRange(MdlLanguage.LngRtTyp.ToArray)

            With LngSettingsSpec
                lblSpecDate.Text = .Item(1)
                lblLengthError.Text = .Item(2)
                lblSpecProbing.Text = .Item(3)
                lblScanError.Text = .Item(4)
                lblSpecRT.Text = .Item(5)
            End With

            With LngSettingsArt
                lblArtName.Text = .Item(1)
                LblArtSNo.Text = .Item(2)
                ' Items 3 to 16 of LngSettingsArt are not used in this method.
                LblSphRing.Text = .Item(17)
                LblGauge.Text = .Item(18)
                LblArtType.Text = .Item(19)
                LblArtFileName.Text = .Item(20)
            End With

            With LngSettingsPCD
                lblWristDir.Text = .Item(1)
                lblUnload.Text = .Item(2)
                chboxUseCir.Text = .Item(3)
                lblInterfac.Text = .Item(4)
                lblCtsServer.Text = .Item(5)
                ChBoxPcdAutoStart.Text = .Item(6)
            End With

            With LngSettingsAdv
                chboxStartMonitoring.Text = .Item(1)
                lblAlignSaveTimeWarning.Text = .Item(2)
                lblRepeats.Text = .Item(3)
                lblPcdRestart.Text = .Item(4)
                lblPcdDelayTime.Text = .Item(5)
            End With

            ' Must follow the AddRange calls: it sets cbxDamping.SelectedIndex, which throws if
            ' the index is beyond the items loaded.
            SetExtraSettings()

            ' CDbl throws on empty or non-numeric text, which lands in the Catch; a value such as
            ' "0" is raised to 1.
            If CDbl(tboxRepeats.Text) < 1 Then tboxRepeats.Text = 1

            ' Clearing DataSource first detaches the old list before the new one is bound.
            cbxUnload.DataSource = Nothing

            Dim _probeIDs As List(Of String)
            ' Null-conditional calls give Nothing when Dmis or its Probes are missing, which
            ' leaves the combo unbound.
            _probeIDs = Dmis?.Probes?.Select(Of String)(Function(x) x.ID)?.ToList
            ' A blank entry is added only when no unload probe is stored; with probes A and B and
            ' an empty UnloadProbe the list becomes "", A, B.
            If String.IsNullOrEmpty(Pcd_Settings.UnloadProbe) Then
                _probeIDs?.Insert(0, "")
            End If
            cbxUnload.DataSource = _probeIDs
            cbxUnload.Text = Pcd_Settings.UnloadProbe

            'tooltip settings in FrmSettings.SetExtraSettings

            If My.Settings.Wrist Then
                ' The two label sets differ only in their middle segment, chosen by
                ' My.Settings.Wrist.
                lblSpecPFTM.Text = "P[Form.Sph.5×25:Emp:Tact,MPE]"
                lblSpecPSTM.Text = "P[Size.Sph.5×25:Emp:Tact,MPE]"
                lblSpecPLTM.Text = "L[Dia.5×25:Emp:Tact,MPE]"
            Else
                lblSpecPFTM.Text = "P[Form.Sph.5×25:MS:Tact,MPE]"
                lblSpecPSTM.Text = "P[Size.Sph.5×25:MS:Tact,MPE]"
                lblSpecPLTM.Text = "L[Dia.5×25:MS:Tact,MPE]"
            End If

            ' Reached only when no step above threw; Finally still runs after Exit Sub.
            FrmLoaded = True
            tboxCustomer.Select()
            Exit Sub
        Catch ex As Exception
            WriteErrorMessage(ex, True)
        Finally
            Me.ResumeLayout(True)
        End Try
    End Sub

    Private Sub SetDoubleBuffered(ByVal dgv As DataGridView)
        Try
            ' The null-conditional call makes a missing reflected property a silent no-op.
            DoubleBufferedProperty?.SetValue(dgv, True, Nothing)
        Catch ex As Exception
            WriteErrorMessage(ex, True)
        End Try
    End Sub

    ''' <summary>
    ''' Always returns a list, never Nothing. A plain string is not an IEnumerable(Of String) but is
    ''' IEnumerable, so "AB" yields {"A", "B"}; other items go through Convert.ToString, which turns
    ''' null items into empty strings.
    ''' </summary>
    Private Function GetStringListFromDataSource(ByVal dataSource As Object) As List(Of String)
        Dim result As New List(Of String)

        If dataSource Is Nothing Then Return result

        Dim strongTyped = TryCast(dataSource, IEnumerable(Of String))
        If strongTyped IsNot Nothing Then
            result.AddRange(strongTyped)
            Return result
        End If

        Dim enumerable = TryCast(dataSource, IEnumerable)
        If enumerable Is Nothing Then Return result

        For Each item In enumerable
            Dim converted = item
            result.Add(Convert.ToString(converted))
        Next

        Return result
    End Function

    Private Sub RebindArtefactNameComboBox(ByVal values As List(Of String), ByVal selectedText As String)
        ' The handler is detached while DataSource is reset, because rebinding changes the
        ' selection and would otherwise run CbxArtName_SelectedIndexChanged; setting Text
        ' afterwards happens with the handler attached again.
        RemoveHandler cbxArtName.SelectedIndexChanged, AddressOf CbxArtName_SelectedIndexChanged
        cbxArtName.DataSource = Nothing
        cbxArtName.DataSource = values
        AddHandler cbxArtName.SelectedIndexChanged, AddressOf CbxArtName_SelectedIndexChanged

        If Not String.IsNullOrEmpty(selectedText) Then
            cbxArtName.Text = selectedText
        End If
    End Sub

    Sub SetExtraSettings()
        Try
            'general
            With AppSettings.AppGlobal
                tboxCustomer.Text = .Customer
                tboxTestLocation.Text = .InspectPlace
                tboxTester.Text = .Inspector
            End With
            TbArtefactPath.Text = My.Settings.ArtefactPath
            TbOutputPath.Text = My.Settings.OutputPath

            'cmm
            With AppSettings.CMM.CmmAttributes
                ' Type is split on '-': "ABC-12" sets the type to "ABC" and the sub type to "12";
                ' a null Type leaves both combos untouched and parts past the second are ignored.
                Dim _split = .Type?.Split("-"c).ToList
                If _split?.Count > 0 Then cbxCmmTyp.Text = _split(0)
                If _split?.Count > 1 Then cbxCmmSubTyp.Text = _split(1)

                ' Size follows the same pattern, e.g. "1000-700-600" fills X, Y and Z; missing
                ' parts leave their boxes unchanged.
                Dim _splitSize = .Size?.Split("-"c).ToList
                If _splitSize?.Count > 0 Then tboxCmmSizeX.Text = _splitSize(0)
                If _splitSize?.Count > 1 Then tboxCmmSizeY.Text = _splitSize(1)
                If _splitSize?.Count > 2 Then tboxCmmSizeZ.Text = _splitSize(2)

                ChGetCmmType.Checked = .GetCmmFromController
                tboxCmmSn.Text = .SNo

                cbxSensorTyp.Text = .Sensor
                tboxSensorSn.Text = .SensorSNo
                ChSenmation.Checked = .Senmation
                tboxSenmationSn.Text = .SenmationSNo
                ' The selected index comes from My.Settings.DampingIndex, not from the Damping
                ' text, which only decides whether to select at all.
                If Not String.IsNullOrEmpty(.Damping) Then cbxDamping.SelectedIndex = My.Settings.DampingIndex
                cbxInterfac.Text = .Interface
                tboxFirmware.Text = .Firmware
                ' With RotabMode above zero the specification panel for the rotary table is shown
                ' only when a table type text is present; otherwise both panels hide and the
                ' fields are cleared.
                If Pcd_Settings.RotabMode > 0 Then
                    panRotaryTable.Visible = True
                    cbxRotaryTableTyp.Text = .RotaryTable
                    tboxRotaryTableSn.Text = .RotaryTableSNo
                    panSpecRT.Visible = cbxRotaryTableTyp.Text.Length > 0
                Else
                    panRotaryTable.Visible = False
                    panSpecRT.Visible = False
                    cbxRotaryTableTyp.Text = ""
                    tboxRotaryTableSn.Text = ""
                End If
            End With

            'spec
            With AppSettings.CMM.CmmSpecification
                ' A missing date or "-1" falls back to a "year-month" string of the current date,
                ' which CDate reads as the first day of that month.
                If .SpecDate IsNot Nothing AndAlso .SpecDate <> "-1" Then
                    DPicSpecDate.Value = CDate(.SpecDate)
                Else
                    DPicSpecDate.Value = CDate(Year(Date.Now) & "-" & Month(Date.Now))
                End If

                ' Most fields use fixed decimals, so 2 shows as "2.0" or "2.00" with the current
                ' culture's separator; SpecE0_K and SpecThp_T are assigned without formatting.
                tboxSpecA.Text = String.Format("{0:0.0}", .SpecE0_A)
                tboxSpecK.Text = .SpecE0_K
                tboxSpecR0.Text = String.Format("{0:0.0}", .SpecR0)
                tboxSpecPFTU.Text = String.Format("{0:0.00}", .SpecPftu)

                tboxSpecPFTM.Text = String.Format("{0:0.00}", .SpecPftm)
                tboxSpecPSTM.Text = String.Format("{0:0.00}", .SpecPstm)
                tboxSpecPLTM.Text = String.Format("{0:0.00}", .SpecPltm)

                tboxSpecScanForm.Text = String.Format("{0:0.0}", .SpecThp_F)
                tboxSpecScanTime.Text = .SpecThp_T
                tboxSpecRONt.Text = String.Format("{0:0.0}", .SpecRont)

                tboxSpecFR.Text = String.Format("{0:0.00}", .SpecFr)
                tboxSpecFT.Text = String.Format("{0:0.00}", .SpecFt)
                tboxSpecFA.Text = String.Format("{0:0.00}", .SpecFa)
            End With

            'artefact
            TbArtType.Text = Artefact.Type
            ' The names come from FrmFirst's artefact combo with a blank entry placed first; the
            ' stored artefact is selected only when its name is in that list.
            Dim loadedNames = GetStringListFromDataSource(FrmFirst.CbArtName.DataSource)
            loadedNames.Insert(0, "")
            RebindArtefactNameComboBox(loadedNames, Nothing)
            If loadedNames.Contains(tempArtefact?.Name) Then
                cbxArtName.Text = tempArtefact.Name
                TbArtSNo.Text = tempArtefact.SNo
            End If

            ' Loading and saving an artefact both require a non-empty artefact type.
            BtLoadArtefact.Enabled = Not String.IsNullOrEmpty(TbArtType.Text)
            BtSaveArtefact.Enabled = Not String.IsNullOrEmpty(TbArtType.Text)

            'common settings
            With Pcd_Settings
                tboxWristDir.Text = .ProbeHeadOrientation

                tboxCtsServer.Text = .CtsServerID
                ' The checked state is copied even when the box is disabled.
                chboxUseCir.Enabled = CanUseLeitzCirScan()
                chboxUseCir.Checked = Pcd_Settings.LeitzCirScan
            End With

            ChBoxPcdAutoStart.Checked = AppSettings.AppGeneral.PcdAutoStart

            With AppSettings.AppGeneral
                tboxAlignSaveTimeWarning.Text = .WarnLimitExtAlign
                tboxRepeats.Text = .MeasRepeats
                tboxPcdRestart.Text = .PcdShutDown
                tboxPcdDelayTime.Text = .PcdDelayTime

                ' Enabled is changed only when SpecificationCheck is unavailable; then it depends
                ' on monitoring being available and tempArtefact having a type, and otherwise the
                ' designer state remains.
                chboxStartMonitoring.Visible = CmmMonitoring.Available
                If Not SpecificationCheck.Available Then
                    If CmmMonitoring.Available Then
                        If tempArtefact?.Type IsNot Nothing Then
                            chboxStartMonitoring.Enabled = True
                            chboxStartMonitoring.Checked = .AutoStartCmmMonitoring
                        Else
                            chboxStartMonitoring.Enabled = False
                        End If
                    Else
                        chboxStartMonitoring.Enabled = False
                    End If
                End If
            End With

            'tooltip settings
            ToolTipSettings.SetToolTip(cbxArtName, LngToolTipText(6))
            ToolTipSettings.SetToolTip(butSave, LngToolTipText(10))
            ToolTipSettings.SetToolTip(butOK, LngToolTipText(11))
            ToolTipSettings.SetToolTip(butCancel, LngToolTipText(12))
            ToolTipSettings.SetToolTip(TogButTheme, LngToolTipText(13))
            ToolTipSettings.SetToolTip(BtLoadArtefact, LngToolTipText(15))
            ToolTipSettings.SetToolTip(BtSaveArtefact, LngToolTipText(16))
            ' Both path buttons share tooltip text 17.
            ToolTipSettings.SetToolTip(BtArtefactPath, LngToolTipText(17))
            ToolTipSettings.SetToolTip(BtOutputPath, LngToolTipText(17))
            ToolTipSettings.SetToolTip(lblPFTU, LngToolTipText(18))
            ToolTipSettings.SetToolTip(lblSpecPFTM, LngToolTipText(19))
            ToolTipSettings.SetToolTip(lblSpecPSTM, LngToolTipText(20))
            ToolTipSettings.SetToolTip(lblSpecPLTM, LngToolTipText(21))
            ToolTipSettings.SetToolTip(lblSpecTHP, LngToolTipText(22))

        Catch ex As Exception
            ' A failure skips the remaining steps, so later controls keep whatever values they
            ' already had.
            WriteErrorMessage(ex, True)
        End Try

    End Sub

End Class
