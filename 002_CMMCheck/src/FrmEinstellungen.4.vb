' Handles the events of the settings dialog. Option controls are checked against values read
' through PCD.App: the scan checkbox is locked when its registry value is missing, and the CTS
' server fields appear only when the I++ registry key and value both exist. Choosing an artefact
' loads its data into DGVArtefacts through GetArtData and DgvArtFill. The OK button copies the
' dialog into GlobalSettings, AppSettings, CmmParam and SpecParam and writes each value with
' XmlChangeValue. It then saves the artefact from the grid, syncs the main form's artefact list,
' applies registry changes and stores the interface in My.Settings. Any close of the dialog shows
' FrmHaupt again.
Imports PCDLRN



Partial Public Class FrmEinstellungen
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs on every change of the checkbox, including the change the OK handler makes. When the
    ''' registry value is absent, the box is forced off and disabled, so it cannot be switched on
    ''' again while this dialog is open.
    ''' </summary>
    Private Sub chboxUseCir_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chboxUseCir.CheckedChanged
        '____________________________________________________________________________________________________________________________
        Try

            If Not PCD.App.RegistryValueExists("LEITZ", "PMMNewScanCircle") Then
                chboxUseCir.Checked = False
                chboxUseCir.Enabled = False
            End If

        Catch ex As Exception
            ' Any error, for example from PCD.App, locks the option off just like a missing
            ' registry value, and the error is then reported.
            chboxUseCir.Checked = False
            chboxUseCir.Enabled = False
            WriteErrorMessage(ex, True)
        End Try
    End Sub

    Private Sub cbxInterfac_SelectedValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cbxInterfac.SelectedValueChanged
        '_______________________________________________________________________________________________________________________________
        Try
            ' SectionExists and EntryExists are assigned here rather than declared as locals, so
            ' these results stay in shared fields after the handler returns.
            SectionExists = PCD.App.RegistryKeyExists("Iplusplus")
            EntryExists = PCD.App.RegistryValueExists("Iplusplus", "CTSServer")

            If cbxInterfac.Text = "I++" Then
                If SectionExists AndAlso EntryExists Then
                    lblCtsServer.Visible = True
                    tboxCtsServer.Visible = True
                Else
                    ' Choosing I++ without both registry entries moves the selection to the last
                    ' item. That raises this handler again, which hides the CTS fields unless the
                    ' last item is also I++.
                    cbxInterfac.SelectedIndex = cbxInterfac.Items.Count - 1
                End If
            Else
                lblCtsServer.Visible = False
                tboxCtsServer.Visible = False
            End If

            ' The box is refilled from PcdSettings.CtsServerID on every interface change, so text
            ' typed into it is replaced. The OK handler never reads tboxCtsServer.
            tboxCtsServer.Text = PcdSettings.CtsServerID

        Catch ex As Exception
            WriteErrorMessage(ex, True)
        End Try
    End Sub

    Private Sub tboxRepeats_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles tboxRepeats.TextChanged
        '_______________________________________________________________________________________________________
        Try
            Dim tbox As TextBox = CType(sender, TextBox)
            Dim PcdRuns As Double

            ' Val reads only a leading number, so "", "abc" or "0" all give 0 and are replaced
            ' with 1. Setting Text raises this handler once more, and the second pass sees 1.
            If Val(tbox.Text) = 0 Then
                tbox.Text = 1
            End If

            PcdRuns = Val(tbox.Text)

            ' Example: "3" shows the restart panel. "1" hides it and sets restart count and delay
            ' to 0, so the OK handler then skips writing those two XML entries.
            If PcdRuns > 1 Then
                panRestartPcd.Visible = True
            Else
                panRestartPcd.Visible = False
                tboxPcdRestart.Text = 0
                tboxPcdDelayTime.Text = 0
            End If


        Catch ex As Exception
            WriteErrorMessage(ex, True)
        End Try
    End Sub

    Private Sub cbxArtID_SelectedValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cbxArtName.SelectedValueChanged
        '_____________________________________________________________________________________________________________________________
        Try
            ' FrmLoaded keeps artefact data from loading while the form is still being set up.
            ' GetArtData must run before DgvArtFill, because the grid is filled from the data just
            ' read.
            If FrmLoaded = True AndAlso cbxArtName.Text <> "" Then
                GetArtData(cbxArtName.Text)
                DgvArtFill()
            End If

            ' Only the first entry leaves the box editable. Every other entry switches it to
            ' DropDownList, where text can only be one of the items.
            Select Case cbxArtName.SelectedIndex
                Case 0
                    cbxArtName.DropDownStyle = ComboBoxStyle.DropDown    ' für richtiges TabStop

                Case Else
                    cbxArtName.DropDownStyle = ComboBoxStyle.DropDownList

            End Select
        Catch ex As Exception
            WriteErrorMessage(ex, True)
        End Try
    End Sub

    Private Sub butCancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles butCancel.Click
        '____________________________________________________________________________________________
        Try
            Me.Close()
        Catch ex As Exception
            WriteErrorMessage(ex, True)
        End Try
    End Sub

    Private Sub butOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles butOK.Click
        '______________________________________________________________________________________
        Try
            ' When RunningPCDMIS returns False, nothing is saved and the dialog stays open.
            If Not RunningPCDMIS() Then Return

            With GlobalSettings
                .Customer = tboxCustomer.Text
                .TestLocation = tboxTestLocation.Text
                .Tester = tboxTester.Text

                ' Each value is stored in memory first and then written under a section and key
                ' name. Some keys differ from the members, for example Tester is saved as
                ' "Operator" and Repeats as "MeasRepeats".
                XmlChangeValue("GlobalSettings", "Customer", .Customer)
                XmlChangeValue("GlobalSettings", "TestLocation", .TestLocation)
                XmlChangeValue("GlobalSettings", "Operator", .Tester)
            End With

            With AppSettings
                .WarnLimitExtAlign = tboxAlignSaveTimeWarning.Text
                .Repeats = CheckEntry(tboxRepeats.Text, 1)
                .ShutDownAfterRuns = CheckEntry(tboxPcdRestart.Text, 0)
                .DelayTime = CheckEntry(tboxPcdDelayTime.Text, 0)

                XmlChangeValue("AppSettings", "WarnLimitExtAlign", .WarnLimitExtAlign)
                XmlChangeValue("AppSettings", "MeasRepeats", .Repeats)

                ' A zero here updates only the in-memory setting, and the XML entry keeps what it
                ' held before.
                If .ShutDownAfterRuns > 0 Then XmlChangeValue("AppSettings", "PcdShutDownAfterRuns", .ShutDownAfterRuns)
                If .DelayTime > 0 Then XmlChangeValue("AppSettings", "PcdDelayTime", .DelayTime)

                ' The monitoring flag is written only when it differs from the current in-memory
                ' value.
                If .AutoStartCmmMonitoring <> chboxStartMonitoring.Checked Then
                    .AutoStartCmmMonitoring = chboxStartMonitoring.Checked
                    XmlChangeValue("AppSettings", "AutoStartCmmMonitoring", .AutoStartCmmMonitoring)
                End If
            End With

            With CmmParam
                If cbxCmmSubTyp.Text <> "" Then
                    ' A subtype is appended with a hyphen, so type "A" and subtype "B" give "A-B".
                    .MaTyp = cbxCmmTyp.Text & "-" & cbxCmmSubTyp.Text
                Else
                    .MaTyp = cbxCmmTyp.Text
                End If

                ' All three sizes are needed, for example 1000, 700 and 600 give "1000-700-600".
                ' If any is empty, MaSize keeps its earlier value and that value is still written
                ' below.
                If tboxCmmSizeX.Text <> "" AndAlso tboxCmmSizeY.Text <> "" AndAlso tboxCmmSizeZ.Text <> "" Then
                    .MaSize = tboxCmmSizeX.Text & "-" & tboxCmmSizeY.Text & "-" & tboxCmmSizeZ.Text
                End If

                .MaSn = tboxCmmSn.Text

                .MaSensorTyp = cbxSensorTyp.Text
                .MaSensorSn = tboxSensorSn.Text

                .MaSenmation = chboxSenmation.Checked
                .MaSenmationSn = tboxSenmationSn.Text

                .MaDampingTyp = cbxDamping.Text

                .MaFirmwareVers = tboxFirmware.Text

                ' Text typed without a list selection (SelectedIndex -1) counts as no rotary
                ' table. MaRtTyp is then cleared, and the main form's rotary-table checkbox is
                ' disabled and unchecked.
                If Len(cbxRotaryTableTyp.Text) > 0 AndAlso Not cbxRotaryTableTyp.SelectedIndex = -1 Then
                    .MaRtTyp = cbxRotaryTableTyp.Text
                    FrmHaupt.chboxUseRT.Enabled = True
                Else
                    .MaRtTyp = ""
                    FrmHaupt.chboxUseRT.Enabled = False
                    FrmHaupt.chboxUseRT.Checked = False
                End If

                .MaRtSn = tboxRotaryTableSn.Text

                XmlChangeValue("CmmParameters", "CmmType", .MaTyp)
                XmlChangeValue("CmmParameters", "CmmSize", .MaSize)
                XmlChangeValue("CmmParameters", "CmmSNo", .MaSn)
                XmlChangeValue("CmmParameters", "CmmSensorType", .MaSensorTyp)
                XmlChangeValue("CmmParameters", "CmmSensorSNo", .MaSensorSn)
                XmlChangeValue("CmmParameters", "CmmSenmation", .MaSenmation)
                XmlChangeValue("CmmParameters", "CmmSenmationSNo", .MaSenmationSn)
                XmlChangeValue("CmmParameters", "CmmDampingType", .MaDampingTyp)
                XmlChangeValue("CmmParameters", "CmmFirmwareVersion", .MaFirmwareVers)
                XmlChangeValue("CmmParameters", "CmmRotaryTableType", .MaRtTyp)
                XmlChangeValue("CmmParameters", "CmmRotaryTableSNo", .MaRtSn)
            End With

            With SpecParam
                ' The month is not zero-padded, so month 3 becomes "-3" and not "-03".
                .SpecDate = DPicSpecDate.Value.Year & "-" & DPicSpecDate.Value.Month
                .SpecE0_A = CheckEntry(tboxSpecA.Text, 0)
                .SpecE0_K = CheckEntry(tboxSpecK.Text, 0)
                ' A K of 0 falls back to 400, so A = 1.5 with an empty K field is stored as
                ' "1.5+L/400".
                If .SpecE0_K = 0 Then .SpecE0_K = 400

                .SpecE0 = .SpecE0_A & "+L/" & .SpecE0_K

                .SpecR0 = CheckEntry(tboxSpecR0.Text, 0)
                .SpecPftu = CheckEntry(tboxSpecPFTU.Text, 0)
                .SpecPftm = CheckEntry(tboxSpecPFTM.Text, 0)
                .SpecPstm = CheckEntry(tboxSpecPSTM.Text, 0)
                .SpecPltm = CheckEntry(tboxSpecPLTM.Text, 0)
                .SpecThp_F = CheckEntry(tboxSpecScanForm.Text, 0)
                .SpecThp_T = CheckEntry(tboxSpecScanTime.Text, 0)
                ' A time of 0 falls back to 50, so form 2 with an empty time field gives "2/50".
                If .SpecThp_T = 0 Then .SpecThp_T = 50

                .SpecThp = .SpecThp_F & "/" & .SpecThp_T

                .SpecRont = CheckEntry(tboxSpecRONt.Text, 0)
                .SpecFr = CheckEntry(tboxSpecFR.Text, 0)
                .SpecFt = CheckEntry(tboxSpecFT.Text, 0)
                .SpecFa = CheckEntry(tboxSpecFA.Text, 0)

                XmlChangeValue("SpecParameters", "SpecDate", .SpecDate)
                XmlChangeValue("SpecParameters", "MpeE0", .SpecE0)
                XmlChangeValue("SpecParameters", "MpeR0", .SpecR0)
                XmlChangeValue("SpecParameters", "MpePftu", .SpecPftu)
                XmlChangeValue("SpecParameters", "MpePftm", .SpecPftm)
                XmlChangeValue("SpecParameters", "MpePstm", .SpecPstm)
                XmlChangeValue("SpecParameters", "MpePltm", .SpecPltm)
                XmlChangeValue("SpecParameters", "Thp", .SpecThp)
                XmlChangeValue("SpecParameters", "MpeRONt", .SpecRont)
                XmlChangeValue("SpecParameters", "MpeFR", .SpecFr)
                XmlChangeValue("SpecParameters", "MpeFT", .SpecFt)
                XmlChangeValue("SpecParameters", "MpeFA", .SpecFa)

            End With

            ' Saves the artefact from the grid. Failures are reported inside VarArtefact and do
            ' not stop this handler, so the dialog still closes.
            VarArtefact()

            With FrmHaupt.cbxArtName
                ' The main form's list gets the artefact name if it is missing, and then that name
                ' is selected, so both forms show the same artefact.
                If .Text <> cbxArtName.Text Then
                    If Not .Items.Contains(cbxArtName.Text) Then
                        .Items.Add(cbxArtName.Text)
                    End If
                    .Text = cbxArtName.Text
                End If
            End With

            With PcdSettings
                If cbxUnload.Text <> .UnloadPrb Then
                    ' UnloadPrb changes only if the registry write reports success. After a
                    ' failure the old value stays, so a later OK tries the write again.
                    If Reg_SetUnloadProbe(cbxUnload.Text) Then
                        .UnloadPrb = cbxUnload.Text
                    End If
                End If

                If chboxUseCir.Checked Then
                    ' The registry is written only when the box is checked, and the call's result
                    ' becomes the new check state. Setting it to False raises
                    ' chboxUseCir_CheckedChanged.
                    chboxUseCir.Checked = Reg_SetLeitzCirScan(chboxUseCir.Checked)
                End If
                .LeitzCirScan = chboxUseCir.Checked

            End With

            ' The interface choice is kept in the application's user settings rather than the XML
            ' file, and Save writes it out at once.
            MachineInterface = cbxInterfac.Text
            My.Settings.MaInterfac = MachineInterface
            My.Settings.Save()

            Me.Close()

        Catch ex As Exception
            WriteErrorMessage(ex, True)
        End Try
    End Sub

    ''' <summary>
    ''' Reads DGVArtefacts as a fixed layout. Rows 0 to 4 hold ID, calibration date, calibrated
    ''' diameter, form and alpha. Column 1 is the sphere, column 2 the ring, and columns 3 and 4 are
    ''' optional rotary-table spheres. A grid with fewer rows or columns throws, the error is
    ''' logged, and SaveArtefact is not reached.
    ''' </summary>
    Private Sub VarArtefact()
        '_____________________
        Try
            With ArtefactSettings

                .ArtefactName = cbxArtName.Text

                If Not IsNothing(.ArtefactName) Then

                    ' An ID already set is kept even if txtArtID shows a different one.
                    If .ArtefactID Is Nothing Then .ArtefactID = txtArtID.Text

                    .SphID = DGVArtefacts.Rows(0).Cells(1).Value
                    .SphCalDate = DGVArtefacts.Rows(1).Cells(1).Value
                    ' Comma decimals are changed to periods before CDbl, so "12,5" is converted as
                    ' "12.5".
                    .SphCalDia = CDbl(Replace(DGVArtefacts.Rows(2).Cells(1).Value, ",", "."))
                    .SphForm = CDbl(Replace(DGVArtefacts.Rows(3).Cells(1).Value, ",", "."))
                    .AlphaSph = CDbl(Replace(DGVArtefacts.Rows(4).Cells(1).Value, ",", "."))

                    .RingID = DGVArtefacts.Rows(0).Cells(2).Value
                    .RingCalDate = DGVArtefacts.Rows(1).Cells(2).Value
                    .RingCalDia = CDbl(Replace(DGVArtefacts.Rows(2).Cells(2).Value, ",", "."))
                    .RingForm = CDbl(Replace(DGVArtefacts.Rows(3).Cells(2).Value, ",", "."))
                    .AlphaRing = CDbl(Replace(DGVArtefacts.Rows(4).Cells(2).Value, ",", "."))

                    ' Without a fourth or fifth column, the rotary-table members keep whatever
                    ' values they held before.
                    If DGVArtefacts.ColumnCount > 3 Then
                        .SphRt1ID = DGVArtefacts.Rows(0).Cells(3).Value
                        .SphRt1CalDate = DGVArtefacts.Rows(1).Cells(3).Value
                        .SphRt1CalDia = CDbl(Replace(DGVArtefacts.Rows(2).Cells(3).Value, ",", "."))
                        .SphRt1Form = CDbl(Replace(DGVArtefacts.Rows(3).Cells(3).Value, ",", "."))
                        .AlphaSphRt1 = CDbl(Replace(DGVArtefacts.Rows(4).Cells(3).Value, ",", "."))
                    End If

                    If DGVArtefacts.ColumnCount > 4 Then
                        .SphRt2ID = DGVArtefacts.Rows(0).Cells(4).Value
                        .SphRt2CalDate = DGVArtefacts.Rows(1).Cells(4).Value
                        .SphRt2CalDia = CDbl(Replace(DGVArtefacts.Rows(2).Cells(4).Value, ",", "."))
                        .SphRt2Form = CDbl(Replace(DGVArtefacts.Rows(3).Cells(4).Value, ",", "."))
                        .AlphaSphRt2 = CDbl(Replace(DGVArtefacts.Rows(4).Cells(4).Value, ",", "."))
                    End If

                    ' Gauge data is taken only when a gauge ID is entered, and its alpha only when
                    ' that box is not empty.
                    If txtGauge.Text <> "" Then
                        .SeID = txtGauge.Text
                        .SeCalDate = txtGaugeCalDate.Text

                        If txtGaugeAlpha.Text <> "" Then
                            .AlphaSE = CDbl(Replace(txtGaugeAlpha.Text, ",", "."))
                        End If
                    End If


                    ' A failed save shows the unexpected-error message but does not stop the OK
                    ' handler.
                    If Not SaveArtefact() Then MsgUnexpError()

                End If
            End With

        Catch ex As Exception
            WriteErrorMessage(ex, True)
        End Try
    End Sub

    Private Sub FrmEinstellungen_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        '__________________________________________________________________________________________________________________________________
        Try
            ' Runs for every close, whether by OK, Cancel or the window's close box, so the main
            ' form always comes back, centred.
            With FrmHaupt
                .StartPosition = FormStartPosition.CenterScreen
                .Show()
            End With

        Catch ex As Exception
            WriteErrorMessage(ex, True)
        End Try
    End Sub

    ''' <summary>
    ''' F1 opens the manual from anywhere in this dialog.
    ''' </summary>
    Private Sub FrmEinstellungen_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyDown
        '____________________________________________________________________________________________________________________
        If e.KeyCode = Keys.F1 Then OpenManual()
    End Sub

End Class
