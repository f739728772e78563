''' <summary>
''' Holds the PC-DMIS settings as plain properties. MdlRegistry fills them from the registry or from
''' JSON, and Reg_OriRead writes most of them to the log in debug mode.
''' </summary>
Public Class ClsPcdSettings
    Public Property AlignmentsPath As String
    Public Property ProbesPath As String
    Public Property RotabMode As Integer
    Public Property TempComp As Integer
    Public Property TempCompV2 As Boolean
    Public Property UseTempComp As Integer
    Public Property PointDensity As Double
    Public Property PcdVersion As String
    Public Property UnloadProbe As String
    Public Property ProbeHeadOrientation As String
    Public Property LeitzCirScan As Boolean
    Public Property CtsServerID As Integer
End Class
