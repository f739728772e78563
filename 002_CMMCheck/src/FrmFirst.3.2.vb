' Handles the MP check box and the start of a measurement run on the first form. When MP is
' toggled, the handler swaps which controls are visible, disables or re-enables the other mode
' check boxes while their EnabledChanged handler is detached, and fills the MP tip combo boxes
' from the selected probe. The measure button checks the input through HasErrors, stores the
' chosen probe and tips in LastUsed, and builds the routine list and a numbered output file name
' through BuildMeasList. For manual alignment it also inserts a base routine, then disables and
' minimizes the form and starts TimerPartProgramStart. ExecutePartProgram connects to the COM
' application, syncs temperature compensation, opens the routine through OpenRoutine and sets the
' probe and tip before ChangeVarValue runs.
Imports System.IO
Imports System.Runtime.InteropServices.Marshal
Imports System.Windows.Automation
Imports System.Windows.Forms.ListViewItem

Imports Telerik.Windows.Documents.Spreadsheet.Expressions

Imports CMM_Check.FrmMain
Imports CMM_Check.Engine
Imports CMM_Check.MdlVersionCheck
Imports System.CodeDom.Compiler
Imports Telerik.Windows.Documents.Flow.UI.Commands
Imports Telerik.Windows.Documents.Fixed.FormatProviders.Pdf.Functions

Partial Public Class FrmFirst
    Inherits Form

    '*******************************************************************************************************
    'Change of Mastering Part
    '*******************************************************************************************************
    'Mastering parts can be selected with MP check-Box

    Private Sub ChUseMP_CheckedChanged(sender As Object, e As EventArgs) Handles ChUseMP.CheckedChanged
        Try
            ' Layout is suspended here and resumed in the Finally block, so the many visibility
            ' changes below cause a single layout pass, even if an exception is thrown.
            TlpFirst.SuspendLayout()
            Dim chMp = CType(sender, CheckBox)
            ' The MP flag is saved before anything else, so code later in this handler that reads
            ' the settings (ChManAlignText checks UsePart.MP) already sees the new state.
            AppSettings.AppGeneral.UsePart.MP = chMp.Checked
            EnableSphRight(chMp)
            RemoveRtOrientationItemIfPresent()
            lblTipSph.Visible = Not chMp.Checked
            cbxTipSph.Visible = Not chMp.Checked
            lblTipGauge.Visible = Not chMp.Checked
            ChUseToolCh.Visible = chMp.Checked
            lblMpNom.Visible = chMp.Checked
            tboxMpNom.Visible = chMp.Checked
            LblMPTips.Visible = chMp.Checked
            For Each mpTip As ComboBox In GetMpTipComboBoxes()
                mpTip.Visible = chMp.Checked
            Next
            lblArtOrientation.Enabled = Not chMp.Checked
            cbxArtOrientation.Visible = Not chMp.Checked
            Select Case chMp.Checked
                Case True
                    ' The nominal diameter is the stored MpSphereDiam when it is positive,
                    ' otherwise the artefact sphere's CalDiam; for example, MpSphereDiam 0 and
                    ' CalDiam 25.4 give "25.40000". Setting Text also fires TboxMpNom_TextChanged.
                    tboxMpNom.Text = FormatNumber(If(AppSettings.AppGeneral.MpSphereDiam > 0, AppSettings.AppGeneral.MpSphereDiam, Artefact.Sphere?.CalDiam), 5)
                    cbxTipGauge.Visible = False
                    ' The current orientation is kept in lastIndex before the combo is cleared to
                    ' -1, so the False branch can restore it when MP is unchecked again.
                    lastIndex = cbxArtOrientation.SelectedIndex
                    ChUseToolCh.Checked = AppSettings.AppGeneral.UsePart.TCh
                    cbxArtOrientation.SelectedIndex = -1

                    'Disable an reset other Checkboxes
                    For Each chNotAllow As CheckBox In GetModeCheckBoxes()
                        ' The EnabledChanged handler is detached while Enabled and Checked are
                        ' changed, so ChboxUse_EnabledChanged does not run for every box; it is
                        ' attached again at the end of each pass.
                        RemoveHandler chNotAllow.EnabledChanged, AddressOf ChboxUse_EnabledChanged
                        Dim mpCheck = True
                        ' Select Case True runs the first Case whose expression is True, so each
                        ' box is matched by reference against the named controls.
                        Select Case mpCheck
                            Case chNotAllow Is ChUseP
                                chNotAllow.Enabled = False
                                chNotAllow.Checked = False
                            Case chNotAllow Is ChUseTHP
                                chNotAllow.Enabled = False
                                chNotAllow.Checked = False
                            Case chNotAllow Is ChUseRONtSingle
                                chNotAllow.Enabled = False
                                chNotAllow.Checked = False
                            Case chNotAllow Is ChUseRONtScan
                                chNotAllow.Enabled = False
                                chNotAllow.Checked = False
                            Case chNotAllow Is ChUseGauge
                                chNotAllow.Enabled = False
                                chNotAllow.Checked = False
                            Case chNotAllow Is ChUseRT
                                chNotAllow.Enabled = False
                                chNotAllow.Checked = False
                            ' ChZeroFirst and ChRTFull are only disabled; their Checked state is
                            ' kept, unlike the boxes above, which are also unchecked.
                            Case chNotAllow Is ChZeroFirst
                                chNotAllow.Enabled = False
                            Case chNotAllow Is ChRTFull
                                chNotAllow.Enabled = False
                            ' Any mode check box not named above is enabled while MP is on.
                            Case Else
                                chNotAllow.Enabled = True
                        End Select
                        AddHandler chNotAllow.EnabledChanged, AddressOf ChboxUse_EnabledChanged
                    Next

                    '**********************************************************
                    'Get used Tips for MP
                    '**********************************************************
                    Dim index = Dmis?.Probes?.FindIndex(Function(x) x.ID = cbxProbe.Text)
                    If index > -1 Then
                        ' The IDs of every tip on the selected probe become the items of all five
                        ' MP tip combo boxes.
                        Dim tips As String() = If(Dmis.Probes(index.Value).Tips.Select(Function(x) x.ID).ToArray(), Array.Empty(Of String)())
                        If tips.Length > 0 Then
                            For Each cb In GetMpTipComboBoxes()
                                cb.SuspendLayout()
                                cb.Items.Clear()
                                cb.Items.AddRange(tips)
                                If cb Is cbxTip1 Then
                                    ' The last used MP tip is restored only if the probe still has
                                    ' it; otherwise the first tip in the list is shown.
                                    cb.Text = If(cb.Items.Contains(LastUsed.MpTip1), LastUsed.MpTip1, cb.Items(0))
                                ElseIf cb Is cbxTip2 Then
                                    cb.Text = If(cb.Items.Contains(LastUsed.MpTip2), LastUsed.MpTip2, cb.Items(0))
                                ElseIf cb Is cbxTip3 Then
                                    cb.Text = If(cb.Items.Contains(LastUsed.MpTip3), LastUsed.MpTip3, cb.Items(0))
                                ElseIf cb Is cbxTip4 Then
                                    cb.Text = If(cb.Items.Contains(LastUsed.MpTip4), LastUsed.MpTip4, cb.Items(0))
                                ElseIf cb Is cbxTip5 Then
                                    cb.Text = If(cb.Items.Contains(LastUsed.MpTip5), LastUsed.MpTip5, cb.Items(0))
                                End If
                                cb.ResumeLayout()
                            Next
                        End If
                    End If
                    ' The picture depends on My.Settings.Wrist.
                    SetPicArtImage(If(My.Settings.Wrist, My.Resources.MP_DSE, My.Resources.MP_Fix))
                Case False
                    ' Restores the orientation index saved when MP was switched on.
                    cbxArtOrientation.SelectedIndex = lastIndex

                    'Enable Checkboxes if not used
                    For Each chAllow As CheckBox In GetModeCheckBoxes()
                        RemoveHandler chAllow.EnabledChanged, AddressOf ChboxUse_EnabledChanged
                        Dim mpCheck = True
                        Select Case mpCheck
                            Case chAllow Is ChUseP
                                chAllow.Enabled = True
                            Case chAllow Is ChUseTHP
                                chAllow.Enabled = True
                            Case chAllow Is ChUseRONtSingle
                                chAllow.Enabled = True
                            Case chAllow Is ChUseRONtScan
                                chAllow.Enabled = True
                            Case chAllow Is ChUseGauge
                                chAllow.Enabled = True
                            Case chAllow Is ChZeroFirst
                                chAllow.Enabled = True
                            Case chAllow Is ChUseRT
                                ' The two RT boxes follow CanUseRT instead of being enabled
                                ' unconditionally.
                                chAllow.Enabled = CanUseRT()
                            Case chAllow Is ChRTFull
                                chAllow.Enabled = CanUseRT()
                            ' ChUseMP is already unchecked in this branch, so setting Checked to
                            ' False raises no further CheckedChanged.
                            Case chAllow Is ChUseMP
                                chAllow.Checked = False
                            ' Unlike the MP branch, which enables unlisted boxes, this branch
                            ' disables every mode box not named above.
                            Case Else
                                chAllow.Enabled = False
                        End Select
                        AddHandler chAllow.EnabledChanged, AddressOf ChboxUse_EnabledChanged
                    Next

                    ' The sphere and gauge tips are restored from LastUsed, with the first item as
                    ' fallback, but only when the sphere tip list has items.
                    If (cbxTipSph.Items.Count > 0) Then
                        With LastUsed
                            cbxTipSph.Text = If(cbxTipSph.Items.Contains(.Tip1), .Tip1, cbxTipSph.Items(0))
                            cbxTipGauge.Text = If(cbxTipGauge.Items.Contains(.Tip2), .Tip2, cbxTipGauge.Items(0))
                        End With
                    End If
            End Select
            ' The alignment caption includes the current tip, so it is rebuilt after the tip boxes
            ' change, but only once the form has loaded.
            If FirstFormLoaded Then
                ChManAlign.Text = ChManAlignText()
            End If
        Catch ex As Exception
            WriteErrorMessage(ex, True)
        Finally
            TlpFirst.ResumeLayout()
        End Try
    End Sub

    Private Sub EnableSphRight(ch As CheckBox)
        Try
            ' The right-sphere toggle is locked only for the artefact type that matches
            ' App.AllOptions(2), ignoring case; for other types this does nothing.
            If Artefact.Type.Equals(App.AllOptions(2), StringComparison.OrdinalIgnoreCase) Then
                TogSphRight.Enabled = Not ch.Checked
                LblSphRight.Enabled = Not ch.Checked
            End If
        Catch ex As Exception
            WriteErrorMessage(ex, True)
        End Try
    End Sub

    Private Sub ChUseToolCh_CheckedChanged(sender As Object, e As EventArgs) Handles ChUseToolCh.CheckedChanged
        Try
            If FirstFormLoaded Then
                AppSettings.AppGeneral.UsePart.TCh = ChUseToolCh.Checked
            End If
        Catch ex As Exception
            WriteErrorMessage(ex, True)
        End Try
    End Sub

    Private Sub TboxMpNom_TextChanged(sender As Object, e As EventArgs) Handles tboxMpNom.TextChanged
        Try
            ' Empty text becomes "0" so CDbl has a number. Assigning Text re-enters this handler
            ' once, and that call sees "0". Non-numeric text makes CDbl throw, and the error goes
            ' to WriteErrorMessage.
            If tboxMpNom.Text = String.Empty Then tboxMpNom.Text = "0"
            ' The diameter is stored only when no artefact name is entered in CbArtName.
            If FirstFormLoaded AndAlso CbArtName.Text.Length <= 0 Then AppSettings.AppGeneral.MpSphereDiam = CDbl(tboxMpNom.Text)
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
            Dim ch = CType(sender, CheckBox)
            ' The box is colored before the setting is saved. HasErrors sets ChManAlign.Checked,
            ' so this handler also records ManualAlignment = True in that case.
            ColorizeManCSYBox(ch)
            AppSettings.AppGeneral.ManualAlignment = ch.Checked
        Catch ex As Exception
            WriteErrorMessage(ex, True)
        End Try
    End Sub

    Private Function ChManAlignText() As String
        ' The base caption is LngMenu(49) in MP mode, otherwise LngMenu(48). A tip name, if one is
        ' found, is appended in brackets, giving for example the caption followed by "   [T1]".
        Dim tbxTxt As String = If(AppSettings?.AppGeneral?.UsePart?.MP = True, LngMenu(49), LngMenu(48))
        Try
            Dim chBox As ComboBox = Nothing
            ' A visible MP tip 1 takes priority. Otherwise the sphere tip is used, or the gauge
            ' tip when ChUseGauge is the only test checked (no box in NoGaugeList checked).
            If cbxTip1.Visible AndAlso Not String.IsNullOrEmpty(cbxTip1.Text) Then
                chBox = cbxTip1
            Else
                If cbxTipSph.Visible AndAlso Not String.IsNullOrEmpty(cbxTipSph.Text) Then
                    chBox = If(Not NoGaugeList.Any(Function(x) x.Checked) AndAlso ChUseGauge.Checked, cbxTipGauge, cbxTipSph)
                End If
            End If
            If Not chBox Is Nothing AndAlso Not String.IsNullOrEmpty(chBox.Text) Then
                Return tbxTxt & "   [" & chBox.Text & "]"
            End If
        Catch ex As Exception
            WriteErrorMessage(ex, True)
        End Try
        ' The plain caption is returned when no tip is found or when an exception was logged.
        Return tbxTxt
    End Function


    '*******************************************************************************************************
    'Measure start
    '*******************************************************************************************************

    Private Sub BtnMeas_Click_1(sender As Object, e As EventArgs) Handles btnMeas.Click
        Try
            ' OrElse stops at the first failing gate, so RunningPCDMIS and WorkingPathRights are
            ' evaluated only after HasErrors finds nothing.
            If HasErrors() OrElse Not RunningPCDMIS() OrElse Not WorkingPathRights() Then Exit Sub

            '***** Store last used Probe, Tips and MpTips in AppSettings *********************************
            With LastUsed
                ' These values are read back by the MP handler and by the tip restore code, so the
                ' next session starts with the same selections.
                .ProbeID = cbxProbe.Text
                .Tip1 = cbxTipSph.Text
                .Tip2 = cbxTipGauge.Text

                .MpTip1 = cbxTip1.Text
                .MpTip2 = cbxTip2.Text
                .MpTip3 = cbxTip3.Text
                .MpTip4 = cbxTip4.Text
                .MpTip5 = cbxTip5.Text
            End With

            ' A fresh Measurement starts at run 1. RemainRun is set to MeasRepeats before
            ' BuildMeasList, which compares the two to decide whether the first routine gets the
            ' DCC message.
            Dmis.Measurement = New Measurement() With {.CurRun = 1, .RoutineParameter = New List(Of RoutineParameter)()}
            RemainRun = AppSettings.AppGeneral.MeasRepeats
            BuildMeasList()

            '*** Start measuring   ************************************************

            With AppSettings.AppGeneral.UsePart
                ' A base routine is added only for manual alignment without RT or MP; every other
                ' case jumps straight to StartMeasure.
                If .RT OrElse .MP OrElse Not AppSettings.AppGeneral.ManualAlignment Then GoTo StartMeasure
                Dim baseRtPgm As String = BaseRoutine(Artefact.Type)
                Dim setTip = LastUsed.Tip1
                ' When Gauge is the only selected test, the base routine uses the gauge tip (Tip2)
                ' instead of the sphere tip.
                If .Gauge AndAlso (Not .P AndAlso Not .Thp AndAlso Not .RONtP AndAlso Not .RONtS) Then
                    setTip = LastUsed.Tip2
                End If
                Dim baseRoutineParameter As RoutineParameter = New RoutineParameter() With {
                    .FileName = baseRtPgm,
                    .TestType = TestType.BASE,
                    .SetTip = setTip
                }
                ' The DCC message that BuildMeasList put on the first test is cleared, and the
                ' base routine is inserted at index 0, ahead of it.
                Dmis.Measurement.RoutineParameter(0).DCCMsg = Nothing
                Dmis.Measurement.RoutineParameter.Insert(0, baseRoutineParameter)
            End With


StartMeasure:
            '*********************************************************************************************
            'Disable Form

            For Each ctrl As Control In Controls
                ctrl.Enabled = False
            Next

            '*******************************************************************************************************
            'Start CMMMoitoring
            '*******************************************************************************************************
            If CmmMonitoring.Available AndAlso AppSettings.AppGeneral.AutoStartCmmMonitoring Then
                ' CmmMonitoring starts with the argument " -m last", but only when it is available
                ' and auto start is enabled.
                StartCmmMonitoring(CmmMonitoring.ExeName, " -m last")
                If DebugMode Then
                    Dim lMessage As New List(Of String) From {"Start CmmMonitoring with parameter"}
                    WriteLogFile(lMessage, "BtnMeas_Click_1")
                End If
            End If

            '*********************************************************************************************
            'Prepare Form
            WindowState = FormWindowState.Minimized

            '*********************************************************************************************
            'Start Timers and execute Partprogramm
            If Dmis.Measurement.RoutineParameter.Count > 0 Then TimerPartProgramStart.Start()

        Catch ex As Exception
            WriteErrorMessage(ex, True)
        End Try
    End Sub

    ''' <summary>
    ''' HasErrors returns True at the first problem and tells the user or moves the focus first. An
    ''' exception is logged and the function falls through to False.
    ''' </summary>
    Private Function HasErrors() As Boolean
        Const trueCheck As Boolean = True
        Try
            If cbxProbe.Text = "" Then
                MsgNoProbeSet()
                Return True
            End If
            Select Case AppSettings.AppGeneral.UsePart.MP
                Case trueCheck
                    ' If no MP diameter is stored yet, it is taken from the text box. When
                    ' SphDiaZero reports a problem, the box gets the focus so the user can correct
                    ' it.
                    If AppSettings.AppGeneral.MpSphereDiam <= 0 Then
                        AppSettings.AppGeneral.MpSphereDiam = CDbl(tboxMpNom.Text)
                        If SphDiaZero() Then
                            tboxMpNom.Focus()
                            tboxMpNom.Select()
                            Return True
                        End If
                    End If
                    If Not MsgCheckMP() Then Return True
                Case Else
                    ' Outside MP mode, ArtSet must accept the artefact name and orientation.
                    If Not ArtSet(CbArtName, CbArtName, cbxArtOrientation) Then Return True
            End Select

            If Not AppSettings.AppGeneral.ManualAlignment Then
                ' Automatic alignment requires at least one test selection box to be checked.
                If Not (GetTestSelectionCheckBoxes().Any(Function(x) x.Checked)) Then
                    MsgNoTestSet()
                    Return True
                End If

                Dim alignPrgExt = AlignmentFile(Artefact.Type, Nothing)

                If Not AppSettings.AppGeneral.UsePart.RT AndAlso Not AppSettings.AppGeneral.UsePart.MP Then
                    ' For the AllOptions(1) artefact type, the external alignment program for
                    ' non-gauge tests and the "GAUGE" variant are checked separately. For other
                    ' types, one check covers all tests.
                    If Artefact.Type.Equals(App.AllOptions(1), StringComparison.OrdinalIgnoreCase) Then
                        If GetNoGaugeSelectionCheckBoxes().Any(Function(x) x.Checked) AndAlso Not CanUseExtAlignment(alignPrgExt) Then
                            ' If the external alignment cannot be used, ManualAlignment is
                            ' switched on through the check box and this click is aborted, so the
                            ' next click takes the manual path.
                            ChManAlign.Checked = True
                            Return True
                        ElseIf AppSettings.AppGeneral.UsePart.Gauge AndAlso Not CanUseExtAlignment(AlignmentFile(Artefact.Type, "GAUGE")) Then
                            ChManAlign.Checked = True
                            Return True
                        End If
                    ElseIf Not CanUseExtAlignment(alignPrgExt) Then
                        ChManAlign.Checked = True
                        Return True
                    End If
                End If
            End If

        Catch ex As Exception
            WriteErrorMessage(ex, True)
        End Try
        Return False
    End Function

    Private Sub BuildMeasList()
        Try
            ' The routine list comes from the UsePart flags and replaces the empty list created in
            ' BtnMeas_Click_1.
            Dmis.Measurement.RoutineParameter = GetRoutineParameter(AppSettings.AppGeneral.UsePart)

            If Dmis.Measurement.RoutineParameter.Count > 0 Then
                ' The output base name is built from the first routine's test type and the
                ' artefact type.
                OutFileNameSingle = SingleFileName(Dmis.Measurement.RoutineParameter(0).TestType.ToString, Artefact.Type)

                Dim iFileNum As Integer = 0

                ' Existing outputs in TempFolder give the next number. A file matches when its
                ' name without extension, minus the last three characters, equals the base name.
                ' Each match overwrites iFileNum, so the last matching file in GetFiles order
                ' decides.
                If Directory.GetFileSystemEntries(TempFolder, "*.txt*").Length > 0 Then
                    For Each filePath As String In Directory.GetFiles(TempFolder)
                        Dim fileName As String = Path.GetFileNameWithoutExtension(filePath)

                        If fileName.Remove(fileName.Length - 3, 3) = OutFileNameSingle Then
                            If IsNumeric(fileName.Substring(fileName.Length - 3)) Then
                                iFileNum = CInt(fileName.Substring(fileName.Length - 3))
                            Else
                                Try
                                    ' Fallback when the last three characters are not numeric: all
                                    ' digits in the whole name are joined. If there are none,
                                    ' CInt("") throws, the inner Catch swallows it, and iFileNum
                                    ' keeps its value.
                                    Dim s As String = Convert.ToString(New String(fileName.ToCharArray().Where(Function(c As Char) Char.IsNumber(c)).ToArray()))
                                    iFileNum = CInt(s)
                                Catch ex As Exception
                                End Try
                            End If
                        End If
                    Next
                End If

                ' Example: the base "X" with the last match "X007" gives 8, then "008", then
                ' "X008.txt"; with no match the number is "001". Numbers above 999 format as four
                ' digits.
                iFileNum += 1
                FileNumber = String.Format("{0:000}", iFileNum)

                OutFileNameSingle &= (FileNumber) & ".txt"
                OutputFileName = Path.Combine(TempFolder, OutFileNameSingle)

                ' Only the first of the repeated runs gets the DCC message, because RemainRun
                ' still equals MeasRepeats then.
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
            ' The pattern "*.txt*" also matches extensions that start with .txt. Errors, such as a
            ' missing folder, are logged and give False.
            Return Directory.GetFileSystemEntries(sPath, "*.txt*").Length > 0
        Catch ex As Exception
            WriteErrorMessage(ex, True)
        End Try
        Return False
    End Function

    Public Sub OpenRoutine(sTestPRG As String)
        Const trueCheck As Boolean = True
        Try
            Dim artTypeName As String = Artefact.Type.Replace(" ", "")
            ' The routine path is MRPath, then the artefact type with its spaces removed, then the
            ' test name with a .PRG extension.
            CopyRoutine = Path.Combine(App.MRPath, artTypeName, System.IO.Path.GetFileNameWithoutExtension(sTestPRG) & ".PRG")

            PCD.Parts = PCD.App?.PartPrograms

            'close all open part programs (essentially will be only one)
            If PCD.Parts?.Count > 0 Then
                ' Open part programs are closed first, so the program opened below is the only
                ' one.
                PCD.Parts.CloseAll()
            End If

            Dim bFileExists As Boolean = File.Exists(sTestPRG)

            Select Case bFileExists
                Case trueCheck
                    'open the verified file
                    PCD.Part = PCD.Parts?.Open(CopyRoutine, "CMM1")
                    Threading.Thread.Sleep(200)
                Case Else
                    ' When sTestPRG is missing, the routine is extracted to CopyRoutine first, and
                    ' the user is told only if that extraction fails.
                    Dim bExtractFile As Boolean = ExtractFile(Artefact.Type, CopyRoutine)
                    Select Case bExtractFile
                        Case trueCheck
                            PCD.Part = PCD.Parts?.Open(CopyRoutine, "CMM1")
                            Threading.Thread.Sleep(200)
                        Case Else
                            MsgPartProgramNotFound(sTestPRG)
                    End Select
            End Select
        Catch ex As Exception
            WriteErrorMessage(ex, True)
        End Try
    End Sub

    Private Function ExecutePartProgram(sTestPRG As String, testType As TestType, sTip As String) As Boolean
        Try
            'get the application object
            PCD.App = CType(GetObject("", "PCDLRN.Application"), PCDLRN.Application)
            Task.Delay(200).Wait()
            If PCD.App Is Nothing Then
                'the application object is not valid
                Return False
            End If

            PCD.Parts = PCD.App.PartPrograms
            PCDEvents = PCD.App.ApplicationEvents

            'Enable/Disable temperatur compensation
            Dim tempComp As Integer = Convert.ToInt32(ChUseTempComp.Checked)
            If tempComp <> Pcd_Settings.TempComp Then
                Pcd_Settings.TempComp = tempComp
                Reg_SetTempComp(tempComp)
                AppSettings.AppGeneral.TempComp = ChUseTempComp.Checked
            End If

            'Open routine
            OpenRoutine(sTestPRG)
            ' PCD.Cmds is read through the null-conditional before the Nothing check, so it
            ' becomes Nothing when no program was opened.
            PCD.Cmds = PCD.Part?.Commands

            'Not able to open part program the return value is nothing
            If PCD.Part Is Nothing Then
                Return False
            End If

            ' Even if OpenRoutine opened an extracted copy, the run fails when sTestPRG itself
            ' does not exist.
            If Not File.Exists(sTestPRG) Then
                If DebugMode Then
                    Dim lMessage As String() = {$"File <{sTestPRG}> does't exists!"}
                    WriteLogFile(lMessage, "ExecutePartProgram")
                End If
                Return False
            End If

            If Not AppSettings.AppGeneral.UsePart.RT Then
                ' WriteIgnoreRotab is called only when RT is not in use.
                WriteIgnoreRotab()
            End If

            PCDEvents = PCD.App.ApplicationEvents

            Select Case testType
                Case TestType.MP
                    ' MP routines set the probe from LastUsed.ProbeID and MpTip1 with the unload
                    ' option. All other tests set only sTip, and any failure stops execution.
                    If SetProbeAndTipMP(LastUsed.ProbeID, LastUsed.MpTip1, Pcd_Settings.UnloadProbe) = False Then
                        Return False
                    End If
                Case Else
                    If SetProbeAndTip(sTip) = False Then    'Set probe and tip
                        Return False
                    End If
            End Select

            ' Temperature compensation is removed unless the setting equals 1.
            If Pcd_Settings.TempComp <> 1 Then
                TempCompRemove()
            End If

            ' Variable values are changed last, after the program is open and the probe is set;
            ' only then is True returned.
            ChangeVarValue(testType, sTip)
            Return True

        Catch ex As Exception
            WriteErrorMessage(ex, True)
        End Try
        Return False
    End Function

End Class
