' Handles the test-option checkboxes and text fields on the main form. Each handler shows, hides,
' enables or clears related controls and copies the choice into AppSettings, and into PcdSettings
' for temperature compensation. Once FirstFormLoaded is set, the choice is also persisted through
' XmlChangeValue. Entering RT or MP mode unchecks and disables most other test boxes and saves the
' orientation selection in the shared lastIndex field; leaving the mode restores it and re-enables
' boxes for which GetMeasRoutine returns True. The measure button runs CheckErrors, records the
' probe and tip choices, builds PartProgramsParameter and the measurement list, then disables and
' minimizes the form before starting TimerPartProgramStart.
Imports System.IO
Imports System.Drawing.Drawing2D

Partial Public Class FrmHaupt
    Inherits Form

    ''' <summary>
    ''' The gauge tip selector, both material radio buttons, the zero-measurement option and the
    ''' lengths grid are shown or hidden together with this checkbox.
    ''' </summary>
    Private Sub chboxGauge_CheckedChanged(sender As Object, e As EventArgs) Handles chboxUseGauge.CheckedChanged
        Try
            Dim Status = DirectCast(sender, CheckBox)
            ' Index 10 is the extra orientation entry appended only in RT mode, so it is dropped
            ' whenever this option changes.
            If cbxArtOrientation.Items.Count > 10 Then cbxArtOrientation.Items.RemoveAt(10)
            lblTipGauge.Visible = Status.Checked
            cbxTipGauge.Visible = Status.Checked
            rbSteel.Visible = Status.Checked
            rbNexcera.Visible = Status.Checked
            chboxMeasZero.Visible = Status.Checked
            DgvLengths.Visible = Status.Checked
            If Status.Checked = True Then
                ' When the gauge controls appear, the zero-measurement box is reset from the
                ' stored setting instead of keeping its previous state.
                chboxMeasZero.Checked = AppSettings.MeasZero
            End If
            AppSettings.UseGauge = Status.Checked
            ' Before FirstFormLoaded is set, the change is only held in AppSettings and is not
            ' written to the XML settings.
            If FirstFormLoaded Then XmlChangeValue("AppSettings", "UseGauge", AppSettings.UseGauge)
            Invalidate()
        Catch ex As Exception
            WriteErrorMessage(ex, True)
        End Try
    End Sub

    ''' <summary>
    ''' RT mode forces the orientation combo to the appended 11th entry and locks it; leaving RT
    ''' restores the earlier selection.
    ''' </summary>
    Private Sub chboxUseRT_CheckedChanged(sender As Object, e As EventArgs) Handles chboxUseRT.CheckedChanged
        Try
            If chboxUseRT.Checked Then
                chboxRTcover.Visible = True
                lblTipGauge.Visible = False
                cbxTipGauge.Visible = False
                chboxRTcover.Checked = AppSettings.UseRtFullCover
                ' lastIndex is shared with the MP handler, which also writes it, so the last mode
                ' entered determines what is restored.
                lastIndex = cbxArtOrientation.SelectedIndex
                For Each cd As CheckBox In panUseTest.Controls.OfType(Of CheckBox)
                    Select Case cd.Name
                        ' These four boxes keep their checked state, and every other checkbox in
                        ' the panel is unchecked.
                        Case "chboxUseRT", "chboxUseToolCh", "chboxRTcover", "chboxMeasZero"
                            Exit Select

                        Case Else
                            cd.Checked = False
                    End Select
                    ' Only the RT and RT-cover boxes stay enabled; the tool changer and zero
                    ' measurement keep their state but are disabled.
                    If cd.Name <> "chboxUseRT" AndAlso cd.Name <> "chboxRTcover" Then cd.Enabled = False
                Next

                ' The Count check prevents a second copy of the RT entry when the handler runs
                ' again while the entry is still present.
                If cbxArtOrientation.Items.Count < 11 Then cbxArtOrientation.Items.Add(LangStrForArtPos(10))
                cbxArtOrientation.SelectedIndex = 10
                cbxArtOrientation.Enabled = False
            Else
                If cbxArtOrientation.Items.Count > 10 Then cbxArtOrientation.Items.RemoveAt(10)
                chboxRTcover.Visible = False
                cbxArtOrientation.Enabled = True
                ' If the saved index was the RT entry itself, that entry has just been removed, so
                ' the selection is cleared to -1 instead.
                If lastIndex <> 10 Then
                    cbxArtOrientation.SelectedIndex = lastIndex
                Else
                    cbxArtOrientation.SelectedIndex = -1
                End If
                ' Calling the handler directly refreshes the orientation-dependent UI even when
                ' SelectedIndex did not actually change; that handler receives Nothing for both
                ' arguments.
                cbxArtOrientation_SelectedIndexChanged(Nothing, Nothing)
                For Each cbx As CheckBox In panUseTest.Controls.OfType(Of CheckBox)
                    ' Only boxes for which GetMeasRoutine returns True are re-enabled; the rest
                    ' stay disabled.
                    If GetMeasRoutine(cbx) Then
                        Select Case cbx.Name
                            Case "chboxUseTHPScan", "chboxUseRONtScan"
                                ' Scanning tests are re-enabled only when PHeadTypeScan is set;
                                ' Continue For skips the Else branch, so otherwise they stay
                                ' disabled.
                                If My.Settings.PHeadTypeScan Then cbx.Enabled = True
                                Continue For

                            Case Else
                                cbx.Enabled = True
                        End Select
                    End If
                Next
            End If
            AppSettings.UseRTtest = chboxUseRT.Checked
            If FirstFormLoaded Then XmlChangeValue("AppSettings", "UseRTtest", AppSettings.UseRTtest)
            ' Without the RT option, full coverage is checked regardless of the user's earlier
            ' choice.
            If RtOptAvailable = False Then chboxRTcover.Checked = True
            ShowTipForManAlign()
        Catch ex As Exception
            WriteErrorMessage(ex, True)
        End Try
    End Sub

    ''' <summary>
    ''' MP mode hides the single-tip selectors and the orientation combo and shows the five-tip
    ''' panel instead.
    ''' </summary>
    Private Sub chboxUseMP_CheckedChanged(sender As Object, e As EventArgs) Handles chboxUseMP.CheckedChanged
        Try
            If cbxArtOrientation.Items.Count > 10 Then cbxArtOrientation.Items.RemoveAt(10)
            If chboxUseMP.Checked Then
                chboxUseToolCh.Visible = True
                tboxMpNom.Visible = True
                lblMpNom.Visible = True
                ' With no positive stored nominal, the box is seeded with the calibration sphere
                ' diameter; for example, MpNom 0 shows SphCalDia.
                If AppSettings.MpNom <= 0 Then tboxMpNom.Text = CStr(ArtefactSettings.SphCalDia)
                panMPTips.Visible = True
                lblTipSph.Visible = False
                lblTipGauge.Visible = False
                cbxTipSph.Visible = False
                cbxTipGauge.Visible = False
                chboxUseToolCh.Checked = AppSettings.UseToolCh
                lastIndex = cbxArtOrientation.SelectedIndex
                ' The orientation is cleared while its combo is hidden; the previous index is kept
                ' in lastIndex.
                cbxArtOrientation.SelectedIndex = -1
                lblArtOrientation.Enabled = False
                cbxArtOrientation.Visible = False
                If My.Settings.Wrist Then
                    picArtOrientation.Image = My.Resources.MP_DSE
                Else
                    picArtOrientation.Image = My.Resources.MP_Fix
                End If
                For Each cd As CheckBox In panUseTest.Controls.OfType(Of CheckBox)
                    Select Case cd.Name
                        Case "chboxUseMP", "chboxUseToolCh", "chboxRTcover", "chboxMeasZero"
                            Exit Select

                        Case Else
                            cd.Checked = False
                    End Select
                    ' The test uses Contains rather than equality, so any box whose name includes
                    ' UseMP or UseToolCh stays enabled.
                    If Not cd.Name.Contains("UseMP") AndAlso Not cd.Name.Contains("UseToolCh") Then cd.Enabled = False
                Next
                ' The first loop clears every MP tip combo and the second fills each with a copy
                ' of cbxTipSph's items, so all five offer the same tips.
                For Each cbx As ComboBox In panMPTips.Controls.OfType(Of ComboBox)
                    If cbx.Items.Count > 0 Then cbx.Items.Clear()
                Next
                For Each cbx As ComboBox In panMPTips.Controls.OfType(Of ComboBox)
                    cbx.Items.AddRange(cbxTipSph.Items.Cast(Of Object).ToArray())
                Next
                With My.Settings
                    ' A stored tip is restored only if it is still among the available items;
                    ' otherwise the combo keeps its current text.
                    If cbxTip1.Items.Contains(.MPTip1) Then cbxTip1.Text = .MPTip1
                    If cbxTip2.Items.Contains(.MPTip2) Then cbxTip2.Text = .MPTip2
                    If cbxTip3.Items.Contains(.MPTip3) Then cbxTip3.Text = .MPTip3
                    If cbxTip4.Items.Contains(.MPTip4) Then cbxTip4.Text = .MPTip4
                    If cbxTip5.Items.Contains(.MPTip5) Then cbxTip5.Text = .MPTip5
                End With
                ' The manual-alignment label switches between two menu strings depending on
                ' whether MP mode is on.
                chboxManAlig.Text = LangStrForMenu(55)
            Else
                chboxUseToolCh.Visible = False
                tboxMpNom.Visible = False
                lblMpNom.Visible = False
                panMPTips.Visible = False
                lblTipSph.Visible = True
                cbxTipSph.Visible = True
                lblArtOrientation.Enabled = True
                cbxArtOrientation.Visible = True
                ' This restores the orientation saved on entry; when that was -1, nothing is
                ' selected, so the picture is cleared.
                cbxArtOrientation.SelectedIndex = lastIndex
                If lastIndex < 0 Then
                    picArtOrientation.Image = Nothing
                End If
                For Each cbx As CheckBox In panUseTest.Controls.OfType(Of CheckBox)
                    If GetMeasRoutine(cbx) Then
                        If Not cbx.Name.Contains("UseMP") AndAlso Not cbx.Name.Contains("UseToolCh") Then
                            Select Case cbx.Name
                                Case "chboxUseTHPScan", "chboxUseRONtScan"
                                    If My.Settings.PHeadTypeScan Then cbx.Enabled = True
                                    Continue For

                                Case "chboxUseRT"
                                    ' RT is enabled only when CanUseRT allows it, rather than
                                    ' unconditionally.
                                    cbx.Enabled = CanUseRT()
                                    Continue For

                                Case Else
                                    cbx.Enabled = True
                            End Select
                        End If
                    End If
                Next
                chboxManAlig.Text = LangStrForMenu(54)
            End If
            AppSettings.UseMP = chboxUseMP.Checked
            If FirstFormLoaded Then XmlChangeValue("AppSettings", "UseMP", AppSettings.UseMP)
            ' This runs after both branches, so a positive stored nominal always wins: MpNom 25
            ' shows "25", while MpNom 0 falls back to SphCalDia. Setting Text here raises
            ' tboxMpNom_TextChanged.
            If AppSettings.MpNom > 0 Then
                tboxMpNom.Text = CStr(AppSettings.MpNom)
            Else
                tboxMpNom.Text = CStr(ArtefactSettings.SphCalDia)
            End If
            ShowTipForManAlign()
        Catch ex As Exception
            WriteErrorMessage(ex, True)
        End Try
    End Sub

    Private Sub chboxUseToolCh_CheckedChanged(sender As Object, e As EventArgs) Handles chboxUseToolCh.CheckedChanged
        Try
            ' Unlike the other handlers, the tool-changer choice is not copied into AppSettings at
            ' all before load completes.
            If FirstFormLoaded = False Then Exit Sub
            AppSettings.UseToolCh = chboxUseToolCh.Checked
            XmlChangeValue("AppSettings", "UseToolChanger", AppSettings.UseToolCh)
        Catch ex As Exception
            WriteErrorMessage(ex, True)
        End Try
    End Sub

    Private Sub tboxMpNom_TextChanged(sender As Object, e As EventArgs) Handles tboxMpNom.TextChanged
        Try
            ' Empty text becomes "0" so CDbl does not fail; assigning Text raises this handler
            ' once more with "0". Non-numeric text makes CDbl throw, which WriteErrorMessage
            ' reports.
            If tboxMpNom.Text = String.Empty Then tboxMpNom.Text = "0"
            If FirstFormLoaded = False Then Exit Sub
            AppSettings.MpNom = CDbl(tboxMpNom.Text)
            ' The diameter is written to the XML, formatted to five decimals, only while no
            ' artefact name is entered.
            If cbxArtName.Text.Length = 0 Then XmlChangeValue("AppSettings", "MpSphereDiameter", FormatNumber(AppSettings.MpNom, 5))
        Catch ex As Exception
            WriteErrorMessage(ex, True)
        End Try
    End Sub

    Private Sub chboxRTcover_CheckedChanged(sender As Object, e As EventArgs) Handles chboxRTcover.CheckedChanged
        Try
            AppSettings.UseRtFullCover = chboxRTcover.Checked
            ' AppSettings is always updated; the XML write is skipped only when the form is not
            ' yet loaded and the RT option is unavailable.
            If FirstFormLoaded = False AndAlso RtOptAvailable = False Then Exit Sub
            XmlChangeValue("AppSettings", "UseRTFullCoverage", AppSettings.UseRtFullCover)
        Catch ex As Exception
            WriteErrorMessage(ex, True)
        End Try
    End Sub

    Private Sub chboxUseTempComp_CheckedChanged(sender As Object, e As EventArgs) Handles chboxUseTempComp.CheckedChanged
        Try
            Dim Status As CheckBox = sender
            ' The Boolean is stored as 1 for checked and 0 for unchecked.
            PcdSettings.TempComp = Convert.ToInt32(Status.Checked)
            AppSettings.UseTempComp = Status.Checked
            If FirstFormLoaded = False Then Exit Sub
            XmlChangeValue("AppSettings", "TempComp", AppSettings.UseTempComp)
            ' The registry update follows the XML write and likewise runs only after load.
            Reg_SetTempComp()
        Catch ex As Exception
            WriteErrorMessage(ex, True)
        End Try
    End Sub

    ''' <summary>
    ''' Both the single-sphere tip combo and the first MP tip combo can feed the alignment tip
    ''' label, so a visibility change of either refreshes it.
    ''' </summary>
    Private Sub cbxTip_VisibleChanged(sender As Object, e As EventArgs) Handles cbxTipSph.VisibleChanged, cbxTip1.VisibleChanged
        ShowTipForManAlign()
    End Sub

    Private Sub chboxManAlig_CheckedChanged(sender As Object, e As EventArgs) Handles chboxManAlig.CheckedChanged
        Try
            Dim Status As CheckBox = sender
            If Status.Checked = True Then
                ' Two fixed background colours distinguish the checked and unchecked states.
                Status.BackColor = Color.FromArgb(19, 46, 53)
            Else
                Status.BackColor = Color.FromArgb(224, 0, 37)
            End If
            AppSettings.ManAlignment = Status.Checked
            If FirstFormLoaded = False Then Exit Sub
            XmlChangeValue("AppSettings", "ManualAlignment", AppSettings.ManAlignment)
        Catch ex As Exception
            WriteErrorMessage(ex, True)
        End Try
    End Sub

    Private Sub panUseTest_Paint_1(sender As Object, e As PaintEventArgs) Handles panUseTest.Paint
        Dim formGraphics As Graphics = panUseTest.CreateGraphics()
        ' The dashed line sits in the gap below the RONt scan box: its bottom edge plus half the
        ' two adjoining margins. For example, Y 100, Height 20 and margins 3 and 3 give 123.
        Dim gaugeLineHeight As Integer = chboxUseRONtScan.Location.Y + chboxUseRONtScan.Size.Height +
                                         (chboxUseRONtScan.Margin.Bottom + chboxUseGauge.Margin.Top) / 2
        ' When the gauge option is off, the line is drawn in the panel's own background colour, so
        ' it does not stand out.
        Dim myPen As Pen = New Pen(If(chboxUseGauge.Checked, Color.Gray, panUseTest.BackColor))
        myPen.DashStyle = DashStyle.Dash
        formGraphics.DrawLine(myPen, 0, gaugeLineHeight, panUseTest.ClientSize.Width, gaugeLineHeight)
    End Sub

    Private Sub ShowTipForManAlign()
        Try
            ' The label shows the selected tip in brackets. It reads cbxTip1 while the MP tip
            ' panel is visible and cbxTipSph otherwise, and it is hidden when the source text is
            ' empty.
            Dim width = chboxManAlig.Width
            Dim hoehe = chboxManAlig.Location.Y
            'StylusPanel geschlossen?
            If cbxTip1.Visible = False Then
                If cbxTipSph.Text <> "" Then
                    lblTipForManAlign.Visible = True
                    lblTipForManAlign.Text = "[" & cbxTipSph.Text & "]"
                Else
                    lblTipForManAlign.Visible = False
                End If
                'Im StylusPanel
            Else
                If cbxTip1.Visible = True Then
                    If cbxTip1.Text <> "" Then
                        lblTipForManAlign.Visible = True
                        lblTipForManAlign.Text = "[" & cbxTip1.Text & "]"
                    Else
                        lblTipForManAlign.Visible = False
                    End If
                Else
                    lblTipForManAlign.Visible = False
                End If
            End If
            ' The position is measured from the checkbox's width, not its left edge; for example,
            ' width 150 and top 40 give (162, 44).
            lblTipForManAlign.Location = New Point(width + 12, hoehe + 4)
        Catch ex As Exception
            WriteErrorMessage(ex, True)
        End Try
    End Sub

    Private Sub btnMeas_Click_1(sender As Object, e As EventArgs) Handles btnMeas.Click
        Try
            ' Measuring stops if CheckErrors reports a problem or RunningPCDMIS returns False.
            If CheckErrors() Then Exit Sub
            If RunningPCDMIS() = False Then Exit Sub
            Dim partProgr As String
            AppAllUserFolders()
            SaveGageLength()
            ' LastProbe snapshots the current probe and all tip selections before the run starts.
            With LastProbe
                .lastID = cbxProbe.Text
                .lastTip = cbxTipSph.Text
                .lastTip2 = cbxTipGauge.Text
                .mpT1 = cbxTip1.Text
                .mpT2 = cbxTip2.Text
                .mpT3 = cbxTip3.Text
                .mpT4 = cbxTip4.Text
                .mpT5 = cbxTip5.Text
                .useProbe = cbxProbe.Text
            End With
            ' RemainRun starts at the configured repeat count, and CurRun starts at 1.
            RemainRun = AppSettings.Repeats
            AppSettings.CurRun = 1
            Dim path As PartProgramParameter = Nothing
            PartProgramsParameter = New List(Of PartProgramParameter)

            partProgr = "CMMCheck.PRG"
            ' The start program CMMCheck.PRG is queued with the sphere tip only in standard mode
            ' with manual alignment, and it is added before BuildMeasList runs.
            If AppSettings.UseRTtest = False AndAlso AppSettings.UseMP = False Then
                If AppSettings.ManAlignment = True Then
                    path = New PartProgramParameter With {.UsePP = AppSettings.PartProgramPath & partProgr, .TestTyp = "", .SetTip = LastProbe.lastTip}
                    PartProgramsParameter.Add(path)
                End If
            End If
            BuildMeasList()
            ' Every top-level control is disabled and the window minimized; nothing here
            ' re-enables them.
            For Each ctrl As Control In Me.Controls
                ctrl.Enabled = False
            Next
            If AppSettings.AutoStartCmmMonitoring Then
                StartCmmMonitoring(" -m last")
                If DebugMode Then WriteLogFile(New StackTrace().GetFrame(0).GetMethod().Name &
                                               ": Start CmmMonitoring with parameter")
            End If
            WindowState = FormWindowState.Minimized
            ' The part-program timer starts only when at least one program was queued.
            If PartProgramsParameter.Count > 0 Then TimerPartProgramStart.Start()
        Catch ex As Exception
            WriteErrorMessage(ex, True)
        End Try
    End Sub

    ''' <summary>
    ''' Returns True when measuring must not start. This covers a missing probe, an invalid MP
    ''' nominal, a failed MP or artefact check, no visible checked test, or a cancelled expiry
    ''' prompt; any exception also returns True.
    ''' </summary>
    Private Function CheckErrors() As Boolean
        Try
            If cbxProbe.Text = "" Then
                MsgNoProbeSet()
                Return True
            End If
            Select Case AppSettings.UseMP
                Case True

                    If AppSettings.MpNom <= 0 Then
                        ' A non-positive stored nominal is re-read from the text box before
                        ' SphDiaZero judges it.
                        AppSettings.MpNom = CDbl(tboxMpNom.Text)
                        If SphDiaZero() Then
                            tboxMpNom.Focus()
                            tboxMpNom.Select()
                            Return True
                        End If
                    End If

                    If MsgCheckMP() = False Then Return True
                Case Else

                    If ArtSet() = False Then Return True
            End Select

            Dim extAlign As String = PcdSettings.OriAlignmentsPath & "A_CMMCHECKSTART.ALN"
            ' With automatic alignment, at least one visible and checked checkbox in the test
            ' panel is required.
            If AppSettings.ManAlignment = False Then
                Dim tipExist As Boolean
                Dim coll As IEnumerable(Of Windows.Forms.CheckBox) =
                        panUseTest.Controls.Cast(Of Object).Where(Function(cb) TypeOf cb Is CheckBox).Select _
                            (Function(cb)
                                 Return DirectCast(cb, CheckBox)
                             End Function)

                For Each tmpCtrl As CheckBox In coll
                    If tmpCtrl.Visible = True AndAlso tmpCtrl.Checked = True Then
                        tipExist = True
                        Exit For
                    End If
                Next

                If tipExist = False Then
                    MsgNoTestSet()
                    Return True
                End If
                If AppSettings.UseRTtest = False AndAlso AppSettings.UseMP = False Then
                    ' A False result from MsgCheckExtAlig switches to manual alignment instead of
                    ' aborting.
                    If Not MsgCheckExtAlig(extAlign) Then chboxManAlig.Checked = True
                    ' Expiry is checked only when a warning limit is configured and the alignment
                    ' file exists. Answer 1 keeps automatic alignment, 2 switches to manual, and
                    ' any other answer aborts.
                    If String.IsNullOrEmpty(AppSettings.WarnLimitExtAlign) = False Then
                        If File.Exists(extAlign) Then
                            If FileTimeExpired(extAlign) Then
                                Select Case MsgManAligTimeExpired()
                                    Case 1
                                        chboxManAlig.Checked = False
                                    Case 2
                                        chboxManAlig.Checked = True
                                    Case Else
                                        Return True
                                End Select
                            End If
                        End If
                    End If
                End If
            End If
        Catch
            ' Any exception during the checks counts as a blocking error.
            Return True
        End Try
        Return False
    End Function

End Class
