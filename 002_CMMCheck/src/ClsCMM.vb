' Holds the application's fixed paths and option lists, and the settings and artefact model
' classes. Root wraps ClsAppSettings, which groups ClsAppGeneral, ClsAppGlobal and CMM, and
' RootArtefact wraps one ClsArtefact in the same way. Each class has a parameterless constructor,
' and most have a second constructor that fills the child objects directly.
Imports System.ComponentModel

Public Class ClsApplication
    Public Property PublicDocPath As String = Environment.GetFolderPath(Environment.SpecialFolder.CommonDocuments).ToString()

    ''' <summary>
    ''' Property initializers run in declaration order, so PublicDocPath must be set before this
    ''' line and WorkingPath before the lines below. For an assembly named CMMCheck this gives
    ''' "&lt;CommonDocuments&gt;\Hexagon\PC-DMIS CMMCheck\", with a trailing separator. The paths
    ''' are computed once, at construction, so later setting PublicDocPath does not change
    ''' WorkingPath or the file paths.
    ''' </summary>
    Public Property WorkingPath As String = IO.Path.Combine(PublicDocPath, "Hexagon\PC-DMIS " & My.Application.Info.AssemblyName & "\")

    Public Property XmlSettingsFile As String = IO.Path.Combine(WorkingPath, "CmmCheckSettings.xml")

    Public Property JsonSettingsFile As String = IO.Path.Combine(WorkingPath, "CmmCheckSettings.json")

    Public Property LogFile As String = IO.Path.Combine(WorkingPath, "CmmCheck.log")

    Public Property MRPath As String = IO.Path.Combine(WorkingPath, "Routines")

    Public Property IsBeta As Boolean

    Public Property ProductCode As Integer

    Public Property UsedCPU As String = "x64"

    Public Property AllOptions As New List(Of String)({"CMM-Check 2.0", "I.O.360 Check l", "I.O.360 Check m"})

    ''' <summary>
    ''' BindingList raises ListChanged when items are added, removed or replaced, so bound controls
    ''' can follow the collection.
    ''' </summary>
    Public Property Artefacts As New BindingList(Of ArtefactItem)

End Class

Public Class Root

    Public Property CmmCheck As ClsAppSettings

    ''' <summary>
    ''' With this constructor, CmmCheck stays Nothing until it is assigned.
    ''' </summary>
    Public Sub New()
    End Sub

    Public Sub New(clsAppSettings As ClsAppSettings)

        CmmCheck = clsAppSettings

    End Sub

End Class

Public Class ClsAppSettings

    Public Property AppGeneral As ClsAppGeneral

    Public Property AppGlobal As ClsAppGlobal

    Public Property CMM As CMM

    ''' <summary>
    ''' With this constructor, all three child objects stay Nothing. ClsAppGeneral, by contrast,
    ''' creates its UsePart and UsedArtefact at once.
    ''' </summary>
    Public Sub New()

    End Sub

    Public Sub New(appGeneral As ClsAppGeneral, appGlobal As ClsAppGlobal, cmm As CMM)

        Me.AppGeneral = appGeneral
        Me.AppGlobal = appGlobal
        Me.CMM = cmm

    End Sub

End Class

Public Class ClsAppGeneral

    Public Sub New()

    End Sub

    Public Property LanguageName As String = "English"

    Public Property ThemeLight As Boolean

    Public Property ArtefactPos As Integer

    Public Property MpSphereDiam As Double = 30

    Public Property WarnLimitExtAlign As Integer = 15

    Public Property MeasRepeats As Integer = 1

    Public Property TempComp As Boolean = True

    Public Property UseTempCompV2 As Boolean

    Public Property ManualAlignment As Boolean = True

    Public Property PcdAutoStart As Boolean

    Public Property PcdShutDown As Integer = 0

    Public Property PcdDelayTime As Integer = 5

    Public Property ScanSensor As Boolean = True

    Public Property AutoStartCmmMonitoring As Boolean

    Public Property PcdParsing As Boolean

    Public Property UsePart As New UsePart

    Public Property UsedArtefact As New UsedArtefact

End Class

Public Class UsePart

    Public Sub New()

    End Sub

    Public Property P As Boolean = True

    Public Property Thp As Boolean

    Public Property RONtP As Boolean

    Public Property RONtS As Boolean

    Public Property Gauge As Boolean

    Public Property ZeroFirst As Boolean = True

    Public Property MP As Boolean

    Public Property TCh As Boolean

    Public Property RT As Boolean

    Public Property RtFull As Boolean = True

End Class

Public Class ClsAppGlobal

    Public Sub New()

    End Sub

    Public Property Customer As String

    Public Property InspectPlace As String

    Public Property Inspector As String

End Class

Public Class UsedArtefact

    Public Sub New()

    End Sub

    Public Property Type As String

    Public Property Name As String

    Public Property SNo As String

    Public Overrides Function ToString() As String

        ' Interpolation turns a Nothing field into an empty string. For example, Type Nothing,
        ' Name "A" and SNo "1" give " - A - 1".
        Return $"{Type} - {Name} - {SNo}"

    End Function

End Class

Public Class RootArtefact

    Public Property Artefact As New ClsArtefact

    Public Sub New()
    End Sub

    ''' <summary>
    ''' The Artefact initializer runs first and is then overwritten here, so passing Nothing leaves
    ''' Artefact as Nothing.
    ''' </summary>
    Public Sub New(clsArtefact As ClsArtefact)
        Artefact = clsArtefact
    End Sub

End Class

Public Class ClsArtefact

    Public Sub New()

    End Sub

    ''' <summary>
    ''' Each argument replaces the instance its property initializer already created. A Nothing
    ''' argument therefore leaves that property as Nothing, not as an empty default object.
    ''' </summary>
    Public Sub New(sphere As Sphere, ring As Ring, sph1Rt As Sph1Rt, sph2Rt As Sph2Rt, gauge As Gauge)

        Me.Sphere = sphere

        Me.Ring = ring

        Me.Sph1Rt = sph1Rt

        Me.Sph2Rt = sph2Rt

        Me.Gauge = gauge

    End Sub

    Public Property Type As String

    Public Property Name As String = "New Name"

    Public Property SNo As String

    Public Property Sphere As New Sphere

    Public Property Ring As New Ring

    Public Property Sph1Rt As New Sph1Rt

    Public Property Sph2Rt As New Sph2Rt

    Public Property Gauge As New Gauge

    Public Overrides Function ToString() As String

        Return $"{Type} - {Name} - {SNo}"

    End Function


End Class
