' Stand-in for PC-DMIS, the measuring host program that CMM Check drives through its automation
' objects (PCDLRN). PC-DMIS is not rebuilt here: this holds the state of one running stand-in per
' process (open part programs, probes, its registry-like settings) in a folder of its own.
'
' Home folder: the environment variable PCDMIS_STANDIN_HOME, else <LocalApplicationData>/PC-DMIS-StandIn.
'   Settings.ini   sections and entries as PC-DMIS keeps them, plus [StandIn] VersionString,
'                  BuildNumber, Language, DriverVersion, MachineName
'   Probes/*.PRB   one probe per file, one tip per line: ID;Diameter;Nickname
'   cancel         when this file exists, the next execution ends as cancelled (the operator's Cancel)
Namespace PCDLRN

    Public Module StandIn

        Public Property Running As Boolean
        Public Property Visible As Boolean
        Friend ReadOnly Events As New ApplicationObjectEvents
        Friend ReadOnly OpenParts As New List(Of PartProgram)
        Friend Property ActivePart As PartProgram

        Public ReadOnly Property Home As String
            Get
                Dim folder = Environment.GetEnvironmentVariable("PCDMIS_STANDIN_HOME")
                If String.IsNullOrEmpty(folder) Then folder = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData), "PC-DMIS-StandIn")
                Directory.CreateDirectory(folder)
                Return folder
            End Get
        End Property

        Private ReadOnly Property SettingsFile As String
            Get
                Return Path.Combine(Home, "Settings.ini")
            End Get
        End Property

        Private Function Defaults() As Dictionary(Of String, String)
            Return New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase) From {
                {"StandIn|VersionString", "2025.1"}, {"StandIn|BuildNumber", "1"}, {"StandIn|Language", "Eng"},
                {"StandIn|DriverVersion", "LEITZ"}, {"StandIn|MachineName", "CMM1"},
                {"USER_Option|LoadProbeUserSearchDirectory", Path.Combine(Home, "Probes")},
                {"Option|RecallAlignUserSearchDirectory", Path.Combine(Home, "Alignments")}}
        End Function

        Private Function ReadSettings() As Dictionary(Of String, String)
            Dim values As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
            If Not File.Exists(SettingsFile) Then Return values
            Dim section = ""
            For Each line In File.ReadAllLines(SettingsFile)
                Dim text = line.Trim()
                If text.StartsWith("[") AndAlso text.EndsWith("]") Then
                    section = text.Substring(1, text.Length - 2)
                ElseIf text.Contains("=") Then
                    Dim pos = text.IndexOf("="c)
                    values($"{section}|{text.Substring(0, pos).Trim()}") = text.Substring(pos + 1).Trim()
                End If
            Next
            Return values
        End Function

        ''' <summary>Nothing when neither the settings file nor the defaults hold the entry.</summary>
        Public Function GetSetting(section As String, entry As String) As String
            Dim value As String = Nothing
            If ReadSettings().TryGetValue($"{section}|{entry}", value) OrElse Defaults().TryGetValue($"{section}|{entry}", value) Then Return value
            Return Nothing
        End Function

        Public Sub SetSetting(section As String, entry As String, value As String)
            SyncLock SettingsFileLock
                Dim values = ReadSettings()
                values($"{section}|{entry}") = value
                Dim lines As New List(Of String)
                For Each group In values.GroupBy(Function(kv) kv.Key.Split("|"c)(0), StringComparer.OrdinalIgnoreCase)
                    lines.Add($"[{group.Key}]")
                    lines.AddRange(group.Select(Function(kv) $"{kv.Key.Split("|"c)(1)}={kv.Value}"))
                Next
                File.WriteAllLines(SettingsFile, lines)
            End SyncLock
        End Sub
        Private ReadOnly SettingsFileLock As New Object

        ''' <summary>Probes of the stand-in's probe folder (or of the folder given): name and tips.</summary>
        Public Function ReadProbes(Optional folder As String = Nothing) As List(Of KeyValuePair(Of String, List(Of String())))
            If String.IsNullOrEmpty(folder) Then folder = GetSetting("USER_Option", "LoadProbeUserSearchDirectory")
            Dim probes As New List(Of KeyValuePair(Of String, List(Of String())))
            If Not Directory.Exists(folder) Then Return probes
            For Each file In Directory.GetFiles(folder).Where(Function(f) Path.GetExtension(f).Equals(".PRB", StringComparison.OrdinalIgnoreCase)).OrderBy(Function(f) f)
                Dim tips = IO.File.ReadAllLines(file).Where(Function(l) l.Trim().Length > 0 AndAlso Not l.TrimStart().StartsWith("//")) _
                    .Select(Function(l) l.Split(";"c).Select(Function(p) p.Trim()).Concat({"", "", ""}).Take(3).ToArray()).ToList()
                probes.Add(New KeyValuePair(Of String, List(Of String()))(Path.GetFileNameWithoutExtension(file), tips))
            Next
            Return probes
        End Function

        Friend Function CancelRequested() As Boolean
            Dim marker = Path.Combine(Home, "cancel")
            If Not File.Exists(marker) Then Return False
            File.Delete(marker)
            Return True
        End Function

        ''' <summary>PC-DMIS starts: it runs and shows its window.</summary>
        Public Function Start(showWindow As Boolean) As Application
            Running = True
            Visible = showWindow
            Return New Application
        End Function

        ''' <summary>PC-DMIS ends: its open part programs are closed without saving.</summary>
        Public Sub [Stop]()
            OpenParts.Clear()
            ActivePart = Nothing
            Running = False
        End Sub

    End Module

End Namespace

''' <summary>
''' Found before Microsoft.VisualBasic's GetObject, so the program's calls reach it unchanged.
''' GetObject(, "PCDLRN.Application") attaches to the running stand-in and fails as COM does when
''' none runs; GetObject("", "PCDLRN.Application") starts it when needed, as COM activation does.
''' </summary>
Public Module StandInActivation
    Public Function GetObject(Optional PathName As String = Nothing, Optional [Class] As String = Nothing) As Object
        If Not String.Equals([Class], "PCDLRN.Application", StringComparison.OrdinalIgnoreCase) Then Return Microsoft.VisualBasic.Interaction.GetObject(PathName, [Class])
        If PathName Is Nothing AndAlso Not PCDLRN.StandIn.Running Then Throw New Exception("Cannot create ActiveX component.")
        If Not PCDLRN.StandIn.Running Then Return PCDLRN.StandIn.Start(False)
        Return New PCDLRN.Application
    End Function
End Module
