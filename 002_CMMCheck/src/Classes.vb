''' <summary>
''' Plain data classes describing probes and their tips, tip offsets, last-used tip selections,
''' routine run parameters, settings, message texts and individual settings entries. They hold no
''' logic beyond ToString overrides that build short display text, so code elsewhere fills and reads
''' the properties directly.
''' </summary>
Public Class ClsProbe
    Public Property ID As String
    ''' <summary>
    ''' Tips starts as an empty list on each new probe, so callers can add tips without creating the
    ''' list first.
    ''' </summary>
    Public Property Tips As New List(Of Tip)
    Public Overrides Function ToString() As String
        ' A Nothing ID formats as an empty string rather than throwing.
        Return String.Format("{0}", ID)
    End Function
End Class
Public Class Tip
    Public Property ID As String
    Public Property Diam As Double
    Public Property Nick As String
    Public Overrides Function ToString() As String
        ' Diam is formatted with the current culture, so ID "T1", Diam 2.5 and Nick "A" gives "T1
        ' - 2.5 - A" or "T1 - 2,5 - A" depending on the culture.
        Return String.Format("{0} - {1} - {2}", ID, Diam, Nick)
    End Function
End Class
Public Class TipOffset
    Public Property X As Double
    Public Property Y As Double
    Public Property Z As Double
    ''' <summary>
    ''' I, J and K are stored alongside X, Y and Z but are left out of ToString.
    ''' </summary>
    Public Property I As Double
    Public Property J As Double
    Public Property K As Double
    Public Overrides Function ToString() As String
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
    ''' The run counter starts at 1 rather than 0.
    ''' </summary>
    Public Property CurRun As Integer = 1
    ''' <summary>
    ''' Unlike Tips, this list is not created by the class and stays Nothing until assigned.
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
    Public Property Environment As String
    Public Property SearchOrder As Integer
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
    ''' Each instance gets its own new five-element array, so indexes 0 to 4 hold empty strings
    ''' rather than Nothing.
    ''' </summary>
    Public Property DefaultValues As String() = {"", "", "", "", ""}
    Public Overrides Function ToString() As String
        ' The display shows OriginalValue, not DisplayValue.
        Return String.Format("{0} - {1} - {2}", Section, Entry, OriginalValue)
    End Function
End Class
