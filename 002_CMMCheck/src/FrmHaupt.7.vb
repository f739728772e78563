' Runs a queue of measurement part programs in a running PC-DMIS instance and collects their
' results into numbered text files. BuildMeasList fills PartProgramsParameter from the settings
' and picks the next free output name. TimerPartProgramStart takes the head of that queue,
' prepares it through ExecutePartProgram and starts it asynchronously. PCDEvents_OnEndExecution
' only switches on the end or cancel timer, so follow-up work runs in timer ticks.
' TimerPartProgramEnd saves and reports, drops the head entry and either starts the next program,
' starts another pass while RemainRun stays positive, or restores the form through FormReady.
Option Explicit On

Imports CMM_Check.mdlVariablen
Imports CMM_Check.MdlMsgBoxes
Imports CMM_Check.MdlRegistry
Imports CMM_Check.MdlOutput
Imports Engine_PCDLRN
Imports System.IO
Imports System.Windows.Forms.ListBox
Imports System.Threading
Partial Public Class FrmHaupt
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Appends entries in the fixed order sphere, ring, gauge, rotary table, multi-probe, so the
    ''' queue's head is always the earliest enabled test. With gauge enabled and no gauge length
    ''' chosen, it leaves without naming an output file, but entries added before the gauge check
    ''' stay in the queue.
    ''' </summary>
    Private Sub BuildMeasList()
        Try
            Dim pp As New PartProgramParameter
            If AppSettings.UseP OrElse AppSettings.UseTHP Then
                ' The sphere and ring programs take lastTip, the gauge program takes lastTip2, and
                ' the multi-probe entry sets no tip because ExecutePartProgram picks its probe
                ' from LastProbe itself.
                pp = New PartProgramParameter With {.UsePP = AppSettings.PartProgramPath + "Sphere.PRG", .TestTyp = "SPH", .SetTip = LastProbe.lastTip}
                PartProgramsParameter.Add(pp)
            End If
            If AppSettings.UseRONtP OrElse AppSettings.UseRONtS Then
                pp = New PartProgramParameter With {.UsePP = AppSettings.PartProgramPath + "Ring.PRG", .TestTyp = "RING", .SetTip = LastProbe.lastTip}
                PartProgramsParameter.Add(pp)
            End If
            If AppSettings.UseGauge Then
                If GaugeLenList.Count > 0 Then
                    pp = New PartProgramParameter With {.UsePP = AppSettings.PartProgramPath + "Gauge.PRG", .TestTyp = "GAUGE", .SetTip = LastProbe.lastTip2}
                    PartProgramsParameter.Add(pp)
                Else
                    MsgNoLenSelected()
                    Exit Sub
                End If
            End If
            If AppSettings.UseRTtest Then
                pp = New PartProgramParameter With {.UsePP = AppSettings.PartProgramPath + "RotaryTable.PRG", .TestTyp = "RT", .SetTip = LastProbe.lastTip}
                PartProgramsParameter.Add(pp)
            End If
            If AppSettings.UseMP Then
                pp = New PartProgramParameter With {.UsePP = AppSettings.PartProgramPath & "MultiProbe.PRG", .TestTyp = "MP"}
                PartProgramsParameter.Add(pp)
            End If

            ' pp holds the last entry added, so the output prefix follows the last enabled test.
            ' With sphere and rotary table both on, the file is named "FourAxisResult_".
            Select Case pp.TestTyp
                Case "RT"
                    OutFileNameSingle = "FourAxisResult_"
                Case "MP"
                    OutFileNameSingle = "MultiProbeResult_"
                Case Else
                    OutFileNameSingle = "CmmCheckResult_"
            End Select
            Dim strFileNumber As Integer = 0
            ' Finds the three-digit suffix of existing result files with this prefix. Each
            ' matching file overwrites strFileNumber, so the number of the last matching file
            ' enumerated is used, not the largest.
            If Directory.GetFileSystemEntries(TempFolder, "*.txt*").Length > 0 Then
                For Each sTextFile As String In Directory.GetFiles(TempFolder)
                    Dim sStringDate As String = Path.GetFileNameWithoutExtension(sTextFile)
                    If sStringDate.Remove(sStringDate.Length - 3, 3) = OutFileNameSingle Then
                        If IsNumeric(sStringDate.Substring(sStringDate.Length - 3)) Then
                            strFileNumber = sStringDate.Substring(sStringDate.Length - 3)
                        Else
                            Try
                                Dim Appendic = sStringDate.ToCharArray
                                Dim Nummerns = From c In Appendic Where Char.IsNumber(c)
                                strFileNumber = Convert.ToString(Nummerns.ToArray)
                            Catch ex As Exception

                            End Try
                        End If
                    End If
                Next
            End If
            ' Example: if the matching file found is "CmmCheckResult_007", the number becomes 8,
            ' which is formatted as "008". That gives "CmmCheckResult_008.txt" in TempFolder. With
            ' no match the first file is "_001".
            strFileNumber += 1
            FileNumber = String.Format("{0:000}", strFileNumber)
            OutFileNameSingle &= FileNumber & ".txt"

            OutputFileName = TempFolder & OutFileNameSingle

        Catch ex As Exception
            WriteErrorMessage(ex, True)
        End Try
    End Sub
    ''' <summary>
    ''' Reports whether the folder holds at least one entry matching "*.txt*". An exception is
    ''' logged and treated as False.
    ''' </summary>
    Private Function GetTxtFiles(ByVal sPath As String) As Boolean
        Try
            Return Directory.GetFileSystemEntries(sPath, "*.txt*").Length > 0
        Catch ex As Exception
            WriteErrorMessage(ex, True)
        End Try
        Return False
    End Function
    ''' <summary>
    ''' Works on a copy named "Copy_&lt;name&gt;.PRG" in the MeasRoutines settings folder, so the
    ''' template program is never opened or saved over. TimerPartProgramEnd later saves to the same
    ''' CopyPrg path.
    ''' </summary>
    Public Sub OpenPartPrg(sTestPRG As String)
        Dim bIsFileExists As Boolean = True
        Try
            CopyPrg = AppSettings.FolderAllUserSettings & "MeasRoutines\" & "Copy_" & Path.GetFileNameWithoutExtension(sTestPRG) & ".PRG"

            If PCD.Parts Is Nothing Then
                PCD.Parts = PCD.App.PartPrograms
            End If
            ' Closes any open programs first, so the copy that is opened becomes the only open
            ' part program.
            If PCD.Parts.Count > 0 Then
                PCD.Parts.CloseAll()
            End If
            If File.Exists(sTestPRG) = bIsFileExists Then
                CopyMyFile(sTestPRG, CopyPrg, False, False)
                PCD.Part = PCD.Parts.Open(CopyPrg, "CMM1")
                ' Short pause after opening, before ExecutePartProgram goes on to set probes and
                ' variables on the new program.
                Thread.Sleep(200)
            Else
                MsgPartProgramNotFound(sTestPRG)
            End If
        Catch ex As Exception
            WriteErrorMessage(ex, True)
        End Try
    End Sub

    ''' <summary>
    ''' Prepares the program but does not run it. It returns True only after probe, temperature
    ''' compensation and variables are set, and the caller then starts AsyncExecute. On any failure
    ''' it returns False.
    ''' </summary>
    Private Function ExecutePartProgram(sTestPRG As String, sTestTyp As String, sSetTip As String) As Boolean

        Try

            With PCD
                If .App Is Nothing Then
                    ' Attaches to an already running PC-DMIS through its COM ProgID instead of
                    ' launching one. Missing references are filled in because TimerPartProgramEnd
                    ' and the cancel tick set them to Nothing.
                    .App = DirectCast(GetObject(, "PCDLRN.Application"), PCDLRN.Application)
                End If
                If .Parts Is Nothing Then .Parts = .App.PartPrograms
                If .Part Is Nothing Then .Part = .App.ActivePartProgram
                If .Cmds Is Nothing Then .Cmds = .Part.Commands
                PCDEvents = .App.ApplicationEvents
            End With

            If PcdSettings.TempComp = 1 Then
                Reg_SetTempComp()
            End If

            OpenPartPrg(sTestPRG)
            ' PCD.Part can still hold the active program from above even when the file was
            ' missing, so the file is checked again before anything is set up.
            If IsNothing(PCD.Part) = False Then
                If File.Exists(sTestPRG) Then
                    If AppSettings.UseRTtest = False Then WriteIgnoreRotab()
                    PCDEvents = PCD.App.ApplicationEvents
                    Select Case sTestTyp
                        Case "MP"
                            SetProbeAndTipMP(LastProbe.lastID, LastProbe.mpT1, PcdSettings.UnloadPrb)
                        Case Else
                            SetProbeAndTip(sSetTip)
                    End Select
                    If PcdSettings.TempComp <> 1 Then TempCompRemove()
                    ChangeVarValue(sTestTyp)
                    Return True
                Else
                    If DebugMode Then
                        WriteLogFile(New StackTrace().GetFrame(0).GetMethod.Name + ": File <" & sTestPRG & "> does't exists!")
                    End If
                End If
            End If
        Catch ex As Exception
            WriteErrorMessage(ex, True)
        End Try
        Return False
    End Function
    Public Delegate Sub TS(TimerID As Object, bEnable As Boolean)
    ''' <summary>
    ''' COM events can arrive off the UI thread, so the call is re-sent through Invoke to the form's
    ''' thread. TimerID is late bound; any object with an Enabled property is accepted.
    ''' </summary>
    Public Sub TimerSetzen(TimerID As Object, bEnable As Boolean)
        Try
            If Me.InvokeRequired Then
                Invoke(New TS(AddressOf TimerSetzen), New Object() {TimerID, bEnable})
            Else
                TimerID.Enabled = bEnable 'Nur wenn es vom richtigen Thread aufgerufen wird
            End If

        Catch ex As Exception
            WriteErrorMessage(ex, True)
        End Try
    End Sub

    Private Sub TimerPartProgramStart_Tick(sender As Object, e As EventArgs) Handles TimerPartProgramStart.Tick
        Try
            ' Stopping first makes each Start() of this timer launch exactly one program.
            TimerPartProgramStart.Stop()
            If IsNothing(PCD.App) Then PCD.App = DirectCast(GetObject(, "PCDLRN.Application"), PCDLRN.Application)
            PCD.Parts = PCD.App.PartPrograms
            PCDEvents = PCD.App.ApplicationEvents
            With AppSettings
                ' Restarts PC-DMIS every ShutDownAfterRuns passes when repeating. Example: with
                ' the value 3, passes 1 to 3 share one process. When CurRun reaches 4, PC-DMIS is
                ' closed, the code waits DelayTime, starts it again with the old visibility, and
                ' CurRun is reset to 1.
                If .Repeats > 1 AndAlso .ShutDownAfterRuns > 0 Then
                    If .CurRun > .ShutDownAfterRuns Then
                        Dim PCDExists As Boolean = PCD.App.Visible
                        Dim LRN As New Engine_PCDLRN.PCDMIS
                        If DebugMode Then WriteLogFile(New StackTrace().GetFrame(0).GetMethod.Name + ": ClosePCDMISProces = Start")
                        Dim ExitProg As Boolean = LRN.ClosePCDMISProces(AppSettings.FolderAllUserSettings, PCD.App)
                        If DebugMode Then WriteLogFile(New StackTrace().GetFrame(0).GetMethod.Name + ": ClosePCDMISProces = End")
                        Threading.Thread.Sleep(.DelayTime)
                        LRN = New Engine_PCDLRN.PCDMIS
                        If DebugMode Then WriteLogFile(New StackTrace().GetFrame(0).GetMethod.Name + ": StartPCDMISProces = Start")
                        PCD.App = LRN.StartPCDMISProces(AppSettings.FolderAllUserSettings, PCDExists)
                        If DebugMode Then WriteLogFile(New StackTrace().GetFrame(0).GetMethod.Name + ": StartPCDMISProces = End")
                        .CurRun = 1
                    End If
                End If
            End With

            With PartProgramsParameter
                If RemainRun > 0 Then
                    ' An empty queue with runs left means a new pass. BuildMeasList refills the
                    ' queue and chooses a new numbered output file for that pass.
                    If PartProgramsParameter.Count = 0 Then BuildMeasList()
                End If
                If Not ExecutePartProgram(.Item(0).UsePP, .Item(0).TestTyp, .Item(0).SetTip) Then
                    If DebugMode Then WriteLogFile(New StackTrace().GetFrame(0).GetMethod.Name + ": Error while ExecutePartProgram")
                    FormReady()
                Else
                    PCD.Part.AsyncExecute()
                End If
            End With

        Catch ex As Exception
            WriteErrorMessage(ex, True)
        End Try
    End Sub

    ''' <summary>
    ''' Runs after a completed execution. The copy is saved with the first schema PC-DMIS offers,
    ''' results are written, and then every COM reference is cleared so the next start tick attaches
    ''' again.
    ''' </summary>
    Private Sub TimerPartProgramEnd_Tick(sender As Object, e As EventArgs) Handles TimerPartProgramEnd.Tick

        Try
            If Me.InvokeRequired Then
                Invoke(New Action(Sub() TimerPartProgramEnd.Stop()))
            Else
                TimerPartProgramEnd.Stop()
            End If

            PCD.Part.SaveAs3(CopyPrg, PCD.Part.GetAvailableSchemasForSaveAs(True)(0), False)

            writeOutputFile()

            With PCD
                .Part.Close()
                System.Threading.Thread.Sleep(500)
                .App = Nothing
                .Part = Nothing
                .Parts = Nothing
                .Probes = Nothing
                .Probe = Nothing
            End With
            PCDEvents = Nothing
            ' Drops the program that just finished. Example: with the queue [sphere, ring] and
            ' RemainRun 2, the sphere end starts ring. The ring end empties the queue, lowers
            ' RemainRun to 1, copies the result file to OutputFolder, raises CurRun and starts a
            ' new pass.
            PartProgramsParameter.RemoveAt(0)
            If RemainRun > 0 Then
                Select Case PartProgramsParameter.Count
                    Case 0

                        RemainRun -= 1
                        If File.Exists(OutputFileName) Then
                            File.Copy(OutputFileName, Path.Combine(OutputFolder & "\", OutFileNameSingle), True)
                        End If
                        If RemainRun > 0 Then
                            AppSettings.CurRun += 1
                            TimerPartProgramStart.Start()
                        Else
                            FormReady()
                        End If
                    Case Else
                        TimerPartProgramStart.Start()
                End Select
            End If
        Catch ex As Exception
            TimerPartProgramEnd.Stop()
            WriteErrorMessage(ex, True)
        End Try
    End Sub

    ''' <summary>
    ''' Handles a cancelled execution. References are dropped and the form is restored without
    ''' writing output or touching RemainRun. The queue is discarded by FormReady.
    ''' </summary>
    Private Sub TimerPartProgramCancel_Tick(sender As Object, e As EventArgs) Handles TimerPartProgramCancel.Tick
        Try
            TimerSetzen(TimerPartProgramCancel, False)
            With PCD
                .App = Nothing
                .Part = Nothing
                .Parts = Nothing
            End With
            PCDEvents = Nothing
            FormReady()
        Catch ex As Exception
            TimerSetzen(TimerPartProgramCancel, False)
            WriteErrorMessage(ex, True)
        End Try
    End Sub
    ''' <summary>
    ''' Only ExecutionWasCancelled decides the branch; TMCancel is True, so its Case matches a
    ''' cancelled run. Timers are used so the follow-up work runs on the UI thread rather than
    ''' inside the event callback.
    ''' </summary>
    Private Sub PCDEvents_OnEndExecution(PartProg As PCDLRN.PartProgram, TerminationType As Integer)
        Dim TMCancel As Boolean = True
        Try
            Select Case PartProg.ExecutionWasCancelled
                Case False
                    TimerSetzen(TimerPartProgramEnd, True)
                Case TMCancel
                    TimerSetzen(TimerPartProgramCancel, True)
            End Select
        Catch ex As Exception
            WriteErrorMessage(ex, True)
        End Try
    End Sub

    Private Sub DateiMenu_MouseEnter(sender As Object, e As EventArgs)
        Dim bMenuItem As ToolStripMenuItem = CType(sender, ToolStripMenuItem)
        bMenuItem.ForeColor = Color.Black
    End Sub

    Private Sub DateiMenu_MouseLeave(sender As Object, e As EventArgs)
        Dim bMenuItem As ToolStripMenuItem = CType(sender, ToolStripMenuItem)
        bMenuItem.ForeColor = Color.White
    End Sub

    ''' <summary>
    ''' Re-enables the form's direct child controls and clears the queue, so the next start builds a
    ''' fresh list.
    ''' </summary>
    Private Sub FormReady()
        Try
            TimerSetzen(TimerPartProgramCancel, False)
            For Each c As Control In Controls
                c.Enabled = True
            Next
            WindowState = FormWindowState.Normal
            ' Setting TopMost on and off brings the window to the front without leaving it always
            ' on top.
            TopMost = True
            TopMost = False
            PartProgramsParameter = New List(Of PartProgramParameter)
        Catch ex As Exception
            WriteErrorMessage(ex, True)
        End Try
    End Sub
    ''' <summary>
    ''' Clears the PC-DMIS references and stores the window size and position in My.Settings for the
    ''' next start.
    ''' </summary>
    Private Sub FrmHaupt_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Try
            PCDEvents = Nothing
            PCD = Nothing
            With My.Settings
                .MeSize = Me.Size
                .MeLocation = Me.Location
                .Save()
            End With
        Catch ex As Exception
            WriteErrorMessage(ex, True)
        End Try
    End Sub
End Class
