' Determines which CMM controller interface is in use and records it on the shared CmmAttributes
' object from AppSettings.CMM, then can ask the controller itself for serial number, firmware and
' size. Three separate detectors read the active environment profile JSON, the driver version of
' the running part's active machine, and the startup log. Each returns an interface tag such as
' FDC, LEITZ or I++ and, as a side effect, writes a lower-case Controller name and sometimes
' clears GetCmmFromController. CurrentCmm then uses the Interface and Controller values on that
' object to pick a host and port from a fixed table, sends a CMMTYP request over TCP and parses
' the reply into the same object. All of these write to one shared instance, so the detector that
' runs last decides the Controller value CurrentCmm sees.
Imports System.IO
Imports Newtonsoft.Json.Linq
Imports System.Text.RegularExpressions

Module MdlEnvironment

  ''' <summary>
  ''' Retrieves the machine interface from the environment configuration by analyzing
  ''' ControllerName, DisplayController, and the active environment profile, and updates
  ''' the CMM attributes accordingly.
  ''' </summary>
  ''' <returns>Returns the machine interface identifier, or empty string if not detected.</returns>
  Public Function MachineInterfaceFromEnvironment() As String

    'read ControllerName from environment
    Dim cmmInterface As String = String.Empty
    ' These two are declared outside the Try so that the Finally block can log them even after an
    ' early return or an exception.
    Dim environmentControllerName As String = String.Empty
    Dim environmentDisplayController As String = String.Empty

    Dim cmm As CmmAttributes = AppSettings.CMM.CmmAttributes

    Try

      ' Every early Return inside the Try still runs the Finally block, so a debug log entry is
      ' written even when detection stops here.
      If PCD.App Is Nothing Then Return String.Empty

      Dim activeEnvironment As String = PCD.App.GetRegistryString("Environment", "DefaultEnvironment", String.Empty)

      If String.IsNullOrEmpty(activeEnvironment) Then Return String.Empty

      ' The profile file is named after the registry's default environment, for example "Lab"
      ' resolves to "Lab.json" in the "Environment Configurator" folder under the hidden system
      ' folder.
      Dim machineFilePath As String = Path.Combine(PCD.App.GetSystemHiddenFolder(True), "Environment Configurator", $"{activeEnvironment}.json")
      If Not File.Exists(machineFilePath) Then Return String.Empty

      Dim jsonContent As String
      ' FileShare.Read lets other readers keep the file open. If another process already holds it
      ' open for writing, the open throws, and the Catch turns that into an empty result.
      Using fileStream As New FileStream(machineFilePath, FileMode.Open, FileAccess.Read, FileShare.Read)
        Using reader As New StreamReader(fileStream)
          jsonContent = reader.ReadToEnd()
        End Using
      End Using

      If String.IsNullOrWhiteSpace(jsonContent) Then Return String.Empty

      ' Both searches walk every property at any depth of the JSON. Each takes the first value, in
      ' document order, whose name matches case-insensitively and that is not blank. A property
      ' present but holding only whitespace is skipped in favour of a later one.
      Dim jsonObject As JObject = JObject.Parse(jsonContent)
      'search for ControllerName and DisplayController in the JSON content
      environmentControllerName = If(jsonObject.Descendants().OfType(Of JProperty)().
                                  Where(Function(p) p.Name.Equals("ControllerName", StringComparison.OrdinalIgnoreCase)).
                                  Select(Function(p) p.Value?.ToString()).
                                  FirstOrDefault(Function(value) Not String.IsNullOrWhiteSpace(value)),
                                  String.Empty)

      environmentDisplayController = If(jsonObject.Descendants().OfType(Of JProperty)().
                                  Where(Function(p) p.Name.Equals("DisplayController", StringComparison.OrdinalIgnoreCase)).
                                  Select(Function(p) p.Value?.ToString()).
                                  FirstOrDefault(Function(value) Not String.IsNullOrWhiteSpace(value)),
                                  String.Empty)

      ' Offline wins over every controller prefix. A missing ControllerName, or a
      ' DisplayController of "Offline" in any case, forces OFFLINE even if the name would
      ' otherwise match FDC or Leitz.
      If String.IsNullOrWhiteSpace(environmentControllerName) OrElse environmentDisplayController?.Equals("Offline", StringComparison.OrdinalIgnoreCase) Then
        cmm.Controller = "offline"
        cmmInterface = "OFFLINE"
        Return cmmInterface
      End If

      ' The checks are prefix tests in a fixed order. For example, "FDC2" maps to FDC, but a name
      ' that only contains "Leitz" later in the string matches nothing.
      If environmentControllerName?.StartsWith("FDC", StringComparison.OrdinalIgnoreCase) Then
        cmm.Controller = "fdc"
        cmmInterface = "FDC"
        Return cmmInterface
      End If

      If environmentControllerName?.StartsWith("Leitz", StringComparison.OrdinalIgnoreCase) Then
        cmm.Controller = "leitz"
        cmmInterface = "LEITZ"
        Return cmmInterface
      End If

      If environmentControllerName?.StartsWith("IPlusPlus", StringComparison.OrdinalIgnoreCase) Then
        cmm.GetCmmFromController = False
        ' For I++, the DisplayController decides between the two I++ entries later used by
        ' GetConnectionConfig: "HexMF" gives hexmf, anything else gives iplusplus.
        cmm.Controller = If(environmentDisplayController?.Equals("HexMF", StringComparison.OrdinalIgnoreCase), "hexmf", "iplusplus")
        cmmInterface = "I++"
        Return cmmInterface
      End If

      ' For an unrecognised controller name, only Controller is updated from the display name.
      ' cmmInterface stays empty, so callers get an empty string back.
      If Not String.IsNullOrWhiteSpace(environmentDisplayController) Then
        cmm.Controller = environmentDisplayController.ToLowerInvariant()
      End If

    Catch ex As Exception
      WriteErrorMessage(ex, False)
    Finally
      ' This logging runs on every exit path, including the early returns and the exception path.
      ' On those paths it logs whatever values had been collected before leaving.
      If DebugMode Then WriteLogFile(New String() {
        $"Machine interface from environment: {cmmInterface}",
        $"ControllerName: {environmentControllerName}",
        $"DisplayController: {environmentDisplayController}",
        $"Controller from environment: {cmm.Controller}"},
        NameOf(MachineInterfaceFromEnvironment))
    End Try

    Return cmmInterface

  End Function


  ''' <summary>
  ''' MachineInterfaceFromDriverString checks the PC-DMIS PC.Part.ActiveMachine.DriverVersion Property for a deterministic
  ''' identification of the CMM
  ''' </summary>
  Public Function MachineInterfaceFromDriverString() As String

    Dim cmmInterface As String = String.Empty
    Dim DrvString As String = String.Empty
    Dim cmm As CmmAttributes = AppSettings.CMM.CmmAttributes

    Try
      'Best Way to get the CMM Type 
      '!!!!!! Only if a Part is being executed !!!!!!
      DrvString = PCD.Part?.ActiveMachine?.DriverVersion
      ' A non-empty driver string always returns here. If none of the three prefixes match, the
      ' result is empty and Controller is left unchanged.
      If Not String.IsNullOrEmpty(DrvString) Then
        If DrvString.StartsWith("LEITZ", StringComparison.OrdinalIgnoreCase) Then
          cmmInterface = "LEITZ"
          cmm.Controller = "leitz"
        ElseIf DrvString.StartsWith("FDC", StringComparison.OrdinalIgnoreCase) Then
          cmmInterface = "FDC"
          cmm.Controller = "fdc"
        ElseIf DrvString.StartsWith("IPL", StringComparison.OrdinalIgnoreCase) Then
          cmmInterface = "I++"
          cmm.Controller = "iplusplus"
          cmm.GetCmmFromController = False
        End If
        Return cmmInterface
      Else
        PCD.IsOnline = cmmInterface IsNot Nothing

        ' With no driver string, the part reference is refreshed from the application's active
        ' part program before the machine name is read.
        PCD.Part = PCD.App?.ActivePartProgram

        If String.IsNullOrEmpty(DrvString) AndAlso PCD.Part IsNot Nothing Then
          ' In this path the raw machine name is returned as the interface, with its original
          ' casing. Only the copy stored in Controller is lower-cased.
          Dim machineName As String = PCD.Part.ActiveMachine.Name
          cmm.Controller = machineName.ToLower
          Return machineName
        End If
      End If

    Catch ex As Exception
      WriteErrorMessage(ex, True)
    Finally
      If DebugMode Then WriteLogFile(New String() {
      $"Driver string: {DrvString}",
      $"Machine interface from driver string: {cmmInterface}",
      $"Controller from driver string: {cmm.Controller}"},
      NameOf(MachineInterfaceFromDriverString))
    End Try

    Return cmmInterface

  End Function

  ''' <summary>
  ''' Retrieves the machine interface from the StartupLog.txt file by searching for the
  ''' MachineInterfaceName tag and mapping the detected machine type to the appropriate
  ''' controller interface string.
  ''' </summary>
  ''' <returns>Returns the machine interface identifier, or empty string if not detected.</returns>
  Public Function GetMachineInterfaceFromLog() As String
    Try
      If PCD.App Is Nothing Then Return String.Empty

      ' Unlike the environment detector, this function sets Controller only when one of the three
      ' known names matches.
      Dim logFilePath As String = Path.Combine(PCD.App.GetSystemHiddenFolder(True), "StartupLog.txt")
      If Not File.Exists(logFilePath) Then Return String.Empty

      Dim startupLog As String
      Using fileStream As New FileStream(logFilePath, FileMode.Open, FileAccess.Read, FileShare.Read)
        Using reader As New StreamReader(fileStream)
          startupLog = reader.ReadToEnd()
        End Using
      End Using

      If String.IsNullOrWhiteSpace(startupLog) Then Return String.Empty

      ' The pattern captures the text between "MachineInterfaceName[" and the next "]". For
      ' example, "MachineInterfaceName[ Leitz ]" yields " Leitz ", which is trimmed and maps to
      ' LEITZ. Only the first occurrence in the log is used.
      Dim matchResult As Match =
        Regex.Match(startupLog, "MachineInterfaceName\[(?<name>[^\]]+)\]", RegexOptions.IgnoreCase)
      If Not matchResult.Success Then Return String.Empty

      Dim cmm As CmmAttributes = AppSettings.CMM.CmmAttributes
      Dim detectedMachine As String = matchResult.Groups("name").Value.Trim()

      If detectedMachine.Equals("FDC", StringComparison.OrdinalIgnoreCase) Then
        cmm.Controller = "fdc"
        Return "FDC"
      End If
      If detectedMachine.Equals("Leitz", StringComparison.OrdinalIgnoreCase) Then
        cmm.Controller = "leitz"
        Return "LEITZ"
      End If
      If detectedMachine.Equals("IPlusPlus", StringComparison.OrdinalIgnoreCase) Then
        cmm.GetCmmFromController = False
        ' The HexMF decision searches the entire log text for the load marker, not just the area
        ' near the matched tag.
        cmm.Controller = If(startupLog.IndexOf("HexMF dll loaded = TRUE", StringComparison.OrdinalIgnoreCase) >= 0, "hexmf", "iplusplus")
        Return "I++"
      End If

      ' Any other name is passed through as the interface without touching Controller.
      Return detectedMachine
    Catch ex As Exception
      WriteErrorMessage(ex, True)
    End Try
    Return String.Empty
  End Function

  ''' <summary>
  ''' Returns the shared attributes object in every case. The object is updated in place only when
  ''' the controller answers with a non-empty CMMTYP reply.
  ''' </summary>
  Public Function CurrentCmm() As CmmAttributes
    Dim s As String = Nothing
    Try

      If AppSettings.CMM.CmmAttributes.GetCmmFromController Then
        Dim Attr = AppSettings.CMM.CmmAttributes
        Dim networkAddress As String = Nothing
        Dim port As Integer = 0

        ' Get predefined configurations from the GetConnectionConfig function
        Dim predefined = GetConnectionConfig(Attr)
        If predefined IsNot Nothing Then
          ' The address in My.Settings overrides the table address when it is set. The port always
          ' comes from the table, so no table match means no connection attempt.
          networkAddress = If(String.IsNullOrEmpty(My.Settings.ControllerAddress), predefined.Value.Key, My.Settings.ControllerAddress)
          port = predefined.Value.Value
        End If

        If Not String.IsNullOrEmpty(networkAddress) Then
          Dim cmmConnection As New TcpIpConnect(networkAddress, port, "CMMTYP")
          ' Any connection error turns off further controller queries by clearing
          ' GetCmmFromController on the shared object, so later calls skip the TCP request.
          If cmmConnection.Error.Count <= 0 Then
            s = cmmConnection.Answer
          Else
            AppSettings.CMM.CmmAttributes.GetCmmFromController = False
          End If
        End If

        If DebugMode Then WriteLogFile(New String() {
                                         $"Machine interface: {Attr.Interface}",
                                         $"Current CMMTYP: {s}"},
                                         NameOf(CurrentCmm))

        If Not String.IsNullOrEmpty(s) Then
          ' The reply is split on spaces and commas with empty entries removed. Index 2 is stored
          ' as SNo and index 4 as Firmware. For example, a firmware token "V3.1" is stored as
          ' "3.1".
          Dim ss As String() = s.Split(New String() {" ", ","}, StringSplitOptions.RemoveEmptyEntries).ToArray
          If ss.Length > 0 Then
            If ss.Length > 2 Then
              Attr.SNo = ss(2)
            End If
            If ss.Length > 4 Then
              Attr.Firmware = ss(4)
            End If
            If Attr.Firmware.StartsWith("V"c) Then
              Attr.Firmware = Attr.Firmware.Substring(1)
            End If
            ' Size is read only for exactly 9 or 10 tokens. With 9 tokens, "a b c d e 1 2 3 f"
            ' gives Size "1-2-3"; with 10 tokens the three values are taken one position later.
            ' Any other count leaves Size unchanged.
            Select Case ss.Length
              Case 9
                Attr.Size = $"{ss(5)}-{ss(6)}-{ss(7)}"
              Case 10
                Attr.Size = $"{ss(6)}-{ss(7)}-{ss(8)}"
            End Select

            If DebugMode Then WriteLogFile(New String() {
                                         $"Machine SNo: {Attr.SNo}",
                                         $"Machine size: {Attr.Size}",
                                         $"Machine firmware: {Attr.Firmware}"},
                                         NameOf(CurrentCmm))
            Return Attr
          End If
        End If

      End If
    Catch ex As Exception
      WriteErrorMessage(ex, True)
    End Try
    Return AppSettings.CMM.CmmAttributes
  End Function

  ''' <summary>
  ''' Returns Nothing when no table entry fits. CurrentCmm then skips the TCP request.
  ''' </summary>
  Private Function GetConnectionConfig(cmmAtr As CmmAttributes) As KeyValuePair(Of String, Integer)?
    ' Normalize interface for case-insensitive comparisons
    Dim iface As String = cmmAtr.Interface.ToUpper()

    ' Best-match: special handling for I++ based on controller
    If iface = "I++" Then
      ' For I++, the table has no plain "I++" entry, so the controller name picks between the two
      ' suffixed entries.
      Dim desired As String = If(cmmAtr.Controller?.Equals("hexmf", StringComparison.OrdinalIgnoreCase), "I++ (HexMF)", "I++ (Standard)")
      Dim preferred = GetPredefinedConnectionConfigs().FirstOrDefault(Function(c) c.Item1 = desired)

      ' FirstOrDefault on a value tuple list returns a default tuple rather than Nothing.
      ' Comparing against that default is how "no match" is detected here.
      If Not preferred.Equals(Nothing) Then
        Return New KeyValuePair(Of String, Integer)(preferred.Item2, preferred.Item3)
      End If
    End If

    ' Fallback: existing behavior matching DisplayName == Interface
    Dim cmmCheck = GetPredefinedConnectionConfigs().FirstOrDefault(Function(c) c.Item1 = iface)
    ' Matching is exact against the upper-cased interface, so "leitz" becomes "LEITZ" and matches
    ' the first entry.
    If Not cmmCheck.Equals(Nothing) Then
      Return New KeyValuePair(Of String, Integer)(cmmCheck.Item2, cmmCheck.Item3)
    End If

    Return Nothing
  End Function

  ''' <summary>
  ''' Fixed lookup table of display name, host and port. GetConnectionConfig searches it by display
  ''' name, and the first entry with a matching name wins.
  ''' </summary>
  Public Function GetPredefinedConnectionConfigs() As List(Of (Name As String, Ip As String, Port As Integer))
    Dim configs As New List(Of ValueTuple(Of String, String, Integer))
    ' Add more configurations as needed
    configs.Add(("LEITZ", "192.9.200.10", 2003))
    configs.Add(("FDC", "100.0.0.1", 1235))
    configs.Add(("I++ (HexMF)", "127.0.0.1", 8333))
    configs.Add(("I++ (Standard)", "192.9.200.10", 2003))
    Return configs
  End Function

  ''' <summary>
  ''' Runs the synchronous log reader on a thread-pool thread. ConfigureAwait(False) keeps the
  ''' continuation from being marshalled back to the caller's synchronization context.
  ''' </summary>
  Public Async Function GetMachineInterfaceFromLogAsync() As Task(Of String)
    Return Await Task.Run(Function() GetMachineInterfaceFromLog()).ConfigureAwait(False)
  End Function

End Module
