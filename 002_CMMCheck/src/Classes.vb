Public Class ClsProbe
    Public Property ID As String
    Public Property Tips As New List(Of Tip)
    Public Overrides Function ToString() As String
        Return String.Format("{0}", ID)
    End Function
End Class
Public Class Tip
    Public Property ID As String
    Public Property Diam As Double
    Public Property Nick As String
    Public Overrides Function ToString() As String
        Return String.Format("{0} - {1} - {2}", ID, Diam, Nick)
    End Function
End Class
Public Class TipOffset
    Public Property X As Double
    Public Property Y As Double
    Public Property Z As Double
    Public Property I As Double
    Public Property J As Double
    Public Property K As Double
    Public Overrides Function ToString() As String
        ' I, J and K are left out of the display text.
        Return String.Format("{0} - {1} - {2}", X, Y, Z)
    End Function
End Class

Public Class ClsLastUsed
    Public Property ProbeID As String
    Public Property Tip1 As String
    Public Property Tip2 As String
    Public Property MpTip1 As String
    Public Property MpTip2 As String
    Public Property MpTip3 As String
    Public Property MpTip4 As String
    Public Property MpTip5 As String
End Class
Public Class Measurement
    ''' <summary>
    ''' Run numbering starts at 1.
    ''' </summary>
    Public Property CurRun As Integer = 1
    ''' <summary>
    ''' Stays Nothing until assigned, unlike ClsProbe.Tips, which starts as an empty list.
    ''' </summary>
    Public Property RoutineParameter As List(Of RoutineParameter)
End Class
Public Class RoutineParameter
    Public Property FileName As String
    Public Property TestType As TestType
    Public Property SetTip As String
    Public Property ExtAlignment As String
    Public Property DCCMsg As String

    Public Overrides Function ToString() As String
        Return String.Format("{0} - {1} - {2}", TestType, SetTip, FileName)
    End Function
End Class
Public Class ClsPcdSettings
    Public Property UseTempComp As Integer
    Public Property AlignmentsPath As String
    Public Property ProbesPath As String
    Public Property RotabMode As Integer
    Public Property PointDensity As Double
    Public Property PcdVersion As String
    Public Property TempCompV2 As Boolean
    Public Property TempComp As Integer
    Public Property LeitzCirScan As Boolean
    Public Property ProbeHeadOrientation As String
    Public Property UnloadProbe As String
    Public Property CtsServerID As Integer
End Class
Public Class ClsPcdMsg
    Public Property LaterVers As String
    Public Property MoveWrist As String
    Public Property LoadProbe As String
    Public Property UndefProb As String
    Public Property PrgSaveAs As String
    Public Property CollisChk As String
    Public Property Befor2015 As String
End Class
Public Class PcdSet
    Public Property Section As String
    Public Property Entry As String
    Public Property SearchKey As String
    Public Property GuidEntry As String
    Public Property Description As String
    Public Property DisplayValue As String
    Public Property DataType As String
    Public Property AccessLevel As String
    Public Property Group As String
    Public Property IsEnabled As String
    Public Property Units As String
    Public Property OriginalValue As String
    Public Property MaxAllowedValue As String
    Public Property MinAllowedValue As String
    ''' <summary>
    ''' Always five slots, never Nothing, unless replaced.
    ''' </summary>
    Public Property DefaultValues As String() = {"", "", "", "", ""}
    Public Overrides Function ToString() As String
        Return String.Format("{0} - {1} - {2}", Section, Entry, OriginalValue)
    End Function
End Class
Public Class ClsSpecificationCheck
    Public Property Vendor As String
    Public Property ExeName As String
    Public Property ExePath As String
    Public Property WorkingPath As String
    Public Property ArtefactPath As String
    Public Property SettingsFile As String
    Public Property Available As Boolean = False

    Private ReadOnly guid As String

    Sub New()
        Vendor = "AfM"
        ExeName = "SpecificationCheck"
        guid = "{D271A4ED-5112-40EB-8A15-AF7C3630D345}_is1"
        ' guid and ExeName must be set before this call because the lookup builds the key name and
        ' the exe file name from them.
        ExePath = SpecificationCheckPath()
        ' ExePath is Nothing whenever the key, the InstallLocation value or the exe file is
        ' missing, so Available is True only when the file existed at construction.
        Available = Not String.IsNullOrEmpty(ExePath)
        ' Built even when the application is not found. The path is only composed here; no folder
        ' is created.
        WorkingPath = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.CommonDocuments).ToString, $"{Vendor}\{ExeName}")
    End Sub

    Private Function SpecificationCheckPath() As String
        Try
            ' Get install location
            Dim regKey As String = String.Format("SOFTWARE\Microsoft\Windows\CurrentVersion\Uninstall\{0}", guid)
            ' Reads the 32-bit registry view without write access, so on 64-bit Windows the
            ' uninstall entry is looked up where 32-bit installers write it. A missing key gives
            ' Nothing rather than an error.
            Using key As Microsoft.Win32.RegistryKey = Microsoft.Win32.RegistryKey.OpenBaseKey(Microsoft.Win32.RegistryHive.LocalMachine, Microsoft.Win32.RegistryView.Registry32).OpenSubKey(regKey, False)
                If key IsNot Nothing Then
                    Dim objFromRegValue = key.GetValue("InstallLocation")
                    If objFromRegValue IsNot Nothing Then
                        Dim exeFile As String = IO.Path.Combine($"{objFromRegValue.ToString}", $"{ExeName}.exe")
                        ' An InstallLocation that points at a folder without the exe counts as not
                        ' installed.
                        If IO.File.Exists(exeFile) Then
                            Return exeFile
                        End If
                    End If
                End If
            End Using
        Catch ex As Exception
            ' After the error is written, execution falls through to Return Nothing, leaving
            ' Available False.
            WriteErrorMessage(ex, True)
        End Try

        Return Nothing
    End Function
End Class
