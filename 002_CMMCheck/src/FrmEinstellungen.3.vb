' Fills a settings dialog from shared settings objects and keeps its dependent controls in step
' while the user edits. The Load handler first fills the combo box lists and attaches key filters,
' then sets captions from position-indexed language string lists. Next, SetExtraSettings copies
' GlobalSettings, CmmParam, SpecParam, PcdSettings and AppSettings into the controls, and
' DgvArtFill and DgvGaugeFill build the artefact and gauge-length grids. The lists must be filled
' before SetExtraSettings assigns combo texts, because those assignments raise the change handlers
' at the end of the class. SetExtraSettings can also clear the rotary-table fields in CmmParam
' itself, not only in the controls.
Partial Public Class FrmEinstellungen
    Inherits Form

    Private Sub FrmEinstellungen_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            butSave.Visible = False

            ' The type list is filled here, before SetExtraSettings sets cbxCmmTyp.Text, so that
            ' text can match an item and raise cbxCmmTyp_SelectedIndexChanged, which fills the
            ' subtype list.
            cbxCmmTyp.Items.Clear()
            cbxCmmSubTyp.Items.Clear()
            cbxCmmTyp.Items.AddRange(CmmList)

            cbxSensorTyp.Items.Clear()
            cbxDamping.Items.Clear()
            cbxRotaryTableTyp.Items.Clear()

            ' Every TextBox whose name contains "Spec" gets the EingabeFilter key filter, and so
            ' does txtGaugeAlpha. The four count and time boxes below get NumberOnly instead.
            For Each Tbox As TextBox In GetAllControls(Of TextBox)(Me)
                If Tbox.Name.Contains("Spec") = True Then AddHandler Tbox.KeyPress, AddressOf EingabeFilter
            Next
            AddHandler txtGaugeAlpha.KeyPress, AddressOf EingabeFilter

            AddHandler tboxRepeats.KeyPress, AddressOf NumberOnly
            AddHandler tboxPcdRestart.KeyPress, AddressOf NumberOnly
            AddHandler tboxPcdDelayTime.KeyPress, AddressOf NumberOnly
            AddHandler tboxAlignSaveTimeWarning.KeyPress, AddressOf NumberOnly
            If RunningPCDMIS() = True Then Dim ReturnWert = Reg_CheckRotabMode()

            tboxCustomer.Select()

            ' Index 0 of each language list is a title. The labels use the later indexes, and for
            ' LangStrForSettingsArt DgvArtFill uses indexes 2 to 10.
            Me.Text = LangStrForSettings(0)
            butOK.Text = LangStrForSettings(1)
            butCancel.Text = LangStrForSettings(2)
            butSave.Text = LangStrForSettings(4)

            With TabControlSettings
                .TabPages(0).Text = LangStrForSettingsGeneral(0)
                .TabPages(1).Text = LangStrForSettingsCMM(0)
                .TabPages(2).Text = LangStrForSettingsSpec(0)
                .TabPages(3).Text = LangStrForSettingsArt(0)
                .TabPages(4).Text = LangStrForSettingsPCD(0)
                .TabPages(5).Text = LangStrForSettingsAdv(0)

            End With

            With LangStrForSettingsGeneral
                lblCustomer.Text = .Item(1)
                lblTestLocation.Text = .Item(2)
                lblTester.Text = .Item(3)
            End With

            With LangStrForSettingsCMM
                lblMachine.Text = .Item(0)
                lblCmmTyp.Text = .Item(1)
                lblCmmSubTyp.Text = .Item(2)
                lblCmmSize.Text = .Item(3)
                lblCmmSn.Text = .Item(4)
                lblSensor.Text = .Item(5)
                lblSensorTyp.Text = .Item(6)
                lblSensorSn.Text = .Item(7)
                chboxSenmation.Text = .Item(8)
                lblSenmationSn.Text = .Item(9)
                lblOther.Text = .Item(10)
                lblDamping.Text = .Item(11)
                lblFirmware.Text = .Item(12)
                lblRotaryTable.Text = .Item(13)
                lblRotaryTableTyp.Text = .Item(14)
                lblRotaryTableSn.Text = .Item(15)
            End With

            ' These lists must be filled before SetExtraSettings assigns cbxSensorTyp, cbxDamping
            ' and cbxRotaryTableTyp texts, so that a stored value can match an entry.
            For x As Integer = 0 To LangStrForSensorTyp.Count - 1
                cbxSensorTyp.Items.Add(LangStrForSensorTyp(x))
            Next

            For x As Integer = 0 To LangStrForDamping.Count - 1
                cbxDamping.Items.Add(LangStrForDamping(x))
            Next

            For x As Integer = 0 To LangStrForRtTyp.Count - 1
                cbxRotaryTableTyp.Items.Add(LangStrForRtTyp(x))
            Next

            ' This first visibility follows only the main form's rotary-table check box.
            ' SetExtraSettings then applies the stricter rule that also needs
            ' PcdSettings.OriRotabMode > 0.
            panRotaryTable.Visible = GetMeasRoutine(FrmHaupt.chboxUseRT)

            With LangStrForSettingsSpec
                lblSpecDate.Text = .Item(1)
                lblLengthError.Text = .Item(2)
                lblSpecProbing.Text = .Item(3)
                lblScanError.Text = .Item(4)
                lblSpecRT.Text = .Item(5)
            End With

            With LangStrForSettingsArt
                lblArtName.Text = .Item(1)

                lblGaugeIG.Text = .Item(11)
                lblGaugeMaterial.Text = .Item(12)
                lblGaugeCalDate.Text = .Item(13)
                lblGaugeAlpha.Text = .Item(14)
            End With

            With LangStrForSettingsPCD
                lblWristDir.Text = .Item(1)
                lblUnload.Text = .Item(2)
                chboxUseCir.Text = .Item(3)
                lblInterfac.Text = .Item(4)
                lblCtsServer.Text = .Item(5)

            End With

            With LangStrForSettingsAdv
                chboxStartMonitoring.Text = .Item(1)
                lblAlignSaveTimeWarning.Text = .Item(2)
                lblRepeats.Text = .Item(3)
                lblPcdRestart.Text = .Item(4)
                lblPcdDelayTime.Text = .Item(5)
            End With

            SetExtraSettings()

            ' Text is compared with a number through VB's implicit conversion, so a stored repeat
            ' count of 0 or less is shown as 1.
            If tboxRepeats.Text < 1 Then tboxRepeats.Text = 1

            With PcdSettings
                cbxUnload.Items.Clear()
                ' Copies the main form's probe list item by item, then shows the stored unload
                ' probe, which may or may not be one of those items.
                cbxUnload.Items.AddRange(FrmHaupt.cbxProbe.Items.Cast(Of Object).Select(Function(o) o).ToArray())
                cbxUnload.Text = .UnloadPrb


            End With

            ' My.Settings.Wrist only switches the last letter of the three spec label captions, E
            ' when set and M otherwise.
            If My.Settings.Wrist Then
                lblSpecPFTM.Text = "PFTE"
                lblSpecPSTM.Text = "PSTE"
                lblSpecPLTM.Text = "PLTE"
            Else
                lblSpecPFTM.Text = "PFTM"
                lblSpecPSTM.Text = "PSTM"
                lblSpecPLTM.Text = "PLTM"
            End If


            ' Copies the main form's artefact names. If the shown name differs, the main form's
            ' name and the current ArtefactSettings ID are taken over.
            cbxArtName.Items.Clear()
            cbxArtName.Items.AddRange(FrmHaupt.cbxArtName.Items.Cast(Of Object).Select(Function(o) o).ToArray())

            If cbxArtName.Text <> FrmHaupt.cbxArtName.Text Then
                cbxArtName.Text = FrmHaupt.cbxArtName.Text
                txtArtID.Text = ArtefactSettings.ArtefactID
            End If
            DgvArtFill()

            ' Set only after every step above has run without an exception; a failure jumps to the
            ' Catch and leaves it unchanged.
            FrmLoaded = True
        Catch ex As Exception
            WriteErrorMessage(ex, True)
        End Try
    End Sub

    ''' <summary>
    ''' Copies the stored values into the controls. It needs the combo lists filled first, and it
    ''' writes back to CmmParam when no rotary table applies.
    ''' </summary>
    Sub SetExtraSettings()
        Try
            With GlobalSettings
                tboxCustomer.Text = .Customer
                tboxTestLocation.Text = .TestLocation
                tboxTester.Text = .Tester
            End With

            With CmmParam
                If IsNothing(.MaTyp) = False Then
                    ' MaTyp holds type and subtype joined by "-", so "A-B" gives type "A" and then
                    ' subtype "B". The type must be set first, because its change handler clears
                    ' the subtype.
                    If .MaTyp.Split(New Char() {"-"c}).Length > 0 Then cbxCmmTyp.Text = .MaTyp.Split(New Char() {"-"c})(0)

                    If .MaTyp.Split(New Char() {"-"c}).Length > 1 Then cbxCmmSubTyp.Text = .MaTyp.Split(New Char() {"-"c})(1)

                End If

                If IsNothing(.MaSize) = False Then
                    ' MaSize holds up to three parts joined by "-", so "1000-700-600" fills X with
                    ' 1000, Y with 700 and Z with 600. Missing parts leave their boxes unchanged.
                    If .MaSize.Split(New Char() {"-"c}).Length > 0 Then tboxCmmSizeX.Text = .MaSize.Split(New Char() {"-"c})(0)
                    If .MaSize.Split(New Char() {"-"c}).Length > 1 Then tboxCmmSizeY.Text = .MaSize.Split(New Char() {"-"c})(1)
                    If .MaSize.Split(New Char() {"-"c}).Length > 2 Then tboxCmmSizeZ.Text = .MaSize.Split(New Char() {"-"c})(2)
                End If

                tboxCmmSn.Text = .MaSn

                cbxSensorTyp.Text = .MaSensorTyp
                tboxSensorSn.Text = .MaSensorSn

                chboxSenmation.Checked = .MaSenmation
                tboxSenmationSn.Text = .MaSenmationSn

                cbxDamping.Text = .MaDampingTyp

                tboxFirmware.Text = .MaFirmwareVers

                ' The rotary-table panel is shown only when the main form uses a rotary table and
                ' OriRotabMode is above zero.
                If GetMeasRoutine(FrmHaupt.chboxUseRT) = True AndAlso PcdSettings.OriRotabMode > 0 Then
                    panRotaryTable.Visible = True

                    ' Any of three signs of a chosen type shows the serial number and RT spec
                    ' fields: text in the combo, a selection, or a stored MaRtTyp. Otherwise the
                    ' stored type and serial are cleared in CmmParam itself.
                    If Len(cbxRotaryTableTyp.Text) > 0 OrElse cbxRotaryTableTyp.SelectedIndex > -1 OrElse .MaRtTyp <> "" Then
                        lblRotaryTableSn.Visible = True
                        tboxRotaryTableSn.Visible = True
                        panSpecRT.Visible = True
                    Else
                        lblRotaryTableSn.Visible = False
                        tboxRotaryTableSn.Visible = False
                        panSpecRT.Visible = False

                        .MaRtTyp = ""
                        .MaRtSn = ""
                    End If
                Else
                    panRotaryTable.Visible = False
                    lblRotaryTableSn.Visible = False
                    tboxRotaryTableSn.Visible = False
                    panSpecRT.Visible = False

                    .MaRtTyp = ""
                    .MaRtSn = ""
                End If
                ' Assigning the text raises cbxRotaryTableTyp_Changed. That handler needs both
                ' text and a list selection, so a stored type that is not in the list ends with
                ' the serial fields hidden again.
                cbxRotaryTableTyp.Text = .MaRtTyp
                tboxRotaryTableSn.Text = .MaRtSn


            End With


            With SpecParam
                ' Without a stored date, a year-month string from today is assigned and converted
                ' implicitly to the picker's Date value.
                If IsNothing(.SpecDate) = False Then
                    DPicSpecDate.Value = .SpecDate
                Else
                    DPicSpecDate.Value = CStr(Year(Now)) & "-" & CStr(Month(Now))
                End If
                ' Spec values are shown as fixed-point text in the current culture, for example
                ' 1.234 with "{0:0.0}" gives "1.2". K and the scan time are assigned unformatted.
                tboxSpecA.Text = String.Format("{0:0.0}", .SpecE0_A)
                tboxSpecK.Text = SpecParam.SpecE0_K
                tboxSpecR0.Text = String.Format("{0:0.0}", .SpecR0)
                tboxSpecPFTU.Text = String.Format("{0:0.00}", .SpecPftu)
                tboxSpecPFTM.Text = String.Format("{0:0.00}", .SpecPftm)
                tboxSpecPSTM.Text = String.Format("{0:0.00}", .SpecPstm)
                tboxSpecPLTM.Text = String.Format("{0:0.00}", .SpecPltm)
                tboxSpecScanForm.Text = String.Format("{0:0.0}", .SpecThp_F)
                tboxSpecScanTime.Text = SpecParam.SpecThp_T
                tboxSpecRONt.Text = String.Format("{0:0.0}", .SpecRont)
                tboxSpecFR.Text = String.Format("{0:0.00}", .SpecFr)
                tboxSpecFT.Text = String.Format("{0:0.00}", .SpecFt)
                tboxSpecFA.Text = String.Format("{0:0.00}", .SpecFa)

            End With

            'PCD
            With PcdSettings
                ' Each PCD value is applied only when it is not Nothing, so unset values keep what
                ' the control already shows.
                If IsNothing(.ProbeHeadOrientation) = False Then tboxWristDir.Text = .ProbeHeadOrientation

                If IsNothing(.LeitzCirScan) = False Then chboxUseCir.Checked = .LeitzCirScan
                cbxInterfac.Text = MachineInterface

                If IsNothing(.CtsServerID) = False Then tboxCtsServer.Text = .CtsServerID

            End With

            With AppSettings
                tboxAlignSaveTimeWarning.Text = .WarnLimitExtAlign
                tboxRepeats.Text = .Repeats
                tboxPcdRestart.Text = .ShutDownAfterRuns
                tboxPcdDelayTime.Text = .DelayTime

                ' The monitoring auto-start box can be changed only when a monitoring program path
                ' is found. Otherwise it is disabled and its checked state is left as it was.
                Dim ActPathMonitoring As String = GetCmmMonitoringPath("ProgramPath")
                If IsNothing(ActPathMonitoring) = False Then
                    chboxStartMonitoring.Enabled = True
                    chboxStartMonitoring.Checked = .AutoStartCmmMonitoring
                Else
                    chboxStartMonitoring.Enabled = False
                End If

            End With
        Catch ex As Exception
            WriteErrorMessage(ex, True)
        End Try
    End Sub

    ''' <summary>
    ''' Builds a grid with five rows (ID, calibration date, diameter, form, alpha): column 0 holds
    ''' the row labels, column 1 the sphere and column 2 the ring. Columns 3 and 4, for the
    ''' rotary-table spheres, are added when SphRt1ID is set.
    ''' </summary>
    Private Sub DgvArtFill()
        Try

            Dim Zusatz As Integer = 20
            Dim DgvLoaded As Boolean

            With DGVArtefacts
                DgvLoaded = SetDataGridViewColorsFormats(DGVArtefacts, Color.White, Color.FromArgb(19, 46, 53), True)
            End With

            With DGVArtefacts
                .Rows.Clear()
                .Rows.Add(5)

                If IsNothing(ArtefactSettings.SphRt1ID) = False Then
                    .ColumnCount = 5
                Else
                    .ColumnCount = 3
                End If

                .RowHeadersVisible = False

                .Rows(0).Cells(1).Value = ArtefactSettings.SphID
                .Rows(1).Cells(1).Value = ArtefactSettings.SphCalDate
                ' Diameters get five decimals, form two and alpha one, the same pattern in every
                ' artefact column.
                .Rows(2).Cells(1).Value = String.Format("{0:0.00000}", ArtefactSettings.SphCalDia)
                .Rows(3).Cells(1).Value = String.Format("{0:0.00}", ArtefactSettings.SphForm)
                .Rows(4).Cells(1).Value = String.Format("{0:0.0}", ArtefactSettings.AlphaSph)

                .Rows(0).Cells(2).Value = ArtefactSettings.RingID
                .Rows(1).Cells(2).Value = ArtefactSettings.RingCalDate
                .Rows(2).Cells(2).Value = String.Format("{0:0.00000}", ArtefactSettings.RingCalDia)
                .Rows(3).Cells(2).Value = String.Format("{0:0.00}", ArtefactSettings.RingForm)
                .Rows(4).Cells(2).Value = String.Format("{0:0.0}", ArtefactSettings.AlphaRing)

                If IsNothing(ArtefactSettings.SphRt1ID) = False Then
                    .Rows(0).Cells(3).Value = ArtefactSettings.SphRt1ID
                    .Rows(1).Cells(3).Value = ArtefactSettings.SphRt1CalDate
                    .Rows(2).Cells(3).Value = String.Format("{0:0.00000}", ArtefactSettings.SphRt1CalDia)
                    .Rows(3).Cells(3).Value = String.Format("{0:0.00}", ArtefactSettings.SphRt1Form)
                    .Rows(4).Cells(3).Value = String.Format("{0:0.0}", ArtefactSettings.AlphaSphRt1)
                End If

                If IsNothing(ArtefactSettings.SphRt2ID) = False Then
                    .Rows(0).Cells(4).Value = ArtefactSettings.SphRt2ID
                    .Rows(1).Cells(4).Value = ArtefactSettings.SphRt2CalDate
                    .Rows(2).Cells(4).Value = String.Format("{0:0.00000}", ArtefactSettings.SphRt2CalDia)
                    .Rows(3).Cells(4).Value = String.Format("{0:0.00}", ArtefactSettings.SphRt2Form)
                    .Rows(4).Cells(4).Value = String.Format("{0:0.0}", ArtefactSettings.AlphaSphRt2)
                End If

                .Columns(0).HeaderText = ""
                .Columns(1).HeaderText = LangStrForSettingsArt(7)
                .Columns(2).HeaderText = LangStrForSettingsArt(8)

                If IsNothing(ArtefactSettings.SphRt1ID) = False Then
                    .Columns(3).HeaderText = LangStrForSettingsArt(9)
                    .Columns(4).HeaderText = LangStrForSettingsArt(10)

                End If


                .Rows(0).Cells(0).Value = LangStrForSettingsArt(2)
                .Rows(1).Cells(0).Value = LangStrForSettingsArt(3)
                .Rows(2).Cells(0).Value = LangStrForSettingsArt(4)
                .Rows(3).Cells(0).Value = LangStrForSettingsArt(5)
                .Rows(4).Cells(0).Value = LangStrForSettingsArt(6)


                ' The label column is as wide as its widest measured label plus 50 pixels, and the
                ' labels are made read-only.
                Dim MaxTextWidth As Integer = 0
                For n As Integer = 0 To .Rows.Count - 1
                    Dim Textlaenge As SizeF = Me.CreateGraphics.MeasureString(.Rows(n).Cells(0).Value, .Font)
                    If Textlaenge.Width > MaxTextWidth Then MaxTextWidth = Textlaenge.Width
                    .Rows(n).Cells(0).ReadOnly = True
                Next

                .Columns(0).Width = MaxTextWidth + 50

                ' The data columns share the remaining width equally, less 0.5, and the result is
                ' converted to Integer. With a width of 600, a label column of 150 and three
                ' columns, (600-150)/2-0.5 = 224.5, which VB rounds to 224.
                For p As Integer = 1 To .Columns.Count - 1
                    .Columns(p).Width = (.Width - .Columns(0).Width) / (.ColumnCount - 1) - 0.5
                    .Columns(p).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                    .Columns(p).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                Next
                .Update()
                .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.None
            End With

            'Gauge-table
            If IsNothing(ArtefactSettings.SeID) = False Then
                panGauge.Visible = True
                txtGauge.Text = ArtefactSettings.SeID
                txtGaugeMaterial.Text = AppSettings.GaugeMaterial
                txtGaugeCalDate.Text = ArtefactSettings.SeCalDate
                txtGaugeAlpha.Text = String.Format("{0:0.0}", ArtefactSettings.AlphaSE)


                DgvGaugeFill()


            End If


        Catch ex As Exception
            WriteErrorMessage(ex, True)
        End Try
    End Sub


    ''' <summary>
    ''' Builds a one-row grid of nominal gauge lengths whose column layout depends on the gauge
    ''' material. The grid is hidden at the start.
    ''' </summary>
    Private Sub DgvGaugeFill()
        Try
            DgvLengthsSet.Visible = False

            Dim ColCount As Integer
            Dim Zusatz As Integer = 20

            Dim DgvLoaded As Boolean
            With DgvLengthsSet
                DgvLoaded = SetDataGridViewColorsFormats(DgvLengthsSet, Color.White, Color.FromArgb(19, 46, 53), True)
            End With

            With DgvLengthsSet
                .Columns.Clear()

                'Spalten bestimmen nach Material
                If AppSettings.GaugeMaterial.ToUpper = "STEEL" Then
                    ColCount = 11
                Else
                    ColCount = 6
                End If

                Dim Spalte As DataGridViewTextBoxColumn = New DataGridViewTextBoxColumn

                For x As Integer = 0 To ColCount - 1
                    Spalte = New DataGridViewTextBoxColumn
                    Spalte.HeaderText = "Col" & x
                    .Columns.Add(Spalte)
                Next
                .RowCount = 1

                For z As Integer = 0 To .ColumnCount - 1
                    If AppSettings.GaugeMaterial.ToUpper = "STEEL" Then
                        If z = 0 Then

                            .Columns(z).Name = "Col" & Zusatz
                        Else
                            ' For steel, column z is named 20*(2z+1): z=1 gives 60 and z=2 gives
                            ' 100, a step of 40 that ends at 420 for z=10.
                            .Columns(z).Name = "Col" & Zusatz * (z + (z - 1) + 2)

                        End If
                    Else
                        ' For other materials the lengths are 20, 60 and 120, and then each column
                        ' adds 100 to the number in the previous column's name, giving 220, 320
                        ' and 420.
                        If z = 0 Then .Columns(z).Name = "Col" & Zusatz
                        If z = 1 Then .Columns(z).Name = "Col" & Zusatz + 40
                        If z = 2 Then .Columns(z).Name = "Col" & Zusatz + 100
                        If z > 2 Then .Columns(z).Name = "Col" & CInt(.Columns(z - 1).Name.Substring(3)) + 100
                    End If

                    ' The number after "Col" becomes both the header and the cell value, the cell
                    ' shown with five decimals, for example "20.00000". Each column gets an equal
                    ' share of the grid width.
                    .Columns(z).HeaderText = .Columns(z).Name.Substring(3)
                    .Rows(0).Cells(z).Value = FormatNumber(.Columns(z).Name.Substring(3), 5)
                    .Columns(z).Width = .Width / .ColumnCount

                Next

                .ScrollBars = ScrollBars.None
            End With
        Catch ex As Exception
            WriteErrorMessage(ex, True)
        End Try
    End Sub


    ''' <summary>
    ''' Owner-draws each tab by delegating to TabControllFormat. The event is raised only when the
    ''' tab control's draw mode is owner-drawn.
    ''' </summary>
    Private Sub RegisterKarten_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles TabControlSettings.DrawItem
        Try
            Dim Ok As Boolean = TabControllFormat(sender, e)
        Catch ex As Exception
            WriteErrorMessage(ex, True)
        End Try
    End Sub

    ''' <summary>
    ''' Accepts only digits, backspace and space. KeyPress runs before the key reaches the text, so
    ''' the clamp to at least 1 checks the text as it was before this key.
    ''' </summary>
    Private Sub TboxRepeats_KeyPress(sender As Object, e As KeyPressEventArgs)
        Dim z As Integer = Asc(e.KeyChar)
        If (z >= 48 AndAlso z <= 57) OrElse z = 8 OrElse z = 32 Then
        Else : e.Handled = True
        End If

        With tboxRepeats
            If IsNumeric(.Text) Then
                If .Text < 1 Then .Text = 1
            End If
        End With

    End Sub

    ''' <summary>
    ''' The "yyyy-M" year-month display is applied on the first value change, which includes the
    ''' value set by SetExtraSettings.
    ''' </summary>
    Private Sub DPicSpecDate_ValueChanged(sender As Object, e As EventArgs) Handles DPicSpecDate.ValueChanged
        DPicSpecDate.Format = DateTimePickerFormat.Custom
        DPicSpecDate.CustomFormat = "yyyy-M"
    End Sub


    ''' <summary>
    ''' Refills the subtype list from the position of the chosen type in CmmList, using the first
    ''' three entries only. Any other type leaves the subtype list empty and its text blank.
    ''' </summary>
    Private Sub cbxCmmTyp_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbxCmmTyp.SelectedIndexChanged
        Try
            cbxCmmSubTyp.Items.Clear()
            cbxCmmSubTyp.Text = ""

            Select Case cbxCmmTyp.Text
                Case CmmList(0)
                    cbxCmmSubTyp.Items.AddRange(PmmList)
                Case CmmList(1)
                    cbxCmmSubTyp.Items.AddRange(RefList)
                Case CmmList(2)
                    cbxCmmSubTyp.Items.AddRange(GloList)
            End Select
        Catch ex As Exception
            WriteErrorMessage(ex, True)
        End Try
    End Sub

    ''' <summary>
    ''' The Senmation serial number label and box are shown only while the check box is checked.
    ''' </summary>
    Private Sub chboxSenmation_CheckedChanged(sender As Object, e As EventArgs) Handles chboxSenmation.CheckedChanged
        Try
            Dim chbox As CheckBox = TryCast(sender, CheckBox)

            lblSenmationSn.Visible = chbox.Checked
            tboxSenmationSn.Visible = chbox.Checked
        Catch ex As Exception
            WriteErrorMessage(ex, True)
        End Try
    End Sub

    ''' <summary>
    ''' Runs on both selection and text changes. The serial number and RT spec fields need non-empty
    ''' text and a list selection together, which is stricter than the test in SetExtraSettings.
    ''' </summary>
    Private Sub cbxRotaryTableTyp_Changed(sender As Object, e As EventArgs) Handles cbxRotaryTableTyp.SelectedIndexChanged, cbxRotaryTableTyp.TextChanged
        Try
            If Len(cbxRotaryTableTyp.Text) > 0 AndAlso cbxRotaryTableTyp.SelectedIndex <> -1 Then
                lblRotaryTableSn.Visible = True
                tboxRotaryTableSn.Visible = True
                panSpecRT.Visible = True
            Else
                lblRotaryTableSn.Visible = False
                tboxRotaryTableSn.Visible = False
                panSpecRT.Visible = False
            End If
        Catch ex As Exception
            WriteErrorMessage(ex, True)
        End Try
    End Sub

End Class
