' Reads the measurement application's settings into a ClsPcdSettings object and writes selected
' values back. GetOriginalPcdSettings first asks the JSON settings handler for the last used
' version. If that gives an empty ProbesPath, it rebuilds the whole object from registry reads
' instead, then stamps the version on the result. Registry reads go through GetPcdRegValue, which
' checks that the entry exists and otherwise returns the caller's default as a string. Several
' methods also update the shared Pcd_Settings and LastUsed objects as a side effect. A second
' module, which runs only in DEBUG builds, writes a text table of the third-party DLLs beside the
' executable.
Imports System.ComponentModel
Imports System.IO
Imports System.Reflection
Imports System.Runtime.InteropServices
Imports Newtonsoft.Json
Imports PcdmisSettings

Module MdlPcdSettings
    ''' <summary>
    ''' Per-user local application data folder, used only by GetPcdSetting to find
    ''' UserSettings.json.
    ''' </summary>
    Private ReadOnly LoclPath As String = Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData).ToString
    ''' <summary>
    ''' Machine-wide common application data folder, used only by GetPcdSetting to find
    ''' DefaultSettings.json.
    ''' </summary>
    Private ReadOnly DataPath As String = Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData).ToString

    Private ReadOnly SectionExists As Boolean
    Private ReadOnly EntryExists As Boolean


    '''<summary> Get current settings from Registry </summary>
    Public Function GetOriginalPcdSettings() As ClsPcdSettings
        ' Created before the Try so the Finally block always has an object to log, including the
        ' early return and the exception path.
        Dim pcdSet As New ClsPcdSettings
        Try
            ' With no application connection, this returns defaults without touching JSON or the
            ' registry, though the Finally block still runs.
            If PCD.App Is Nothing Then Return New ClsPcdSettings

            Dim lastUsedImpVersion = New Engine_PCDLRN.PCDMIS().GetLastUsedPCDMISVersion("", True)
            pcdSet = PcdJsonSettings(lastUsedImpVersion)

            ' An empty ProbesPath is the signal that the JSON lookup failed. This also covers
            ' PcdJsonSettings returning a blank object after an exception. The registry result
            ' then replaces every field, not only ProbesPath.
            If String.IsNullOrEmpty(pcdSet.ProbesPath) Then
                pcdSet = PcdRegistrySettings()
            End If
            ' Set after the branch so the version is present whichever source filled the other
            ' fields.
            pcdSet.PcdVersion = lastUsedImpVersion

            Return pcdSet

        Catch ex As Exception
            If DebugMode Then WriteLogFile(New List(Of String) From {ex.Message}, NameOf(GetOriginalPcdSettings))
            WriteErrorMessage(ex, True)
        Finally
            If DebugMode Then
                Dim settings = pcdSet
                ' Uses reflection to log every public property as "Name = value", so new
                ' properties appear in the debug log without changes here.
                Dim lstString = settings.GetType().GetProperties().Select(Function(p) $"{p.Name} = {p.GetValue(settings)}").ToList()
                lstString.Add($"LastProbeID = {LastUsed.ProbeID}")
                WriteLogFile(lstString, NameOf(GetOriginalPcdSettings))
            End If
        End Try
        ' Reached only when the Try block threw, so callers get a blank settings object rather
        ' than Nothing.
        Return New ClsPcdSettings
    End Function

    ''' <summary>
    ''' Parses the first four characters of Pcd_Settings.PcdVersion as an integer; for example,
    ''' "2023.2" yields 2023. It returns False, with the year left at 0, for a null, blank, too
    ''' short or non-numeric version.
    ''' </summary>
    Private Function TryGetPcdVersionYear(ByRef pcdVersionYear As Integer) As Boolean
        pcdVersionYear = 0

        If String.IsNullOrWhiteSpace(Pcd_Settings.PcdVersion) OrElse Pcd_Settings.PcdVersion.Length < 4 Then
            Return False
        End If

        Return Integer.TryParse(Pcd_Settings.PcdVersion.Substring(0, 4), pcdVersionYear)
    End Function

    ''' <summary> Get current settings from Registry </summary>
    Private Function PcdRegistrySettings() As ClsPcdSettings
        Try
            Dim pcdSet As New ClsPcdSettings

            ' Each read falls back to its default when the entry is missing or there is no
            ' application. Numeric defaults are turned into strings, so 146 comes back as "146"
            ' before conversion.
            pcdSet.AlignmentsPath = GetPcdRegValue("Option", "RecallAlignUserSearchDirectory", String.Empty)
            pcdSet.Environment = GetPcdRegValue("Environment", "DefaultEnvironment", String.Empty)

            pcdSet.ProbesPath = GetPcdRegValue("Option", "LoadProbeUserSearchDirectory", String.Empty)
            pcdSet.SearchOrder = Convert.ToInt32(GetPcdRegValue("Option", "SearchOrder", 146))
            ' Parses as unsigned, then narrows. A negative string or a value above Int32.MaxValue
            ' throws, and the Catch then returns a blank object.
            pcdSet.RotabMode = CInt(Convert.ToUInt32(GetPcdRegValue("Option", "RotabMode", 0)))
            ' Convert.ToBoolean on a string accepts only "True" or "False" in any case; a stored
            ' "1" throws.
            pcdSet.TempCompV2 = Convert.ToBoolean(GetPcdRegValue("Option", "UseTemperatureCompensationV2", False))

            pcdSet.PointDensity = Convert.ToDouble(GetPcdRegValue("USER_ANALOG_PROBING", "ScanPointDensity", 10))
            pcdSet.UnloadProbe = GetPcdRegValue("USER_Option", "ProbeFileUsedToForceUnloadWithNoPickup", String.Empty)
            pcdSet.ProbeHeadOrientation = GetPcdRegValue("USER_Option", "Dph9_m90180", "YPLUS")
            pcdSet.UseTempComp = CInt(Convert.ToUInt32(GetPcdRegValue("USER_TempComp", "TempComp", 1)))

            pcdSet.LeitzCirScan = Convert.ToBoolean(GetPcdRegValue("LEITZ", "PMMNewScanCircle", False))
            pcdSet.CtsServerID = CInt(Convert.ToUInt32(GetPcdRegValue("Iplusplus", "CTSServer", 0)))
            ' Writes straight into the shared LastUsed object, so LastUsed must already exist;
            ' unlike PcdJsonSettings, this method does not create it.
            LastUsed.ProbeID = GetPcdRegValue("USER_Option", "LastProbeFile", String.Empty)

            Return pcdSet
        Catch ex As Exception
            WriteErrorMessage(ex, True)
        End Try
        Return New ClsPcdSettings
    End Function

    ''' <summary>
    ''' Returns the stored string only when the entry exists. Otherwise, and on any exception, it
    ''' returns CStr of the given default.
    ''' </summary>
    Public Function GetPcdRegValue(section As String, entry As String, value As Object) As String
        Try
            If PcdRegEntryExists(section, entry) Then Return PCD.App?.GetRegistryString(section, entry, CStr(value))
        Catch ex As Exception
        End Try
        Return CStr(value)
    End Function

    Public Function PcdRegEntryExists(section As String, entry As String) As Boolean
        Try
            ' When PCD.App is Nothing, the null-conditional call yields Nothing, which becomes
            ' False on return.
            Return PCD.App?.RegistryValueExists(section, entry)
        Catch ex As Exception
        End Try
        Return False
    End Function

    ''' <summary> Set value in Registry </summary>
    Public Function SetPcdRegValue(section As String, entry As String, value As Object, dType As Type) As Object
        Try
            If PCD.App Is Nothing Then Return Nothing
            ' Select Case True runs the first Case whose condition is true.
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
            Return GetPcdRegValue(section, entry, value)
        Catch ex As Exception
            WriteErrorMessage(ex, True)
        End Try
        Return Nothing
    End Function

    '''<summary>If not exists setting use TempComp = 0 - use only Classic or ScanMaster</summary>
    Public Sub Reg_SetTempComp(ByVal useTC As Integer)
        Try
            If PCD.App Is Nothing Then Return
            Dim pcdVersionYear As Integer

            If TryGetPcdVersionYear(pcdVersionYear) AndAlso pcdVersionYear > 2021 Then
                ' TryGetPcdVersionYear only checks four characters, so a version string of four or
                ' five characters throws here and ends in the Catch.
                Dim currentPCDversion As String = Pcd_Settings.PcdVersion.Substring(startIndex:=0, length:=6)

                SetJsonValue(currentPCDversion, 0, "USER_TempComp", "TempComp", useTC.ToString())
                ' The requested value is the read-back default, so a failed read keeps it. A
                ' non-numeric stored value throws in Convert.ToInt32.
                Pcd_Settings.TempComp = Convert.ToInt32(GetJsonValue(currentPCDversion, 0, "USER_TempComp", "TempComp", useTC.ToString()))
                AppSettings.AppGeneral.TempComp = Convert.ToBoolean(Pcd_Settings.TempComp)
                ' Any non-zero useTC gives 3 and zero gives 0; for example, useTC = 1 writes
                ' TempCompAutomatic = 3.
                Dim tcAutomatic As Integer = If(useTC <> 0, 3, 0)
                SetJsonValue(currentPCDversion, 0, "USER_TempComp", "TempCompAutomatic", tcAutomatic.ToString())
            ElseIf PCD.App.RegistryValueExists("USER_TempComp", "TempComp") Then
                If Not PCD.App.GetRegistryString("USER_TempComp", "TempComp", 1).Equals(Pcd_Settings.TempComp) Then
                    PCD.App.WriteRegistryString("USER_TempComp", "TempComp", useTC, True)
                End If
                Dim tcAutomatic As Integer = If(useTC <> 0, 3, 0)
                If PCD.App.GetRegistryString("USER_TempComp", "TempCompAutomatic", 3) <> tcAutomatic Then
                    PCD.App.WriteRegistryString("USER_TempComp", "TempCompAutomatic", tcAutomatic, True)
                End If
            End If
        Catch ex As Exception
            WriteErrorMessage(ex, True)
        End Try
    End Sub

    ''' <summary>
    ''' Chooses the user list when the raw user JSON text contains the entry name anywhere, else the
    ''' default list. It then takes the first item matching section and entry, ignoring case. User
    ''' items give DefaultValues(0) and default items give OriginalValue. Because the check is a
    ''' plain substring search, "TempComp" matches a user file that holds only "TempCompAutomatic";
    ''' the lookup then finds no item and goes to the registry without trying the default list.
    ''' </summary>
    Private Function JsonSetting(jsonUser As String, jsonDefault As String, oUser As List(Of PcdSet), oDefault As List(Of PcdSet), section As String, entry As String, defVal As Object) As String
        Try
            Dim isUser As Boolean = False
            Dim pcdSets As List(Of PcdSet) = Nothing

            If jsonUser.Contains(entry) Then
                pcdSets = oUser
                isUser = True
            ElseIf jsonDefault.Contains(entry) Then
                pcdSets = oDefault
            End If

            If pcdSets IsNot Nothing Then
                Dim existSetting = pcdSets.Where(Function(x) x.Section.Equals(section, StringComparison.OrdinalIgnoreCase) AndAlso x.Entry.Equals(entry, StringComparison.OrdinalIgnoreCase)).FirstOrDefault()
                If existSetting IsNot Nothing Then
                    Dim value As String = String.Empty
                    If isUser = True Then
                        value = existSetting.DefaultValues(0)
                    Else
                        value = existSetting.OriginalValue
                    End If

                    ' An empty value, a missing item or an exception all fall through to the
                    ' registry read below.
                    If Not String.IsNullOrEmpty(value) Then Return value
                End If
            End If
        Catch ex As Exception
        End Try

        ' Returns Nothing when there is no application connection.
        Return PCD.App?.GetRegistryString(section, entry, CStr(defVal))
    End Function

    ''' <summary>
    ''' Builds both JSON paths from the application's version string. If either file is missing, it
    ''' runs PcdRegistrySettings, whose returned object is not stored; only its LastUsed.ProbeID
    ''' write remains. Execution then continues, so ReadAllText throws for the missing file and the
    ''' Catch handles it. The return value is always False.
    ''' </summary>
    Private Function GetPcdSetting() As Boolean
        Try
            Dim versionPCD As String = PCD.App.VersionString
            Dim userJsonPath As String = IO.Path.Combine(path1:=LoclPath, path2:="Hexagon\PC-DMIS\" & versionPCD & "\UserSettings.json")
            Dim defaultJsonPath As String = IO.Path.Combine(path1:=DataPath, path2:="Hexagon\PC-DMIS\" & versionPCD & "\DefaultSettings.json")
            If Not IO.File.Exists(userJsonPath) OrElse Not IO.File.Exists(defaultJsonPath) Then
                PcdRegistrySettings()
            End If

            Dim jsonUser As String = IO.File.ReadAllText(userJsonPath)
            Dim pcdSetUser As List(Of PcdSet) = JsonConvert.DeserializeObject(Of List(Of PcdSet))(jsonUser)
            Dim jsonDefault As String = IO.File.ReadAllText(defaultJsonPath)
            Dim pcdSetDefault As List(Of PcdSet) = JsonConvert.DeserializeObject(Of List(Of PcdSet))(jsonDefault)

            ' The string results are converted implicitly to each property's type. A value that
            ' cannot be converted throws, and the remaining assignments are skipped.
            Pcd_Settings.AlignmentsPath = JsonSetting(jsonUser, jsonDefault, pcdSetUser, pcdSetDefault, "Option", "RecallAlignUserSearchDirectory", Nothing)
            Pcd_Settings.RotabMode = JsonSetting(jsonUser, jsonDefault, pcdSetUser, pcdSetDefault, "Option", "RotabMode", 0)
            Pcd_Settings.TempCompV2 = JsonSetting(jsonUser, jsonDefault, pcdSetUser, pcdSetDefault, "Option", "UseTemperatureCompensationV2", False)
            Pcd_Settings.PointDensity = JsonSetting(jsonUser, jsonDefault, pcdSetUser, pcdSetDefault, "USER_ANALOG_PROBING", "ScanPointDensity", 4)
            Pcd_Settings.UnloadProbe = JsonSetting(jsonUser, jsonDefault, pcdSetUser, pcdSetDefault, "USER_Option", "ProbeFileUsedToForceUnloadWithNoPickup", Nothing)
            Pcd_Settings.ProbeHeadOrientation = JsonSetting(jsonUser, jsonDefault, pcdSetUser, pcdSetDefault, "USER_Option", "Dph9_m90180", "YPLUS")
            Pcd_Settings.UseTempComp = JsonSetting(jsonUser, jsonDefault, pcdSetUser, pcdSetDefault, "USER_TempComp", "TempComp", 0)
            Pcd_Settings.LeitzCirScan = JsonSetting(jsonUser, jsonDefault, pcdSetUser, pcdSetDefault, "LEITZ", "PMMNewScanCircle", False)
            Pcd_Settings.CtsServerID = JsonSetting(jsonUser, jsonDefault, pcdSetUser, pcdSetDefault, "Iplusplus", "CTSServer", 0)
            LastUsed.ProbeID = JsonSetting(jsonUser, jsonDefault, pcdSetUser, pcdSetDefault, "USER_Option", "LastProbeFile", Nothing)
        Catch ex As Exception
            WriteErrorMessage(ex, True)
        End Try
        Return False
    End Function

    ''' <summary>
    ''' Only the first six characters of the version select the settings handler. A shorter string
    ''' throws, and the blank result then sends GetOriginalPcdSettings to the registry path.
    ''' </summary>
    Private Function PcdJsonSettings(ByVal pcdVersion As String) As ClsPcdSettings
        Try
            Dim currentPCDversion As String = pcdVersion.Substring(startIndex:=0, length:=6)
            Dim pcdSet As New ClsPcdSettings

            pcdSet.AlignmentsPath = GetJsonValue(currentPCDversion, 1, "Option", "RecallAlignUserSearchDirectory", String.Empty)
            pcdSet.Environment = GetJsonValue(currentPCDversion, 1, "Environment", "DefaultEnvironment", String.Empty)

            pcdSet.ProbesPath = GetJsonValue(currentPCDversion, 2, "USER_Option", "LoadProbeUserSearchDirectory", String.Empty)
            ' GetJsonValue takes and returns strings, so 146 is passed as "146" and converted
            ' implicitly on assignment.
            pcdSet.SearchOrder = GetJsonValue(currentPCDversion, 1, "Option", "SearchOrder", 146)
            pcdSet.RotabMode = GetJsonValue(currentPCDversion, 1, "Option", "RotabMode", 0)
            pcdSet.TempCompV2 = GetJsonValue(currentPCDversion, 1, "Option", "UseTemperatureCompensationV2", False)

            pcdSet.PointDensity = GetJsonValue(currentPCDversion, 0, "USER_ANALOG_PROBING", "ScanPointDensity", 10)

            pcdSet.UnloadProbe = GetJsonValue(currentPCDversion, 2, "USER_Option", "ProbeFileUsedToForceUnloadWithNoPickup", String.Empty)
            pcdSet.ProbeHeadOrientation = GetJsonValue(currentPCDversion, 2, "USER_Option", "Dph9_m90180", "YPLUS")
            pcdSet.UseTempComp = GetJsonValue(currentPCDversion, 2, "USER_TempComp", "TempComp", 1)

            pcdSet.LeitzCirScan = GetJsonValue(currentPCDversion, 2, "LEITZ", "PMMNewScanCircle", True)
            pcdSet.CtsServerID = GetJsonValue(currentPCDversion, 1, "Iplusplus", "CTSServer", 0)

            ' Creates LastUsed on first use from the saved tip settings, so the ProbeID assignment
            ' below and the debug log in GetOriginalPcdSettings have an object to work on.
            If LastUsed Is Nothing Then
                LastUsed = New ClsLastUsed() With {.Tip1 = My.Settings.LastTip1, .Tip2 = My.Settings.LastTip2, .MpTip1 = My.Settings.MPTip1, .MpTip2 = My.Settings.MPTip2, .MpTip3 = My.Settings.MPTip3, .MpTip4 = My.Settings.MPTip4, .MpTip5 = My.Settings.MPTip5}
            End If
            LastUsed.ProbeID = GetJsonValue(currentPCDversion, 2, "USER_Option", "LastProbeFile", String.Empty)

            Return pcdSet
        Catch ex As Exception
            WriteErrorMessage(ex, True)
        End Try
        Return New ClsPcdSettings
    End Function

    ''' <summary> Get current settings from Json user-Default settings in ProgramData  </summary>
    Public Function GetJsonValue(pcdVers As String, category As Integer, section As String, entryName As String, defaultValue As String) As String
        Try
            Dim val As String = String.Empty
            'Get settings from User-Default Json
            Dim setHandler As New PcdmisSettings.SettingsHandler(pcdVers)
            Dim res = setHandler.GetValue(category, section, entryName, val)

            If res Then
                Return val
            Else
                Return defaultValue
            End If
        Catch ex As Exception
            WriteErrorMessage(ex, True)
        End Try
        Return defaultValue
    End Function

    ''' <summary> Set value in Json User-Default settings in ProgramData  </summary>
    Private Function SetJsonValue(pcdVers As String, category As Integer, section As String, entryName As String, newValue As String) As String
        Try
            Dim setHandler As New PcdmisSettings.SettingsHandler(pcdVers)
            Select Case category
                Case 0
                    setHandler.SetValue(2, section, entryName, newValue)
                Case 1
                    setHandler.SetValue(1, section, entryName, newValue)
            End Select

            Return newValue
        Catch ex As Exception
            WriteErrorMessage(ex, True)
        End Try
        Return Nothing
    End Function

End Module
''' <summary>
''' Immutable row for the references listing; Version and Publisher may be Nothing.
''' </summary>
Public Class ReferenceAssemblyInfo
    Public ReadOnly Property Name As String
    Public ReadOnly Property Version As String
    Public ReadOnly Property Publisher As String

    Public Sub New(ByVal name As String, Optional ByVal version As String = Nothing, Optional ByVal publisher As String = Nothing)
        Me.Name = name
        Me.Version = version
        Me.Publisher = publisher
    End Sub
End Class
Module WriteReferences
    ''' <summary>
    ''' Because of this attribute, calls to UpdateReferencesFile are left out of builds without the
    ''' DEBUG symbol.
    ''' </summary>
    <Conditional("DEBUG")>
    Public Sub UpdateReferencesFile()
        Try
            ' DLLs whose publisher starts with one of these prefixes, ignoring case, are left out
            ' of the listing.
            Dim includes As String() = {"Hexagon", "Microsoft"}

            Dim referenceFiles = Directory.GetFiles(Application.StartupPath, "*.dll")
            ' The query is lazy, so each DLL is inspected only when the For Each below enumerates
            ' it, after the output file is open. An exception for one file skips only that file.
            Dim referenceInfos = referenceFiles.Select(Function(dllPath)
                                                           Try
                                                               Dim fi = FileVersionInfo.GetVersionInfo(dllPath)
                                                               Dim assemblyPublisher As String = fi.CompanyName
                                                               Dim assemblyVersion As String = fi.FileVersion
                                                               ' When the file version resource is empty, the
                                                               ' assembly version from metadata is used. A DLL
                                                               ' without managed metadata throws here and is
                                                               ' skipped through the Catch.
                                                               If String.IsNullOrEmpty(assemblyVersion) Then
                                                                   Dim an = AssemblyName.GetAssemblyName(dllPath)
                                                                   assemblyVersion = an.Version?.ToString()
                                                               End If
                                                               ' A DLL with a blank publisher is also skipped.
                                                               If String.IsNullOrWhiteSpace(assemblyPublisher) OrElse
                                                                  includes.Any(Function(item) assemblyPublisher.StartsWith(item, StringComparison.OrdinalIgnoreCase)) Then Return Nothing
                                                               Dim asmName = Path.GetFileNameWithoutExtension(dllPath)
                                                               Return New ReferenceAssemblyInfo(asmName, assemblyVersion, assemblyPublisher)
                                                           Catch
                                                               Return Nothing
                                                           End Try
                                                       End Function) _
                                                       .Where(Function(r) r IsNot Nothing) _
                                                       .OrderBy(Function(r) r.Name)

            Dim projectDocsPath As String = GetProjectDocsPath()
            ' When the parent chain runs out, no docs folder is found and nothing is written.
            If projectDocsPath Is Nothing Then Exit Sub
            Dim referencesTextFilePath As String = Path.Combine(projectDocsPath, "References.txt")

            Dim productName As String = Application.ProductName
            Dim frameworkDescription As String = RuntimeInformation.FrameworkDescription

            ' False overwrites References.txt on each run instead of appending.
            Using writer = New StreamWriter(referencesTextFilePath, False)
                writer.WriteLine($"Reference Assemblies for {productName} {AppVersion} ({frameworkDescription})")
                writer.WriteLine(New String("-"c, 95))
                ' Name is left-aligned in 40 characters and version in 15. Longer values are not
                ' cut, so they push the following columns to the right.
                writer.WriteLine($"{"Name",-40} | {"File Version",-15} | Publisher")
                writer.WriteLine(New String("-"c, 95))

                For Each info In referenceInfos
                    writer.WriteLine($"{info.Name,-40} | {info.Version,-15} | {info.Publisher}")
                Next
            End Using
        Catch ex As Exception

        End Try
    End Sub

    Private Function GetProjectDocsPath() As String
        Dim projectDocsPath = Nothing

        Dim startupPath As String = System.AppDomain.CurrentDomain.BaseDirectory
        ' Climbs several parent levels from the base directory. Any missing level makes the whole
        ' result Nothing.
        Dim baseBinPath As String = Directory.GetParent(startupPath)?.Parent?.Parent?.Parent?.FullName
        If baseBinPath IsNot Nothing Then
            projectDocsPath = Path.Combine(baseBinPath, ".Docs")
            ' Creates the folder on demand, so the caller can write into it straight away.
            If Not Directory.Exists(projectDocsPath) Then
                Directory.CreateDirectory(projectDocsPath)
            End If
        End If
        Return projectDocsPath
    End Function

End Module
