' Collects probe definitions with their tips from one of several sources, and rewrites probe and
' tip commands in the active part program. ListOfProbes tries the sources in a fixed order: the
' HexMF connector, then a Probes.txt export, then either the file parser or the PCDLRN automation
' model. Every source is mapped into ClsProbe objects with Tip lists, so callers see one shape
' whatever the origin. The automation and edit routines all reuse the shared PCD fields (Part,
' Cmds, Cmd, Probes, Tip), so after each call those fields point at whatever that call touched
' last.
Imports CMM_Check.Engine
Imports System.Threading
Imports System.Threading.Tasks

Module MdlPcdProbes

    ''' <summary>
    ''' Return a list of probes and their tips from the PC-DMIS-Application or HexMF
    ''' The part with the probes should be activated as ActivePartProgram
    '''   if not, the first visible is activated.
    ''' </summary>
    Public Function ListOfProbes() As List(Of ClsProbe)

        Dim bAppVisible As Boolean = If(PCD.App?.Visible, False)

        Try

            With AppSettings.CMM.CmmAttributes
                ' The null-conditional calls yield Nothing when Interface or Controller is unset,
                ' and the If then treats that as False, so the HexMF branch is skipped.
                If .Interface?.Equals("I++", StringComparison.OrdinalIgnoreCase) AndAlso
                   .Controller?.Equals("hexmf", StringComparison.OrdinalIgnoreCase) Then
                    Try
                        If DebugMode Then WriteLogFile({"Try load probes from HexMF..."}, "ListOfProbes")

                        ' Blocks on the async loader. Connection, IO, timeout and cancel problems
                        ' come back as an empty list, and any other exception is swallowed by the
                        ' Catch below, so every failure falls through to the next source instead
                        ' of ending the lookup.
                        Dim maestroProbes = LoadMaestroProbesAsync(CancellationToken.None).GetAwaiter().GetResult()
                        If maestroProbes IsNot Nothing AndAlso maestroProbes.Count > 0 Then
                            If DebugMode Then WriteLogFile({$"Probes from HexMF: {maestroProbes.Count}"}, "ListOfProbes")
                            Return maestroProbes
                        End If
                    Catch ex As Exception
                        'HexMF failed -> get probes from PcdParser
                    End Try
                End If
                ' Checked apart from the HexMF test, so it also runs when HexMF returned no
                ' probes. If Probes.txt is absent, control falls through to the parser or
                ' automation path.
                If .Type?.StartsWith("Maestro", StringComparison.OrdinalIgnoreCase) Then
                    ' Fallback: Probes.txt (if PC-DMIS exporter has written it)
                    Dim probesFilePath = IO.Path.Combine(App.WorkingPath, "Probes.txt")
                    If IO.File.Exists(probesFilePath) Then Return GetPcdProbesFromFile(probesFilePath)
                End If
            End With

            If AppSettings.AppGeneral.PcdParsing Then
                Return ProbesFromPcdParsing()
            Else
                Return ProbesFromPcdAutomation()
            End If

        Catch ex As Exception
            ' Errors are reported and the method ends with the empty list below, never Nothing.
            WriteErrorMessage(ex, True)

        Finally
            If String.IsNullOrEmpty(AppSettings.CMM.CmmAttributes.Interface) Then
            End If
        End Try

        Return New List(Of ClsProbe)
    End Function

    ''' <summary>
    ''' Reads probe definitions from files through the parser, keeping only valid probes that have
    ''' at least one tip. Diameters are not filled in here. If an exception occurs midway, probes
    ''' added before it are still returned.
    ''' </summary>
    Private Function ProbesFromPcdParsing() As List(Of ClsProbe)
        Dim oProbes As New List(Of ClsProbe)

        Try
            ' Get "All" probe names from PcdParser
            Dim artefactFolderPath As String = String.Empty
            ' Any missing piece leaves the folder path empty. Spaces are stripped from the
            ' artefact type, so type "A B" gives folder "MRPath\AB".
            If App.MRPath IsNot Nothing AndAlso Artefact IsNot Nothing AndAlso Artefact.Type IsNot Nothing Then
                artefactFolderPath = IO.Path.Combine(App.MRPath, Artefact.Type.Replace(" ", ""))
            End If
            Dim visibleProbes = CsPcdParser.ParserFactory.GetVisibleProbes(artefactFolderPath, Pcd_Settings.ProbesPath, Pcd_Settings.SearchOrder, -1, -1)

            For Each probeInfo In visibleProbes
                If probeInfo.IsValid Then
                    Dim pcdProbe As New ClsProbe With {.ID = probeInfo.ProbeName}

                    ' A tip without a nickname uses its name as Nick, so Nick is never empty when
                    ' Name is set.
                    pcdProbe.Tips = probeInfo.TipPositions.Select(Function(t) New Tip With {
                        .ID = t.Name,
                        .Nick = If(String.IsNullOrEmpty(t.Nickname), t.Name, t.Nickname)
                    }).ToList()

                    If pcdProbe.Tips.Count > 0 Then oProbes.Add(pcdProbe)
                End If
            Next

        Catch ex As Exception
            WriteErrorMessage(ex, True)
        Finally
            If DebugMode Then WriteLogFile({"Probes from PcdParser: " & oProbes.Count}, "ProbesFromPcdParsing")
        End Try

        Return oProbes
    End Function

    ''' <summary>
    ''' Reads probes through the automation object model of the open routine. If no routine is open,
    ''' the list stays empty.
    ''' </summary>
    Private Function ProbesFromPcdAutomation() As List(Of ClsProbe)
        Dim oProbes As New List(Of ClsProbe)
        Dim bAppVisible As Boolean = If(PCD.App?.Visible, False)

        Try
            If IsRoutineOpen() Then
                PCD.Probes = PCD.Part?.Probes
                ' Keeps the probe definition dialog from popping up while the probe collection is
                ' walked.
                PCD.Probes.Visible = False  'Hide probe definition dialog

                Dim sPrbFileName As String = ""
                PCD.Cmds = PCD.Part.Commands
                ' The automation collections are 1-based. Only the first load-probe command is
                ' used, and the loop stops there.
                For lC1 As Integer = 1 To PCD.Cmds.Count
                    PCD.Cmd = PCD.Cmds.Item(lC1)
                    If PCD.Cmd IsNot Nothing Then
                        If PCD.Cmd.IsLoadProbe Then
                            sPrbFileName = PCD.Cmd.GetText(PCDLRN.ENUM_FIELD_TYPES.FILE_NAME, 0)
                            Exit For
                        End If
                    End If
                Next

                For lC1 As Integer = 1 To PCD.Probes.Count
                    PCD.Probe = PCD.Probes.Item(lC1)
                    PCD.Tips = PCD.Probe.Tips

                    Dim pcdProbe As New ClsProbe With {.ID = PCD.Probe.Name, .Tips = New List(Of Tip)}
                    For lC2 As Integer = 1 To PCD.Tips.Count
                        PCD.Tip = PCD.Tips.Item(lC2)
                        ' Tips that come back as Nothing are skipped, and probes that end up with
                        ' no tips are left out of the result.
                        If PCD.Tip IsNot Nothing Then        'if the tip is lost => NRF 1
                            Dim pcdTip As New Tip With {
                                .ID = PCD.Tip.ID,
                                .Diam = PCD.Tip.diam,
                                .Nick = PCD.Tip.Nickname  'Tip name or tip nickname
                            }
                            ' Same fallback as the parser path: an empty nickname is replaced by
                            ' the tip ID.
                            If String.IsNullOrEmpty(pcdTip.Nick) Then pcdTip.Nick = pcdTip.ID
                            pcdProbe.Tips.Add(pcdTip)
                        End If
                    Next
                    If pcdProbe.Tips.Count > 0 Then oProbes.Add(pcdProbe)
                Next

                PCD.Probe = PCD.Cmds.Item(sPrbFileName)
                If DebugMode Then WriteLogFile({$"Probes count: {oProbes.Count}"}, "ProbesFromPcdAutomation")

                Return oProbes
            End If

        Catch ex As Exception
            WriteErrorMessage(ex, True)
        Finally
            If DebugMode Then WriteLogFile({"Probes from PcdAutomation: " & oProbes.Count}, "ProbesFromPcdAutomation")
            ' Runs after the Return above as well, so the part program is always closed once
            ' probes have been read. The window visibility is then restored to what it was on
            ' entry.
            If PCD.Part IsNot Nothing Then
                Try
                    'quit the part program
                    PCD.Part.Quit()
                    PCD.App.Visible = bAppVisible
                Catch ex As Exception
                    WriteErrorMessage(ex, False)
                End Try
            End If
        End Try

        Return oProbes
    End Function

    ''' <param name="sTip">Pcd-Tip from a measurement plan, e.g. T5-1 (see TipOverride) or T11-4</param>
    Public Function SetProbeAndTip(ByVal sTip As String) As Boolean

        Try
            PCD.Part = PCD.App.ActivePartProgram
            If PCD.Part IsNot Nothing Then
                PCD.Cmds = PCD.Part.Commands

                ' Walks the commands in program order. Every probe-data command met before the
                ' first set-tip command gets LastUsed.ProbeID as its file name. Only the first
                ' set-tip command gets sTip. A missing active part, no set-tip command, or any
                ' error gives False.
                For lC1 As Integer = 1 To PCD.Cmds.Count
                    PCD.Cmd = PCD.Cmds.Item(lC1)
                    Select Case PCD.Cmd.Type
                        Case PCDLRN.OBTYPE.SET_ACTIVE_TIP
                            PCD.Cmd.PutText(sTip, PCDLRN.ENUM_FIELD_TYPES.REF_ID, 0)
                            ' Refreshes the part so the edited tip reference takes effect before
                            ' returning.
                            PCD.Part.RefreshPart()
                            Return True
                        Case PCDLRN.OBTYPE.GET_PROBE_DATA
                            PCD.Cmd.PutText(LastUsed.ProbeID, PCDLRN.ENUM_FIELD_TYPES.FILE_NAME, 0)
                        Case Else
                    End Select
                Next
            End If

        Catch ex As Exception
            WriteErrorMessage(ex, True)
        End Try

        Return False
    End Function

    ''' <summary>
    '''     If sPrb/sTip are empty there is no command defined yet, so we have to look for an empty 
    '''         command in all parts and than set the probe and tip for the CalibReport
    ''' </summary>
    ''' <param name="sPrb">set for the 1. found command for load probe the probe filename</param>
    ''' <param name="sTip">set for the 1. found command for set tip the tip name</param>
    Public Function SetProbeAndTipMP(ByVal sPrb As String, ByVal sTip As String, ByVal sUnloadPrb As String) As Boolean
        ' Used as the Case value, so the Select below picks the alternating branch only when
        ' UsePart.TCh is True.
        Dim bTaCh As Boolean = True

        Try
            PCD.Part = PCD.App.ActivePartProgram
            If PCD.Part IsNot Nothing Then
                PCD.Cmds = PCD.Part.Commands

                Dim iProbesInFile As Integer = 0
                Dim iSetTipCounter As Integer = 0

                ' At most three set-tip commands are rewritten, and the method returns True right
                ' after the third. Commands after it stay untouched, and fewer than three gives
                ' False.
                For lC1 As Integer = 1 To PCD.Cmds.Count
                    PCD.Cmd = PCD.Cmds.Item(lC1)
                    Select Case PCD.Cmd.Type
                        Case PCDLRN.OBTYPE.SET_ACTIVE_TIP
                            iSetTipCounter += 1
                            If iSetTipCounter < 4 Then PCD.Cmd.PutText(sTip, PCDLRN.ENUM_FIELD_TYPES.REF_ID, 0)

                        Case PCDLRN.OBTYPE.GET_PROBE_DATA
                            Select Case AppSettings.AppGeneral.UsePart.TCh
                                Case bTaCh
                                    ' Probe-data commands alternate when TCh is set. For the
                                    ' sequence Load, Tip, Load, Tip, Load, Tip, the loads get
                                    ' sPrb, sUnloadPrb and sPrb, and the method returns at the
                                    ' third Tip.
                                    iProbesInFile += 1
                                    If iProbesInFile Mod 2 = 0 Then
                                        PCD.Cmd.PutText(sUnloadPrb, PCDLRN.ENUM_FIELD_TYPES.FILE_NAME, 0)
                                    Else
                                        PCD.Cmd.PutText(sPrb, PCDLRN.ENUM_FIELD_TYPES.FILE_NAME, 0)
                                    End If
                                Case Else
                                    PCD.Cmd.PutText(sPrb, PCDLRN.ENUM_FIELD_TYPES.FILE_NAME, 0)
                            End Select
                        Case Else
                    End Select

                    If iSetTipCounter = 3 Then Return True
                Next

            End If

        Catch ex As Exception
            WriteErrorMessage(ex, True)
        End Try
        Return False
    End Function

#Region "Async/Await - HexMF for Hexagon machines"

    ''' <summary>
    ''' Asynchrone Wrapper für ListOfProbes
    ''' </summary>
    Public Async Function ListOfProbesAsync(Optional cancellationToken As CancellationToken = Nothing) As Task(Of List(Of ClsProbe))
        ' Runs the synchronous lookup on the thread pool. The token only stops the task from
        ' starting, because ListOfProbes itself never checks it.
        Return Await Task.Run(Function() ListOfProbes(), cancellationToken).ConfigureAwait(False)
    End Function

    ''' <summary>
    ''' Lädt Maestro Probes über HexMF Interface und konvertiert sie zu ClsProbe
    ''' </summary>
    Public Async Function LoadMaestroProbesAsync(cancellationToken As CancellationToken) As Task(Of List(Of ClsProbe))
        ' Connects to the HexMF interface, loads its probes and maps them to ClsProbe, disposing
        ' the connector on every path.
        Dim connector As New LORROTIX.HexMFConnector()
        Dim maestroProbes As List(Of ClsProbe) = Nothing
        Dim firstError As Exception = Nothing

        Try
            Await connector.ConnectAsync(cancellationToken).ConfigureAwait(False)
            If connector.IsConnected Then
                ' If the connection does not come up, maestroProbes stays Nothing and an empty
                ' list is returned at the end.
                Dim maestroList = Await connector.LoadProbesAsync(, cancellationToken).ConfigureAwait(False)

                ' A probe's ID is its assembly name when one is set, otherwise its Id. Tip
                ' nicknames simply copy the tip name, and no diameter is set.
                maestroProbes = maestroList.Select(
                    Function(p) New ClsProbe With {
                        .ID = If(Not String.IsNullOrEmpty(p.AssemblyName), p.AssemblyName, p.Id),
                        .Tips = p.Tips.Select(
                            Function(t) New Tip With {
                                .ID = t.Name,
                                .Nick = t.Name
                            }).ToList()
                        }).ToList()
            End If
        Catch ex As Exception
            ' The connect or load error is kept first, so a later dispose error cannot hide it.
            firstError = ex
        End Try
        Try
            Await connector.DisposeAsync().ConfigureAwait(False)
        Catch ex As Exception
            If firstError Is Nothing Then firstError = ex
        End Try

        If firstError IsNot Nothing Then
            ' IO, timeout and cancellation failures become an empty list. Any other error is
            ' rethrown below.
            If TypeOf firstError Is System.IO.IOException OrElse
               TypeOf firstError Is TaskCanceledException OrElse
               TypeOf firstError Is OperationCanceledException OrElse
               TypeOf firstError Is TimeoutException Then
                ' Gib leere Liste zurück statt Exception zu werfen
                Return New List(Of ClsProbe)()
            Else
                ' Rethrowing through ExceptionDispatchInfo keeps the original stack trace of the
                ' captured exception.
                Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(firstError).Throw()
            End If
        End If

        Return If(maestroProbes, New List(Of ClsProbe)())
    End Function

#End Region
End Module
