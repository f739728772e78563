Imports CMM_Check.CustControl
Imports System.Threading
Imports TM = System.Windows.Forms.Timer
Imports Telerik.Windows.Zip
Imports System.Diagnostics.Eventing
Imports SWF = System.Windows.Forms
Imports System.Windows.Forms
Imports System.Drawing.Design
Imports PCDLRN
Imports CMM_Check.Classes
Imports DM = CMM_Check.My.Resources.DefaultMaterial
Imports FM = CMM_Check.My.Resources.ScopeMaterial
Imports System.Runtime.CompilerServices

Partial Public Class FrmFirst
    Inherits Form

    Sub New()

        ' App is assigned first, before the startup check runs and before any thread is started.
        App = New ClsApplication With {
                    .IsBeta = False
                }


        ' ZipRoutines runs only when a debugger is attached. Otherwise ThZipRoutines stays
        ' Nothing.
        If Debugger.IsAttached Then
            ' The name shows up in the debugger's thread list. The thread is a foreground thread,
            ' so the process stays alive until ZipRoutines returns unless End stops it first.
            ThZipRoutines = New Thread(AddressOf ZipRoutines) With {.Name = NameOf(ThZipRoutines)}
            ThZipRoutines.Start()
        End If

        ' On a failed check, End ends the process at once, so InitializeComponent never runs and
        ' none of the controls are created.
        If Not CheckOnStart() Then
            System.Windows.Forms.Application.Exit()
            End
        End If


        InitializeComponent()


    End Sub

    ''' <summary>
    ''' Runs in the constructor before InitializeComponent, so it touches no control and not the
    ''' FrmFirst default instance: folders, settings, artefacts and helper programs, then PC-DMIS.
    ''' False ends the program: no settings, or PC-DMIS runs but cannot be used (licence, version,
    ''' probes), as the old start ended it.
    ''' </summary>
    Private Function CheckOnStart() As Boolean
        Try
            IO.Directory.CreateDirectory(App.WorkingPath)

            ' Artefacts and results stay below the working folder unless other folders were chosen.
            If Not IO.Directory.Exists(My.Settings.ArtefactPath) Then My.Settings.ArtefactPath = IO.Path.Combine(App.WorkingPath, "Artefacts")
            If Not IO.Directory.Exists(My.Settings.OutputPath) Then My.Settings.OutputPath = IO.Path.Combine(App.WorkingPath, "Results")
            TempFolder = IO.Path.Combine(App.WorkingPath, "Results", "Temp")
            For Each folder In {My.Settings.ArtefactPath, My.Settings.OutputPath, TempFolder, App.MRPath}
                IO.Directory.CreateDirectory(folder)
            Next

            ' Settings: the JSON file, else the older XML converted into it, else the defaults.
            If Not IO.File.Exists(App.JsonSettingsFile) AndAlso IO.File.Exists(App.XmlSettingsFile) Then ConvertXmlToJson(App.XmlSettingsFile)
            AppSettings = JsonHandling.GetAppSettings(App.JsonSettingsFile)?.CmmCheck
            If AppSettings Is Nothing Then Return False

            LastUsed = New ClsLastUsed() With {.Tip1 = My.Settings.LastTip1, .Tip2 = My.Settings.LastTip2, .MpTip1 = My.Settings.MPTip1, .MpTip2 = My.Settings.MPTip2, .MpTip3 = My.Settings.MPTip3, .MpTip4 = My.Settings.MPTip4, .MpTip5 = My.Settings.MPTip5}
            App.Artefacts = JsonHandling.GetAllArtefacts(My.Settings.ArtefactPath)
            Artefact = JsonHandling.ReadJsonFile(Of RootArtefact)(GetLastUsedArtName()).Artefact

            ' The programs that a run and the settings may start.
            CmmMonitoring = New ClsCmmMonitoring(True)
            SpecificationCheck = New ClsSpecificationCheck
            ClearRoutinesOnShown = True

            ' Where PC-DMIS runs, it has to be usable; without it the window opens, measuring disabled.
            PcdIsRunning = RunningPCDMIS()
            If PcdIsRunning Then Return CanUsePcd()
            Return True
        Catch ex As Exception
            WriteErrorMessage(ex, True)
        End Try
        Return False
    End Function

    Private Sub FrmFirst_Load(sender As Object, e As EventArgs) Handles Me.Load
        Try
            ' Window size and position of the last run, when they still fit the screen.
            If CanUseWindowSettings(My.Settings.MeLocation, My.Settings.MeSize) Then
                StartPosition = FormStartPosition.Manual
                Size = My.Settings.MeSize
                Location = My.Settings.MeLocation
            End If
            Text = FormTitle()
            AddHandler tboxMpNom.KeyPress, AddressOf EingabeFilter

            ' Each language item stands for the language file of its name; items without a file are not offered.
            languageByMenuName = New Dictionary(Of String, String) From {
                {"MenuGerman", "German"}, {"MenuEnglish", "English"}, {"MenuChineseSimplified", "Chinese Simplified"},
                {"MenuTraditionalChinese", "Traditional Chinese"}, {"MenuCzech", "Czech"}, {"MenuDutch", "Dutch"},
                {"MenuFrench", "French"}, {"MenuHungarian", "Hungarian"}, {"MenuItalian", "Italian"},
                {"MenuJapanese", "Japanese"}, {"MenuKorean", "Korean"}, {"MenuPolish", "Polish"},
                {"MenuPortuguese", "Portuguese"}, {"MenuRussian", "Russian"}, {"MenuSpanish", "Spanish"},
                {"MenuSwedish", "Swedish"}, {"MenuTurkish", "Turkish"}}
            languageMenuMap = New Dictionary(Of String, ToolStripMenuItem)
            For Each item As ToolStripMenuItem In SpracheMenu.DropDownItems
                languageMenuMap(languageByMenuName(item.Name)) = item
                item.Visible = IO.File.Exists(IO.Path.Combine(System.Windows.Forms.Application.StartupPath, "Language", languageByMenuName(item.Name) & ".dll"))
                AddHandler item.Click, AddressOf MenuLanguage_Click
            Next

            SpracheLaden(AppSettings.AppGeneral.LanguageName)
            RecolorThemes(Me, My.Settings.ThemeLight)

            NoGaugeList = GetNoGaugeSelectionCheckBoxes().ToList()
            TogSphRight.Checked = My.Settings.IOMSphRight

            ' The type lists its artefacts, and the chosen artefact is loaded.
            CbArtType.Items.AddRange(App.AllOptions.ToArray())
            CbArtType.SelectedItem = AppSettings.AppGeneral.UsedArtefact.Type

            ' Tests; the handlers also run for the boxes that keep the designer state, so their layout applies.
            lastIndex = AppSettings.AppGeneral.ArtefactPos
            With AppSettings.AppGeneral.UsePart
                ChUseP.Checked = .P
                ChUseTHP.Checked = .Thp
                ChUseRONtSingle.Checked = .RONtP
                ChUseRONtScan.Checked = .RONtS
                ChZeroFirst.Checked = .ZeroFirst
                ChRTFull.Checked = .RtFull
                ChUseToolCh.Checked = .TCh
                ChUseMP.Checked = .MP
                If Not .MP Then ChUseMP_CheckedChanged(ChUseMP, EventArgs.Empty)
                ChUseGauge.Checked = .Gauge
                If Not .Gauge Then ChUseGauge_CheckedChanged(ChUseGauge, EventArgs.Empty)
                ChUseRT.Checked = .RT AndAlso CanUseRT()
                .RT = ChUseRT.Checked
            End With
            If Not ChUseMP.Checked AndAlso Not ChUseRT.Checked Then
                RemoveRtOrientationItemIfPresent()
                cbxArtOrientation.SelectedIndex = If(lastIndex < cbxArtOrientation.Items.Count, lastIndex, -1)
            End If
            ChbSensorScan.Checked = AppSettings.AppGeneral.ScanSensor
            ChUseTempComp.Checked = AppSettings.AppGeneral.TempComp
            ChManAlign.Checked = AppSettings.AppGeneral.ManualAlignment
            ColorizeManCSYBox(ChManAlign)

            FillProbes()

            FirstFormLoaded = True
            ChManAlign.Text = ChManAlignText()
            ChangePicture()

            ' Type, serial number, firmware and size of the CMM from its controller, where set so.
            ThGetCurCmm = New Thread(Sub() CurrentCmm()) With {.IsBackground = True, .Name = NameOf(ThGetCurCmm)}
            ThGetCurCmm.Start()
        Catch ex As Exception
            WriteErrorMessage(ex, True)
        End Try
    End Sub

    Private Sub BeendenMenu_Click(sender As Object, e As EventArgs) Handles BeendenMenu.Click
        Close()
    End Sub



End Class
