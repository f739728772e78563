' Runs the start page of the check: choosing the artefact type, name and orientation, the probe
' and its tips, and the tests to run (single tip tests, gauge, rotary table or multiprobe). Each
' choice is written straight into AppSettings.AppGeneral.UsePart, LastUsed or My.Settings, and
' most handlers then refresh the manual alignment caption and the orientation picture. The measure
' button validates the choices, builds the list of routine steps in Dmis.Measurement, disables the
' controls, minimizes the form and starts TimerPartProgramStart. The fields shared across handlers
' are FirstFormLoaded, which gates writes during start-up, lastIndex, which keeps the orientation
' while multiprobe or rotary table mode holds it, and fillingTips, which stops programmatic tip
' changes from being saved. The check box and combo box groups are arrays built on first use and
' then reused.
Imports System.IO

Partial Public Class FrmFirst
    Inherits Form

    ''' <summary>
    ''' While False, the handlers that test it leave the stored tool changer choice, the orientation
    ''' position and the stored diameter unchanged, and skip refreshing the manual alignment
    ''' caption.
    ''' </summary>
    Private FirstFormLoaded As Boolean
    ''' <summary>
    ''' Orientation index saved on entering multiprobe or rotary table mode and put back on leaving
    ''' it; when it held 10 (the rotary table item), leaving rotary table mode restores -1 instead.
    ''' </summary>
    Private lastIndex As Integer
    ''' <summary>
    ''' Set to MeasRepeats on each measure click; BuildMeasList adds the first-run DCC message only
    ''' while it still equals MeasRepeats.
    ''' </summary>
    Private RemainRun As Integer
    ''' <summary>
    ''' Folder scanned for earlier result files and used to build OutputFileName.
    ''' </summary>
    Private TempFolder As String
    ''' <summary>
    ''' Full path of the part program that OpenRoutine opens: MRPath, then the artefact type without
    ''' spaces, then the routine name with ".PRG".
    ''' </summary>
    Private CopyRoutine As String
    ''' <summary>
    ''' Starts as the base name from SingleFileName, then gains a three-digit number and ".txt".
    ''' </summary>
    Private OutFileNameSingle As String
    ''' <summary>
    ''' ChManAlignText uses it to see whether any test besides the gauge test is chosen.
    ''' </summary>
    Private NoGaugeList As List(Of CheckBox)
    ''' <summary>While a probe fills the tip boxes, their first tips are no choice to remember.</summary>
    Private fillingTips As Boolean

    ''' <summary>
    ''' Switches the form between multiprobe mode and single tip mode: visibility of the tip boxes,
    ''' the enabled test boxes, the orientation and the picture.
    ''' </summary>
    Private Sub ChUseMP_CheckedChanged(sender As Object, e As EventArgs) Handles ChUseMP.CheckedChanged
        ' Constant True, used so that "Case mp" matches a checked box.
        Dim mp As Boolean = True
        Try

            ' Layout is resumed in Finally, so it resumes even when a step throws.
            TlpFirst.SuspendLayout()

            Dim cb As CheckBox = CType(sender, CheckBox)
            AppSettings.AppGeneral.UsePart.MP = cb.Checked

            EnableSphRight(cb)
            ' Any change of mode drops the rotary table orientation item.
            RemoveRtOrientationItemIfPresent()

            lblTipSph.Visible = Not cb.Checked  ' Show tip selection
            cbxTipSph.Visible = Not cb.Checked
            lblTipGauge.Visible = Not cb.Checked

            ChUseToolCh.Visible = cb.Checked    ' Show Diam MP
            lblMpNom.Visible = cb.Checked
            tboxMpNom.Visible = cb.Checked
            LblMPTips.Visible = cb.Checked

            For Each comboBox As ComboBox In GetMpTipComboBoxes()
                comboBox.Visible = cb.Checked
            Next

            lblArtOrientation.Enabled = Not cb.Checked
            cbxArtOrientation.Visible = Not cb.Checked

            Select Case cb.Checked
                Case mp
                    If AppSettings.AppGeneral.MpSphereDiam > 0 Then
                        tboxMpNom.Text = FormatNumber(AppSettings.AppGeneral.MpSphereDiam, 5)
                    Else
                        tboxMpNom.Text = FormatNumber(Artefact.Sphere?.CalDiam, 5)
                    End If

                    cbxTipGauge.Visible = False
                    ' The orientation is remembered before being cleared and is restored when the
                    ' box is unchecked again.
                    lastIndex = cbxArtOrientation.SelectedIndex
                    ChUseToolCh.Checked = AppSettings.AppGeneral.UsePart.TCh
                    cbxArtOrientation.SelectedIndex = -1

                    For Each check As CheckBox In GetModeCheckBoxes()
                        ' The enabled-change handler is detached while Enabled changes here and
                        ' attached again afterwards, so the boxes enabled in this loop do not pass
                        ' through its routine-file check.
                        RemoveHandler check.EnabledChanged, AddressOf ChboxUse_EnabledChanged

                        Select Case True    ' If MP selected always disable zero option below
                            ' In multiprobe mode the single tip, gauge and rotary table tests are
                            ' unchecked and locked; zero and full rotary table are only locked and
                            ' keep their check state; the multiprobe and tool changer boxes stay
                            ' enabled.
                            Case check Is ChUseP, check Is ChUseTHP, check Is ChUseRONtSingle, check Is ChUseRONtScan, check Is ChUseGauge, check Is ChUseRT
                                check.Enabled = False
                                check.Checked = False
                            Case check Is ChZeroFirst, check Is ChRTFull
                                check.Enabled = False
                            Case Else
                                check.Enabled = True
                        End Select
                        AddHandler check.EnabledChanged, AddressOf ChboxUse_EnabledChanged
                    Next

                    ' index is Nothing when Dmis or its probe list is Nothing; the comparison then
                    ' gives Nothing, which the If treats as False.
                    Dim index As Integer? = Dmis?.Probes?.FindIndex(Function(x As ClsProbe) x.ID = cbxProbe.Text)
                    If index > -1 Then
                        Dim items As String() = If(Dmis.Probes(index.Value).Tips.Select(Function(x) x.ID).ToArray(), Array.Empty(Of String)())
                        If items.Length > 0 Then
                            For Each comboBox As ComboBox In GetMpTipComboBoxes()
                                comboBox.SuspendLayout()
                                comboBox.Items.Clear()
                                comboBox.Items.AddRange(items)

                                Select Case True
                                    Case comboBox Is cbxTip1
                                        ' Each of the five boxes gets its stored multiprobe tip
                                        ' back when the probe has it, else the first tip of the
                                        ' probe.
                                        comboBox.Text = If(comboBox.Items.Contains(LastUsed.MpTip1), LastUsed.MpTip1, comboBox.Items(0))
                                    Case comboBox Is cbxTip2
                                        comboBox.Text = If(comboBox.Items.Contains(LastUsed.MpTip2), LastUsed.MpTip2, comboBox.Items(0))
                                    Case comboBox Is cbxTip3
                                        comboBox.Text = If(comboBox.Items.Contains(LastUsed.MpTip3), LastUsed.MpTip3, comboBox.Items(0))
                                    Case comboBox Is cbxTip4
                                        comboBox.Text = If(comboBox.Items.Contains(LastUsed.MpTip4), LastUsed.MpTip4, comboBox.Items(0))
                                    Case comboBox Is cbxTip5
                                        comboBox.Text = If(comboBox.Items.Contains(LastUsed.MpTip5), LastUsed.MpTip5, comboBox.Items(0))
                                End Select
                                comboBox.ResumeLayout()
                            Next
                        End If
                    End If
                    ' Wrist is set by CbxTipSph_SelectedIndexChanged from the name of the sphere
                    ' tip.
                    If My.Settings.Wrist = True Then
                        SetPicArtImage(My.Resources.MP_DSE)
                    Else
                        SetPicArtImage(My.Resources.MP_Fix)
                    End If

                Case Else
                    ' Leaving multiprobe mode restores the orientation saved on entry.
                    cbxArtOrientation.SelectedIndex = lastIndex
                    For Each check As CheckBox In GetModeCheckBoxes()
                        RemoveHandler check.EnabledChanged, AddressOf ChboxUse_EnabledChanged

                        Select Case True
                            ' The single tip and gauge tests are enabled again; the scanning tests
                            ' are enabled here whatever the scanning sensor box shows.
                            Case check Is ChUseP, check Is ChUseRONtSingle, check Is ChUseGauge, check Is ChZeroFirst
                                check.Enabled = True
                            Case check Is ChUseTHP, check Is ChUseRONtScan
                                check.Enabled = True
                            Case check Is ChUseRT, check Is ChRTFull
                                check.Enabled = CanUseRT()
                            ' The multiprobe box is unchecked here; every box not named, such as
                            ' the tool changer, is disabled.
                            Case check Is ChUseMP
                                check.Checked = False
                            Case Else
                                check.Enabled = False
                        End Select
                        AddHandler check.EnabledChanged, AddressOf ChboxUse_EnabledChanged
                    Next

                    ' The last used sphere and gauge tips are put back when listed, else the first
                    ' tip; the gauge box is filled only when the sphere box has items.
                    If cbxTipSph.Items.Count > 0 Then
                        With LastUsed
                            cbxTipSph.Text = If(cbxTipSph.Items.Contains(.Tip1), .Tip1, cbxTipSph.Items(0))
                            cbxTipGauge.Text = If(cbxTipGauge.Items.Contains(.Tip2), .Tip2, cbxTipGauge.Items(0))
                        End With
                    End If
            End Select


            ' Caption and picture are refreshed only after loading; ChangePicture leaves the
            ' picture alone while multiprobe is checked.
            If FirstFormLoaded Then
                ChManAlign.Text = ChManAlignText()
                ChangePicture()
            End If

        Catch ex As Exception
            WriteErrorMessage(ex, True)
        Finally
            TlpFirst.ResumeLayout()
        End Try
    End Sub

    ''' <summary>
    ''' Acts only for the artefact type matching App.AllOptions(2), the two-sphere type: the sphere
    ''' side can be switched only while the given box is unchecked.
    ''' </summary>
    Private Sub EnableSphRight(ch As CheckBox)
        Try
            If Artefact IsNot Nothing AndAlso Artefact.Type IsNot Nothing _
                AndAlso Artefact.Type.Equals(App.AllOptions(2), StringComparison.OrdinalIgnoreCase) Then
                TogSphRight.Enabled = Not ch.Checked
                LblSphRight.Enabled = Not ch.Checked
            End If
        Catch ex As Exception
            WriteErrorMessage(ex, True)
        End Try
    End Sub

    Private Sub ChUseToolCh_CheckedChanged(sender As Object, e As EventArgs) Handles ChUseToolCh.CheckedChanged
        Try
            ' Stored only after loading, so filling the form does not overwrite the saved choice.
            If FirstFormLoaded Then AppSettings.AppGeneral.UsePart.TCh = ChUseToolCh.Checked
        Catch ex As Exception
            WriteErrorMessage(ex, True)
        End Try
    End Sub

    Private Sub TboxMpNom_TextChanged(sender As Object, e As EventArgs) Handles tboxMpNom.TextChanged
        Try
            ' An emptied box is reset to "0", which raises this handler once more with that text.
            If tboxMpNom.Text = String.Empty Then tboxMpNom.Text = "0"

            ' The typed diameter is stored only when no artefact name is chosen, because a named
            ' artefact supplies its own calibrated diameter; non-numeric text makes CDbl throw and
            ' the error is reported.
            If FirstFormLoaded AndAlso CbArtName.Text.Length <= 0 Then
                AppSettings.AppGeneral.MpSphereDiam = CDbl(tboxMpNom.Text)
            End If
        Catch ex As Exception
            WriteErrorMessage(ex, True)
        End Try
    End Sub

    Private Sub ChRTFull_CheckedChanged(sender As Object, e As EventArgs) Handles ChRTFull.CheckedChanged
        Try
            AppSettings.AppGeneral.UsePart.RtFull = ChRTFull.Checked
        Catch ex As Exception
            WriteErrorMessage(ex, True)
        End Try
    End Sub

    Private Sub ChManAlig_CheckedChanged(sender As Object, e As EventArgs) Handles ChManAlign.CheckedChanged
        Try
            Dim cb As CheckBox = DirectCast(sender, CheckBox)
            ' The box colour and the stored choice both follow the check state.
            ColorizeManCSYBox(cb)
            AppSettings.AppGeneral.ManualAlignment = cb.Checked
        Catch ex As Exception
            WriteErrorMessage(ex, True)
        End Try
    End Sub

    ''' <summary>
    ''' Combines the base text with information about the tip.
    ''' </summary>
    ''' <returns>Returns a string composed of the base text and tip information.</returns>
    Private Function ChManAlignText() As String
        ' A Nothing MP flag counts as False and selects LngMenu(48). The tip shown is the first
        ' multiprobe tip when its box is visible with text; otherwise the sphere tip, or the gauge
        ' tip when only the gauge test is chosen. With multiprobe on and cbxTip1 showing "T1", the
        ' result is LngMenu(49) & "   [T1]".
        Dim mp As Boolean? = AppSettings?.AppGeneral?.UsePart?.MP
        Dim selectPoint As String = If(mp.GetValueOrDefault, LngMenu(49), LngMenu(48))

        Try
            Dim selectedComboBox As ComboBox = Nothing
            If cbxTip1.Visible AndAlso Not String.IsNullOrEmpty(cbxTip1.Text) Then
                selectedComboBox = cbxTip1
            ElseIf cbxTipSph.Visible AndAlso Not String.IsNullOrEmpty(cbxTipSph.Text) Then
                If Not NoGaugeList.Any(Function(x) x.Checked) AndAlso ChUseGauge.Checked Then
                    selectedComboBox = cbxTipGauge
                Else
                    selectedComboBox = cbxTipSph
                End If
            End If
            If selectedComboBox IsNot Nothing Then
                If Not String.IsNullOrEmpty(selectedComboBox.Text) Then Return selectPoint & "   [" & selectedComboBox.Text & "]"
            End If
        Catch ex As Exception
            WriteErrorMessage(ex, True)
        End Try
        Return selectPoint
    End Function

    Private Sub BtnMeas_Click_1(sender As Object, e As EventArgs) Handles btnMeas.Click
        Try
            ' Stops at the first failed check: the form errors, then the running measuring
            ' software, then write rights on the working path.
            If HasErrors() Then Exit Sub

            If Not RunningPCDMIS() Then Exit Sub
            If Not WorkingPathRights() Then Exit Sub

            With LastUsed
                ' The tips in the boxes become the last used ones before the run starts.
                .ProbeID = cbxProbe.Text
                .Tip1 = cbxTipSph.Text
                .Tip2 = cbxTipGauge.Text
                .MpTip1 = cbxTip1.Text
                .MpTip2 = cbxTip2.Text
                .MpTip3 = cbxTip3.Text
                .MpTip4 = cbxTip4.Text
                .MpTip5 = cbxTip5.Text
            End With

            ' Initialize Measurement
            Dmis.Measurement = New Measurement With {
                .CurRun = 1,
                .RoutineParameter = New List(Of RoutineParameter)
            }
            ' RemainRun is set before BuildMeasList, which compares it with MeasRepeats to mark
            ' the first run.
            RemainRun = AppSettings.AppGeneral.MeasRepeats

            ' BuildMeasList replaces the empty RoutineParameter list created just above.
            BuildMeasList()

            With AppSettings.AppGeneral.UsePart
                If Not .RT Then
                    If Not .MP Then
                        If AppSettings.AppGeneral.ManualAlignment Then
                            ' Manual alignment without rotary table or multiprobe puts a base
                            ' routine step at position 0. Its tip is the sphere tip, or the gauge
                            ' tip when the gauge test is the only test chosen: with Gauge on and
                            ' P, Thp, RONtP and RONtS off, Tip2 is used.
                            Dim baseFile As String = BaseRoutine(Artefact.Type)
                            Dim setTip As String = LastUsed.Tip1

                            If .Gauge Then
                                If Not .P AndAlso Not .Thp AndAlso Not .RONtP AndAlso Not .RONtS Then
                                    setTip = LastUsed.Tip2
                                End If
                            End If
                            Dim rp As New RoutineParameter With {.FileName = baseFile, .TestType = TestType.BASE, .SetTip = setTip}

                            Dmis.Measurement.RoutineParameter.Insert(0, rp)

                            ' The first-run message set by BuildMeasList has moved to position 1
                            ' with the insert, so the base step carries none.
                            Dmis.Measurement.RoutineParameter(0).DCCMsg = Nothing
                        End If
                    End If
                End If
            End With

            ' Disable elements
            For Each c As Control In Controls
                ' Every top-level control of the form is disabled while the run is started.
                c.Enabled = False
            Next

            If CmmMonitoring.Available AndAlso AppSettings.AppGeneral.AutoStartCmmMonitoring Then
                ' Monitoring starts only when it is available and set to start automatically, with
                ' the argument " -m last".
                StartCmmMonitoring(CmmMonitoring.ExeName, " -m last")
                If DebugMode Then WriteLogFile(New List(Of String) From {"Start CmmMonitoring with parameter"}, "BtnMeas_Click_1")
            End If

            WindowState = FormWindowState.Minimized    ' Minimize window

            ' The timer starts when at least one step exists; with manual alignment the base step
            ' alone is enough.
            If Dmis.Measurement.RoutineParameter.Count > 0 Then TimerPartProgramStart.Start()

        Catch ex As Exception
            WriteErrorMessage(ex, True)
        End Try
    End Sub

    ''' <summary>
    ''' Checks for various errors and displays appropriate messages or performs actions when errors are detected.
    ''' </summary>
    ''' <returns>Returns true if any errors are detected, otherwise returns false.</returns>
    Private Function HasErrors() As Boolean
        ' Constant True, used so that "Case mp" matches multiprobe mode.
        Dim mp As Boolean = True

        Try
            If cbxProbe.Text = String.Empty Then
                MsgNoProbeSet()
                Return True
            End If

            Select Case AppSettings.AppGeneral.UsePart.MP
                Case mp
                    ' In multiprobe mode a stored diameter of zero or less is taken from the text
                    ' box; when SphDiaZero then reports a zero diameter, the box gets the focus
                    ' and the run is stopped.
                    If AppSettings.AppGeneral.MpSphereDiam <= 0 Then
                        AppSettings.AppGeneral.MpSphereDiam = CDbl(tboxMpNom.Text)

                        If SphDiaZero() Then
                            tboxMpNom.Focus()
                            tboxMpNom.Select()
                            Return True
                        End If
                    End If

                    ' MsgCheckMP returning False stops the run.
                    If Not MsgCheckMP() Then Return True
                Case Else
                    ' Outside multiprobe mode the artefact name and orientation must be set.
                    If Not ArtSet(CbArtName, CbArtName, cbxArtOrientation) Then Return True
            End Select

            ' With manual alignment neither a chosen test nor an external alignment file is
            ' required.
            If AppSettings.AppGeneral.ManualAlignment = False Then
                Dim checkBoxes As CheckBox() = GetTestSelectionCheckBoxes()

                If Not checkBoxes.Any(Function(x) x.Checked = True) Then
                    MsgNoTestSet()
                    Return True
                End If

                ' Use the no gauge check boxes for the ext. alignment.
                Dim extAlignmet As String = AlignmentFile(Artefact.Type, Nothing)

                ' Rotary table and multiprobe runs skip the alignment file check.
                If Not AppSettings.AppGeneral.UsePart.RT AndAlso Not AppSettings.AppGeneral.UsePart.MP Then
                    ' For the type matching App.AllOptions(1), the plain alignment file is needed
                    ' only when a no-gauge test is chosen, and the gauge test needs its own
                    ' "GAUGE" alignment file; every other type always needs the plain one. A
                    ' missing file switches to manual alignment and stops this click.
                    If Artefact.Type.Equals(App.AllOptions(1), StringComparison.OrdinalIgnoreCase) Then
                        Dim noGaugeCheckBoxes As CheckBox() = GetNoGaugeSelectionCheckBoxes()

                        If noGaugeCheckBoxes.Any(Function(x) x.Checked = True) Then
                            If Not CanUseExtAlignment(extAlignmet) Then
                                ChManAlign.Checked = True
                                Return True
                            End If
                        End If

                        If AppSettings.AppGeneral.UsePart.Gauge AndAlso Not CanUseExtAlignment(AlignmentFile(Artefact.Type, "GAUGE")) Then
                            ChManAlign.Checked = True
                            Return True
                        End If
                    Else
                        If Not CanUseExtAlignment(extAlignmet) Then
                            ChManAlign.Checked = True
                            Return True
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            ' After a caught exception the method returns False.
            WriteErrorMessage(ex, True)
        End Try

        Return False
    End Function

    Private Sub BuildMeasList()
        Try
            ' The steps come from the chosen tests; the output name is based on the test type of
            ' the first step.
            Dmis.Measurement.RoutineParameter = GetRoutineParameter(AppSettings.AppGeneral.UsePart)

            If Dmis.Measurement.RoutineParameter.Count > 0 Then
                OutFileNameSingle = SingleFileName(Dmis.Measurement.RoutineParameter(0).TestType.ToString, Artefact.Type)

                Dim maxFile As Integer = 0
                Dim sFilename As String

                ' The folder is searched only when some entry matches "*.txt*"; then every file in
                ' it is compared, whatever its extension.
                If Directory.GetFileSystemEntries(TempFolder, "*.txt*").Length > 0 Then
                    For Each DatName As String In Directory.GetFiles(TempFolder)
                        sFilename = IO.Path.GetFileNameWithoutExtension(DatName)

                        ' The last three characters of the name are cut off and the rest is
                        ' compared with the base name.
                        If sFilename.Remove(sFilename.Length - 3, 3) = OutFileNameSingle Then
                            If IsNumeric(sFilename.Substring(sFilename.Length - 3)) Then
                                ' A numeric suffix becomes the number. maxFile keeps the number of
                                ' the last matching file found, not the highest one.
                                maxFile = sFilename.Substring(sFilename.Length - 3)
                            Else
                                Try
                                    ' With a non-numeric suffix, all digits anywhere in the name
                                    ' are joined and converted; when that fails, maxFile keeps its
                                    ' value.
                                    Dim myChars() As Char = sFilename.ToCharArray
                                    Dim myNumbers() As Char = myChars.Where(Function(c) Char.IsNumber(c)).ToArray()

                                    maxFile = Convert.ToString(New String(myNumbers))
                                Catch ex As Exception
                                End Try
                            End If
                        End If
                    Next
                End If

                ' The next number follows the one found: with only "BASE004.txt" present, maxFile
                ' becomes 5, FileNumber "005" and the name "BASE005.txt"; with no match it is
                ' "001". Numbers from 1000 up keep all their digits.
                maxFile = maxFile + 1
                FileNumber = String.Format("{0:000}", maxFile)
                OutFileNameSingle = OutFileNameSingle & FileNumber & ".txt"

                OutputFileName = IO.Path.Combine(TempFolder, OutFileNameSingle)

                ' The first step gets the DCC message only on the first of the repeated runs.
                If RemainRun = AppSettings.AppGeneral.MeasRepeats Then
                    Dmis.Measurement.RoutineParameter(0).DCCMsg = LngCommentPcdmis(10)
                End If
            End If

        Catch ex As Exception
            WriteErrorMessage(ex, True)
        End Try
    End Sub

    Private Function GetTxtFiles(sPath As String) As Boolean
        Try
            ' True when any entry in the folder matches "*.txt*"; a failing directory read is
            ' reported and gives False.
            Return Directory.GetFileSystemEntries(sPath, "*.txt*").Length > 0
        Catch ex As Exception
            WriteErrorMessage(ex, True)
        End Try
        Return False
    End Function

    Sub OpenRoutine(sTestPRG As String)
        Try
            ' Example: type "A B" with routine "X:\TEST.PRG" gives CopyRoutine MRPath\AB\TEST.PRG.
            Dim convType As String = Artefact.Type.Replace(" ", "")
            CopyRoutine = IO.Path.Combine(App.MRPath, convType, IO.Path.GetFileNameWithoutExtension(sTestPRG) & ".PRG")

            PCD.Parts = PCD.App?.PartPrograms
            ' Every open part program is closed before another is opened.
            If PCD.Parts?.Count > 0 Then PCD.Parts.CloseAll()

            ' Cases are tried in order, so ExtractFile runs only when sTestPRG does not exist;
            ' either way CopyRoutine is the path opened, on "CMM1", followed by a 200 ms pause.
            Select Case True
                Case IO.File.Exists(sTestPRG)
                    PCD.Part = PCD.Parts?.Open(CopyRoutine, "CMM1")
                    System.Threading.Thread.Sleep(200)
                Case ExtractFile(Artefact.Type, CopyRoutine)
                    PCD.Part = PCD.Parts?.Open(CopyRoutine, "CMM1")
                    System.Threading.Thread.Sleep(200)
                Case Else
                    MsgPartProgramNotFound(sTestPRG)
            End Select
        Catch ex As Exception
            WriteErrorMessage(ex, True)
        End Try
    End Sub

#Region "Artefact, tests and probes"

    Private Sub CbArtType_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CbArtType.SelectedIndexChanged
        Try
            ' The last name is read first, because setting DataSource below can raise
            ' CbArtName_SelectedIndexChanged, which overwrites UsedArtefact.Name.
            Dim lastName As String = AppSettings.AppGeneral.UsedArtefact.Name
            AppSettings.AppGeneral.UsedArtefact.Type = CbArtType.Text
            Dim names As List(Of String) = App.Artefacts.Where(Function(x) CbArtType.Text.Equals(x.Type, StringComparison.OrdinalIgnoreCase)).Select(Function(x) x.Name).ToList()

            ' Only the artefact with two spheres has a left and a right one.
            Dim twoSpheres As Boolean = CbArtType.Text.Equals(App.AllOptions(2), StringComparison.OrdinalIgnoreCase)
            TogSphRight.Visible = twoSpheres
            LblSphRight.Visible = twoSpheres

            CbArtName.DataSource = names
            If names.Count > 0 Then
                ' A last name not in the list gives IndexOf -1, which Math.Max turns into the
                ' first name.
                CbArtName.SelectedIndex = Math.Max(names.IndexOf(lastName), 0)
            Else
                ' Without artefacts of this type a new one of the type is current, so that the
                ' settings can import one.
                Artefact = New ClsArtefact With {.Type = CbArtType.Text}
                ' The name handler is called directly so that the diameter, the lengths and the
                ' picture follow the new artefact.
                CbArtName_SelectedIndexChanged(CbArtName, EventArgs.Empty)
            End If
            ' The side toggle is enabled again according to the multiprobe box for the new type.
            EnableSphRight(ChUseMP)
        Catch ex As Exception
            WriteErrorMessage(ex, True)
        End Try
    End Sub

    ''' <summary>
    ''' Loads the chosen artefact from its JSON file: sphere diameter, gauge lengths and picture follow.
    ''' </summary>
    Friend Sub CbArtName_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CbArtName.SelectedIndexChanged
        Try
            ' When the item has no file, Artefact keeps its current object, such as the new one
            ' made for a type without artefacts.
            Dim artefactFile As String = GetArtefactItem(CbArtType.Text, CbArtName.Text).File
            If artefactFile IsNot Nothing Then Artefact = JsonHandling.ReadJsonFile(Of RootArtefact)(artefactFile).Artefact
            With AppSettings.AppGeneral.UsedArtefact
                .Name = CbArtName.Text
                .SNo = Artefact?.SNo
            End With
            ' A chosen artefact supplies the sphere diameter; without one the stored diameter is shown.
            tboxMpNom.Text = FormatNumber(If(CbArtName.Text.Length > 0, Artefact.Sphere.CalDiam, AppSettings.AppGeneral.MpSphereDiam), 5)
            ' The gauge lengths and the picture are rebuilt for the loaded artefact.
            FillDgvGauge(DgvLengths)
            ChangePicture()
        Catch ex As Exception
            WriteErrorMessage(ex, True)
        End Try
    End Sub

    Private Sub CbxArtOrientation_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbxArtOrientation.SelectedIndexChanged
        Try
            ChangePicture()
            ' The position is stored only after loading; the -1 set on entering multiprobe mode is
            ' stored as well.
            If FirstFormLoaded Then AppSettings.AppGeneral.ArtefactPos = cbxArtOrientation.SelectedIndex
        Catch ex As Exception
            WriteErrorMessage(ex, True)
        End Try
    End Sub

    Private Sub CbxArtOrientation_TextChanged(sender As Object, e As EventArgs) Handles cbxArtOrientation.TextChanged
        ' No orientation shown, no picture.
        If cbxArtOrientation.Text.Length = 0 Then SetPicArtImage(Nothing)
    End Sub

    Private Sub TogSphRight_CheckedChanged(sender As Object, e As EventArgs) Handles TogSphRight.CheckedChanged
        Try
            ' The stored side is part of the picture cache key in ChangePicture, so switching it
            ' reloads the pictures.
            My.Settings.IOMSphRight = TogSphRight.Checked
            LblSphRight.Text = If(TogSphRight.Checked, LngMenu(55), LngMenu(54))
            ChangePicture()
        Catch ex As Exception
            WriteErrorMessage(ex, True)
        End Try
    End Sub

    Private Sub LblSphRight_Click(sender As Object, e As EventArgs) Handles LblSphRight.Click
        ' The caption switches the side as the toggle does.
        If TogSphRight.Enabled Then TogSphRight.Checked = Not TogSphRight.Checked
    End Sub

    ''' <summary>
    ''' All four no-gauge tests share this handler, and every call writes all four flags from the
    ''' boxes.
    ''' </summary>
    Private Sub ChUseNoGauge_CheckedChanged(sender As Object, e As EventArgs) Handles ChUseP.CheckedChanged, ChUseTHP.CheckedChanged, ChUseRONtSingle.CheckedChanged, ChUseRONtScan.CheckedChanged
        Try
            RemoveRtOrientationItemIfPresent()
            With AppSettings.AppGeneral.UsePart
                .P = ChUseP.Checked
                .Thp = ChUseTHP.Checked
                .RONtP = ChUseRONtSingle.Checked
                .RONtS = ChUseRONtScan.Checked
            End With
            If FirstFormLoaded Then ChManAlign.Text = ChManAlignText()
        Catch ex As Exception
            WriteErrorMessage(ex, True)
        End Try
    End Sub

    Private Sub ChUseGauge_CheckedChanged(sender As Object, e As EventArgs) Handles ChUseGauge.CheckedChanged
        Try
            RemoveRtOrientationItemIfPresent()
            AppSettings.AppGeneral.UsePart.Gauge = ChUseGauge.Checked
            ' The gauge tip, the zero and the lengths belong to the gauge test.
            lblTipGauge.Visible = ChUseGauge.Checked
            cbxTipGauge.Visible = ChUseGauge.Checked
            ChZeroFirst.Visible = ChUseGauge.Checked
            DgvLengths.Visible = ChUseGauge.Checked
            ' Showing the gauge test restores the stored zero choice; hiding it leaves the check
            ' state and the stored value as they are.
            If ChUseGauge.Checked Then ChZeroFirst.Checked = AppSettings.AppGeneral.UsePart.ZeroFirst
            If FirstFormLoaded Then ChManAlign.Text = ChManAlignText()
        Catch ex As Exception
            WriteErrorMessage(ex, True)
        End Try
    End Sub

    Private Sub ChUseRT_CheckedChanged(sender As Object, e As EventArgs) Handles ChUseRT.CheckedChanged
        Try
            AppSettings.AppGeneral.UsePart.RT = ChUseRT.Checked
            ChRTFull.Visible = ChUseRT.Checked
            If ChUseRT.Checked Then
                lblTipGauge.Visible = False
                cbxTipGauge.Visible = False
                ChRTFull.Checked = AppSettings.AppGeneral.UsePart.RtFull
                ' The orientation is saved before item 10 replaces it.
                lastIndex = cbxArtOrientation.SelectedIndex
                ' The rotary table test runs alone: the other tests are cleared and locked.
                For Each check As CheckBox In GetNonRtCheckBoxes()
                    ' Unchecking here raises each box's own handler, so UsePart is cleared as
                    ' well.
                    check.Checked = False
                    check.Enabled = False
                Next
                ' The rotary table position is always item 10.
                If cbxArtOrientation.Items.Count < 11 Then cbxArtOrientation.Items.Add(LngArtPos(10))
                ' Selecting item 10 raises the orientation handler, which shows picture 5.
                cbxArtOrientation.SelectedIndex = 10
                cbxArtOrientation.Enabled = False
            Else
                RemoveRtOrientationItemIfPresent()
                cbxArtOrientation.Enabled = True
                ' Example: lastIndex 3 restores index 3; lastIndex 10 restores -1, because item 10
                ' has just been removed.
                cbxArtOrientation.SelectedIndex = If(lastIndex <> 10, lastIndex, -1)
                For Each check As CheckBox In GetNonRtCheckBoxes()
                    ' The scanning tests need the scanning sensor.
                    check.Enabled = ChbSensorScan.Checked OrElse (check IsNot ChUseTHP AndAlso check IsNot ChUseRONtScan)
                Next
            End If
            If FirstFormLoaded Then ChManAlign.Text = ChManAlignText()
        Catch ex As Exception
            WriteErrorMessage(ex, True)
        End Try
    End Sub

    Private Sub ChZeroFirst_CheckedChanged(sender As Object, e As EventArgs) Handles ChZeroFirst.CheckedChanged
        AppSettings.AppGeneral.UsePart.ZeroFirst = ChZeroFirst.Checked
    End Sub

    Private Sub ChbSensorScan_CheckedChanged(sender As Object, e As EventArgs) Handles ChbSensorScan.CheckedChanged
        Try
            AppSettings.AppGeneral.ScanSensor = ChbSensorScan.Checked
            ' The scanning tests need the scanning sensor; RT and MP keep them locked.
            If Not ChbSensorScan.Checked Then
                ' Unchecking raises ChUseNoGauge_CheckedChanged, which writes the cleared flags to
                ' UsePart.
                ChUseTHP.Checked = False
                ChUseRONtScan.Checked = False
            End If
            ChUseTHP.Enabled = ChbSensorScan.Checked AndAlso Not ChUseRT.Checked AndAlso Not ChUseMP.Checked
            ChUseRONtScan.Enabled = ChUseTHP.Enabled
        Catch ex As Exception
            WriteErrorMessage(ex, True)
        End Try
    End Sub

    ''' <summary>
    ''' A test box is enabled from several places; it stays enabled only while the routine of its test
    ''' is in MRPath or in Routines.dll for the artefact type.
    ''' </summary>
    Private Sub ChboxUse_EnabledChanged(sender As Object, e As EventArgs) Handles ChUseGauge.EnabledChanged, ChUseMP.EnabledChanged, ChUseP.EnabledChanged, ChUseRONtScan.EnabledChanged, ChUseRONtSingle.EnabledChanged, ChUseRT.EnabledChanged, ChUseTHP.EnabledChanged
        Try
            Dim check As CheckBox = CType(sender, CheckBox)
            Dim routines As List(Of String) = RoutineList(Artefact?.Type)
            ' A disabled box needs no check, and disabling below raises this handler again, which
            ' then exits here; with fewer than five routine names nothing is checked.
            If Not check.Enabled OrElse routines.Count < 5 Then Exit Sub

            ' The positions of RoutineList: sphere, ring, gauge, rotary table, multiprobe.
            Dim index As Integer
            Select Case True
                Case check Is ChUseP, check Is ChUseTHP : index = 0
                Case check Is ChUseRONtSingle, check Is ChUseRONtScan : index = 1
                Case check Is ChUseGauge : index = 2
                Case check Is ChUseRT : index = 3
                Case Else : index = 4
            End Select
            ' When the routine is neither on disk nor extractable, the box is disabled.
            Dim routine As String = Path.Combine(App.MRPath, Artefact.Type.Replace(" ", ""), routines(index))
            If Not File.Exists(routine) AndAlso Not ExtractFile(Artefact.Type, routine) Then check.Enabled = False
        Catch ex As Exception
            WriteErrorMessage(ex, True)
        End Try
    End Sub

    ''' <summary>
    ''' Each group array is built on first call and then reused. This one covers every mode box,
    ''' including zero first, full rotary table and the tool changer.
    ''' </summary>
    Private Function GetModeCheckBoxes() As CheckBox()
        If modeCheckBoxes Is Nothing Then modeCheckBoxes = {ChUseP, ChUseTHP, ChUseRONtSingle, ChUseRONtScan, ChUseGauge, ChUseRT, ChZeroFirst, ChRTFull, ChUseMP, ChUseToolCh}
        Return modeCheckBoxes
    End Function

    ''' <summary>
    ''' The tests of which at least one must be chosen when the alignment is not manual.
    ''' </summary>
    Private Function GetTestSelectionCheckBoxes() As CheckBox()
        If testSelectionCheckBoxes Is Nothing Then testSelectionCheckBoxes = {ChUseP, ChUseTHP, ChUseRONtSingle, ChUseRONtScan, ChUseGauge, ChUseRT, ChUseMP}
        Return testSelectionCheckBoxes
    End Function

    ''' <summary>
    ''' The tests that do not use the gauge; they decide the alignment file and the tip in the
    ''' manual alignment caption.
    ''' </summary>
    Private Function GetNoGaugeSelectionCheckBoxes() As CheckBox()
        If noGaugeSelectionCheckBoxes Is Nothing Then noGaugeSelectionCheckBoxes = {ChUseP, ChUseTHP, ChUseRONtSingle, ChUseRONtScan}
        Return noGaugeSelectionCheckBoxes
    End Function

    ''' <summary>
    ''' The tests cleared and locked while the rotary table test is chosen.
    ''' </summary>
    Private Function GetNonRtCheckBoxes() As CheckBox()
        If nonRtCheckBoxes Is Nothing Then nonRtCheckBoxes = {ChUseP, ChUseTHP, ChUseRONtSingle, ChUseRONtScan, ChUseGauge, ChUseMP}
        Return nonRtCheckBoxes
    End Function

    ''' <summary>
    ''' The five multiprobe tip boxes, in the order of MpTip1 to MpTip5.
    ''' </summary>
    Private Function GetMpTipComboBoxes() As ComboBox()
        If mpTipComboBoxes Is Nothing Then mpTipComboBoxes = {cbxTip1, cbxTip2, cbxTip3, cbxTip4, cbxTip5}
        Return mpTipComboBoxes
    End Function

    ''' <summary>Sphere tip, gauge tip, then the five MP tips, in the order of the ClsLastUsed tips.</summary>
    Private Function GetTipComboBoxes() As ComboBox()
        ' The order matches the lastTips array in CbxProbe_SelectedIndexChanged, which relies on
        ' it index by index.
        If tipComboBoxes Is Nothing Then tipComboBoxes = {cbxTipSph, cbxTipGauge, cbxTip1, cbxTip2, cbxTip3, cbxTip4, cbxTip5}
        Return tipComboBoxes
    End Function

    Private Sub RemoveRtOrientationItemIfPresent()
        ' Item 10 is the rotary table position, offered only while the rotary table test is chosen.
        If cbxArtOrientation.Items.Count > 10 Then cbxArtOrientation.Items.RemoveAt(10)
    End Sub

    Private Sub SetPicArtImage(image As Image)
        ' Nothing clears the picture.
        PicArtOrientation.Image = image
    End Sub

    ''' <summary>
    ''' Shows the picture of the orientation for the artefact type, its gauge material and sphere side
    ''' (PositionPictureList). MP keeps its own picture.
    ''' </summary>
    Private Sub ChangePicture()
        Try
            If ChUseMP.Checked Then Exit Sub
            ' The picture list is reloaded only when the type, the gauge material or the stored
            ' sphere side changes; otherwise the cached list is reused.
            Dim key As String = $"{CbArtType.Text}|{Artefact?.Gauge?.Material}|{My.Settings.IOMSphRight}"
            If key <> lastPictureListKey Then
                lastPictureList = PositionPictureList(CbArtType.Text)
                lastPictureListKey = key
            End If
            ' Six pictures: X axis, Z axis, XY, XZ, space, rotary table.
            Dim picture As Integer
            ' Example: orientation index 7 falls in 6 To 9 and shows picture 4; no selection gives
            ' -1.
            Select Case cbxArtOrientation.SelectedIndex
                Case 0, 1 : picture = 0
                Case 2 : picture = 1
                Case 3 : picture = 2
                Case 4, 5 : picture = 3
                Case 6 To 9 : picture = 4
                Case 10 : picture = 5
                Case Else : picture = -1
            End Select
            ' No picture is shown for no selection or when no list was loaded.
            SetPicArtImage(If(picture < 0 OrElse lastPictureList Is Nothing, Nothing, lastPictureList(picture)))
        Catch ex As Exception
            WriteErrorMessage(ex, True)
        End Try
    End Sub

    ''' <summary>Lists the probes of Dmis.Probes and chooses the last used one, else the first.</summary>
    Private Sub FillProbes()
        ' Every tip box is emptied first; the selection below refills them for the chosen probe.
        For Each box As ComboBox In GetTipComboBoxes()
            box.Items.Clear()
        Next
        cbxProbe.Items.Clear()
        cbxProbe.Items.AddRange(Dmis.Probes.Select(Function(p) CObj(p.ID)).ToArray())
        ' A Nothing probe ID is looked up as "" and is not found.
        Dim index As Integer = cbxProbe.Items.IndexOf(If(LastUsed.ProbeID, ""))
        ' An unknown last probe falls back to the first item; an empty list keeps -1. A changed
        ' index raises CbxProbe_SelectedIndexChanged, which fills the tips.
        cbxProbe.SelectedIndex = If(index < 0 AndAlso cbxProbe.Items.Count > 0, 0, index)
    End Sub

    Private Sub BtRefreshProbes_Click(sender As Object, e As EventArgs) Handles BtRefreshProbes.Click
        Try
            ' The normal cursor comes back in Finally, also when reading the probes fails.
            Cursor = Cursors.WaitCursor
            Dmis.Probes = ListOfProbes()
            FillProbes()
        Catch ex As Exception
            WriteErrorMessage(ex, True)
        Finally
            Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' The tips of the chosen probe fill the sphere, gauge and MP tip boxes; each box gets its last used
    ''' tip back when the probe has it, else the first tip.
    ''' </summary>
    Private Sub CbxProbe_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbxProbe.SelectedIndexChanged
        Try
            LastUsed.ProbeID = cbxProbe.Text
            ' An unknown probe gives an empty tip list, so all tip boxes end up empty.
            Dim tips As List(Of Tip) = If(Dmis.Probes.FirstOrDefault(Function(p) p.ID = cbxProbe.Text)?.Tips, New List(Of Tip))
            currentTipNicknames = tips.Select(Function(t) t.Nick).ToArray()
            Dim items As Object() = tips.Select(Function(t) CObj(t.ID)).ToArray()
            ' The stored tips line up index by index with GetTipComboBoxes: sphere, gauge, then
            ' the five multiprobe tips.
            Dim lastTips As String() = {LastUsed.Tip1, LastUsed.Tip2, LastUsed.MpTip1, LastUsed.MpTip2, LastUsed.MpTip3, LastUsed.MpTip4, LastUsed.MpTip5}
            Dim boxes As ComboBox() = GetTipComboBoxes()
            ' While set, the tip selection handlers do not store the first tips chosen here;
            ' Finally clears it even after an error.
            fillingTips = True
            For i As Integer = 0 To boxes.Length - 1
                boxes(i).Items.Clear()
                boxes(i).Items.AddRange(items)
                ' Example: tips "A" and "B" with LastUsed.Tip2 "B" select "B" in the gauge box; a
                ' stored tip not on the probe selects "A".
                If items.Length > 0 Then boxes(i).SelectedItem = If(items.Contains(lastTips(i)), lastTips(i), items(0))
            Next
        Catch ex As Exception
            WriteErrorMessage(ex, True)
        Finally
            fillingTips = False
        End Try
    End Sub

    Private Sub CbxTipSph_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbxTipSph.SelectedIndexChanged
        Try
            ' Only a tip the user picks is stored in LastUsed and My.Settings.
            If Not fillingTips Then
                LastUsed.Tip1 = cbxTipSph.Text
                My.Settings.LastTip1 = cbxTipSph.Text
            End If
            ' A tip named with both T and A angles sits on a wrist.
            If cbxTipSph.Text.Length > 0 Then My.Settings.Wrist = cbxTipSph.Text.Contains("T") AndAlso cbxTipSph.Text.Contains("A")
            If FirstFormLoaded Then ChManAlign.Text = ChManAlignText()
        Catch ex As Exception
            WriteErrorMessage(ex, True)
        End Try
    End Sub

    Private Sub CbxTipGauge_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbxTipGauge.SelectedIndexChanged
        Try
            ' Only a tip the user picks is stored.
            If Not fillingTips Then
                LastUsed.Tip2 = cbxTipGauge.Text
                My.Settings.LastTip2 = cbxTipGauge.Text
            End If
            If FirstFormLoaded Then ChManAlign.Text = ChManAlignText()
        Catch ex As Exception
            WriteErrorMessage(ex, True)
        End Try
    End Sub

    Private Sub CbxTipMP_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbxTip1.SelectedIndexChanged, cbxTip2.SelectedIndexChanged, cbxTip3.SelectedIndexChanged, cbxTip4.SelectedIndexChanged, cbxTip5.SelectedIndexChanged
        Try
            ' Exit Try skips saving while the boxes are filled.
            If fillingTips Then Exit Try
            With LastUsed
                Select Case True
                    ' Each box stores its tip in both LastUsed and My.Settings.
                    Case sender Is cbxTip1 : .MpTip1 = cbxTip1.Text : My.Settings.MPTip1 = .MpTip1
                    Case sender Is cbxTip2 : .MpTip2 = cbxTip2.Text : My.Settings.MPTip2 = .MpTip2
                    Case sender Is cbxTip3 : .MpTip3 = cbxTip3.Text : My.Settings.MPTip3 = .MpTip3
                    Case sender Is cbxTip4 : .MpTip4 = cbxTip4.Text : My.Settings.MPTip4 = .MpTip4
                    Case sender Is cbxTip5 : .MpTip5 = cbxTip5.Text : My.Settings.MPTip5 = .MpTip5
                End Select
            End With
            If FirstFormLoaded Then ChManAlign.Text = ChManAlignText()
        Catch ex As Exception
            WriteErrorMessage(ex, True)
        End Try
    End Sub

#End Region

End Class
