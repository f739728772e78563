' Drives a running PC-DMIS instance through its COM automation object: it attaches to or starts
' the program, checks licence, version and probes, opens a temporary routine when none is active,
' and closes routines again. The shared PCD holder carries the App, Parts, Part, Cmds and Cmd
' references between methods, so the usual order is RunningPCDMIS, then CanUsePcd, then
' IsRoutineOpen, before any command-editing method runs. ChangeVarValue and TempCompRemove read
' PCD.Cmds without setting it, so it must already hold the active routine's commands.
' ChangeVarValue walks those commands and rewrites the right side of known assignment variables
' through DoIt, filling them from settings, artefact data, MeasCSY and OriginalCoordinates. Most
' methods catch their own errors, report them through WriteErrorMessage and return False or a
' default value.
Imports System.IO
Imports System.Runtime.ExceptionServices
Imports System.Runtime.InteropServices
Imports System.Threading
Imports LORROTIX
Imports LORROTIX.Common
Imports Engine_PCDLRN
Imports Engine_PCDLRN.LORROTIX

Module MdlPCDMIS
    ''' <summary>
    ''' File extensions of the temporary routine and its two variants; handed to DeleteFiles before
    ''' TempRoutine.PRG is created again.
    ''' </summary>
    Private ReadOnly ext As String() = {
    ".PRG",
    ".PRG^",
    ".PRG~"
}
#Region "Properties"
    ''' <summary>
    ''' Receives return values of SetToggleString and PutText that the code does not inspect.
    ''' </summary>
    Private unused As Object
    ''' <summary>
    ''' Background thread started by IsRoutineOpen to run GetMachineInterface, so reading the
    ''' machine driver does not block the caller.
    ''' </summary>
    Private WithEvents ThGetMachine As Thread
    ''' <summary>
    ''' Holds the application's event source only while CloseRoutine waits for a part program to
    ''' close; it is set back to Nothing afterwards.
    ''' </summary>
    Private WithEvents Pcd_Events As PCDLRN.ApplicationObjectEvents

    ''' <summary>
    ''' Plain I, J, K direction triple used for the plane and tip vectors compared in
    ''' ChangeClearancePlane.
    ''' </summary>
    Private Structure Vector

        Dim I, J, K As Double

        Public Sub New(ByVal iValue As Double, ByVal jValue As Double, ByVal kValue As Double)
            Me.I = iValue
            Me.J = jValue
            Me.K = kValue
        End Sub

    End Structure

    ''' <summary>
    ''' PlnVector is filled from IJK.txt in ChangeClearancePlane and compared there, after rounding,
    ''' with TipVector.
    ''' </summary>
    Private PlnVector, TipVector As Vector
#End Region

    ''' <summary>
    ''' Returns True once an App reference is held. It tries to attach to a running instance first
    ''' and starts a new one only when none is running.
    ''' </summary>
    Public Function RunningPCDMIS() As Boolean

        Try
            ' A window of this class means PC-DMIS is already running, so GetObject can bind to
            ' the live instance instead of starting a new one.
            If New WinAPI().FindApplicationWindow("WilcoxAssociatesIncPC-DMISWndClass", Nothing) > 0 Then
                Dim Win32 As New WinAPI("PCDLRN")
                ' Attaches only when both processes run with the same user privileges; with
                ' differing privileges nothing is attached and the method ends with False.
                If Win32.EqualUserPrivileg = True Then
                    PCD.App = CType(GetObject(, "PCDLRN.Application"), PCDLRN.Application)
                    ' Blocks until the instance reports ready or the argument 60 runs out, so
                    ' later calls do not reach a busy application.
                    PCD.App.WaitUntilReady(60)
                    Return (PCD.App IsNot Nothing)
                End If
            Else
                ' With no running instance, one is started from the working path only when auto
                ' start is enabled; a 200 ms pause follows before the method reports whether an
                ' App object came back.
                If AppSettings.AppGeneral.PcdAutoStart = True Then
                    Dim Pcdmis As New PCDMIS
                    PCD.App = Pcdmis.StartPCDMISProces(App.WorkingPath, True, Nothing, False)
                    Thread.Sleep(200)
                    Return (PCD.App IsNot Nothing)
                End If
            End If
        Catch ex As Exception
            WriteErrorMessage(ex)
        End Try

        Return False

    End Function

    ''' <summary>
    ''' Gatekeeper run after an App reference exists: licence, version and at least one probe must
    ''' all pass for True. Any exception, including one from Substring on a version string shorter
    ''' than four characters, ends in False.
    ''' </summary>
    Public Function CanUsePcd() As Boolean

        Dim Log As New List(Of String)

        Try
            Dim Licence As New Engine_PCDLRN.License
            ' Cleared first so that a throw inside the licence read does not leave an earlier
            ' result in place.
            LicenseValid = Nothing
            If DebugMode = True Then Log.Add("ReadLicenseOrLicenseRequestFile = Start")
            LicenseValid = Licence.ReadLicenseOrLicenseRequestFile(AppInformations)
            If DebugMode = True Then
                Log.Add("ReadLicenseOrLicenseRequestFile = End")
                Log.Add($"LicenseValid = {LicenseValid.Valid}")
                WriteLogFile(Log, NameOf(CanUsePcd))
            End If
            ' An invalid licence stops here, before any PC-DMIS setting is read or changed.
            If CBool(LicenseValid.Valid) = False Then
                Return False
            End If
            Reg_OriRead()
            PCD.App.Visible = True
            ' BuildNumber is read in its own Try, so a failure there still leaves the plain
            ' version string without the " #" suffix.
            Try
                PcdVersion = PCD.App.VersionString & " #" & PCD.App.BuildNumber
            Catch ex As Exception
                PcdVersion = PCD.App.VersionString
            End Try
            If DebugMode = True Then WriteLogFile({$"PC-DMIS Version = {PcdVersion}"}, NameOf(CanUsePcd))
            ' Compares the first four characters of both strings as text, not as numbers; for
            ' digit prefixes of equal width this orders them like numbers.
            If PcdVersion.Substring(0, 4) < SupportedVersion.Substring(0, 4) Then
                MsgLoPcdVersion()
                Return False
            End If
            ' Dmis is rebuilt whenever this point is reached, with the current probe list
            ' replacing any earlier instance.
            Dmis = New ClsPCDMIS With {
                .Probes = ListOfProbes()
            }
            ' An empty probe list shows an error box on a topmost owner form and fails the check.
            If Dmis.Probes.Count <= 0 Then
                Dim message As String = "You have to create the first probe on the CMM!"
                MessageBox.Show(New Form With {.TopMost = True}, message, "No probes found", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End If
            Return True
        Catch ex As Exception
            If DebugMode = True Then WriteLogFile({ex.Message}, NameOf(CanUsePcd))
            WriteErrorMessage(ex)
        End Try

        Return False

    End Function

    ''' <summary>
    ''' Makes sure an active part program exists, creating TempRoutine.PRG when PC-DMIS has none
    ''' open. With refresh False it also starts ThGetMachine to detect the machine interface;
    ''' callers that only want to re-bind pass True, so no second thread starts. Returns True only
    ''' if PCD.Part ends up set.
    ''' </summary>
    Friend Function IsRoutineOpen(Optional refresh As Boolean = False) As Boolean

        Try
            ' Re-binds to the running instance on every call, so PCD.App, Parts and Part reflect
            ' the current session.
            PCD.App = CType(GetObject(, "PCDLRN.Application"), PCDLRN.Application)
            If PCD.App IsNot Nothing Then
                PCD.Parts = PCD.App.PartPrograms

                PCD.Part = PCD.App.ActivePartProgram
                ' Read before the Nothing check because it becomes the probe file for a newly
                ' created routine.
                Dim defaultProbeFile As String = PCD.App.DefaultProbeFile
                If PCD.Part Is Nothing Then
                    Dim log As New List(Of String)
                    If DebugMode = True Then log.Add($"Routines path: {App.MRPath}")
                    ' Falls back to a Routines folder under the working path and creates that
                    ' folder if it is missing.
                    If String.IsNullOrEmpty(App.MRPath) Then
                        App.MRPath = Path.Combine(App.WorkingPath, "Routines")
                    End If
                    If Not Directory.Exists(App.MRPath) Then
                        Directory.CreateDirectory(App.MRPath)
                    End If
                    Dim sRoutineFile As String = Path.Combine(App.MRPath, "TempRoutine.PRG")
                    ' When an old temporary routine exists, this folder and the ext list go to
                    ' DeleteFiles, so Parts.Add is not called with a leftover TempRoutine.PRG in
                    ' place.
                    If File.Exists(sRoutineFile) = True Then DeleteFiles(App.MRPath, ext)
                    ' Probe file choice in order: the PC-DMIS default, then the last used probe
                    ' ID, then the literal "Preset".
                    If String.IsNullOrEmpty(defaultProbeFile) Then
                        If Not String.IsNullOrEmpty(LastUsed.ProbeID) Then
                            defaultProbeFile = LastUsed.ProbeID
                        Else
                            defaultProbeFile = "Preset"
                        End If
                    End If
                    If DebugMode = True Then
                        log.Add($"Open TempRoutine: {sRoutineFile}")
                        WriteLogFile(log, NameOf(IsRoutineOpen))
                    End If
                    ' Creates the routine in millimetres on machine "CMM1" with the chosen probe
                    ' file.
                    PCD.Part = PCD.Parts.Add(sRoutineFile, PCDLRN.UNITTYPE.MM, "CMM1", defaultProbeFile)
                    If DebugMode = True Then
                        WriteLogFile({"TempRoutine opened successfully"}, NameOf(IsRoutineOpen))
                    End If
                End If
                If refresh = False Then
                    ThGetMachine = New Thread(AddressOf GetMachineInterface) With {.Name = "ThGetMachine"}
                    ThGetMachine.IsBackground = True
                    ThGetMachine.Start()
                End If
                Return (PCD.Part IsNot Nothing)
            End If
        Catch ex1 As UnauthorizedAccessException
            WriteErrorMessage(ex1)
        Catch ex2 As Exception
            WriteErrorMessage(ex2)
        End Try

        Return False

    End Function

    ''' <summary>
    ''' Closes the active part program and waits up to 10 s, polling every 50 ms, until PartPrograms
    ''' no longer finds it by name or the lookup throws. PC-DMIS is made visible during the close
    ''' and returned to its earlier visibility afterwards. Returns True also when the wait times out
    ''' or no part is open; only an exception outside the poll gives False.
    ''' </summary>
    Public Function CloseRoutine() As Boolean

        Try
            If PCD.App IsNot Nothing Then
                PCD.Part = PCD.App.ActivePartProgram
                If PCD.Part IsNot Nothing Then
                    Pcd_Events = PCD.App.ApplicationEvents
                    Dim vis = PCD.App.Visible
                    If vis = False Then PCD.App.Visible = True
                    ' The name is kept because the Part reference is released right after Close
                    ' and the poll looks the program up by name.
                    Dim name As String = PCD.Part.Name
                    PCD.Part.Close()
                    PCD.Part = Nothing
                    Dim timeout As TimeSpan = TimeSpan.FromSeconds(10)
                    Dim sw As Stopwatch = Stopwatch.StartNew()
                    While (sw.Elapsed < timeout)
                        Try
                            ' A throw from Item is taken to mean the program is gone, so the loop
                            ' ends instead of retrying.
                            If PCD.App Is Nothing OrElse PCD.App.PartPrograms.Item(name) Is Nothing Then Exit While
                        Catch ' Catch all to free the application
                            Exit While
                        End Try
                        Task.Delay(50).Wait()
                    End While
                    Dim timeelapsed As Boolean = sw.Elapsed >= timeout
                    If PCD.App IsNot Nothing Then PCD.App.Visible = vis
                End If
                Pcd_Events = Nothing
            End If
            Return True
        Catch ex As Exception
            WriteErrorMessage(ex)
        End Try

        Return False

    End Function

    ''' <summary>
    ''' Runs on ThGetMachine and stores the detected interface in the CMM settings, where
    ''' ChangeVarValue later writes it to the INTERFACE variable.
    ''' </summary>
    Private Sub GetMachineInterface()

        AppSettings.CMM.CmmAttributes.Interface = MachineInterface()

    End Sub

    ''' <summary>
    ''' Maps the driver version prefix of the active machine to an interface name: LEITZ, FDC, or
    ''' I++ for the prefix IPL; any other non-empty driver string returns Nothing. For I++ it also
    ''' turns off reading the CMM from the controller. An empty driver string or an exception falls
    ''' through to the default "LEITZ".
    ''' </summary>
    Private Function MachineInterface() As String

        Try
            Dim interfaceType As String = Nothing
            Dim driverVersion As String = PCD.Part?.ActiveMachine?.DriverVersion
            If Not String.IsNullOrEmpty(driverVersion) Then
                If driverVersion.StartsWith("LEITZ", StringComparison.OrdinalIgnoreCase) Then
                    interfaceType = "LEITZ"
                ElseIf driverVersion.StartsWith("FDC", StringComparison.OrdinalIgnoreCase) Then
                    interfaceType = "FDC"
                ElseIf driverVersion.StartsWith("IPL", StringComparison.OrdinalIgnoreCase) Then
                    interfaceType = "I++"
                    ' Machine interface I++ has no position answer 41770.074074 PC-DMIS: "ENT,3,3,2024"
                    AppSettings.CMM.CmmAttributes.GetCmmFromController = False
                End If

                Return interfaceType
            Else
                ' Reached only with an empty driver string; interfaceType is still Nothing here,
                ' so IsOnline is set to False.
                PCD.IsOnline = (interfaceType IsNot Nothing)
            End If
        Catch ex As Exception
            WriteErrorMessage(ex)
        End Try

        Return "LEITZ"

    End Function

    ''' <summary>
    ''' Removes temperature compensation commands from PCD.Cmds and stops after two removals. The
    ''' index advances only when the current command is kept, because Remove shifts the next command
    ''' into the same position; for example, with matching commands at 3 and 4, both are removed
    ''' while i stays 3. The part is refreshed afterwards so the edits take effect in the routine.
    ''' </summary>
    Public Sub TempCompRemove()

        Try
            Dim nCount = 0
            Dim i = 1
            While i <= PCD.Cmds.Count AndAlso nCount < 2
                PCD.Cmd = PCD.Cmds.Item(i)
                If PCD.Cmd IsNot Nothing Then
                    If PCD.Cmd.Type = PCDLRN.OBTYPE.TEMP_COMP_ORIGIN OrElse
                       PCD.Cmd.IsTempComp = True Then
                        PCD.Cmd.Remove()
                        nCount += 1
                    Else
                        i += 1
                    End If
                Else
                    i += 1
                End If
            End While
            PCD.Part.RefreshPart()
        Catch ex As Exception
            WriteErrorMessage(ex)
        End Try

    End Sub

    ''' <summary>
    ''' Runs only when a rotary table is configured. It finds the first END_ALIGN and, if the
    ''' command right after it is not already IGNOREROTAB, inserts one after the END_ALIGN with its
    ''' toggle field set, then redraws and stops. If END_ALIGN is the last command, the loop ends
    ''' with nothing inserted.
    ''' </summary>
    Public Sub WriteIgnoreRotab()

        Dim align As Boolean = True
        Dim fertig As Boolean

        Try
            If Not String.IsNullOrEmpty(AppSettings.CMM.CmmAttributes.RotaryTable) Then
                If Not IsNothing(PCD.App) Then
                    PCD.Part = PCD.App.ActivePartProgram
                    If PCD.Part IsNot Nothing Then
                        PCD.Cmds = PCD.Part.Commands

                        For i = 1 To PCD.Cmds.Count
                            PCD.Cmd = PCD.Cmds.Item(i)
                            ' align is fixed at True, so this branch runs on the first command
                            ' after fertig turns True, which is the command following END_ALIGN.
                            If align = fertig Then
                                If PCD.Cmd.Type <> PCDLRN.OBTYPE.IGNOREROTAB_COMMAND Then
                                    ' Item(i - 1) is the END_ALIGN itself, so the new command
                                    ' lands directly after the alignment block.
                                    PCD.Cmds.InsertionPointAfter(PCD.Cmds.Item(i - 1))
                                    PCD.Cmd = PCD.Cmds.Add(PCDLRN.OBTYPE.IGNOREROTAB_COMMAND, True)
                                    unused = PCD.Cmd.SetToggleString(2, PCDLRN.ENUM_FIELD_TYPES.ONOFF_TYPE, 0)
                                    If DebugMode = True Then WriteLogFile({"WriteIgnoreRotab = true"}, NameOf(WriteIgnoreRotab))
                                End If
                                PCD.Cmd.ReDraw()
                                Exit For
                            Else
                                If PCD.Cmd.Type = PCDLRN.OBTYPE.END_ALIGN Then
                                    fertig = True
                                End If
                            End If
                        Next

                    End If
                End If
            End If

        Catch ex As Exception
            WriteErrorMessage(ex)
        End Try

    End Sub

    ''' <summary>
    ''' Fills the routine's assignment variables for the chosen test before it runs. The thermal
    ''' coefficient, the gauge Z limit and the RSK flag are computed once up front. Each flow
    ''' control command is then matched by its left-side variable name, and DoIt writes the new
    ''' right side; FLY_MODE commands are set to match the UseFly setting. Processing stops at
    ''' ASSIGNEND after refreshing the part; without ASSIGNEND no refresh happens here.
    ''' </summary>
    Public Sub ChangeVarValue(testType As TestType, sTip As String)

        Try
            ' Alignment file (Name without extension)
            Dim alignFile = Path.GetFileNameWithoutExtension(
                AlignmentFile(Artefact.Type, testType.ToString))
            ' Temperature compensation
            Dim newAlpha As Double = 0.0
            ' TempCompV2 selects the unit of the expansion coefficient: per million as stored (for
            ' example 11.5) or as a plain factor (11.5 / 1,000,000 = 0.0000115). BASE and MP use
            ' fixed values, the other cases take the artefact's Alpha, and a test type without a
            ' case keeps 0.
            Select Case testType
                Case TestType.BASE
                    newAlpha = If(Pcd_Settings.TempCompV2, 11.5, 0.0000115)
                Case TestType.SPH
                    newAlpha = If(Pcd_Settings.TempCompV2, Artefact.Sphere.Alpha, Artefact.Sphere.Alpha / 1000000)
                Case TestType.RING
                    newAlpha = If(Pcd_Settings.TempCompV2, Artefact.Ring.Alpha, Artefact.Ring.Alpha / 1000000)
                Case TestType.GAUGE
                    ' Only a steel gauge gets its Alpha; any other material gives 0.
                    If Artefact.Gauge.Material.Equals("STEEL", StringComparison.OrdinalIgnoreCase) = True Then
                        newAlpha = If(Pcd_Settings.TempCompV2, Artefact.Gauge.Alpha, Artefact.Gauge.Alpha / 1000000)
                    Else
                        newAlpha = 0.0F
                    End If
                Case TestType.RT
                    newAlpha = If(Pcd_Settings.TempCompV2, Artefact.Sph1Rt.Alpha, Artefact.Sph1Rt.Alpha / 1000000)
                Case TestType.MP
                    newAlpha = If(Pcd_Settings.TempCompV2, 5.5, 0.0000055)
            End Select

            ' As a Decimal the value is written out later in plain notation, for example
            ' 0.0000115, where a Double's text form would be 1.15E-05.
            Dim newAlphaDecimal = Convert.ToDecimal(newAlpha)

            Dim gaugeLen = Artefact.Gauge.Lengths.Where(Function(x) x.Selected).Select(Function(x) x.NomLen).ToArray

            Dim param = AppSettings.AppGeneral
            Dim para = AppSettings.CMM.CmmMeasParam
            Dim zMaxVal As Integer = 0
            Dim useRsk As Integer = 0
            ' Z limit from the last selected gauge length minus 10; for example, selected lengths
            ' 100 and 300 give 290. It stays 0 when no length is selected.
            If gaugeLen.Length <> 0 Then zMaxVal = gaugeLen.Last - 10
            ' useRsk becomes 1 only for SPH or RING tests whose second routine parameter names one
            ' of the three listed gauge routines, compared by file name without extension and
            ' ignoring case.
            If testType = TestType.SPH OrElse testType = TestType.RING Then
                If Dmis?.Measurement?.RoutineParameter IsNot Nothing Then
                    If Dmis.Measurement.RoutineParameter.Count > 1 Then
                        If Not String.IsNullOrEmpty(Dmis.Measurement.RoutineParameter(1).FileName) Then
                            Dim rskFiles = {"GAUGE2_0", "GAUGEIO_L", "GAUGEIO_M"}
                            Dim rskfile = Path.GetFileNameWithoutExtension(Dmis.Measurement.RoutineParameter(1).FileName)
                            If rskFiles.Contains(rskfile, StringComparer.OrdinalIgnoreCase) Then
                                useRsk = 1
                            End If
                        End If
                    End If
                End If
            End If

            Dim actArt = Artefact
            ' The tip name is wrapped in brackets before it replaces {0} in the TXT texts, so T1
            ' becomes [T1].
            Dim tip As String = String.Format("[{0}]", sTip)

            For i = 1 To PCD.Cmds.Count

                PCD.Cmd = PCD.Cmds.Item(i)

                ' Fly mode toggle value 2 is used when UseFly is set and 1 otherwise; the command
                ' is written only when its value differs.
                If PCD.Cmd.Type = PCDLRN.OBTYPE.FLY_MODE Then
                    Dim value As Integer = PCD.Cmd.GetToggleValue(PCDLRN.ENUM_FIELD_TYPES.FLY_MODE_TYPE)
                    Dim checkValue As Integer = If(AppSettings.CMM.CmmMeasParam.UseFly = True, 2, 1)
                    If value <> checkValue Then
                        PCD.Cmd.SetToggleString(checkValue.ToString,
                            PCDLRN.ENUM_FIELD_TYPES.FLY_MODE_TYPE, 0)
                    End If

                ElseIf PCD.Cmd?.IsFlowControl Then

                    Dim FlowCtlCmd As PCDLRN.FlowControlCmd = PCD.Cmd.FlowControlCommand
                    Dim lft As String = FlowCtlCmd.GetLeftSideOfExpression

                    ' Each known variable name maps to one source value, and names not listed are
                    ' left unchanged. DoIt quotes every scalar value, so numbers reach the routine
                    ' as strings.
                    Select Case lft

                        Case "USEPTEST" : DoIt(FlowCtlCmd.GetLeftSideOfExpression(), 0, Convert.ToInt32(param.UsePart.P))
                        Case "USETHPTEST" : DoIt(FlowCtlCmd.GetLeftSideOfExpression(), 0, Convert.ToInt32(param.UsePart.Thp))
                        Case "USERONT_SINGLEPOINTS" : DoIt(FlowCtlCmd.GetLeftSideOfExpression(), 0, Convert.ToInt32(param.UsePart.RONtP))
                        Case "USERONT_SCANNING" : DoIt(FlowCtlCmd.GetLeftSideOfExpression(), 0, Convert.ToInt32(param.UsePart.RONtS))

                        Case "INTERFACE" : DoIt(FlowCtlCmd.GetLeftSideOfExpression(), 0, AppSettings.CMM.CmmAttributes.Interface)
                        Case "VWRIST" : DoIt(FlowCtlCmd.GetLeftSideOfExpression(), 0, Convert.ToInt32(My.Settings.Wrist))
                        Case "V_MAN" : DoIt(FlowCtlCmd.GetLeftSideOfExpression(), 0, Convert.ToInt32(param.ManualAlignment))

                        Case "TXT1" : DoIt(FlowCtlCmd.GetLeftSideOfExpression, 0, LngCommentPcdmis(0).Replace("{0}", tip))
                        Case "TXT2" : DoIt(FlowCtlCmd.GetLeftSideOfExpression, 0, LngCommentPcdmis(1).Replace("{0}", tip))
                        Case "TXT3" : DoIt(FlowCtlCmd.GetLeftSideOfExpression, 0, LngCommentPcdmis(2).Replace("{0}", tip))

                        Case "TXT11" : DoIt(FlowCtlCmd.GetLeftSideOfExpression, 0, LngCommentPcdmis(3).Replace("{0}", tip))
                        Case "TXT12" : DoIt(FlowCtlCmd.GetLeftSideOfExpression, 0, LngCommentPcdmis(4).Replace("{0}", tip))
                        Case "TXT13" : DoIt(FlowCtlCmd.GetLeftSideOfExpression, 0, LngCommentPcdmis(5).Replace("{0}", tip))

                        Case "TXT21" : DoIt(FlowCtlCmd.GetLeftSideOfExpression, 0, LngCommentPcdmis(6).Replace("{0}", tip))
                        Case "TXT22" : DoIt(FlowCtlCmd.GetLeftSideOfExpression, 0, LngCommentPcdmis(7).Replace("{0}", tip))
                        Case "TXT23" : DoIt(FlowCtlCmd.GetLeftSideOfExpression, 0, LngCommentPcdmis(8).Replace("{0}", tip))

                        Case "TXTMOVE" : DoIt(FlowCtlCmd.GetLeftSideOfExpression, 0, LngCommentPcdmis(9))
                        Case "TXTDCC" : DoIt(FlowCtlCmd.GetLeftSideOfExpression, 0, LngCommentPcdmis(10))

                        ' ARTCSY and GAUGECSY take MeasCSY's 0 or 1, called with measGauge False
                        ' and True respectively.
                        Case "ARTCSY" : DoIt(FlowCtlCmd.GetLeftSideOfExpression, 0, MeasCSY(False))
                        Case "GAUGECSY" : DoIt(FlowCtlCmd.GetLeftSideOfExpression, 0, MeasCSY(True))

                        Case "MSPEED" : DoIt(FlowCtlCmd.GetLeftSideOfExpression, 0, para.MoveSpeed)
                        Case "MEASSPEED" : DoIt(FlowCtlCmd.GetLeftSideOfExpression, 0, para.MeasSpeed)
                        Case "SSPEED" : DoIt(FlowCtlCmd.GetLeftSideOfExpression, 0, para.ScanSpeed)
                        Case "VFILTER" : DoIt(FlowCtlCmd.GetLeftSideOfExpression, 0, para.ScanFilter)
                        Case "PREHIT" : DoIt(FlowCtlCmd.GetLeftSideOfExpression, 0, para.Prehit)

                        Case "COVERAGE" : DoIt(FlowCtlCmd.GetLeftSideOfExpression, 0, Convert.ToInt32(param.UsePart.RtFull))
                        Case "VCOEF" : DoIt(FlowCtlCmd.GetLeftSideOfExpression, 0, newAlphaDecimal)

                        Case "SPH_NOM" : DoIt(FlowCtlCmd.GetLeftSideOfExpression, 0, actArt.Sphere.CalDiam)
                        Case "NOMA" : DoIt(FlowCtlCmd.GetLeftSideOfExpression, 0, actArt.Sph1Rt.CalDiam)
                        Case "NOMB" : DoIt(FlowCtlCmd.GetLeftSideOfExpression, 0, actArt.Sph2Rt.CalDiam)

                        Case "VNOM" : DoIt(FlowCtlCmd.GetLeftSideOfExpression, 0, actArt.Ring.CalDiam)
                        Case "MP_NOM" : DoIt(FlowCtlCmd.GetLeftSideOfExpression, 0, AppSettings.AppGeneral.MpSphereDiam)

                        Case "TOOLCH" : DoIt(FlowCtlCmd.GetLeftSideOfExpression, 0, Convert.ToInt32(param.UsePart.TCh))

                        Case "MEAS_ZERO" : DoIt(FlowCtlCmd.GetLeftSideOfExpression, 0, Convert.ToInt32(param.UsePart.ZeroFirst))
                        Case "SCANPH" : DoIt(FlowCtlCmd.GetLeftSideOfExpression, 0, Convert.ToInt32(AppSettings.AppGeneral.ScanSensor))
                        Case "MATERIAL" : DoIt(FlowCtlCmd.GetLeftSideOfExpression, 0, actArt.Gauge.Material)

                        Case "G_LMAX" : DoIt(FlowCtlCmd.GetLeftSideOfExpression, 0, zMaxVal)

                        ' The array variables pass no value, because DoIt builds their ARRAY(...)
                        ' text itself from the artefact and the last used tips.
                        Case "TIPS_ARRAY" : DoIt(FlowCtlCmd.GetLeftSideOfExpression, 0)
                        Case "SELLEN_ARRAY" : DoIt(FlowCtlCmd.GetLeftSideOfExpression, 0)

                        ' 21.10.2021 : LNo = 49
                        Case "EXTALN" : DoIt(FlowCtlCmd.GetLeftSideOfExpression, 0, alignFile)
                        ' XYZORI is the one case that passes a Double array, taken from
                        ' OriginalCoordinates for the test type.
                        Case "XYZORI" : DoIt(FlowCtlCmd.GetLeftSideOfExpression, 0, Nothing, OriginalCoordinates(testType))
                        Case "GAUGENEXT" : DoIt(FlowCtlCmd.GetLeftSideOfExpression, 0, useRsk)
                        ' ASSIGNEND marks the end of the variable block: the part is refreshed and
                        ' the method returns without looking at later commands.
                        Case "ASSIGNEND" : PCD.Part.RefreshPart() : Return ' 21.10.2021
                    End Select

                    FlowCtlCmd = Nothing

                End If
            Next
        Catch ex As Exception
            WriteErrorMessage(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Looks up the command labelled CLP_FLAG and configures a clearance plane after it, adding a
    ''' CLEARANCE_PLANE command when the current one is not a clearance plane. The defaults are work
    ''' plane 1 with distances 45 and 45. Returns True when CLP_FLAG exists, and False when it does
    ''' not or on error.
    ''' </summary>
    Private Function ChangeClearancePlane() As Boolean

        Try
            PCD.Cmd = PCD.Cmds.Item("CLP_FLAG")
            If PCD.Cmd IsNot Nothing Then
                Dim workPlane As Integer = 1
                Dim x As String = "45"
                Dim y As String = "45"
                Dim ijk As String = Path.Combine(Path.GetDirectoryName(PCD.Part.FullName), "IJK.txt")
                If File.Exists(ijk) Then
                    ' The file holds I;J;K separated by semicolons, for example 0;0;1; fewer than
                    ' three parts leave the defaults in place.
                    Dim vector = File.ReadAllText(ijk).Trim().Split(";"c)
                    If vector.Length >= 3 Then
                        PlnVector.I = GetValue(vector(0), GetType(Double), 0)
                        PlnVector.J = GetValue(vector(1), GetType(Double), 0)
                        PlnVector.K = GetValue(vector(2), GetType(Double), 0)
                        Dim plni As Double = Math.Round(PlnVector.I)
                        Dim plnJ As Double = Math.Round(PlnVector.J)
                        Dim plnk As Double = Math.Round(PlnVector.K)
                        Dim tipi As Double = Math.Round(TipVector.I)
                        Dim tipj As Double = Math.Round(TipVector.J)
                        Dim tipk As Double = Math.Round(TipVector.K)
                        ' Doubles in AndAlso convert to Boolean, so each test needs both
                        ' components non-zero and equal; for example, plane 0;0;1 and tip 0;0;1
                        ' match on K. Any match gives work plane 6 with distances -60 and 45.
                        If plni AndAlso tipi AndAlso plni = tipi Then
                            workPlane = 6
                            x = "-60"
                            y = "45"
                        ElseIf plnJ AndAlso tipj AndAlso plnJ = tipj Then
                            workPlane = 6
                            x = "-60"
                            y = "45"
                        ElseIf plnk AndAlso tipk AndAlso plnk = tipk Then
                            workPlane = 6
                            x = "-60"
                            y = "45"
                        Else
                            workPlane = 1
                            x = "45"
                            y = "45"
                        End If
                    End If
                End If
                PCD.Cmd.Next()
                ' If the command now held is not a clearance plane, a new one is added and edited
                ' instead.
                If PCD.Cmd.Type.Equals(PCDLRN.OBTYPE.CLEARANCE_PLANE) = False Then
                    PCD.Cmd = PCD.Cmds.Add(PCDLRN.OBTYPE.CLEARANCE_PLANE, True)
                End If
                If PCD.Cmd.Type.Equals(PCDLRN.OBTYPE.CLEARANCE_PLANE) = True Then
                    unused = PCD.Cmd.SetToggleString(workPlane, PCDLRN.ENUM_FIELD_TYPES.WORK_PLANE, 1)
                    unused = PCD.Cmd.SetToggleString(1, PCDLRN.ENUM_FIELD_TYPES.WORK_PLANE, 2)
                    unused = PCD.Cmd.PutText(x, PCDLRN.ENUM_FIELD_TYPES.DISTANCE, 1)
                    unused = PCD.Cmd.PutText(y, PCDLRN.ENUM_FIELD_TYPES.DISTANCE, 2)
                    unused = PCD.Cmd.SetToggleString(2, PCDLRN.ENUM_FIELD_TYPES.AUTO_CLEAR_PLANE, 0)
                End If
                Return True
            End If
        Catch ex As Exception
            WriteErrorMessage(ex)
        End Try

        Return False

    End Function

    ''' <summary>
    ''' Writes the right side of the assignment held by PCD.Cmd, so PCD.Cmd must be the flow control
    ''' command for the named variable. SELLEN_ARRAY lists the selected gauge lengths unquoted, for
    ''' example ARRAY(100,300). XYZORI joins arr, for example ARRAY(80,19,-17). Every other name
    ''' gets optValue converted to text and wrapped in double quotes, so 290 becomes "290".
    ''' </summary>
    Private Sub DoIt(GesuchteVariable As String, Optional Item As Integer = 0, Optional optValue As Object = Nothing, Optional arr As Double() = Nothing)

        Try
            Dim flow As PCDLRN.FlowControlCmd = PCD.Cmd.FlowControlCommand
            Select Case GesuchteVariable
                Case "SELLEN_ARRAY"
                    Dim gaugeLen As String = String.Join(",", Artefact.Gauge.Lengths.Where(Function(x) x.Selected).Select(Function(x) x.NomLen).ToList)
                    flow.SetRightSideOfAssignment("ARRAY(" & gaugeLen & ")")
                Case "TIPS_ARRAY"
                    ' The separator is quote-comma-quote, so with the outer quotes added below,
                    ' the five tips appear as ARRAY("t1","t2","t3","t4","t5").
                    Dim tips As String = String.Join($"{Chr(34)},{Chr(34)}", {LastUsed.MpTip1, LastUsed.MpTip2, LastUsed.MpTip3, LastUsed.MpTip4, LastUsed.MpTip5})
                    flow.SetRightSideOfAssignment("ARRAY(" & Chr(34) & tips & Chr(34) & ")")
#Region "21.10.2021"
                Case "XYZORI"
                    Dim sArr As String = String.Join(","c, arr)
                    flow.SetRightSideOfAssignment("ARRAY(" & sArr & ")")
#End Region
                Case Else
                    flow.SetRightSideOfAssignment(Chr(34) & Convert.ToString(optValue) & Chr(34))
            End Select
            flow = Nothing
        Catch ex As Exception
            WriteErrorMessage(ex)
        End Try

    End Sub

    ''' <summary>
    ''' With measGauge True, returns the Gauge selection as 0 or 1. Otherwise returns 1 if any of
    ''' the P, Thp, RONtP or RONtS parts is selected, and 0 if none is; errors also yield 0.
    ''' </summary>
    Public Function MeasCSY(measGauge As Boolean) As Integer
        Try
            Dim param = AppSettings.AppGeneral.UsePart
            If measGauge = True Then
                Return Convert.ToInt32(param.Gauge)
            ElseIf param.P OrElse param.Thp OrElse param.RONtP OrElse param.RONtS Then
                Return 1
            End If
        Catch ex As Exception
            WriteErrorMessage(ex)
        End Try

        Return 0
    End Function


    ''' <summary>
    ''' Returns fixed X, Y, Z start coordinates for SPH and RING tests, chosen by which of the first
    ''' three App.AllOptions entries matches the artefact type, ignoring case. For an SPH test with
    ''' the third option, the IOMSphRight setting picks between two positions. Any other
    ''' combination, or an error, returns an array of three zeros.
    ''' </summary>
    Private Function OriginalCoordinates(testType As TestType) As Double()
        Try
            Dim compare As StringComparison = StringComparison.OrdinalIgnoreCase
            If testType = TestType.SPH Then
                If Artefact.Type.Equals(App.AllOptions(0), compare) Then
                    ' Messpunkte: 80, 19, -17
                    Return New Double() {80.0, 19.0, -17.0}
                ElseIf Artefact.Type.Equals(App.AllOptions(1), compare) Then
                    ' Messpunkte: -44.02, -52.36, -15
                    Return New Double() {-44.02, -52.36, -15.0}
                ElseIf Artefact.Type.Equals(App.AllOptions(2), compare) Then
                    ' -----> Toggle Sph right, Left = -12.78, +12.78 (V_RIGHT_2 = 0 oder 1)
                    If My.Settings.IOMSphRight = True Then
                        ' Messpunkte: 109.49, 60.94, -12.8
                        Return New Double() {109.49, 60.94, -12.8}
                    Else
                        ' Messpunkte: 2.52, -46.03, -12.78
                        Return New Double() {2.52, -46.03, -12.78}
                    End If
                End If
            ElseIf testType = TestType.RING Then
                If Artefact.Type.Equals(App.AllOptions(0), compare) Then
                    ' Messpunkte: 152.5, 19, -17
                    Return New Double() {152.5, 19.0, -17.0}
                ElseIf Artefact.Type.Equals(App.AllOptions(1), compare) Then
                    ' Messpunkte: 41.35, -23.85, -2.8
                    Return New Double() {41.35, -23.85, -2.8}
                ElseIf Artefact.Type.Equals(App.AllOptions(2), compare) Then
                    ' Messpunkte: 43.28, 20.18, -2.8
                    Return New Double() {43.28, 20.18, -2.8}
                End If
            End If
        Catch ex As Exception
            WriteErrorMessage(ex)
        End Try
        Return New Double(2) {}
    End Function

    ''' <summary>
    ''' If a PCDLRN process exists and the first one found has no main window title, that process is
    ''' killed and True is returned; otherwise the result is False. Errors here are only logged, and
    ''' only in debug mode.
    ''' </summary>
    Public Function IsPcdReleased() As Boolean

        Try
            ' Beim ersten Start bzw. nach einem Update
            ' blockiert die PC-DMIS Freigabe das Programm
            Dim proc As Process() = Process.GetProcessesByName("PCDLRN")
            If proc.Length > 0 Then
                If String.IsNullOrEmpty(proc(0).MainWindowTitle) Then
                    Call New WinAPI().KillProcess("PCDLRN")
                    Return True
                End If
            End If
        Catch ex As Exception
            If DebugMode = True Then WriteLogFile({ex.Message}, NameOf(IsPcdReleased))
        End Try

        Return False

    End Function

    ''' <summary>
    ''' Runs on the thread pool. It binds to the running instance if none is held, closes all part
    ''' programs when any exist, then releases the COM reference to the PartPrograms collection and
    ''' clears PCD.Parts. Exceptions inside the lambda surface through Await and are reported in the
    ''' Catch.
    ''' </summary>
    Public Async Function QuitRoutinesAsync() As Task

        Try
            Await Task.Run(Sub()
                               If PCD.App Is Nothing Then
                                   PCD.App = CType(GetObject(, "PCDLRN.Application"), PCDLRN.Application)
                               End If
                               If PCD.App IsNot Nothing Then
                                   PCD.Parts = PCD.App.PartPrograms
                                   If PCD.Parts.Count > 0 Then
                                       PCD.Parts.CloseAll()
                                   End If
                                   Marshal.ReleaseComObject(PCD.Parts)
                                   PCD.Parts = Nothing
                               End If
                           End Sub)
        Catch ex As Exception
            WriteErrorMessage(ex)
        End Try

    End Function

    ''' <summary>
    ''' Same work as GetMachineInterface, but awaited on the thread pool instead of run on a
    ''' dedicated thread.
    ''' </summary>
    Private Async Function GetMachineInterfaceAsync() As Task

        AppSettings.CMM.CmmAttributes.Interface = Await Task.Run(Function() MachineInterface())

    End Function

End Module
