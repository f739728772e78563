Imports System.IO

Module MdlPrepareMeasurements

    ''' <summary>
    ''' Returns -1 for a blank type, for missing options or for no match. The match ignores case.
    ''' The order of App.AllOptions decides which case 0, 1 or 2 applies in every Select Case in
    ''' this module.
    ''' </summary>
    Private Function GetArtefactOptionIndex(artType As String) As Integer
        ' Gibt den Index einer Option zurück
        ' Achtung Properties 'App.AllOptions' linkes Dropdown Artefakt
        If String.IsNullOrWhiteSpace(artType) OrElse App?.AllOptions Is Nothing Then Return -1
        Return App.AllOptions.FindIndex(Function(x) x.Equals(artType, StringComparison.OrdinalIgnoreCase))
    End Function

    ''' <summary>
    ''' Only spaces are removed, so "IO Check M" becomes the subfolder "IOCheckM". A blank type
    ''' gives Nothing.
    ''' </summary>
    Private Function GetArtefactSubPath(artType As String) As String
        Return If(String.IsNullOrWhiteSpace(artType), Nothing, artType.Replace(" ", ""))
    End Function

    ''' <summary>
    ''' Entries always come in the order SPH, RING, GAUGE, RT, MP. The routines(0..4) indices depend
    ''' on the order in RoutineList. Any exception also gives an empty list.
    ''' </summary>
    Public Function GetRoutineParameter(part As UsePart) As List(Of RoutineParameter)
        ' erstelle und bestücke die Liste mit den Routine-Daten

        ' weil die Liste zurückgegeben werden muss, immer eine Liste zurückgeben!
        Dim lstRoutine = New List(Of RoutineParameter)
        Try
            Dim artType = Artefact?.Type
            If String.IsNullOrWhiteSpace(artType) Then Return lstRoutine ' Leere Liste

            'Hole die Routine-Liste
            Dim routines = RoutineList(artType)
            ' An unknown artefact gives an empty RoutineList. Fewer than five names would make
            ' routines(4) fail below.
            If routines.Count < 5 Then Return lstRoutine ' Leere Liste

            ' Unterpfad (ohne Leerzeichen) kombinieren mit MR-Pfad
            Dim artVersionPath = GetArtefactSubPath(artType)

            ' Sphere.PRG oder Base.PRG
            If part.P OrElse part.Thp Then
                ' Sphere, ring and rotary table use Tip1. Only the gauge uses Tip2.
                lstRoutine.Add(
                    New RoutineParameter With {.FileName = Path.Combine(App.MRPath, artVersionPath, routines(0)),
                                               .TestType = TestType.SPH,
                                               .SetTip = LastUsed.Tip1})
            End If

            ' Ring.PRG
            If part.RONtP OrElse part.RONtS Then
                lstRoutine.Add(
                    New RoutineParameter With {.FileName = Path.Combine(App.MRPath, artVersionPath, routines(1)),
                                               .TestType = TestType.RING,
                                               .SetTip = LastUsed.Tip1})
            End If

            ' Gauge2_0.PRG
            If part.Gauge Then
                ' GaugeLenList is overwritten on every gauge request. It becomes Nothing if the
                ' artefact, gauge or lengths are missing.
                GaugeLenList = Artefact?.Gauge?.Lengths?.Where(Function(x) x.Selected).Select(Function(x) x.NomLen).ToList()
                ' With GaugeLenList Nothing the comparison yields Nothing, which If treats as
                ' False, so the Else branch runs.
                If GaugeLenList?.Count > 0 Then ' nur wenn längen, dann PRG schreiben
                    lstRoutine.Add(
                        New RoutineParameter With {.FileName = Path.Combine(App.MRPath, artVersionPath, routines(2)),
                                                   .TestType = TestType.GAUGE,
                                                   .SetTip = LastUsed.Tip2})
                Else ' Hinwies, dass keine Gauge-Längen gewählt wurde
                    MsgNoLenSelected()
                    ' Sphere and ring entries already added are dropped too, so the whole
                    ' selection counts as aborted.
                    Return New List(Of RoutineParameter) ' Leere Liste, Button-Click abbrechen
                End If
            End If

            ' RotaryTable.PRG
            If part.RT Then
                lstRoutine.Add(
                    New RoutineParameter With {.FileName = Path.Combine(App.MRPath, artVersionPath, routines(3)),
                                               .TestType = TestType.RT,
                                               .SetTip = LastUsed.Tip1})
            End If

            ' MultiProbe.PRG
            If part.MP Then
                ' SetTip is left at its default for the multi-probe routine.
                lstRoutine.Add(
                    New RoutineParameter With {.FileName = Path.Combine(App.MRPath, artVersionPath, routines(4)),
                                               .TestType = TestType.MP})
            End If

            Return lstRoutine ' Befüllte Liste zurückgeben
        Catch ex As Exception
            WriteErrorMessage(ex, True)
        End Try
        Return New List(Of RoutineParameter) ' Leere Liste
    End Function


    ''' <summary>
    ''' The list position is the contract with GetRoutineParameter. Only the gauge routine at index
    ''' 2 differs per artefact. An unknown artefact returns an empty list.
    ''' </summary>
    Public Function RoutineList(artType As String) As List(Of String)
        ' artType ist der Artefaktname statt einer Version benötigt, da artType auch geprüft werden muss
        Dim lst = New List(Of String) ' immer eine Liste zurückgeben!
        Try
            Select Case GetArtefactOptionIndex(artType)
                Case 0 ' CMM - CCH
                    lst.AddRange({"Sphere.PRG", "Ring.PRG", "Gauge2_0.PRG", "RotaryTable.PRG", "MultiProbe.PRG"})
                Case 1 ' IO Check L
                    lst.AddRange({"Sphere.PRG", "Ring.PRG", "GaugeIO_L.PRG", "RotaryTable.PRG", "MultiProbe.PRG"})
                Case 2 ' IO Check M
                    lst.AddRange({"Sphere.PRG", "Ring.PRG", "GaugeIO_M.PRG", "RotaryTable.PRG", "MultiProbe.PRG"})
            End Select
            Return lst ' Liste zurückgeben
        Catch ex As Exception
            WriteErrorMessage(ex, True)
        End Try
        Return New List(Of String) ' Leere Liste
    End Function

    ''' <summary>
    ''' Returns Nothing for a blank or unknown artefact type.
    ''' </summary>
    Public Function BaseRoutine(artType As String) As String
        ' Kommt nur bei der automatisch generierten Base.PRG zum Tragen,
        Try
            ' Unterpfad (ohne Leerzeichen) kombinieren mit MR-Pfad
            Dim artVersionPath = GetArtefactSubPath(artType)
            If String.IsNullOrEmpty(artVersionPath) Then Return Nothing

            Select Case GetArtefactOptionIndex(artType)
                Case 0 ' Temp-Option auf Version 2.0 fest entwickelt, irgendwann später auswählbare
                    Return Path.Combine(App.MRPath, artVersionPath, "Base2_0.PRG")
                Case 1 ' IO Check L
                    Return Path.Combine(App.MRPath, artVersionPath, "BaseIO_L.PRG")
                Case 2 ' IO Check M
                    ' IO Check M has two base routines. The ScanSensor setting picks the scanning
                    ' one or the TTP one.
                    If AppSettings.AppGeneral.ScanSensor Then ' Version mit Scan-Sensor
                        Return Path.Combine(App.MRPath, artVersionPath, "BaseIO_M.PRG")
                    Else
                        Return Path.Combine(App.MRPath, artVersionPath, "BaseIO_M_TTP.PRG")
                    End If
            End Select
        Catch ex As Exception
            WriteErrorMessage(ex, True)
        End Try
        Return Nothing
    End Function

    ''' <summary>
    ''' RT and MP are checked first, so their prefixes do not depend on the artefact. Other test
    ''' types fall through to the artefact prefix. An unknown artefact gives Nothing.
    ''' </summary>
    Public Function SingleFileName(testType As String, artType As String) As String
        Try
            Select Case testType
                Case "RT"
                    Return "FourAxisResult_"
                Case "MP"
                    Return "MultiProbeResult_"
            End Select
            Select Case GetArtefactOptionIndex(artType)
                Case 0 ' CMM - CCH
                    Return "CmmCheckResult_"
                Case 1 ' IO Check L
                    Return "IOCheck_L_Result_"
                Case 2 ' IO Check M
                    Return "IOCheck_M_Result_"
            End Select
        Catch ex As Exception
            WriteErrorMessage(ex, True)
        End Try
        Return Nothing
    End Function

    ''' <summary>
    ''' Alignments are taken from Pcd_Settings.AlignmentsPath without an artefact subfolder. Only IO
    ''' Check L uses testType.
    ''' </summary>
    Public Function AlignmentFile(artType As String, Optional testType As String = Nothing) As String
        Try
            Select Case GetArtefactOptionIndex(artType)
                Case 0 ' CMM - CCH
                    Return Path.Combine(Pcd_Settings.AlignmentsPath, "A_BASE2_0.ALN")
                Case 1 ' IO Check L
                    ' With testType Nothing the result is Nothing, treated as False, so the base
                    ' alignment is returned.
                    If testType?.Equals("GAUGE", StringComparison.OrdinalIgnoreCase) Then
                        Return Path.Combine(Pcd_Settings.AlignmentsPath, "A_GAUGEIO_L.ALN") ' Temp
                    End If
                    Return Path.Combine(Pcd_Settings.AlignmentsPath, "A_BASEIO_L.ALN") ' IO Check L
                Case 2 ' IO Check M
                    Return Path.Combine(Pcd_Settings.AlignmentsPath, "A_BASEIO_M.ALN")
            End Select
        Catch ex As Exception
            WriteErrorMessage(ex, True)
        End Try
        Return Nothing
    End Function

    ''' <summary>
    ''' Probing forms sit in the artefact subfolder under MRPath. A blank or unknown artefact gives
    ''' Nothing.
    ''' </summary>
    Public Function ProbingFile(artType As String) As String
        Try
            Dim artVersionPath = GetArtefactSubPath(artType)
            If String.IsNullOrEmpty(artVersionPath) Then Return Nothing
            Select Case GetArtefactOptionIndex(artType)
                Case 0 ' CMM - CCH
                    Return Path.Combine(App.MRPath, artVersionPath, "ProbingCCH.FORM")
                Case 1 ' IO Check L
                    Return Path.Combine(App.MRPath, artVersionPath, "ProbingIOL.FORM")
                Case 2 ' IO Check M
                    Return Path.Combine(App.MRPath, artVersionPath, "ProbingIOM.FORM")
            End Select
        Catch ex As Exception
            WriteErrorMessage(ex, True)
        End Try
        Return Nothing
    End Function

End Module
