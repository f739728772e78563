' Runs the queued measurement routines one at a time in the PCDLRN automation application and
' collects their results into one output file per run. TimerPartProgramStart attaches to the
' application, restarts its process after a set number of runs when configured, prepares the head
' of Dmis.Measurement.RoutineParameter through ExecutePartProgram and starts it asynchronously.
' The application's OnEndExecution event does no work itself; it only enables TimerPartProgramEnd
' or TimerPartProgramCancel, so follow-up work runs on the UI thread. The end tick saves a copy,
' appends results, closes the routine, dequeues it and either starts the next routine or run or
' returns the form to idle through FormReady. The shared state is the PCD object holder, the
' PCDEvents event source, the routine queue and the RemainRun and CurRun counters, and form
' closing releases every held COM object.
Imports System.Drawing.Drawing2D
Imports CMM_Check.JsonHandling
Imports Engine_PCDLRN.CMM
Imports PCDLRN
Imports TextBox = System.Windows.Forms.TextBox

Partial Public Class FrmFirst
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Prepares a routine for execution but does not start it. It returns True only when the
    ''' application is reachable, a part program is open afterwards, the file exists and the probe
    ''' and tip could be set. Every other path, including exceptions, falls through to the final
    ''' Return False.
    ''' </summary>
    Private Function ExecutePartProgram(sTestPRG As String, routineTestType As TestType, sTip As String) As Boolean
        Try
            PCD.App = GetObject("", "PCDLRN.Application")
            ' Short pause after attaching, before the application object is used.
            Task.Delay(200).Wait()

            If PCD.App Is Nothing Then
                Return False
            End If

            PCD.Parts = PCD.App.PartPrograms
            '============================================================
            PCDEvents = PCD.App.ApplicationEvents
            ' The checkbox becomes 0 or 1. For example, ticked gives 1; if the stored TempComp is
            ' 0, the registry and the app settings are updated before the routine opens.
            Dim temp = Convert.ToInt32(ChUseTempComp.Checked)

            If temp <> Pcd_Settings.TempComp Then
                Pcd_Settings.TempComp = temp
                Reg_SetTempComp(temp)
                AppSettings.AppGeneral.TempComp = ChUseTempComp.Checked
            End If

            OpenRoutine(sTestPRG) 'Part öffnen

            ' The null-conditional leaves Cmds as Nothing when OpenRoutine left no part program in
            ' PCD.Part.
            PCD.Cmds = PCD.Part?.Commands
            '============================================================
            If PCD.Part IsNot Nothing Then
                If IO.File.Exists(sTestPRG) Then
                    '------------------------------------------------------
                    If String.IsNullOrEmpty(AppSettings.CMM.CmmAttributes.Interface) Then
                        ' The interface is only filled from the driver string when none is stored
                        ' yet.
                        AppSettings.CMM.CmmAttributes.Interface = MachineInterfaceFromDriverString
                    End If
                    ' WriteIgnoreRotab is only called when the rotary table is not in use.
                    If Not AppSettings.AppGeneral.UsePart.RT Then
                        WriteIgnoreRotab()
                    End If
                    '------------------------------------------------------
                    PCDEvents = PCD.App.ApplicationEvents
                    ' MP tests take probe, tip and the unload flag from the last-used values;
                    ' every other test type uses the tip given with the routine.
                    Select Case routineTestType
                        Case TestType.MP
                            If SetProbeAndTipMP(LastUsed.ProbeID, LastUsed.MpTip1, Pcd_Settings.UnloadProbe) = False Then
                                Return False
                            End If
                        Case Else
                            If SetProbeAndTip(sTip) = False Then
                                Return False
                            End If
                    End Select
                    '------------------------------------------------------
                    If Pcd_Settings.TempComp <> 1 Then
                        TempCompRemove()
                    End If
                    ' Variable values are changed last, after the probe and tip are set and
                    ' compensation is handled.
                    ChangeVarValue(routineTestType, sTip)
                    Return True
                    '------------------------------------------------------
                Else
                    If DebugMode Then WriteLogFile({$"File <{sTestPRG}> does't exists!"}, NameOf(ExecutePartProgram))
                End If

            End If

            '==================================================================
        Catch ex As Exception
            WriteErrorMessage(ex, True)
        End Try
        Return False
    End Function

    ''' <summary>
    ''' Closes the application's active part program and waits for it to disappear. It polls every
    ''' 50 ms for up to 10 seconds until PartPrograms no longer returns that name or the lookup
    ''' throws. It returns True even when no application or part is present; only an exception gives
    ''' False.
    ''' </summary>
    Private Function CloseRoutine1() As Boolean
        Try

            If PCD.App IsNot Nothing Then
                PCD.Part = PCD.App.ActivePartProgram
                If PCD.Part IsNot Nothing Then

                    PCDEvents = PCD.App.ApplicationEvents
                    Dim wasVisible As Boolean = PCD.App.Visible
                    ' The application is made visible for the close and put back to its earlier
                    ' visibility afterwards.
                    If Not wasVisible Then PCD.App.Visible = True
                    Dim partName As String = PCD.Part.Name


                    PCD.Part.Close()
                    PCD.Part = Nothing

                    Dim timeout = TimeSpan.FromSeconds(10)
                    Dim sw = Stopwatch.StartNew()
                    While sw.Elapsed < timeout
                        Try
                            ' A failing lookup counts as the part program being gone, so the wait
                            ' ends instead of spinning until the timeout.
                            If PCD.App Is Nothing OrElse PCD.App.PartPrograms.Item(partName) Is Nothing Then Exit While
                        Catch ex As Exception
                            Exit While
                        End Try
                        Task.Delay(50).Wait()
                    End While

                    If PCD.App IsNot Nothing Then PCD.App.Visible = wasVisible
                End If

                ' Setting the WithEvents field to Nothing unhooks OnEndExecution, so it has to be
                ' reassigned before the next routine's end can be received.
                PCDEvents = Nothing
            End If


            Return True
        Catch ex As Exception
            WriteErrorMessage(ex, True)
        End Try
        Return False


    End Function
    ''' <summary>
    ''' Enables or disables a timer from any thread. When called off the UI thread, for example from
    ''' the COM end event, it re-invokes itself on the UI thread through the TS delegate. Enabled is
    ''' resolved late-bound on the passed object.
    ''' </summary>
    Public Sub TimerSetzen(TimerID As Object, bEnable As Boolean)
        Try
            If Me.InvokeRequired Then
                Me.Invoke(New TS(AddressOf TimerSetzen), New Object() {TimerID, bEnable})
            Else
                TimerID.Enabled = bEnable
            End If
        Catch ex As Exception
            WriteErrorMessage(ex, True)
        End Try
    End Sub
    ''' <summary>
    ''' The signature matches TimerSetzen so it can be passed to Invoke.
    ''' </summary>
    Private Delegate Sub TS(ByVal obj As Object, ByVal bEnable As Boolean)

    ''' <summary>
    ''' Starts the head routine of the queue. The timer stops itself first, so each Start call gives
    ''' one tick. Any failure before execution calls FormReady, which re-enables the form and
    ''' empties the queue.
    ''' </summary>
    Private Sub TimerPartProgramStart_Tick(sender As Object, e As EventArgs) Handles TimerPartProgramStart.Tick
        Try


            TimerPartProgramStart.Stop()
            PCD.App = GetObject("", "PCDLRN.Application")
            If PCD.App Is Nothing Then
                If DebugMode Then WriteLogFile({$"PCDLRN.Application is Nothing in {NameOf(TimerPartProgramStart_Tick)}"}, NameOf(TimerPartProgramStart_Tick))
                FormReady()
                Exit Sub
            End If
            PCD.Parts = PCD.App.PartPrograms
            '============================================================
            PCDEvents = PCD.App.ApplicationEvents
            With AppSettings.AppGeneral
                ' The process restart applies only to repeated measurements with a shutdown
                ' interval. With PcdShutDown 3, runs 1 to 3 proceed; when CurRun reaches 4 the
                ' process is restarted and CurRun is reset to 1, so a restart happens after every
                ' three runs.
                If .MeasRepeats > 1 Then
                    If .PcdShutDown > 0 Then
                        If Dmis.Measurement.CurRun > .PcdShutDown Then
                            ' The visibility is kept so the restarted instance opens in the same
                            ' state.
                            Dim Visible = PCD.App.Visible
                            ' Events are detached before the process is closed, so no end event
                            ' arrives from the closing instance.
                            PCDEvents = Nothing
                            Dim PCDMIS As New Engine_PCDLRN.PCDMIS
                            If DebugMode Then WriteLogFile({$"ClosePCDMISProces = Start in {NameOf(TimerPartProgramStart_Tick)}"}, NameOf(TimerPartProgramStart_Tick))
                            PCDMIS.ClosePCDMISProces(App.WorkingPath, PCD.App)
                            If DebugMode Then WriteLogFile({$"ClosePCDMISProces = End in {NameOf(TimerPartProgramStart_Tick)}"}, NameOf(TimerPartProgramStart_Tick))
                            Dim wait As Integer = 0
                            ' PcdDelayTime is in seconds. For example, "5" gives 5000 ms, while a
                            ' non-number, "0" or a negative value falls back to 300 ms.
                            If Integer.TryParse(.PcdDelayTime, Nothing) Then
                                wait = Integer.Parse(.PcdDelayTime) * 1000
                            End If
                            If wait <= 0 Then wait = 300
                            Task.Delay(wait).Wait()
                            PCDMIS = New Engine_PCDLRN.PCDMIS
                            If DebugMode Then WriteLogFile({$"StartPCDMISProces = Start in {NameOf(TimerPartProgramStart_Tick)}"}, NameOf(TimerPartProgramStart_Tick))
                            ' ExecutePartProgram later fetches PartPrograms and the events again
                            ' from this instance.
                            PCD.App = PCDMIS.StartPCDMISProces(App.WorkingPath, Visible, Nothing, False)
                            Task.Delay(200).Wait()
                            If DebugMode Then WriteLogFile({$"StartPCDMISProces = End in {NameOf(TimerPartProgramStart_Tick)}"}, NameOf(TimerPartProgramStart_Tick))
                            Dmis.Measurement.CurRun = 1
                        End If
                    End If
                End If
            End With

            ' While runs remain and the queue is empty, the routine list is rebuilt for the next
            ' run.
            If RemainRun > 0 Then
                If Dmis.Measurement.RoutineParameter.Count = 0 Then
                    BuildMeasList()
                End If
            End If

            With Dmis.Measurement.RoutineParameter
                If Dmis.Measurement.RoutineParameter Is Nothing OrElse .Count = 0 Then
                    If DebugMode Then WriteLogFile({$"No routine available in {NameOf(TimerPartProgramStart_Tick)}"}, NameOf(TimerPartProgramStart_Tick))
                    FormReady()
                    Exit Sub
                Else
                    ' Only item 0 is executed here; the end tick removes it from the queue after
                    ' the routine finishes.
                    If ExecutePartProgram(.Item(0).FileName, .Item(0).TestType, .Item(0).SetTip) = False Then
                        If DebugMode Then WriteLogFile({$"Error while ExecutePartProgram in {NameOf(TimerPartProgramStart_Tick)}"}, NameOf(TimerPartProgramStart_Tick))
                        FormReady()
                        Exit Sub
                    Else
                        ' A routine with a DCC message asks for confirmation in a top-most dialog;
                        ' anything but OK abandons the run through FormReady.
                        If Not String.IsNullOrWhiteSpace(.Item(0).DCCMsg) Then
                            Dim tmpMsg As String = .Item(0).DCCMsg
                            Dim tmpTitle As String = String.Format("{0}  {1}", System.Windows.Forms.Application.ProductName, System.Windows.Forms.Application.ProductVersion)
                            If Windows.Forms.MessageBox.Show(New Form With {.TopMost = True}, tmpMsg, tmpTitle, Windows.Forms.MessageBoxButtons.OKCancel, Windows.Forms.MessageBoxIcon.Warning) <> Windows.Forms.DialogResult.OK Then
                                FormReady()
                                Exit Sub
                            End If
                        End If
                        ' AsyncExecute returns at once; completion is reported through
                        ' PCDEvents_OnEndExecution.
                        PCD.Part.AsyncExecute()
                    End If
                End If

            End With

        Catch ex As Exception
            WriteErrorMessage(ex, True)
        End Try
    End Sub

    ''' <summary>
    ''' Finishes a routine that ended normally. Example: with RemainRun 2 and three routines queued,
    ''' the third end tick empties the queue, RemainRun becomes 1 and CurRun goes up by one, and the
    ''' start timer rebuilds the list for the second run.
    ''' </summary>
    Private Sub TimerPartProgramEnd_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TimerPartProgramEnd.Tick

        Dim mustInvoke As Boolean = True
        Try
            ' The timer is stopped on the UI thread.
            If Me.InvokeRequired = mustInvoke Then
                Me.Invoke(New Action(Sub() TimerPartProgramEnd.Stop()))
            Else
                TimerPartProgramEnd.Stop()
            End If
            ' The copy is saved with the first schema the application offers; an empty schema list
            ' raises an exception, which the Catch below handles.
            PCD.Part.SaveAs3(CopyRoutine, PCD.Part.GetAvailableSchemasForSaveAs(True)(0), False)
            Dim FileName As String = IO.Path.GetFileNameWithoutExtension(PCD.Part.FullName).ToUpper
            Select Case FileName
                ' The file name is compared in upper case; these routines write no result files,
                ' so no output is collected for them.
                Case "BASE2_0", "BASEIO_L", "BASEIO_M", "BASEIO_M_TTP"
                    'Special Orientation: no Files available
                Case Else
                    WriteOutputFile(cbxArtOrientation)
            End Select
            ' The routine is closed before it is dequeued, so item 0 is still the routine that
            ' just ran.
            CloseRoutine1()
            Dmis.Measurement.RoutineParameter.RemoveAt(0)
            If RemainRun > 0 Then
                Select Case Dmis.Measurement.RoutineParameter.Count
                    Case 0
                        RemainRun -= 1
                        If IO.File.Exists(OutputFileName) Then
                            ' At the end of a run the output file is copied to the output folder,
                            ' overwriting an earlier copy with the same name.
                            IO.File.Copy(OutputFileName, IO.Path.Combine(My.Settings.OutputPath, OutFileNameSingle), True)
                        End If
                        If RemainRun > 0 Then
                            Dmis.Measurement.CurRun += 1
                            TimerPartProgramStart.Start()
                        Else
                            FormReady()
                        End If
                    Case Else
                        TimerPartProgramStart.Start()
                End Select
            End If

        Catch ex As Exception
            WriteErrorMessage(ex, True)
        End Try

    End Sub

    ''' <summary>
    ''' Handles a cancelled routine by stopping this timer, dropping the held references without
    ''' closing anything, and returning the form to idle.
    ''' </summary>
    Private Sub TimerPartProgramCancel_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TimerPartProgramCancel.Tick
        'hier stehen bleiben, wenn PCDmis gestoppt wichtig zum nepmen.
        Try
            TimerSetzen(TimerPartProgramCancel, False)
            PCD.App = Nothing
            PCD.Part = Nothing
            PCD.Parts = Nothing
            PCDEvents = Nothing
            FormReady()
        Catch ex As Exception
            TimerSetzen(TimerPartProgramCancel, False)
            WriteErrorMessage(ex, True)
        End Try
    End Sub

    ''' <summary>
    ''' May be raised outside the UI thread, so it only switches on a timer through TimerSetzen. A
    ''' cancelled execution enables the cancel timer; any other end enables the end timer.
    ''' </summary>
    Private Sub PCDEvents_OnEndExecution(ByVal PartProg As PCDLRN.PartProgram, ByVal TerminationType As Integer) Handles PCDEvents.OnEndExecution
        Dim mustInvoke As Boolean = True
        Try
            Dim cancelled As Boolean = PartProg.ExecutionWasCancelled
            If cancelled Then
                If cancelled = mustInvoke Then
                    TimerSetzen(TimerPartProgramCancel, True)
                End If
            Else
                TimerSetzen(TimerPartProgramEnd, True)
            End If
        Catch ex As Exception
            WriteErrorMessage(ex, True)
        End Try
    End Sub

    ''' <summary>
    ''' Returns the form to idle: stops the cancel timer, enables the form's direct child controls
    ''' and brings the window forward. It also replaces the routine queue with an empty list, so the
    ''' next start has to build it again.
    ''' </summary>
    Private Sub FormReady()
        Try
            TimerSetzen(TimerPartProgramCancel, False)
            For Each ctl As Control In Me.Controls
                ctl.Enabled = True
            Next
            Me.WindowState = FormWindowState.Normal
            ' Setting TopMost on and then off raises the window above others without leaving it
            ' pinned on top.
            Me.TopMost = True
            Me.TopMost = False
            Dmis.Measurement.RoutineParameter = New List(Of RoutineParameter)
        Catch ex As Exception
            WriteErrorMessage(ex, True)
        End Try
    End Sub

    ''' <summary>
    ''' Releases a COM wrapper completely and clears the caller's reference through ByRef, even when
    ''' the release throws. Values that are not COM objects are only set to Nothing.
    ''' </summary>
    Private Sub ReleaseComReference(Of T As Class)(ByRef comObject As T)
        If comObject Is Nothing Then Return

        Try
            Dim o As Object = comObject
            If Runtime.InteropServices.Marshal.IsComObject(o) Then
                Runtime.InteropServices.Marshal.FinalReleaseComObject(o)
            End If
        Catch
            ' COM object may already be released or not a COM object.
        Finally
            comObject = Nothing
        End Try
    End Sub
    ''' <summary>
    ''' Tears down the automation link in a fixed order: stop the timers so no tick runs during
    ''' teardown, unhook events, close the open part program (or all of them), release the objects
    ''' from Feature up to App, then collect garbage twice with pending finalizers run in between.
    ''' </summary>
    Private Sub ReleasePcdMisComObjects()

        Try
            TimerPartProgramStart.Stop()
            TimerPartProgramEnd.Stop()
            TimerPartProgramCancel.Stop()
        Catch
            ' Ignoriere Fehler bei Timer-Stopp
        End Try

        Try
            PCDEvents = Nothing
        Catch
            ' Ereignisverbindung bereits getrennt.
        End Try

        Try
            ' When no part program is held, the active one is fetched so it can still be closed.
            If PCD.Part Is Nothing AndAlso PCD.App IsNot Nothing Then
                PCD.Part = PCD.App.ActivePartProgram
            End If
        Catch
            ' ActivePartProgram kann in sauberem Zustand bereits freigegeben sein.
        End Try

        Try
            If PCD.Part IsNot Nothing Then
                PCD.Part.Close()
            ElseIf PCD.Parts IsNot Nothing Then
                PCD.Parts.CloseAll()
            End If
        Catch
            ' COM object may already be released or not a COM object.
        End Try

        ReleaseComReference(PCD.Feature)
        ReleaseComReference(PCD.Tip)
        ReleaseComReference(PCD.Tips)
        ReleaseComReference(PCD.Probe)
        ReleaseComReference(PCD.Probes)
        ReleaseComReference(PCD.Cmd)
        ReleaseComReference(PCD.Cmds)
        ReleaseComReference(PCD.Part)
        ReleaseComReference(PCD.Parts)
        ReleaseComReference(PCD.App)

        ' After this, PCD itself is Nothing, so any later use of its members would throw.
        PCD = Nothing
        GC.Collect()
        GC.WaitForPendingFinalizers()
        GC.Collect()
    End Sub

    ''' <summary>
    ''' Releases the COM objects first, then saves window geometry, the chosen artefact and the JSON
    ''' settings, except when the close comes from Application.Exit.
    ''' </summary>
    Private Sub FrmFirst_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

        Try

            ReleasePcdMisComObjects()

            If e.CloseReason <> CloseReason.ApplicationExitCall Then

                With My.Settings
                    .MeSize = Me.Size
                    .MeLocation = Me.Location
                    .Save()
                End With

                AppSettings.AppGeneral.UsedArtefact.Type = CbArtType.Text
                AppSettings.AppGeneral.UsedArtefact.Name = CbArtName.Text
                ' An empty artefact type also clears the stored serial number.
                If String.IsNullOrEmpty(CbArtType.Text) Then
                    AppSettings.AppGeneral.UsedArtefact.SNo = ""
                End If

                Dim jRoot As New Root With {.CmmCheck = AppSettings}
                Mdl_JsonHandling.WriteJsonFile(App.JsonSettingsFile, jRoot, False)

                ' Current Artefact Data
                If Not String.IsNullOrEmpty(Artefact?.Type) Then
                    Dim jRootArtefact As New RootArtefact With {.Artefact = Artefact}
                    ' The artefact data is only written back when an artefact item with this type
                    ' and name resolves to a file.
                    Dim iFile = GetArtefactItem(Artefact.Type, AppSettings.AppGeneral.UsedArtefact.Name).File
                    If iFile IsNot Nothing Then
                        Mdl_JsonHandling.WriteJsonFile(iFile, jRootArtefact, False)
                    End If
                End If

            End If
        Catch ex As Exception
            WriteErrorMessage(ex, True)
        End Try


    End Sub
    ''' <summary>
    ''' The update check runs without being awaited. Routine form files in MRPath are cleared with
    ''' the measure button disabled. The Finally block always enables the button again, but only
    ''' when the license is valid and the application is running.
    ''' </summary>
    Private Async Sub FrmFirst_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Try
            ' The update check reports to the window, so it starts once the window is shown.
            Dim updateCheck As Task = RunUpdateCheckAsync()
            If ClearRoutinesOnShown Then
                Dim fTypes() As String = {".FORM"}
                btnMeas.Enabled = False
                Await ClearFolderAsync(App.MRPath, fTypes)
            End If

            AppSettings.AppGeneral.UseTempCompV2 = Pcd_Settings.TempCompV2
        Catch ex As Exception
            WriteErrorMessage(ex, True)
        Finally
            btnMeas.Enabled = LicenseValid.Valid AndAlso PcdIsRunning
        End Try

    End Sub

    ''' <summary>
    ''' The updater result is kept in updater for the download button; failures are logged and leave
    ''' updater unchanged.
    ''' </summary>
    Private Async Function RunUpdateCheckAsync() As Task
        Try

            updater = Await MdlUpdater.CheckUpdateAsync(Me, LbUpdate, TlpUpdate)

        Catch ex As Exception
            WriteErrorMessage(ex, False)
        End Try

    End Function

    ''' <summary>
    ''' Acts on the left button only, and only after a found update; the update panel is hidden once
    ''' the download has completed.
    ''' </summary>
    Private Async Sub BtDownload_MouseDown(sender As Object, e As MouseEventArgs) Handles BtDownload.MouseDown

        If e.Button <> MouseButtons.Left Then Return

        Try
            If updater IsNot Nothing AndAlso updater.UpdateAvailable Then

                Await updater.DownloadUpdateAsync(Me, Nothing, Nothing)

                If updater.DownloadComplete Then
                    TlpUpdate.Visible = False
                End If
            End If
        Catch ex As Exception
            WriteErrorMessage(ex, False)
        Finally
        End Try
    End Sub

    ''' <summary>
    ''' True when the working, routine, temporary and output folders exist or can be made, and a file
    ''' can be written in each.
    ''' </summary>
    Private Function WorkingPathRights() As Boolean
        ' For Each reuses this variable, so the access-denied message names the folder that
        ' failed.
        Dim folder As String = App.WorkingPath
        Try
            For Each folder In {App.WorkingPath, App.MRPath, TempFolder, My.Settings.OutputPath}
                IO.Directory.CreateDirectory(folder)
                ' A random file name avoids overwriting an existing file in the folder.
                Dim testFile As String = IO.Path.Combine(folder, IO.Path.GetRandomFileName())
                IO.File.WriteAllText(testFile, String.Empty)
                IO.File.Delete(testFile)
            Next
            Return True
        Catch ex As UnauthorizedAccessException
            ShowErrorMessage(ex, IO.Path.Combine(folder, "CmmCheck"), True)
        Catch ex As Exception
            WriteErrorMessage(ex, True)
        End Try
        Return False
    End Function

    ''' <summary>
    ''' Adds the results of the routine that just ended to the run's output file (OutputFileName): the
    ''' routine writes them beside itself into text files, one "field;value" line each with the field
    ''' names of OutputLabels. The first routine of a run also writes the run's header. Result files
    ''' are removed once read, so each counts once.
    ''' </summary>
    Private Sub WriteOutputFile(orientation As ComboBox)
        Try
            Dim routineFolder As String = IO.Path.GetDirectoryName(PCD.Part.FullName)
            Dim routineName As String = IO.Path.GetFileNameWithoutExtension(PCD.Part.FullName)
            ' When GetTxtFiles reports False, nothing is written, not even the run header.
            If Not GetTxtFiles(routineFolder) Then Exit Sub

            Dim lines As New List(Of String)
            ' The header goes in only when the output file does not exist yet, which makes it the
            ' first routine of the run.
            If Not IO.File.Exists(OutputFileName) Then
                With AppSettings.CMM.CmmAttributes
                    lines.AddRange({
                        $"{OutputLabels.tDateTime};{Date.Now:yyyy-MM-dd HH:mm:ss}",
                        $"{OutputLabels.tArtefactType};{Artefact.Type}",
                        $"{OutputLabels.tArtefactID};{Artefact.SNo}",
                        $"{OutputLabels.tGaugeMaterial};{Artefact.Gauge?.Material}",
                        $"{OutputLabels.tCmm};{AppSettings.CMM}",
                        $"{OutputLabels.tFwVersion};{ .Firmware}",
                        $"{OutputLabels.tSensorType};{ .Sensor}",
                        $"{OutputLabels.tSoftwareVersion};{PcdVersion}",
                        $"{OutputLabels.tTempCompMode};{Pcd_Settings.TempComp}",
                        $"{OutputLabels.tArtefactLocation};{orientation.Text}"})
                    ' The rotary table type and serial number are added to the header only when
                    ' the rotary table is in use.
                    If AppSettings.AppGeneral.UsePart.RT Then lines.AddRange({$"{OutputLabels.tRtTyp};{ .RotaryTable}", $"{OutputLabels.tRtSN};{ .RotaryTableSNo}"})
                End With
            End If
            lines.Add($"{OutputLabels.tPartProgramName};{routineName}")
            For Each resultFile As String In IO.Directory.GetFiles(routineFolder, "*.txt")
                ' Blank or whitespace-only lines are dropped. Example: the first routine of a run
                ' with two result files of three lines each adds ten header lines, one name line
                ' and six result lines.
                lines.AddRange(IO.File.ReadAllLines(resultFile).Where(Function(line) line.Trim().Length > 0))
                IO.File.Delete(resultFile)
                ' The counter counts result files, not lines.
                ResultsFileCount += 1
            Next
            IO.File.AppendAllLines(OutputFileName, lines)
        Catch ex As Exception
            WriteErrorMessage(ex, True)
        End Try
    End Sub

    ''' <summary>
    ''' Hides the update panel on any mouse button; no download state is changed.
    ''' </summary>
    Private Sub BtClose_MouseDown(sender As Object, e As MouseEventArgs) Handles BtClose.MouseDown
        TlpUpdate.Visible = False
    End Sub

End Class
