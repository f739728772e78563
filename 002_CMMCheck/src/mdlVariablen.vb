''' <summary>
''' Holds the program's shared state as module-level fields, so code anywhere in the project reads
''' and writes the same values without passing them around. The state covers PCDLRN automation
''' handles, application and artefact settings, probe and tip lists, machine and specification
''' parameters, and output file names. Most groups are Structures, which are value types: writing
''' through the module field, such as AppSettings.CurRun, changes the shared value, but assigning
''' the field to a local variable and editing that local leaves the shared copy unchanged.
''' </summary>
Module mdlVariablen

    ''' <summary>
    ''' Only references to PCDLRN objects are stored here, so a copy of this structure still points
    ''' at the same application, program and command objects, and every field is Nothing until code
    ''' assigns it.
    ''' </summary>
    Public Structure PCD_
        Public App As PCDLRN.Application
        Public Part As PCDLRN.PartProgram
        Public Parts As PCDLRN.PartPrograms
        Public Probes As PCDLRN.Probes
        Public Probe As PCDLRN.probe
        Public Tips As PCDLRN.Tips
        Public Tip As PCDLRN.Tip
        Public Cmds As PCDLRN.Commands
        Public Cmd As PCDLRN.Command
        Public Feature As PCDLRN.FeatCmd
    End Structure
    ''' <summary>
    ''' The one shared instance of the automation handles, reached as PCD.App, PCD.Part and so on.
    ''' </summary>
    Public PCD As PCD_

    Public LicenseValid As Engine_PCDLRN.License.LicenseInfos
    Public VPRG As String
    Public MachineInterface As String
    Public PHTypeScan As Boolean
    Public RtOptAvailable As Boolean
    ''' <summary>
    ''' The only module field set where it is declared; every other field starts at its type's
    ''' default value.
    ''' </summary>
    Public SupportedVersion As String = "2018 R1"

    ' Declared Variables >>
    '<MessageTab>
    Public Structure PcdMsg_
        Public LaterVers As String
        Public MoveWrist As String
        Public LoadProbe As String
        Public UndefProb As String
        Public PrgSaveAs As String
        Public CollisChk As String
        Public Befor2015 As String
    End Structure
    Public PcdMsg As PcdMsg_

    '<ApplicationSettings>
    Public Structure AppSettings_
        Public IsBETAVersion As Boolean
        Public Path As String
        Public FolderAllUserSettings As String
        Public XmlSettingsFile As String
        Public PartProgramPath As String
        Public UsedCPU As String
        Public LanguageName As String
        Public ProductCode As Long
        Public LanguageFromPcd As Boolean
        Public ArtPosition As Integer
        Public UseP As Boolean
        Public UseTHP As Boolean
        Public UseRONtP As Boolean
        Public UseRONtS As Boolean
        Public UseMP As Boolean
        Public UseRTtest As Boolean
        Public UseRtFullCover As Boolean
        Public UseGauge As Boolean
        Public UseGaugeLen As String
        Public GaugeMaterial As String
        Public UseTempComp As Boolean
        Public ManAlignment As Boolean
        Public MeasZero As Boolean
        Public UseToolCh As Boolean
        Public MpNom As Double
        Public WarnLimitExtAlign As String
        ''' <summary>
        ''' Repeats, ShutDownAfterRuns and CurRun are all zero until assigned, and nothing in this
        ''' module keeps CurRun within either limit.
        ''' </summary>
        Public Repeats As Integer
        Public ShutDownAfterRuns As Integer
        Public CurRun As Integer
        Public DelayTime As Integer
        Public AutoStartCmmMonitoring As Boolean
    End Structure
    Public AppSettings As AppSettings_

    '<ArtefactSettings'>
    Public Structure ArtefactSettings_
        Public XmlArtefactFile As String
        Public ArtefactName As String
        Public ArtefactID As String
        Public SphID As String
        Public RingID As String
        Public SphRt1ID As String
        Public SphRt2ID As String
        Public SeID As String
        ''' <summary>
        ''' Calibration dates are kept as text, so any date comparison has to parse them first.
        ''' </summary>
        Public SphCalDate As String
        Public RingCalDate As String
        Public SphRt1CalDate As String
        Public SphRt2CalDate As String
        Public SeCalDate As String
        Public SphCalDia As Double
        Public RingCalDia As Double
        Public SphRt1CalDia As Double
        Public SphRt2CalDia As Double
        Public SphForm As Double
        Public RingForm As Double
        Public SphRt1Form As Double
        Public SphRt2Form As Double
        Public AlphaSph As Double
        Public AlphaRing As Double
        Public AlphaSphRt1 As Double
        Public AlphaSphRt2 As Double
        Public AlphaSE As Double
        Public StpCount As Integer
        Public AccListFolder As String
    End Structure
    Public ArtefactSettings As ArtefactSettings_
    ''' <summary>
    ''' Created empty here, unlike PcdProbes, ListProbes and PartProgramsParameter below, so items
    ''' can be added to it without creating it first.
    ''' </summary>
    Public ArtefactList As New List(Of String)

    '< PcdCmmSettings >
    Public Structure PcdSettings_
        Public OriUseTempComp As Integer
        Public OriAlignmentsPath As String
        Public OriProbesPath As String
        Public OriSubsPath As String
        Public OriRotabMode As Integer
        Public OriLeitzCirScan As Boolean
        Public OriPointDensity As String
        Public TempCompV2 As Boolean
        Public TempComp As Integer
        Public LeitzCirScan As Boolean
        Public MaxSpeedZ As String
        Public ProbeHeadOrientation As String
        Public UnloadPrb As String
        Public CtsServerID As Integer
        Public OriMathSettings As Integer
    End Structure
    Public PcdSettings As PcdSettings_

    ' < Probes >
    Public Structure LastProbe_
        Public useProbe As String
        Public lastID As String
        Public lastTip As String
        Public lastTip2 As String
        Public mpT1 As String
        Public mpT2 As String
        Public mpT3 As String
        Public mpT4 As String
        Public mpT5 As String
    End Structure
    Public LastProbe As LastProbe_
    ''' <summary>
    ''' Tips starts as Nothing in a new Probe, so a List must be assigned before tips are added.
    ''' </summary>
    Public Structure Probe
        Public ID As String
        Public Tips As List(Of String)
    End Structure
    ''' <summary>
    ''' Nothing until code assigns a List, so calling Add or For Each on it before that throws a
    ''' NullReferenceException.
    ''' </summary>
    Public PcdProbes As List(Of Probe)

    ' < List probes >
    Public Structure LstProbe
        Public lstID As String
        Public lstTips As List(Of String)
        Public lstNickName As List(Of String)
    End Structure
    ''' <summary>
    ''' Like PcdProbes, this must be created before it is first used.
    ''' </summary>
    Public ListProbes As List(Of LstProbe)

    ' Other Variables
    '<Measuremnt Parameter>
    Public Structure MeasParameterSettings_
        Public MoveSpd As Integer
        Public MeasSpd As Integer
        Public Prehit As Double
        Public ScnSpd As Double
        Public Density As Double
        Public ScnFlt As Integer
    End Structure
    Public MeasParSettings As MeasParameterSettings_

    '<GlobalSettings>
    Public Structure GlobalSettings_
        Public Customer As String
        Public TestLocation As String
        Public Tester As String
    End Structure
    Public GlobalSettings As GlobalSettings_

    '<BasicMaschineParameter>
    Public Structure CmmParameter_
        Public MaTyp As String
        Public MaSize As String
        Public MaSn As String
        Public MaSensorTyp As String
        Public MaSensorSn As String
        Public MaSenmation As Boolean
        Public MaSenmationSn As String
        Public MaDampingTyp As String
        Public MaFirmwareVers As String
        Public MaRtTyp As String
        Public MaRtSn As String
    End Structure
    Public CmmParam As CmmParameter_

    '<SpecParameterOpemerate>
    Public Structure SpecParameter_
        Public SpecDate As String
        Public SpecE0_A As Double
        Public SpecE0_K As Integer
        Public SpecE0 As String
        Public SpecR0 As Double
        Public SpecPftu As Double
        Public SpecPftm As Double
        Public SpecPstm As Double
        Public SpecPltm As Double
        Public SpecThp_F As Double
        Public SpecThp_T As Integer
        Public SpecThp As String
        Public SpecRont As Double
        Public SpecFr As Double
        Public SpecFt As Double
        Public SpecFa As Double
    End Structure
    Public SpecParam As SpecParameter_

    '<PartProgramParameter>
    Public Structure PartProgramParameter
        Public UsePP As String
        Public TestTyp As String
        Public SetTip As String
    End Structure
    ''' <summary>
    ''' Holds one entry per part program to run, with its test type and tip, and is Nothing until
    ''' assigned.
    ''' </summary>
    Public PartProgramsParameter As List(Of PartProgramParameter)


    '<GaugeLenParameter>
    Public GaugeLenList As New List(Of String)

    '<AutoModeParameter>
    Public ResultsFileCount As Integer
    Public OutputFileName As String
    Public LogFileName As String

    '<AppLog>
    Public DebugMode As Boolean

End Module
