' Reads the PC-DMIS configuration into the shared Pcd_Settings object and into LastUsed.ProbeID.
' Reg_OriRead stops early when PC-DMIS is not running. Otherwise it gets the last-used version
' string and uses its leading year to choose a reader: GetJsonValue for newer versions,
' GetPcdRegValue for older ones. Both readers fill the same properties with fallback defaults,
' though some sections and defaults differ between them. Errors are reported through
' WriteErrorMessage instead of being thrown to the caller.
Imports System.IO
Imports Engine_PCDLRN
Imports Newtonsoft.Json
Imports PcdmisSettings

Module MdlRegistry
    Private ReadOnly LoclPath As String = Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData).ToString
    Private ReadOnly DataPath As String = Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData).ToString
    Private ReadOnly SectionExists As Boolean
    Private ReadOnly EntryExists As Boolean

    ''' <summary>
    ''' Soll immer zu Beginn gelesen werden, wenn das Programm startet.
    ''' Der TempComp-Status von PC-Dmis sollte nur in der Classe  CmmControl geändert werden (über den Button).
    ''' </summary>
    Public Sub Reg_OriRead()
        Try
            ' Without a PC-DMIS application, Pcd_Settings keeps whatever values it already had and
            ' nothing is logged.
            If PCD.App Is Nothing Then Exit Sub

            Dim version As New PCDMIS
            Pcd_Settings.PcdVersion = version.GetLastUsedPCDMISVersion("", True)

            ' The first four characters are parsed as a year, e.g. "2023.1" gives 2023 and the
            ' JSON reader. A string that is shorter or not numeric throws here, and the Catch
            ' reports it, so no settings are read.
            Dim majorVersion As Integer = CInt(Pcd_Settings.PcdVersion.Substring(0, 4))
            ' Version 2021 itself still goes to the old reader.
            If majorVersion > 2021 Then
                ReadJsonSettings(Pcd_Settings.PcdVersion)
            Else
                ReadOldSettings()
            End If

            ' PcdVersion and TempComp are not part of this dump, but LastUsed.ProbeID is, because
            ' both readers set it.
            If DebugMode Then
                With Pcd_Settings
                    WriteLogFile(New List(Of String) From {
                                 $"AlignmentsPath = {.AlignmentsPath}",
                                 $"ProbesPath = {.ProbesPath}",
                                 $"RotabMode = {.RotabMode}",
                                 $"TempCompV2 = {.TempCompV2}",
                                 $"UseTempComp = {.UseTempComp}",
                                 $"PointDensity = {.PointDensity}",
                                 $"LastProbeID = {LastUsed.ProbeID}",
                                 $"UnloadPrb = {.UnloadProbe}",
                                 $"ProbeHeadOrientation = {.ProbeHeadOrientation}",
                                 $"LeitzCirScan = {.LeitzCirScan}",
                                 $"CtsServerID = {.CtsServerID}"}, NameOf(Reg_OriRead))
                End With
            End If

        Catch ex As Exception
            ' Writes the log entry before the error is reported, so debug runs keep the message
            ' even if reporting stops the program.
            If DebugMode Then WriteLogFile(New List(Of String) From {ex.Message}, NameOf(Reg_OriRead))
            WriteErrorMessage(ex, True)
        End Try
    End Sub

    Private Sub ReadOldSettings()
        Try
            With Pcd_Settings
                ' Reading paths to folder where alignment files (mea) and probe files (prb) are stored
                .AlignmentsPath = GetPcdRegValue("Option", "RecallAlignUserSearchDirectory", Nothing)
                .ProbesPath = GetPcdRegValue("Option", "LoadProbeUserSearchDirectory", Nothing)
                ' 0 = NONE / 1 = 3DOF / 2 = ABC / 3 = 3+2 Axis
                .RotabMode = Convert.ToUInt32(GetPcdRegValue("Option", "RotabMode", 0))
                ' 0 = Off / 1 = On
                .TempCompV2 = Convert.ToBoolean(GetPcdRegValue("Option", "UseTemperatureCompensationV2", False))
                .PointDensity = Convert.ToDouble(GetPcdRegValue("USER_ANALOG_PROBING", "ScanPointDensity", 10))

                ' Neu ab 1.6.3
                .UnloadProbe = GetPcdRegValue("USER_Option", "ProbeFileUsedToForceUnloadWithNoPickup", "")
                .ProbeHeadOrientation = GetPcdRegValue("USER_Option", "Dph9_m90180", "YPLUS")
                .UseTempComp = Convert.ToUInt32(GetPcdRegValue("USER_TempComp", "TempComp", 1))

                .LeitzCirScan = Convert.ToBoolean(GetPcdRegValue("LEITZ", "PMMNewScanCircle", False))
                .CtsServerID = Convert.ToUInt32(GetPcdRegValue("Iplusplus", "CTSServer", 0))
            End With

            ' Set outside the With block because it belongs to LastUsed, not to Pcd_Settings.
            LastUsed.ProbeID = GetPcdRegValue("USER_Option", "LastProbeFile", Nothing)

        Catch ex As Exception
            ' Any failed conversion above ends the method, so the properties after it keep their
            ' earlier values.
            WriteErrorMessage(ex, True)
        End Try
    End Sub

#Region "Funktionen für Registry Bearbeitung"

#Region "Json"
    Private Sub ReadJsonSettings(PcdVersion As String)
        Try
            ' The first six characters become the version key, e.g. "2023.1 SP2" gives "2023.1". A
            ' shorter string throws.
            Dim pcdVers As String = PcdVersion.Substring(0, 6)

            With Pcd_Settings
                ' Reading paths to folder where alignment files (mea) and probe files (prb) are stored
                .AlignmentsPath = GetJsonValue(pcdVers, 1, "Option", "RecallAlignUserSearchDirectory", String.Empty)
                ' Here ProbesPath is read from USER_Option, whereas ReadOldSettings reads it from
                ' Option.
                .ProbesPath = GetJsonValue(pcdVers, 2, "USER_Option", "LoadProbeUserSearchDirectory", String.Empty)
                ' 0 = NONE / 1 = 3DOF / 2 = ABC / 3 = 3+2 Axis
                .RotabMode = CInt(GetJsonValue(pcdVers, 1, "Option", "RotabMode", CStr(0)))
                ' 0 = Off / 1 = On
                .TempCompV2 = CBool(GetJsonValue(pcdVers, 1, "Option", "UseTemperatureCompensationV2", CStr(False)))
                .PointDensity = CDbl(GetJsonValue(pcdVers, 0, "USER_ANALOG_PROBING", "ScanPointDensity", CStr(10)))

                ' Neu ab 1.6.3
                .UnloadProbe = GetJsonValue(pcdVers, 2, "USER_Option", "ProbeFileUsedToForceUnloadWithNoPickup", String.Empty)
                .ProbeHeadOrientation = GetJsonValue(pcdVers, 2, "USER_Option", "Dph9_m90180", "YPLUS")
                .UseTempComp = CInt(GetJsonValue(pcdVers, 2, "USER_TempComp", "TempComp", CStr(1)))

                ' The default is True here but False in ReadOldSettings.
                .LeitzCirScan = CBool(GetJsonValue(pcdVers, 2, "LEITZ", "PMMNewScanCircle", CStr(True)))
                .CtsServerID = CInt(GetJsonValue(pcdVers, 1, "Iplusplus", "CTSServer", CStr(0)))

            End With
            ' Falls back to String.Empty, whereas the registry reader passes Nothing as its
            ' fallback.
            LastUsed.ProbeID = GetJsonValue(pcdVers, 2, "USER_Option", "LastProbeFile", String.Empty)

        Catch ex As Exception
            WriteErrorMessage(ex, True)
        End Try
    End Sub

#End Region

#End Region
End Module
