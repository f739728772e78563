' Runs a queue of measurement routines on a PCDLRN application using three timers and an
' end-of-execution event, and frees the COM objects when the form closes. TimerPartProgramStart
' attaches to the application, restarts it after a configured number of runs if needed, and starts
' the first queued routine asynchronously. When execution ends, PCDEvents_OnEndExecution enables
' either the end timer or the cancel timer through TimerSetzen, so the follow-up work happens on a
' timer tick. The end tick saves a copy, writes output, closes the program and removes the
' finished entry, then starts the start timer again while routines or runs remain. The handlers
' share PCD, PCDEvents, RemainRun and Dmis.Measurement.
Imports PCDLRN
Imports System.Diagnostics
Imports System.IO
Imports CMM_Check.JsonHandling.Mdl_JsonHandling
Imports System.Runtime.InteropServices.Marshal

Partial Public Class FrmFirst
    Inherits System.Windows.Forms.Form

#Region "Close PCD and Mis"
    ''' <summary>
    ''' Closes the active part program, then polls every 50 ms for up to 10 seconds until the
    ''' program no longer appears in PartPrograms. Returns True when there is no application or the
    ''' close completed, and False only if an exception escapes.
    ''' </summary>
    Private Function CloseRoutine1() As Boolean
        Try
            If PCD.App Is Nothing Then
                Return True
            End If
            PCD.Part = PCD.App.ActivePartProgram
            If PCD.Part IsNot Nothing Then
                PCDEvents = PCD.App.ApplicationEvents
                Dim wasVisible As Boolean = PCD.App.Visible
                ' The application is shown while closing and is set back to its earlier visibility
                ' afterwards.
                If Not wasVisible Then
                    PCD.App.Visible = True
                End If
                ' The name is read before Close because PCD.Part is cleared next, and the poll
                ' below can only find the program by name.
                Dim partName As String = PCD.Part.Name
                PCD.Part.Close()
                PCD.Part = Nothing
                Dim timeout As TimeSpan = TimeSpan.FromSeconds(10)
                Dim sw As Stopwatch = Stopwatch.StartNew()
                Do While sw.Elapsed < timeout
                    Try
                        ' If the Item lookup throws, the program is treated as already gone and
                        ' the wait ends.
                        If PCD.App Is Nothing OrElse PCD.App.PartPrograms.Item(partName) Is Nothing Then
                            Exit Do
                        End If
                    Catch ex As Exception
                        Exit Do
                    End Try
                    Task.Delay(50).Wait()
                Loop
                If PCD.App IsNot Nothing Then
                    PCD.App.Visible = wasVisible
                End If
            End If
            PCDEvents = Nothing

            Return True
        Catch ex As Exception
            WriteErrorMessage(ex, True)
        End Try
        Return False
    End Function

    ''' <summary>
    ''' Calls from other threads, such as the PCDLRN end event, are re-invoked on the UI thread
    ''' through the TS delegate. TimerID is typed Object, so Enabled is set by late binding.
    ''' </summary>
    Public Sub TimerSetzen(TimerID As Object, bEnable As Boolean)
        Try
            If InvokeRequired Then
                Me.Invoke(New TS(AddressOf TimerSetzen), New Object() {TimerID, bEnable})
            Else
                TimerID.Enabled = bEnable
            End If
        Catch ex As Exception
            WriteErrorMessage(ex, True)
        End Try
    End Sub

    Private Sub TimerPartProgramStart_Tick(sender As Object, e As EventArgs) Handles TimerPartProgramStart.Tick
        Try
            ' Stopped first so each Start call gives exactly one tick.
            TimerPartProgramStart.Stop()
            PCD.App = GetObject("", "PCDLRN.Application")
            PCD.Parts = PCD.App.PartPrograms
            PCDEvents = PCD.App.ApplicationEvents

            With AppSettings.AppGeneral
                ' Restarts PCDLRN once CurRun passes PcdShutDown. Example: MeasRepeats 5,
                ' PcdShutDown 2, CurRun 3 restarts it and resets CurRun to 1.
                If .MeasRepeats > 1 AndAlso .PcdShutDown > 0 AndAlso Dmis.Measurement.CurRun > .PcdShutDown Then
                    Dim wasVisible As Boolean = PCD.App.Visible
                    PCDEvents = Nothing
                    Dim oPCDMIS As New Engine_PCDLRN.PCDMIS
                    If DebugMode Then WriteLogFile({"ClosePCDMISProces = Start"}, "TimerPartProgramStart_Tick")
                    oPCDMIS.ClosePCDMISProces(App.WorkingPath, PCD.App)
                    If DebugMode Then WriteLogFile({"ClosePCDMISProces = End"}, "TimerPartProgramStart_Tick")
                    Dim delayValue As Integer = 0
                    Dim sDelayTime As String = .PcdDelayTime
                    Dim number As Integer = 0
                    ' Delay example: PcdDelayTime "5" gives 5000 ms. A non-numeric, zero or
                    ' negative value falls back to 300 ms.
                    Dim IsNumber As Integer = If(Integer.TryParse(sDelayTime, number), 1, 0)
                    If IsNumber > 0 Then
                        delayValue = Integer.Parse(.PcdDelayTime) * 1000
                    End If
                    If delayValue <= 0 Then delayValue = 300
                    Task.Delay(delayValue).Wait()
                    oPCDMIS = New Engine_PCDLRN.PCDMIS
                    If DebugMode Then WriteLogFile({"StartPCDMISProces = Start"}, "TimerPartProgramStart_Tick")
                    ' The restarted application keeps the visibility that the old instance had.
                    PCD.App = oPCDMIS.StartPCDMISProces(App.WorkingPath, wasVisible, Nothing, False)
                    Task.Delay(200).Wait()
                    If DebugMode Then WriteLogFile({"StartPCDMISProces = End"}, "TimerPartProgramStart_Tick")
                    Dmis.Measurement.CurRun = 1
                End If
            End With

            ' The queue is rebuilt when runs remain but the previous pass used up every entry.
            If RemainRun > 0 AndAlso Dmis.Measurement.RoutineParameter.Count = 0 Then
                BuildMeasList()
            End If
            With Dmis.Measurement.RoutineParameter
                ' Only entry 0 is run, because the end tick removes it once it finishes. A failed
                ' start resets the form and clears the queue.
                If Not ExecutePartProgram(.Item(0).FileName, .Item(0).TestType, .Item(0).SetTip) Then
                    If DebugMode Then WriteLogFile({"Error while ExecutePartProgram"}, "TimerPartProgramStart_Tick")
                    FormReady()
                ' An entry with a DCC message must be confirmed first. Choosing Cancel ends the
                ' whole sequence without executing anything.
                ElseIf .Item(0).DCCMsg IsNot Nothing Then
                    Dim DCCMessage As String = .Item(0).DCCMsg
                    Dim TitelText As String = $"{Application.ProductName}  {Application.ProductVersion}"
                    ' A new TopMost form is used as owner so the message box appears above the
                    ' PCDLRN window.
                    Dim MB As MsgBoxResult = MessageBox.Show(New Form With {.TopMost = True}, DCCMessage, TitelText, vbOKCancel, MessageBoxIcon.Exclamation)
                    If MB <> vbOK Then
                        FormReady()
                        Return
                    End If
                    PCD.Part.AsyncExecute()
                Else
                    PCD.Part.AsyncExecute()
                End If
            End With
        Catch ex As Exception
            WriteErrorMessage(ex, True)
        End Try
    End Sub

    Private Sub TimerPartProgramEnd_Tick(sender As Object, e As EventArgs) Handles TimerPartProgramEnd.Tick
        Try
            If InvokeRequired Then
                Me.Invoke(Sub()
                              ' The stop runs on the UI thread so the timer is not restarted while
                              ' this tick is still working.
                              TimerPartProgramEnd.Stop()
                          End Sub)
            Else
                TimerPartProgramEnd.Stop()
            End If

            ' Saves a copy of the finished program to CopyRoutine, using the first schema that
            ' SaveAs offers.
            PCD.Part.SaveAs3(CopyRoutine, PCD.Part.GetAvailableSchemasForSaveAs(True)(0), False)
            Select Case Path.GetFileNameWithoutExtension(PCD.Part.FullName).ToUpper
                ' The listed base routines are closed without writing an output file.
                Case "BASE2_0", "BASEIO_L", "BASEIO_M", "BASEIO_M_TTP"
                Case Else
                    WriteOutputFile(cbxArtOrientation)
            End Select
            CloseRoutine1()
            ' Removing the finished entry makes the next start tick run the following routine.
            Dmis.Measurement.RoutineParameter.RemoveAt(0)

            If RemainRun > 0 Then
                Dim xCount As Integer = Dmis.Measurement.RoutineParameter.Count
                ' Example: RemainRun 2 with an empty queue becomes 1, the output is copied, CurRun
                ' goes up and the start timer runs again. When the count then drops to 0,
                ' FormReady ends the sequence.
                Select Case xCount
                    Case 0
                        RemainRun -= 1
                        If File.Exists(OutputFileName) Then
                            ' The third argument lets the copy overwrite an existing file of the
                            ' same name.
                            File.Copy(OutputFileName, Path.Combine(My.Settings.OutputPath, OutFileNameSingle), True)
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
    ''' After a cancelled execution the COM references are only dropped, not closed or released, and
    ''' then the form is reset.
    ''' </summary>
    Private Sub TimerPartProgramCancel_Tick(sender As Object, e As EventArgs) Handles TimerPartProgramCancel.Tick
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
    ''' Does no work itself. It only enables a timer, so the cancel or end handling runs later on a
    ''' tick through TimerSetzen.
    ''' </summary>
    Private Sub PCDEvents_OnEndExecution(ByVal PartProg As PCDLRN.PartProgram, ByVal TerminationType As Integer)

        Try
            Select Case PartProg.ExecutionWasCancelled
                Case True
                    TimerSetzen(TimerPartProgramCancel, True)
                Case Else
                    TimerSetzen(TimerPartProgramEnd, True)
            End Select
        Catch ex As Exception
            WriteErrorMessage(ex, True)
        End Try
    End Sub

    Private Sub FormReady()
        Try
            ' The cancel timer is disabled so that a pending cancel cannot reset the form a second
            ' time.
            TimerSetzen(TimerPartProgramCancel, False)
            For Each ctrl As Control In Controls
                ctrl.Enabled = True
            Next
            WindowState = FormWindowState.Normal
            ' Setting TopMost on and then off brings the form to the front without leaving it on
            ' top.
            TopMost = True
            TopMost = False
            ' An empty queue makes the next start rebuild it through BuildMeasList while RemainRun
            ' is above zero.
            Dmis.Measurement.RoutineParameter = New List(Of RoutineParameter)()

        Catch ex As Exception
            WriteErrorMessage(ex, True)
        End Try
    End Sub

#End Region
#Region "Release COM Objects"

    ''' <summary>
    ''' The reference is passed ByRef, so the caller's field is set to Nothing even if the release
    ''' throws. Objects that are not COM objects are only cleared.
    ''' </summary>
    Private Sub ReleaseComReference(Of T As Class)(ByRef comObject As T)
        If comObject IsNot Nothing Then
            Try
                Dim obj As Object = DirectCast(comObject, Object)
                If IsComObject(obj) Then
                    FinalReleaseComObject(obj)
                End If
            Catch
            Finally
                comObject = Nothing
            End Try
        End If
    End Sub
    ''' <summary>
    ''' The timers are stopped first so that no tick touches objects while they are being released.
    ''' Child objects are released before Part, Parts and App, and then two collections with a wait
    ''' for finalizers let the runtime wrappers be freed.
    ''' </summary>
    Private Sub ReleasePcdMisComObjects()
        Try
            TimerPartProgramStart.Stop()
            TimerPartProgramEnd.Stop()
            TimerPartProgramCancel.Stop()
        Catch
        End Try
        Try
            PCDEvents = Nothing
        Catch
        End Try
        Try
            If PCD.Part Is Nothing AndAlso PCD.App IsNot Nothing Then
                PCD.Part = PCD.App.ActivePartProgram
            End If
        Catch
        End Try
        Try
            If PCD.Part IsNot Nothing Then
                ' If no program can be found, every open program is closed through the Parts
                ' collection instead.
                PCD.Part.Close()
            ElseIf PCD.Parts IsNot Nothing Then
                PCD.Parts.CloseAll()
            End If
        Catch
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

        PCD = Nothing
        GC.Collect()
        GC.WaitForPendingFinalizers()
        GC.Collect()
    End Sub
#End Region

    Private Sub FrmFirst_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Try
            ' COM objects are released on every close, including ApplicationExitCall, which skips
            ' saving the settings.
            ReleasePcdMisComObjects()

            If e.CloseReason = CloseReason.ApplicationExitCall Then Return
            With My.Settings
                .MeSize = Size
                .MeLocation = Location
                .Save()

                AppSettings.AppGeneral.UsedArtefact.Type = CbArtType.Text
                AppSettings.AppGeneral.UsedArtefact.Name = CbArtName.Text
                ' With no artefact type chosen, the saved serial number is cleared.
                If String.IsNullOrEmpty(CbArtType.Text) Then
                    AppSettings.AppGeneral.UsedArtefact.SNo = ""
                End If

                Dim jRoot As New Root With {
                        .CmmCheck = AppSettings
                    }
                WriteJsonFile(App.JsonSettingsFile, jRoot, False)

                If Not String.IsNullOrEmpty(Artefact?.Type) Then
                    Dim artefactFile As New RootArtefact With {
                            .Artefact = Artefact
                        }
                    ' The artefact file is written only when the lookup for this type and name
                    ' returns a file path.
                    Dim filename As String = GetArtefactItem(Artefact.Type, AppSettings.AppGeneral.UsedArtefact.Name).File
                    If filename IsNot Nothing Then WriteJsonFile(filename, artefactFile, False)
                End If
            End With
        Catch ex As Exception
            WriteErrorMessage(ex, True)
        End Try
    End Sub

    Private Async Sub FrmFirst_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Try
            If ClearRoutinesOnShown Then
                Dim extensions As String() = {".FORM"}
                ' The measure button stays disabled while the folder is cleared. Finally then
                ' enables it only when PcdIsRunning is True.
                btnMeas.Enabled = False

                Await ClearFolderAsync(App.MRPath, extensions)

            End If
            AppSettings.AppGeneral.UseTempCompV2 = Pcd_Settings.TempCompV2
        Catch ex As Exception
            WriteErrorMessage(ex, True)
        Finally
            btnMeas.Enabled = PcdIsRunning
        End Try

    End Sub

#Region "Updater"

    Private Async Function RunUpdateCheckAsync() As Task
        Try
            ' Errors are caught here so the awaited task does not fault for its caller.
            updater = Await CheckUpdateAsync(Me, LbUpdate, TlpUpdate)
        Catch ex As Exception
            WriteErrorMessage(ex, False)
        End Try
    End Function

#End Region

End Class
