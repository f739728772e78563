' Locates the monitoring program's executable and derives its data folders. Passing True to the
' constructor sets Vendor and ExeName first, because CmmMonitoringPath builds both the registry
' key and the program-files fallback from them. Available is True only when an executable was
' found. WorkingPath lies under the common documents folder, and ArtefactPath and SettingsFile are
' combined from it, so they are filled even when the program is absent.
Imports System.IO
Imports Microsoft.Win32

Public Class ClsCmmMonitoring
    Public Property Vendor As String
    Public Property ExeName As String
    Public Property ExePath As String
    Public Property WorkingPath As String
    Public Property ArtefactPath As String
    Public Property SettingsFile As String
    Public Property Available As Boolean = False

    ''' <summary>
    ''' Leaves every path Nothing and Available False.
    ''' </summary>
    Public Sub New()
    End Sub

    Public Sub New(getInfos As Boolean)
        If getInfos Then GetCmmMonitoringInfos()
    End Sub

    Private Sub GetCmmMonitoringInfos()
        Me.Vendor = "Eltero"
        Me.ExeName = "CMM Monitoring"
        Me.ExePath = CmmMonitoringPath("ProgramPath")
        Me.Available = Not String.IsNullOrEmpty(Me.ExePath)
        Me.WorkingPath = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.CommonDocuments).ToString, $"{Me.Vendor}\{Me.ExeName}")
        Me.ArtefactPath = Path.Combine(Me.WorkingPath, "Repository\Artifact")
        Me.SettingsFile = Path.Combine(Me.WorkingPath, "Settingx.xml")
    End Sub

    Private Function CmmMonitoringPath(subKey As String) As String
        Dim foundPath As String

        Try
            Dim regKey As String = $"Software\{Me.Vendor}\{Me.ExeName}"
            ' Opened read-only under the current user; a missing key gives Nothing and control
            ' falls through to the program-files check.
            Using key As RegistryKey = Registry.CurrentUser.OpenSubKey(regKey, False)
                If key IsNot Nothing Then
                    For Each subkeyName As String In key.GetValueNames
                        If subkeyName = subKey Then
                            ' The registry value is taken as a folder and the executable name
                            ' appended; if that file does not exist the loop goes on.
                            foundPath = Path.Combine(key.GetValue(subKey).ToString, $"{Me.ExeName}.exe")
                            If File.Exists(foundPath) Then
                                Return foundPath
                            End If
                        End If
                    Next
                End If
            End Using

            foundPath = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ProgramFilesX86), $"{Me.Vendor}\{Me.ExeName}\{Me.ExeName}.exe")
            If File.Exists(foundPath) Then
                Return foundPath
            End If

        Catch ex As Exception
            ' Any exception is reported and the method returns Nothing, so Available stays False.
            WriteErrorMessage(ex, True)
        End Try


        Return Nothing
    End Function

End Class
