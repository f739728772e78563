' Loads a user-interface translation from a text file in the Language folder beside the program
' and pushes its strings into the main form. SpracheLaden fills the public string lists by
' section, stores the language name in AppSettings and calls UebersetzungLaden, which calls
' SetMenuLanguageStrings, which calls SetToolTipText, so the whole form is relabelled in one
' chain. Every caption is taken by its zero-based position within a section, so the line order in
' a language file must match the indices used here. The license text functions and PCDLRNLanguage
' read the same lists or names later, on demand.
Imports System.IO
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports System.ComponentModel
Imports System.Linq
Imports Engine

Module MdlLanguage

    ''' <summary>
    ''' Each list holds the non-empty lines of one bracketed section of the language file, in file
    ''' order; callers read them by position, so they are empty until SpracheLaden has run.
    ''' </summary>
    Public Dim LngMenu As New List(Of String)
    Public Dim LngArtPos As New List(Of String)
    Public Dim LngSettings As New List(Of String)
    Public Dim LngSettingsGeneral As New List(Of String)
    Public Dim LngSettingsCMM As New List(Of String)
    Public Dim LngSensorTyp As New List(Of String)
    Public Dim LngDamping As New List(Of String)
    Public Dim LngRtTyp As New List(Of String)
    Public Dim LngSettingsSpec As New List(Of String)
    Public Dim LngSettingsArt As New List(Of String)
    Public Dim LngSettingsPCD As New List(Of String)
    Public Dim LngSettingsAdv As New List(Of String)
    Public Dim LngMeasParam As New List(Of String)
    Public Dim LngLicense As New List(Of String)
    Public Dim LngLicenseRequest As New List(Of String)
    Public Dim LngInfoAbout As New List(Of String)
    Public Dim LngCommentMsgBox As New List(Of String)
    Public Dim LngCommentPcdmis As New List(Of String)
    Public Dim LngToolTipText As New List(Of String)

    ''' <summary>
    ''' Shared result buffer of the three license text functions; a value their Select does not
    ''' match leaves the text from the previous call in place.
    ''' </summary>
    Private cUeber As String
    ''' <summary>
    ''' Section header last seen, brackets included; it lives at module level, so it outlives a
    ''' single call of SpracheLaden.
    ''' </summary>
    Private curSection As String = ""

    Sub SpracheLaden(language As String)
        Dim debug As Boolean = True
        ' Name of this method from the current stack frame, passed to GetFileContent as the caller
        ' label.
        Dim FunctionName As String = New Diagnostics.StackTrace().GetFrame(0).GetMethod().Name

        ' All lists are emptied first so that a reload replaces the previous language instead of
        ' appending to it.
        LngMenu.Clear()
        LngArtPos.Clear()
        LngSettings.Clear()
        LngSettingsGeneral.Clear()
        LngSettingsCMM.Clear()
        LngSensorTyp.Clear()
        LngDamping.Clear()
        LngRtTyp.Clear()
        LngSettingsSpec.Clear()
        LngSettingsArt.Clear()
        LngSettingsPCD.Clear()
        LngSettingsAdv.Clear()
        LngMeasParam.Clear()
        LngLicense.Clear()
        LngLicenseRequest.Clear()
        LngInfoAbout.Clear()
        LngCommentMsgBox.Clear()
        LngCommentPcdmis.Clear()
        LngToolTipText.Clear()

        Try
            Dim LngPath As String = Path.Combine(Application.StartupPath, "Language")
            ' Null or empty falls back to English; PCDLRNLanguage returns Nothing for a language
            ' it does not map, and that case lands here.
            If String.IsNullOrEmpty(language) Then language = "English"
            ' The file is named after the language, e.g. German gives Language\German.dll, yet it
            ' is read as lines of text.
            Dim Sprache As String = Path.Combine(LngPath, language & ".dll")

            ' If the file is absent the lists stay empty; the name is still stored below, and
            ' UebersetzungLaden then fails at its first Item lookup and reports through
            ' WriteErrorMessage.
            If File.Exists(Sprache) Then
                Dim FileLines() As String = GetFileContent(FunctionName, Sprache, Nothing)

                For x = 0 To FileLines.Count - 1
                    Dim ZeileTmp As String = FileLines(x)
                    ZeileTmp.Replace(vbCrLf, "")
                    ' Empty lines are skipped, so they take no index in any list.
                    If ZeileTmp = "" Then Continue For

                    ' debug is always True, so the first Case matches header lines such as [Menu];
                    ' every other line is treated as content of the current section.
                    Select Case ZeileTmp.StartsWith("[") AndAlso ZeileTmp.EndsWith("]")
                        Case debug
                            ' The header text, brackets included, becomes the key compared in the
                            ' Select below.
                            curSection = ZeileTmp.Trim(":"c)

                        Case Else
                            ' Content under a header not listed here is dropped; the match is
                            ' exact and case-sensitive.
                            Select Case curSection
                                Case "[Menu]"
                                    LngMenu.Add(ZeileTmp)
                                Case "[ArtefactPosition]"
                                    LngArtPos.Add(ZeileTmp)
                                Case "[Settings]"
                                    LngSettings.Add(ZeileTmp)
                                Case "[SettingsGeneral]"
                                    LngSettingsGeneral.Add(ZeileTmp)
                                Case "[SettingsCMM]"
                                    LngSettingsCMM.Add(ZeileTmp)
                                Case "[SensorTyp]"
                                    LngSensorTyp.Add(ZeileTmp)
                                Case "[Damping]"
                                    LngDamping.Add(ZeileTmp)
                                Case "[RotaryTableTyp]"
                                    LngRtTyp.Add(ZeileTmp)
                                Case "[SettingsSpecification]"
                                    LngSettingsSpec.Add(ZeileTmp)
                                Case "[SettingsArtefact]"
                                    LngSettingsArt.Add(ZeileTmp)
                                Case "[SettingsPCDMIS]"
                                    LngSettingsPCD.Add(ZeileTmp)
                                Case "[SettingsAdvanced]"
                                    LngSettingsAdv.Add(ZeileTmp)
                                Case "[MeasParameter]"
                                    LngMeasParam.Add(ZeileTmp)
                                Case "[License]"
                                    LngLicense.Add(ZeileTmp)
                                Case "[LicenseRequest]"
                                    LngLicenseRequest.Add(ZeileTmp)
                                Case "[InfoAbout]"
                                    LngInfoAbout.Add(ZeileTmp)
                                Case "[CommentMsgBox]"
                                    LngCommentMsgBox.Add(ZeileTmp)
                                Case "[CommentPCDMIS]"
                                    LngCommentPcdmis.Add(ZeileTmp)
                                Case "[ToolTipText]"
                                    LngToolTipText.Add(ZeileTmp)
                            End Select
                    End Select
                Next
            End If

            ' The requested name is stored even when no file was found, so SetMenuLanguageStrings
            ' still ticks its menu entry.
            AppSettings.AppGeneral.LanguageName = language
            UebersetzungLaden()

        Catch ex As Exception
            WriteErrorMessage(ex, True)
        End Try
    End Sub
    ''' <summary>
    ''' Copies positional LngMenu strings onto the main form's menus, labels and check boxes,
    ''' rebuilds the artefact orientation list and continues the chain to SetMenuLanguageStrings. A
    ''' section with too few lines throws ArgumentOutOfRangeException at the first missing index;
    ''' the catch then skips the remaining captions and the rest of the chain.
    ''' </summary>
    Private Sub UebersetzungLaden()
        Dim debug As Boolean = True
        Try
            '7-29 Hauptform
            With LngMenu
                FrmFirst.DateiMenu.Text = .Item(0)
                FrmFirst.EinstellungenMenu.Text = .Item(2)
                FrmFirst.ExtrasMenu.Text = .Item(3)
                FrmFirst.MessparamMenu.Text = .Item(4)
                FrmFirst.BeendenMenu.Text = .Item(5)
                FrmFirst.HelpMenu.Text = .Item(6)
                FrmFirst.ManualMenu.Text = .Item(7)
                FrmFirst.InfoUeberMenu.Text = .Item(8)
                FrmFirst.LizenzinfoMenu.Text = .Item(9)
                FrmFirst.SpracheMenu.Text = .Item(10)

                FrmFirst.lblProbeName.Text = .Item(29)
                FrmFirst.lblTipSph.Text = .Item(31)
                FrmFirst.lblTipGauge.Text = .Item(32)
                FrmFirst.ChUseP.Text = .Item(33)
                FrmFirst.ChUseTHP.Text = .Item(34)
                FrmFirst.ChUseRONtSingle.Text = .Item(35)
                FrmFirst.ChUseRONtScan.Text = .Item(36)
                FrmFirst.ChUseGauge.Text = .Item(37)
                FrmFirst.ChZeroFirst.Text = .Item(38)
                FrmFirst.ChUseRT.Text = .Item(39)
                FrmFirst.ChRTFull.Text = .Item(40)
                FrmFirst.ChUseMP.Text = .Item(41)
                FrmFirst.ChUseToolCh.Text = .Item(42)

                FrmFirst.lblMpNom.Text = .Item(43)
                FrmFirst.LblArtefactType.Text = .Item(44)
                FrmFirst.LblArtefactName.Text = .Item(45)
                FrmFirst.lblArtOrientation.Text = .Item(46)
                FrmFirst.ChUseTempComp.Text = .Item(47)
                ' The same check box gets a caption chosen by the part setting: UsePart.MP True,
                ' matched through debug, shows item 49, and False shows item 48.
                Select Case AppSettings.AppGeneral.UsePart.MP
                    Case debug : FrmFirst.ChManAlign.Text = .Item(49)
                    Case False : FrmFirst.ChManAlign.Text = .Item(48)
                End Select

                FrmFirst.btnMeas.Text = .Item(50)
                FrmFirst.BtRefreshProbes.Text = .Item(51)
                FrmFirst.LblMPTips.Text = .Item(52)
                FrmFirst.ChbSensorScan.Text = .Item(53)
                FrmFirst.LbUpdate.Text = .Item(56)
                FrmFirst.BtDownload.Text = .Item(57)
                FrmFirst.ReleaseNotesMenu.Text = .Item(58)
                FrmFirst.IdeaCenterMenu.Text = .Item(59)
            End With

            ' The orientation choices are rebuilt on each load from the [ArtefactPosition] lines
            ' in file order, so a choice's index in the combo box equals its line position in that
            ' section.
            FrmFirst.cbxArtOrientation.Items.Clear()
            For Each LngItem As String In LngArtPos
                If Not String.IsNullOrEmpty(LngItem) Then
                    FrmFirst.cbxArtOrientation.Items.Add(LngItem)
                End If
            Next

            ' The sphere-side label follows the saved IOMSphRight setting: True takes item 55,
            ' otherwise item 54.
            If My.Settings.IOMSphRight = True Then
                FrmFirst.LblSphRight.Text = LngMenu.Item(55)
            Else
                FrmFirst.LblSphRight.Text = LngMenu.Item(54)
            End If

            SetMenuLanguageStrings()

        Catch ex As Exception
            WriteErrorMessage(ex, True)
        End Try
    End Sub
    ''' <summary>
    ''' Sets the language menu captions from LngMenu items 11 to 27 and ticks the entry whose name
    ''' equals the stored LanguageName, then hands on to SetToolTipText.
    ''' </summary>
    Private Sub SetMenuLanguageStrings()
        Try
            With FrmFirst
                .MenuGerman.Text = LngMenu.Item(11)         '=Deutsch
                .MenuEnglish.Text = LngMenu.Item(12)        '=Englisch
                .MenuFrench.Text = LngMenu.Item(13)         '=Französisch
                .MenuItalian.Text = LngMenu.Item(14)        '=Italienisch
                .MenuJapanese.Text = LngMenu.Item(15)       '=Japanisch
                .MenuChineseSimplified.Text = LngMenu.Item(16) '=Chinesisch Vereinfacht
                .MenuTraditionalChinese.Text = LngMenu.Item(17) '=Chinesisch Traditionell
                .MenuKorean.Text = LngMenu.Item(18)        '=Koreanisch
                .MenuDutch.Text = LngMenu.Item(19)          '=Niederlandisch
                .MenuPolish.Text = LngMenu.Item(20)         '=Polnisch
                .MenuPortuguese.Text = LngMenu.Item(21)     '=Portugiesisch
                .MenuRussian.Text = LngMenu.Item(22)        '=Russisch
                .MenuSwedish.Text = LngMenu.Item(23)        '=Schwedisch
                .MenuSpanish.Text = LngMenu.Item(24)        '=Spanisch
                .MenuCzech.Text = LngMenu.Item(25)          '=Tschechisch
                .MenuTurkish.Text = LngMenu.Item(26)        '=Türkisch
                .MenuHungarian.Text = LngMenu.Item(27)      '=Ungarisch

                ' These names are the ones PCDLRNLanguage returns and the file names SpracheLaden
                ' loads; a name outside this list ticks no entry, and entries already checked are
                ' left as they are.
                Select Case AppSettings.AppGeneral.LanguageName
                    Case "Chinese Simplified" : .MenuChineseSimplified.Checked = True
                    Case "Traditional Chinese" : .MenuTraditionalChinese.Checked = True
                    Case "Czech" : .MenuCzech.Checked = True
                    Case "Dutch" : .MenuDutch.Checked = True
                    Case "English" : .MenuEnglish.Checked = True
                    Case "French" : .MenuFrench.Checked = True
                    Case "German" : .MenuGerman.Checked = True
                    Case "Hungarian" : .MenuHungarian.Checked = True
                    Case "Italian" : .MenuItalian.Checked = True
                    Case "Japanese" : .MenuJapanese.Checked = True
                    Case "Korean" : .MenuKorean.Checked = True
                    Case "Polish" : .MenuPolish.Checked = True
                    Case "Portuguese" : .MenuPortuguese.Checked = True
                    Case "Russian" : .MenuRussian.Checked = True
                    Case "Spanish" : .MenuSpanish.Checked = True
                    Case "Swedish" : .MenuSwedish.Checked = True
                    Case "Turkish" : .MenuTurkish.Checked = True
                End Select

            End With
            SetToolTipText()

        Catch ex As Exception
            WriteErrorMessage(ex, True)
        End Try
    End Sub
    ''' <summary>
    ''' Attaches [ToolTipText] lines to controls by position; items 0, 1 and 10 to 13 are not read
    ''' here, yet they must still be present in the file to keep the later indices in place.
    ''' </summary>
    Private Sub SetToolTipText()
        Try
            With FrmFirst
                .ToolTipFirst.SetToolTip(.BtRefreshProbes, LngToolTipText.Item(2))
                .ToolTipFirst.SetToolTip(.cbxTipSph, LngToolTipText.Item(3))   ' Kugelname oder Durchmesser in [mm]
                .ToolTipFirst.SetToolTip(.cbxTipGauge, LngToolTipText.Item(4)) 'Auswahl des Tasters für die Tastereinrichtung
                .ToolTipFirst.SetToolTip(.ChRTFull, LngToolTipText.Item(5))    'Bei Deaktivierung der Checkbox wird nur der höehe Status des Dreh-Schwenktisches angefahren/ausgerichtet. Ein Einrichten der Umgebungsbedingungen auf dem Drehtisch findet nicht statt
                .ToolTipFirst.SetToolTip(.CbArtName, LngToolTipText.Item(6))   'Artefaktenauswahl. Es stehen folgende Artefakte zur Verfügung: 1. ISO-Sphere, Ball Bars, Probe Platform, Flat Sphere, Ceramic Bolt, Step-Gauge 1m 
                .ToolTipFirst.SetToolTip(.cbxArtOrientation, LngToolTipText.Item(7)) 'Ausrichtung des zu vermessenden Artefakts. Mit RM ist die Seite gemeint auf dem das verwendete Rotationsmonent eingeleitet wird. LM entsprecht der Gegenseite"
                .ToolTipFirst.SetToolTip(.ChManAlign, LngToolTipText.Item(8))  'Bei Max. Genauigkeit wird die Rundlaufgenauigkeit des Drehtisches zu Beginn geprüft. Das Artefakt wird dann auf dem Drehtisch ausgerichtet. Bei Minimum Genauigkeit erfolgt kein Versatz des Dreh-Schwenktisches. (Drehring mit 400mm) ist nicht für Maximum Genauigkeit möglich. 
                .ToolTipFirst.SetToolTip(.btnMeas, LngToolTipText.Item(9))     'Messung starten
                .ToolTipFirst.SetToolTip(.ChbSensorScan, LngToolTipText.Item(14)) 'Wird nur freigegeben wenn ScanSensor gewählt ist. 
            End With
        Catch ex As Exception
            WriteErrorMessage(ex, True)
        End Try

    End Sub
    ''' <summary>
    ''' Maps license volume 1, 2 or 3 to InfoAbout items 12, 13 or 14.
    ''' </summary>
    Function SpracheLizenzVariante() As String
        Try
            Select Case LicenseValid.Volume
                Case 1
                    cUeber = LngInfoAbout.Item(12)
                Case 2
                    cUeber = LngInfoAbout.Item(13)
                Case 3
                    cUeber = LngInfoAbout.Item(14)
            End Select
            ' Any other Volume value leaves cUeber unchanged, so the text from an earlier call, or
            ' Nothing if none has run, is returned.
            Return cUeber
        Catch ex As Exception
            WriteErrorMessage(ex, True)
        End Try
        ' Reached only after an exception, e.g. when InfoAbout has fewer lines than the index
        ' needed.
        Return ""
    End Function
    ''' <summary>
    ''' Maps license type 1 and 2 to InfoAbout items 15 and 16, and type 3 to item 25, since item 17
    ''' belongs to SpracheLizenzDauer.
    ''' </summary>
    Function SpracheLizenzArt() As String
        Try
            Select Case LicenseValid.Type
                Case 1
                    cUeber = LngInfoAbout.Item(15)
                Case 2
                    cUeber = LngInfoAbout.Item(16)
                Case 3
                    cUeber = LngInfoAbout.Item(25)
            End Select
            Return cUeber
        Catch ex As Exception
            WriteErrorMessage(ex, True)
        End Try
        Return ""
    End Function
    Function SpracheLizenzDauer() As String
        Try
            ' The stored expiry text unbegrenzt, in any letter case, is replaced by the translated
            ' item 17, while any other value, such as a date, is returned as stored; a Nothing
            ' expiry throws in ToLower and ends in the empty-string return.
            If LicenseValid.ExpiryDate.ToLower = "unbegrenzt" Then
                cUeber = LngInfoAbout.Item(17)
            Else
                cUeber = LicenseValid.ExpiryDate
            End If
            Return cUeber
        Catch ex As Exception
            WriteErrorMessage(ex, True)
        End Try
        Return ""
    End Function
    ''' <summary>
    ''' Translates the automation application's current language enum into the name SpracheLaden
    ''' expects as a file name; unlisted languages and errors return Nothing, which SpracheLaden
    ''' turns into English.
    ''' </summary>
    Function PCDLRNLanguage() As String
        Try
            Select Case PCD.App.CurrentLanguage
                Case PCDLRN.Enum_Language_Type.Eng
                    Return "English"
                Case PCDLRN.Enum_Language_Type.Ita
                    Return "Italian"
                Case PCDLRN.Enum_Language_Type.Frn
                    Return "French"
                Case PCDLRN.Enum_Language_Type.Grm
                    Return "German"
                Case PCDLRN.Enum_Language_Type.Spn
                    Return "Spanish"
                Case PCDLRN.Enum_Language_Type.Prt
                    Return "Portuguese"
                Case PCDLRN.Enum_Language_Type.Jpn
                    Return "Japanese"
                Case PCDLRN.Enum_Language_Type.Chn
                    Return "Chinese Simplified"
                Case PCDLRN.Enum_Language_Type.Kor
                    Return "Korean"
                Case PCDLRN.Enum_Language_Type.Pol
                    Return "Polish"
                Case PCDLRN.Enum_Language_Type.Rus
                    Return "Russian"
                Case PCDLRN.Enum_Language_Type.Cze
                    Return "Czech"
                Case PCDLRN.Enum_Language_Type.Swe
                    Return "Swedish"
                Case PCDLRN.Enum_Language_Type.Twn
                    Return "Traditional Chinese"
                Case PCDLRN.Enum_Language_Type.Trk
                    Return "Turkish"
                Case PCDLRN.Enum_Language_Type.Hng
                    Return "Hungarian"
                Case PCDLRN.Enum_Language_Type.Nld
                    Return "Dutch"
            End Select
        Catch ex As Exception
            WriteErrorMessage(ex, True)
        End Try
        Return Nothing
    End Function

End Module
