' Holds the program-wide shared state as module-level fields. That state includes the PCDLRN
' automation objects, version and licence data taken from the executable's file version, and the
' current settings and artefact objects that other modules read and replace, such as the Artefact
' used when filling the gauge grid.
Imports System.IO
Imports System.Linq.Expressions
Imports System.Net.WebRequestMethods
Imports CMM_Check.JsonHandling
Imports Engine_PCDLRN
Imports Engine_PCDLRN.License
Imports PCDLRN

Friend Module MdlDeclarations

    Public PCD As New PCD_  ' PCDMIS Object
    ''' <summary>
    ''' Groups the handles to the running automation application, its part program, probe, tip,
    ''' command and feature objects, together with an online flag.
    ''' </summary>
    Public Structure PCD_
        Dim App As PCDLRN.Application
        Dim Part As PCDLRN.PartProgram
        Dim Parts As PCDLRN.PartPrograms
        Dim Probes As PCDLRN.Probes
        Dim Probe As PCDLRN.probe
        Dim Tips As PCDLRN.Tips
        Dim Tip As PCDLRN.Tip
        Dim Cmds As PCDLRN.Commands
        Dim Cmd As PCDLRN.Command
        Dim Feature As PCDLRN.FeatCmd

        Dim IsOnline As Boolean
    End Structure

    ''' <summary>
    ''' The executable's file version is read once, when the module is first used.
    ''' </summary>
    Private ReadOnly FileInfo As FileVersionInfo = FileVersionInfo.GetVersionInfo(System.Windows.Forms.Application.ExecutablePath)
    Public LicenseValid As New LicenseInfos
    Public LicenseVersion As Integer = FileVersionInfo.GetVersionInfo(System.Windows.Forms.Application.ExecutablePath).FileMajorPart
    Public SupportedVersion As String = "2023.2"
    ' AppVersion
    Public AppVersion As String = FileInfo.FileMinorPart & "." & FileInfo.FileBuildPart & "." & FileInfo.FilePrivatePart
    Public AppInformations As MSGBoxComments_ApplicationInformations = New MSGBoxComments_ApplicationInformations
    Public PcdVersion As String
    Public GaugeLenList As List(Of Integer)
    Public ResultsFileCount As Integer

    Public OutputFileName As String
    Public DebugMode As Boolean
    Public App As ClsApplication
    Public Dmis As New ClsPCDMIS
    Public CmmMonitoring As ClsCmmMonitoring
    Public SpecificationCheck As ClsSpecificationCheck
    Public PcdMsg As ClsPcdMsg
    Public LastUsed As ClsLastUsed
    Public Artefact As ClsArtefact
    Public AppSettings As ClsAppSettings
    Public Pcd_Settings As New ClsPcdSettings
    Public AllProbes As New List(Of ClsProbe)

End Module
