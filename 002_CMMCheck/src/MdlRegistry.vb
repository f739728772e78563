Imports System.IO
Imports Engine_PCDLRN
Imports Newtonsoft.Json
Imports PcdmisSettings

''' <summary>
''' Settings up to version 2021 come from the PC-DMIS registry functions. Later versions come from
''' the JSON settings through SettingsHandler.
''' </summary>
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
            ' Without a PC-DMIS connection nothing is read and Pcd_Settings keeps its current
            ' values.
            If PCD.App Is Nothing Then Exit Sub

            Dim version As New PCDMIS
            Pcd_Settings.PcdVersion = version.GetLastUsedPCDMISVersion("", True)

            ' The first four characters must be digits. A version starting with "2023" gives 2023
            ' and reads the JSON settings, while 2021 and below read the registry. A shorter or
            ' non-numeric string throws and is reported below.
            Dim majorVersion As Integer = CInt(Pcd_Settings.PcdVersion.Substring(0, 4))
            If majorVersion > 2021 Then
                ReadJsonSettings(Pcd_Settings.PcdVersion)
            Else
                ReadOldSettings()
            End If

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
            If DebugMode Then WriteLogFile(New List(Of String) From {ex.Message}, NameOf(Reg_OriRead))
            ' Passed to WriteErrorMessage whether or not DebugMode is set. Only the log entry
            ' depends on DebugMode.
            WriteErrorMessage(ex, True)
        End Try
    End Sub

    Private Sub ReadOldSettings()
        Try
            ' Each conversion throws on a value it cannot parse. The catch then skips every read
            ' after it, so those fields keep their previous values.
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

            LastUsed.ProbeID = GetPcdRegValue("USER_Option", "LastProbeFile", Nothing)

        Catch ex As Exception
            WriteErrorMessage(ex, True)
        End Try
    End Sub

    ''' <summary>
    ''' Returns the stored string when the entry exists, otherwise the given default as a string.
    ''' Errors are swallowed, so a read never throws to the caller.
    ''' </summary>
    Public Function GetPcdRegValue(section As String, entry As String, value As Object) As String
        Try
            If PcdRegEntryExists(section, entry) Then
                Return PCD.App?.GetRegistryString(section, entry, CStr(value))
            End If
        Catch ex As Exception
        End Try

        Return CStr(value)
    End Function

    ''' <summary>
    ''' Check in Windows REGistry, if an entry in a section is given. 
    ''' </summary>
    ''' <returns>True when given, False in any other case.</returns>
    Public Function PcdRegEntryExists(section As String, entry As String) As Boolean
        Try
            Dim bExists As Boolean? = PCD.App?.RegistryValueExists(section, entry)
            ' Without PCD.App the nullable has no value and .Value throws. The catch turns that
            ' into False.
            Return bExists.Value
        Catch ex As Exception
        End Try

        Return False
    End Function

    ''' <summary>
    ''' dType picks the typed write, and the first matching case wins. Any type other than Integer,
    ''' Double or Boolean is written as a string. Returns the value read back, or Nothing when
    ''' PCD.App is missing or the write fails.
    ''' </summary>
    Public Function SetPcdRegValue(section As String, entry As String, value As Object, dType As Type) As Object
        Try
            If PCD.App IsNot Nothing Then
                Select Case True
                    Case dType Is GetType(Integer)
                        PCD.App.WriteRegistryInt(section, entry, CInt(value), True)
                    Case dType Is GetType(Double)
                        PCD.App.WriteRegistryDouble(section, entry, CDbl(value), True)
                    Case dType Is GetType(Boolean)
                        PCD.App.WriteRegistryBool(section, entry, CBool(value), True)
                    Case Else
                        PCD.App.WriteRegistryString(section, entry, CStr(value), True)
                End Select

                ' Reading back returns what the registry now holds, as a string.
                Return GetPcdRegValue(section, entry, value)
            End If
        Catch ex As Exception
            WriteErrorMessage(ex, True)
        End Try

        Return Nothing
    End Function

    ''' <summary>
    ''' useTC 0 switches compensation off and sets TempCompAutomatic to 0. Any other value sets
    ''' TempCompAutomatic to 3, so useTC = 1 gives 3.
    ''' </summary>
    Public Sub Reg_SetTempComp(useTC As Integer)
        Try
            If PCD.App Is Nothing Then Exit Sub
            ' Hier wird versucht nachzuschauen, ob die Werte geändert wurden.  Wurde schon mal geändert: Dann alles gut. 
            ' Falls Nicht vorhanden oder falscher Wert, dann setzen wir es über die Reg vom Sharedmemory. 

            Dim majorVersion As Boolean = CDbl(Pcd_Settings.PcdVersion.Substring(0, 4)) > 2021
            If majorVersion Then
                ' Needs at least six characters in PcdVersion.
                Dim pcdversion = Pcd_Settings.PcdVersion.Substring(0, 6)
                SetJsonValue(pcdversion, 0, "USER_TempComp", "TempComp", useTC.ToString)
                ' Read back after writing. If the entry is not found, useTC itself is used.
                Pcd_Settings.TempComp = Convert.ToInt32(GetJsonValue(pcdversion, 0, "USER_TempComp", "TempComp", useTC.ToString))
                ' Any non-zero TempComp becomes True.
                AppSettings.AppGeneral.TempComp = CBool(Pcd_Settings.TempComp)

                Dim tmpCompAutomatic As Integer = If(useTC = 0, 0, 3)
                SetJsonValue(pcdversion, 0, "USER_TempComp", "TempCompAutomatic", tmpCompAutomatic.ToString)
            Else
                ' In the registry branch nothing is written while the TempComp entry does not
                ' exist yet.
                If PCD.App.RegistryValueExists("USER_TempComp", "TempComp") Then
                    Dim regTempComp As String = PCD.App.GetRegistryString("USER_TempComp", "TempComp", CStr(1))
                    If Not regTempComp.Equals(Pcd_Settings.TempComp) Then
                        PCD.App.WriteRegistryString("USER_TempComp", "TempComp", CStr(useTC), True)
                    End If

                    Dim tmpCompAutomatic As Integer = If(useTC = 0, 0, 3)
                    ' Written only when the stored value, compared as a number, differs from the
                    ' target.
                    If CDbl(PCD.App.GetRegistryString("USER_TempComp", "TempCompAutomatic", CStr(3))) <> tmpCompAutomatic Then
                        PCD.App.WriteRegistryString("USER_TempComp", "TempCompAutomatic", CStr(tmpCompAutomatic), True)
                    End If
                End If
            End If
        Catch ex As Exception
            WriteErrorMessage(ex, True)
        End Try
    End Sub

#Region "Funktionen für Registry Bearbeitung"

#Region "Json"
    ''' <summary>
    ''' Returns the first instance, if settings values
    ''' </summary>
    ''' <param name="jsonUser">The content of the settings file for values changed by the user</param>
    ''' <param name="jsonDefault">The content of the default settings file</param>
    ''' <param name="oUser">Reference to a list with the user settings values</param>
    ''' <param name="oDefault">Reference to a list with the default settings values</param>
    ''' <param name="section">Given section where in the entry should be searched</param>
    ''' <param name="entry">Name of the entry to search for</param>
    ''' <param name="defVal">If no proper value could be find, this given value will be used for destination value</param>
    Private Function JsonSetting(jsonUser As String,
                                 jsonDefault As String,
                                 oUser As List(Of PcdSet),
                                 oDefault As List(Of PcdSet),
                                 section As String,
                                 entry As String,
                                 defVal As Object) As String
        Try
            Dim usr As Boolean = False
            Dim item As PcdSet = Nothing
            Dim oValues As List(Of PcdSet) = Nothing

            If jsonUser.Contains(entry) Then
                oValues = oUser
                usr = True
            ElseIf jsonDefault.Contains(entry) Then
                oValues = oDefault
            End If

            If oValues IsNot Nothing Then
                item = oValues.Where(Function(x) x.Section.Equals(section, StringComparison.OrdinalIgnoreCase) AndAlso x.Entry.Equals(entry, StringComparison.OrdinalIgnoreCase)) _
                                 .FirstOrDefault
                If item IsNot Nothing Then
                    Dim objValue As String = String.Empty

                    If usr Then
                        objValue = item.DefaultValues(0)
                    Else
                        objValue = item.OriginalValue
                    End If

                    If Not String.IsNullOrEmpty(objValue) Then
                        Return objValue
                    End If
                End If
            End If
        Catch ex As Exception
        End Try

        Return PCD.App?.GetRegistryString(section, entry, CStr(defVal))
    End Function

    Private Function GetPcdSetting() As Boolean
        Try
            Dim pcdVersion As String = PCD.App.VersionString

            Dim userPath As String = Path.Combine(LoclPath, "Hexagon\PC-DMIS\" & pcdVersion & "\UserSettings.json")
            Dim defPath As String = Path.Combine(DataPath, "Hexagon\PC-DMIS\" & pcdVersion & "\DefaultSettings.json")

            If Not IO.File.Exists(userPath) OrElse Not IO.File.Exists(defPath) Then
                ReadOldSettings()
                Return False
            End If

            Dim json As String
            Dim oUser As List(Of PcdSet)
            json = File.ReadAllText(userPath)
            oUser = JsonConvert.DeserializeObject(Of List(Of PcdSet))(json)

            Dim jsonDef As String
            Dim oDefault As List(Of PcdSet)
            jsonDef = File.ReadAllText(defPath)
            oDefault = JsonConvert.DeserializeObject(Of List(Of PcdSet))(jsonDef)

            ' Reading paths to folder where alignment files (mea) and probe files (prb) are stored
            Pcd_Settings.AlignmentsPath = JsonSetting(json, jsonDef, oUser, oDefault, "Option", "RecallAlignUserSearchDirectory", Nothing)
            ' 0 = NONE / 1 = 3DOF / 2 = ABC / 3 = 3+2 Axis
            Pcd_Settings.RotabMode = CInt(JsonSetting(json, jsonDef, oUser, oDefault, "Option", "RotabMode", 0))
            ' 0 = Off / 1 = On
            Pcd_Settings.TempCompV2 = CBool(JsonSetting(json, jsonDef, oUser, oDefault, "Option", "UseTemperatureCompensationV2", False))
            Pcd_Settings.PointDensity = CDbl(JsonSetting(json, jsonDef, oUser, oDefault, "USER_ANALOG_PROBING", "ScanPointDensity", 4))

            ' Neu ab 1.6.3
            Pcd_Settings.UnloadProbe = JsonSetting(json, jsonDef, oUser, oDefault, "USER_Option", "ProbeFileUsedToForceUnloadWithNoPickup", Nothing)
            Pcd_Settings.ProbeHeadOrientation = JsonSetting(json, jsonDef, oUser, oDefault, "USER_Option", "Dph9_m90180", "YPLUS")
            Pcd_Settings.UseTempComp = CInt(JsonSetting(json, jsonDef, oUser, oDefault, "USER_TempComp", "TempComp", 0))

            Pcd_Settings.LeitzCirScan = CBool(JsonSetting(json, jsonDef, oUser, oDefault, "LEITZ", "PMMNewScanCircle", False))
            Pcd_Settings.CtsServerID = CInt(JsonSetting(json, jsonDef, oUser, oDefault, "Iplusplus", "CTSServer", 0))

            LastUsed.ProbeID = JsonSetting(json, jsonDef, oUser, oDefault, "USER_Option", "LastProbeFile", Nothing)

        Catch ex As Exception
            WriteErrorMessage(ex, True)
        End Try
        Return False
    End Function

    ''' <summary>
    ''' GetJsonValue catches its own errors and falls back to the given default, so a missing entry
    ''' does not stop the other reads. Only a failing CInt, CBool or CDbl aborts the reads after it.
    ''' Category numbers are passed unchanged to SettingsHandler.GetValue.
    ''' </summary>
    Private Sub ReadJsonSettings(PcdVersion As String)
        Try
            ' The first six characters of the version string go to SettingsHandler. A string
            ' shorter than six characters throws here.
            Dim pcdVers As String = PcdVersion.Substring(0, 6)

            With Pcd_Settings
                ' Reading paths to folder where alignment files (mea) and probe files (prb) are stored
                .AlignmentsPath = GetJsonValue(pcdVers, 1, "Option", "RecallAlignUserSearchDirectory", String.Empty)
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

                .LeitzCirScan = CBool(GetJsonValue(pcdVers, 2, "LEITZ", "PMMNewScanCircle", CStr(True)))
                .CtsServerID = CInt(GetJsonValue(pcdVers, 1, "Iplusplus", "CTSServer", CStr(0)))

            End With
            LastUsed.ProbeID = GetJsonValue(pcdVers, 2, "USER_Option", "LastProbeFile", String.Empty)

        Catch ex As Exception
            WriteErrorMessage(ex, True)
        End Try
    End Sub

    ''' <summary>
    ''' A new SettingsHandler is created on every call. Returns the stored value only when GetValue
    ''' reports the entry as found, otherwise defaultValue. Errors are reported and also yield
    ''' defaultValue.
    ''' </summary>
    Public Function GetJsonValue(pcdVers As String,
                                 category As Integer,
                                 section As String,
                                 entryName As String,
                                 defaultValue As String) As String
        Const takeUserValue As Boolean = True

        Try
            ' Create an instance of SettingsHandler with the PC-DMIS version
            Dim handler As New SettingsHandler(pcdVers)
            Dim entryFound As Boolean
            Dim entryValue As String = String.Empty
            entryFound = handler.GetValue(category, section, entryName, entryValue)
            If entryFound = takeUserValue Then
                Return entryValue
            Else
                Return defaultValue
            End If
        Catch ex As Exception
            WriteErrorMessage(ex, True)
        End Try

        Return defaultValue
    End Function

    ''' <summary>
    ''' Category 0 writes to SettingsCategory.Default and 1 to SettingsCategory.User. Any other
    ''' number writes nothing yet still returns newValue. Returns Nothing when the write throws.
    ''' </summary>
    Private Function SetJsonValue(pcdVers As String,
                              category As Integer,
                              section As String,
                              entryName As String,
                              newValue As String) As String
        Try
            ' Create an instance of SettingsHandler with the PC-DMIS version
            Dim handler = New SettingsHandler(pcdVers)

            Select Case category
                Case 0 : handler.SetValue(SettingsCategory.Default, section, entryName, newValue)
                Case 1 : handler.SetValue(SettingsCategory.User, section, entryName, newValue)
            End Select
            Return newValue
        Catch ex As Exception
            WriteErrorMessage(ex, True)
        End Try

        Return Nothing
    End Function

#End Region

#End Region
End Module
