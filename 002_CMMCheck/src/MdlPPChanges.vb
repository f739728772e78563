' Edits the active part program through the shared PCD object and the PCDLRN types. TempCompRemove
' deletes the first temperature-compensation command. WriteIgnoreRotab inserts an IGNOREROTAB
' command right after the first END_ALIGN command. ChangeVarValue walks the command list and, for
' each recognised assignment variable, calls DoIt, which edits whatever command PCD.Cmd points to
' at that moment, so PCD.Cmd must be set before each call. TempCompRemove and ChangeVarValue rely
' on PCD.Cmds being loaded beforehand, while WriteIgnoreRotab reloads PCD.Part and PCD.Cmds from
' the running application.
Imports PCDLRN

Module MdlPPChanges
    ''' <summary>
    ''' Holds the command count read at the start of TempCompRemove; only that routine writes it.
    ''' </summary>
    Private CmdCount As Integer
    ''' <summary>
    ''' Receives the result of SetToggleString when WriteIgnoreRotab adds its command.
    ''' </summary>
    Private retval As Boolean

    ''' <summary>
    ''' Scans PCD.Cmds from first to last, removes the first command whose IsTempComp is true, then
    ''' refreshes the part; a program without such a command is left as it is but still refreshed.
    ''' </summary>
    Public Sub TempCompRemove()
        Try
            With PCD
                CmdCount = .Cmds.Count

                .Cmd = .Cmds.Item(CmdCount)

                For i As Integer = 1 To .Cmds.Count
                    .Cmd = .Cmds.Item(i)

                    If Not IsNothing(.Cmd) Then
                        If .Cmd.IsTempComp Then

                            .Cmd.Remove()
                            ' Leaving the loop right after Remove limits each call to one removal,
                            ' and the loop bound, evaluated once, is never used against the
                            ' shortened list.
                            Exit For

                        End If
                    End If
                Next

                .Part.RefreshPart()
            End With
        Catch ex As Exception
            WriteErrorMessage(ex, True)
        End Try
    End Sub

    ''' <summary>
    ''' Runs only when CmmParam.MaRtTyp is non-empty and an application and active part program
    ''' exist; errors are reported, not thrown.
    ''' </summary>
    Public Sub WriteIgnoreRotab()
        Dim OK As Boolean

        Try

            If CmmParam.MaRtTyp = "" Then
                Exit Sub
            End If

            With PCD

                If IsNothing(.App) Then Exit Sub

                .Part = .App.ActivePartProgram
                If IsNothing(.Part) Then Exit Sub

                .Cmds = .Part.Commands

                For i As Integer = 1 To .Cmds.Count

                    .Cmd = .Cmds.Item(i)

                    ' Select Case True takes the first case that is True. OK is set on the
                    ' END_ALIGN pass, so the next pass enters the first case, where command i-1 is
                    ' the END_ALIGN. Example: END_ALIGN at 7 sets OK; at i = 8 the new command
                    ' goes after item 7.
                    Select Case True
                        Case OK

                            ' An IGNOREROTAB already following the alignment is kept, so repeated
                            ' calls add no duplicate.
                            If .Cmd.Type = OBTYPE.IGNOREROTAB_COMMAND Then

                            Else

                                .Cmds.InsertionPointAfter(.Cmds.Item(i - 1))
                                .Cmd = .Cmds.Add(OBTYPE.IGNOREROTAB_COMMAND, True)

                                ' Writes toggle index 0 into on/off field 2 of the new command.
                                retval = .Cmd.SetToggleString(2, ENUM_FIELD_TYPES.ONOFF_TYPE, 0)

                                If DebugMode Then WriteLogFile(New StackTrace().GetFrame(0).GetMethod().Name & ": WriteIgnoreRotab = true")
                            End If

                            .Cmd.ReDraw()
                            ' Only the first END_ALIGN is handled; if it is the last command, or
                            ' there is none, the loop ends without inserting anything.
                            Exit Sub

                        Case Is = .Cmd.Type = OBTYPE.END_ALIGN

                            OK = True

                    End Select
                Next

            End With
        Catch ex As Exception
            WriteErrorMessage(ex, True)
        End Try
    End Sub

    Public Sub ChangeVarValue(ByVal TESTTYP As String)
        Try

            Dim AlphaRoom As Double = 0

            ' Without TempCompV2 the stored coefficient is divided by 1,000,000, so AlphaRing 11.5
            ' gives 0.0000115; with TempCompV2 it passes unchanged. A gauge of any material but
            ' steel, compared in upper case, gets 0, and every other test type uses the sphere
            ' coefficient.
            With ArtefactSettings
                Select Case PartProgramsParameter(0).TestTyp
                    Case "RING"
                        If Not PcdSettings.TempCompV2 Then
                            AlphaRoom = .AlphaRing / 1000000
                        Else
                            AlphaRoom = .AlphaRing
                        End If

                    Case "GAUGE"
                        If AppSettings.GaugeMaterial.ToUpper = "STEEL" Then
                            If Not PcdSettings.TempCompV2 Then
                                AlphaRoom = .AlphaSE / 1000000
                            Else
                                AlphaRoom = .AlphaSE
                            End If
                        Else
                            AlphaRoom = 0
                        End If
                    Case Else
                        If Not PcdSettings.TempCompV2 Then
                            AlphaRoom = .AlphaSph / 1000000
                        Else
                            AlphaRoom = .AlphaSph
                        End If
                End Select
            End With

            ' Only flow-control commands are examined; each recognised left-hand name gets its
            ' value passed to DoIt as text, with flags first turned into integers by
            ' Convert.ToInt32.
            For i As Integer = 1 To PCD.Cmds.Count
                PCD.Cmd = PCD.Cmds.Item(i)

                If PCD.Cmd.IsFlowControl Then
                    Dim FlowControl As FlowControlCmd = PCD.Cmd.FlowControlCommand

                    Select Case FlowControl.GetLeftSideOfExpression()
                        Case Is = "USEPTEST"
                            DoIt(FlowControl.GetLeftSideOfExpression(), , Convert.ToInt32(AppSettings.UseP))
                        Case Is = "USETHPTEST"
                            DoIt(FlowControl.GetLeftSideOfExpression(), , Convert.ToInt32(AppSettings.UseTHP))
                        Case Is = "USERONT_SINGLEPOINTS"
                            DoIt(FlowControl.GetLeftSideOfExpression(), , Convert.ToInt32(AppSettings.UseRONtP))
                        Case Is = "USERONT_SCANNING"
                            DoIt(FlowControl.GetLeftSideOfExpression(), , Convert.ToInt32(AppSettings.UseRONtS))
                        Case Is = "INTERFAC"
                            DoIt(FlowControl.GetLeftSideOfExpression(), , MachineInterface)
                        Case Is = "VWRIST"
                            DoIt(FlowControl.GetLeftSideOfExpression(), , Convert.ToInt32(My.Settings.Wrist))
                        Case Is = "V_MAN"
                            DoIt(FlowControl.GetLeftSideOfExpression(), , Convert.ToInt32(AppSettings.ManAlignment))
                        Case Is = "TXT1"
                            DoIt(FlowControl.GetLeftSideOfExpression(), , LangStrForCommentPcdmis(1))
                        Case Is = "TXT2"
                            DoIt(FlowControl.GetLeftSideOfExpression(), , LangStrForCommentPcdmis(2))
                        Case Is = "TXT3"
                            DoIt(FlowControl.GetLeftSideOfExpression(), , LangStrForCommentPcdmis(3))
                        Case Is = "MSPEED"
                            DoIt(FlowControl.GetLeftSideOfExpression(), , MeasParSettings.MoveSpd)
                        Case Is = "MEASSPEED"
                            DoIt(FlowControl.GetLeftSideOfExpression(), , MeasParSettings.MeasSpd)
                        Case Is = "SSPEED"
                            DoIt(FlowControl.GetLeftSideOfExpression(), , MeasParSettings.ScnSpd)
                        Case Is = "VFILTER"
                            DoIt(FlowControl.GetLeftSideOfExpression(), , MeasParSettings.ScnFlt)
                        Case Is = "PREHIT"
                            DoIt(FlowControl.GetLeftSideOfExpression(), , MeasParSettings.Prehit)
                        Case Is = "COVERAGE"
                            DoIt(FlowControl.GetLeftSideOfExpression(), , Convert.ToInt32(AppSettings.UseRtFullCover))
                        Case Is = "SELLEN_ARRAY"
                            ' Both array variables pass an empty value because DoIt builds their
                            ' right side itself.
                            DoIt(FlowControl.GetLeftSideOfExpression(), , "")
                        Case Is = "VCOEF"
                            DoIt(FlowControl.GetLeftSideOfExpression(), , AlphaRoom)
                        Case Is = "SPH_NOM"
                            DoIt(FlowControl.GetLeftSideOfExpression(), , ArtefactSettings.SphCalDia)
                        Case Is = "NOMA"
                            DoIt(FlowControl.GetLeftSideOfExpression(), , ArtefactSettings.SphRt1CalDia)
                        Case Is = "NOMB"
                            DoIt(FlowControl.GetLeftSideOfExpression(), , ArtefactSettings.SphRt2CalDia)
                        Case Is = "VNOM"
                            DoIt(FlowControl.GetLeftSideOfExpression(), , ArtefactSettings.RingCalDia)
                        Case Is = "MP_NOM"
                            DoIt(FlowControl.GetLeftSideOfExpression(), , AppSettings.MpNom)
                        Case Is = "TOOLCH"
                            DoIt(FlowControl.GetLeftSideOfExpression(), , Convert.ToInt32(AppSettings.UseToolCh))
                        Case Is = "MEAS_ZERO"
                            DoIt(FlowControl.GetLeftSideOfExpression(), , Convert.ToInt32(AppSettings.MeasZero))
                        Case Is = "SCANPH"
                            DoIt(FlowControl.GetLeftSideOfExpression(), , Convert.ToInt32(My.Settings.PHeadTypeScan))
                        Case Is = "MATERIAL"
                            DoIt(FlowControl.GetLeftSideOfExpression(), , AppSettings.GaugeMaterial)
                        Case Is = "TIPS_ARRAY"
                            DoIt(FlowControl.GetLeftSideOfExpression(), , "")
                        ' ASSIGNEND closes the block: the part is refreshed and later commands are
                        ' not touched. Without it the loop runs to the end and no refresh happens.
                        Case Is = "ASSIGNEND"
                            PCD.Part.RefreshPart()
                            Exit For

                    End Select
                End If
            Next

        Catch ex As Exception
            WriteErrorMessage(ex, True)
        End Try
    End Sub

    ''' <summary>
    ''' Rewrites the right side of the assignment held by PCD.Cmd, so the caller must point PCD.Cmd
    ''' at the matching command first, as ChangeVarValue does inside its loop.
    ''' </summary>
    Sub DoIt(ByVal GesuchteVariable As String, Optional ByVal Item As Integer = 0, Optional ByVal VariablenWertOpt As String = "")

        Try

            With PCD.Cmd.FlowControlCommand

                Select Case GesuchteVariable
                    Case Is = "SELLEN_ARRAY"
                        ' The gauge-length selection goes into ARRAY() unquoted, so UseGaugeLen
                        ' must already be valid expression text.
                        .SetRightSideOfAssignment("ARRAY(" & AppSettings.UseGaugeLen & ")")
                    Case Is = "TIPS_ARRAY"
                        ' Builds a five-element array of the last probe's tip names, each quoted,
                        ' in the form ARRAY("a","b","c","d","e").
                        .SetRightSideOfAssignment("ARRAY(""" & LastProbe.mpT1 & """,""" & LastProbe.mpT2 & """,""" & LastProbe.mpT3 & """,""" & LastProbe.mpT4 & """,""" & LastProbe.mpT5 & """)")
                    Case Else
                        ' Any other value is wrapped in double quotes, so numbers also become
                        ' string literals: 300 is written as "300".
                        .SetRightSideOfAssignment("""" & VariablenWertOpt & """")
                End Select


            End With
        Catch ex As Exception
            ' Failures are reported through WriteErrorMessage and the command is left as it was
            ' before the failing call.
            WriteErrorMessage(ex, True)
        End Try
    End Sub

End Module
