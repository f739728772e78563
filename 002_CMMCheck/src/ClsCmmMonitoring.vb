' Locates the monitoring application's executable and derives its shared-documents folders from a
' hard-coded vendor and product name. Only the constructor taking True runs the lookup. The
' parameterless constructor leaves every path unset and Available False. The lookup checks a
' per-user registry value first, then a fixed folder under Program Files (x86), and gives Nothing
' when neither points to an existing file.
Imports Microsoft.Win32

Public Class ClsCmmMonitoring
    Public Property Vendor As String
    Public Property ExeName As String
    Public Property ExePath As String
    Public Property WorkingPath As String
    Public Property ArtefactPath As String
    Public Property SettingsFile As String
    Public Property Available As Boolean = False

    Public Sub New()

    End Sub

    Public Sub New(getInfos As Boolean)
        If getInfos Then
            GetCmmMonitoringInfos()
        End If
    End Sub

    Private Sub GetCmmMonitoringInfos()
        Vendor = "Eumetron"
        ExeName = "CMM Monitoring"
        ' Vendor and ExeName must be assigned first because CmmMonitoringPath builds both the
        ' registry key and the fallback path from them. In VB a Nothing string compares equal to
        ' String.Empty, so a failed lookup leaves Available False.
        ExePath = CmmMonitoringPath("ProgramPath")
        Available = ExePath <> String.Empty

        WorkingPath = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.CommonDocuments).ToString, $"{Vendor}\{ExeName}")
        ArtefactPath = IO.Path.Combine(WorkingPath, "Repository\Artifact")
        SettingsFile = IO.Path.Combine(WorkingPath, "Settingx.xml")
    End Sub

    Private Function CmmMonitoringPath(subKey As String) As String
        Try

            Dim keyPath As String = $"Software\{Vendor}\{ExeName}"
            Using key As RegistryKey = Registry.CurrentUser.OpenSubKey(keyPath, False)
                If key IsNot Nothing Then
                    For Each val As String In key.GetValueNames
                        If val = subKey Then
                            Dim checkFile As String = IO.Path.Combine(key.GetValue(subKey).ToString, $"{ExeName}.exe")
                            If IO.File.Exists(checkFile) Then Return checkFile
                        End If
                    Next
                End If
            End Using

            ' Reached when the key, the value or the file it names is missing, so an existing
            ' registry-based file always takes precedence over this folder.
            Dim checkFilePath As String = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ProgramFilesX86), $"{Vendor}\{ExeName}\{ExeName}.exe")
            If IO.File.Exists(checkFilePath) Then Return checkFilePath

        Catch ex As Exception
            WriteErrorMessage(ex, True)
        End Try

        Return Nothing
    End Function

End Class
