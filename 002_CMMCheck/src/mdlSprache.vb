''' <summary>
''' Loads a user interface language file and writes its texts onto the main form, its menus and
''' tooltips, and the settings form. SpracheLaden copies the chosen language file from the program
''' folder into the all-users Language folder under the fixed name resource.dll. It reads that file
''' as UTF-8 text and sorts each line, by the most recent section header, into one of the public
''' string lists. It then calls UebersetzungLaden, which calls SetMenuLanguageStrings, which calls
''' SetToolTipText, so one call to SpracheLaden refreshes every caption in that order. The lists are
''' read by position, so the order of text lines inside each section decides which control gets
''' which text. The license helpers read the InfoAbout list, and PCDLRNLanguage maps the measuring
''' software's language to the same names used for LanguageName and the language file names.
''' </summary>
Module mdlSprache
    ''' <summary> Sprache für das Menü laden </summary>
    Public LangStrForMenu As New List(Of String)

    ''' <summary> Sprache der Artefakt Position laden </summary>
    Public LangStrForArtPos As New List(Of String)

    ''' <summary> Sprache für Einstellungen laden </summary>
    Public LangStrForSettings As New List(Of String)

    ''' <summary> Sprache für Einstellungen General laden </summary>
    Public LangStrForSettingsGeneral As New List(Of String)

    ''' <summary> Sprache für Einstellungen CMM laden </summary>
    Public LangStrForSettingsCMM As New List(Of String)

    ''' <summary> Sprache für Sensortypen laden </summary>
    Public LangStrForSensorTyp As New List(Of String)

    ''' <summary> Sprache für Damping laden </summary>
    Public LangStrForDamping As New List(Of String)

    ''' <summary> Sprache für Drehtischtypen laden </summary>
    Public LangStrForRtTyp As New List(Of String)

    ''' <summary> Sprache für Einstellungen Specification laden </summary>
    Public LangStrForSettingsSpec As New List(Of String)

    ''' <summary> Sprache für Einstellungen Artefakt laden </summary>
    Public LangStrForSettingsArt As New List(Of String)

    ''' <summary> Sprache für Einstellungen PCDMIS laden </summary>
    Public LangStrForSettingsPCD As New List(Of String)

    ''' <summary> Sprache für Einstellungen Erweitert laden </summary>
    Public LangStrForSettingsAdv As New List(Of String)

    ''' <summary> Sprache für Messparameter laden </summary>
    Public LangStrForMeasParam As New List(Of String)
    
    ''' <summary> Sprache für Lizenzinfo laden </summary>
    Public LangStrForLicense As New List(Of String)

    ''' <summary> Sprache für Lizenzanforderung laden </summary>
    Public LangStrForLicenseRequest As New List(Of String)

    ''' <summary> Sprache für Info Über laden </summary>
    Public LangStrForInfoAbout As New List(Of String)

    ''' <summary> Sprache für Kommentar MsgBox laden </summary>
    Public LangStrForCommentMsgBox As New List(Of String)

    ''' <summary> Sprache für Kommentar PC-DMIS laden </summary>
    Public LangStrForCommentPcdmis As New List(Of String)

    ''' <summary> Sprache für ToolTipText laden </summary>
    Public LangStrForToolTipText As New List(Of String)

    ''' <summary>
    ''' Holds the last section header read and is not reset when SpracheLaden starts, so on a second
    ''' load any text lines before the file's first header are filed under the last section of the
    ''' previous load.
    ''' </summary>
    Private AktuellerBereich As String = ""

    ''' <summary>
    ''' Sprache laden
    ''' </summary>
    Public Sub SpracheLaden()
        ' Only ever True; the later comparisons against t are plain True checks.
        Dim t As Boolean = True

        'Privat
        Dim Zeile As String = ""

        'Listen leeren
        LangStrForMenu.Clear()
        ' Every list is emptied before parsing because entries are only ever appended; without
        ' this a reload would add the new language after the old one, and every fixed index used
        ' below would still point at the old texts.
        LangStrForArtPos.Clear()
        LangStrForSettings.Clear()
        LangStrForSettingsGeneral.Clear()
        LangStrForSettingsCMM.Clear()
        LangStrForSensorTyp.Clear()
        LangStrForDamping.Clear()
        LangStrForRtTyp.Clear()
        LangStrForSettingsSpec.Clear()
        LangStrForSettingsArt.Clear()
        LangStrForSettingsPCD.Clear()
        LangStrForSettingsAdv.Clear()
        LangStrForMeasParam.Clear()
        LangStrForLicense.Clear()
        LangStrForLicenseRequest.Clear()
        LangStrForInfoAbout.Clear()
        LangStrForCommentMsgBox.Clear()
        LangStrForCommentPcdmis.Clear()
        LangStrForToolTipText.Clear()

        ' Any exception here, such as a missing language file or a failed copy, is reported and
        ' ends the sub before UebersetzungLaden runs, so the controls keep their previous
        ' captions.
        Try
            With AppSettings

                ' This first instance is used only to check the right to create the Language
                ' folder inside the all-users settings folder.
                Dim cUserAccessRights As New Engine.UserAccessRights("")
                ' Paths are built by plain concatenation, so both Path and FolderAllUserSettings
                ' must already end with a backslash.
                Dim tLanguageFiles As String = .Path & "LanguageFiles\"
                Dim tLanguage As String = .FolderAllUserSettings & "Language\"

                If IO.Directory.Exists(tLanguage) = False Then
                    ' The End statement below stops the whole application at once, without closing
                    ' forms in the normal way, when the folder cannot be created.
                    Dim cDirPermission As Boolean = cUserAccessRights.DirectoryPermissionsExist(.FolderAllUserSettings, .FolderAllUserSettings, "MkDir")
                    If cDirPermission = False Then End
                    IO.Directory.CreateDirectory(tLanguage)
                End If

                ' A second instance bound to the Language folder checks that a file may be copied
                ' into it; without that right the application also stops.
                cUserAccessRights = New Engine.UserAccessRights(tLanguage)
                Dim DirectoryExists As Boolean = cUserAccessRights.DirectoryPermissionsExist(.FolderAllUserSettings, tLanguage, "FileCopy")
                If DirectoryExists = False Then End

                ' Falls back to English only when LanguageName is Nothing, for example when
                ' PCDLRNLanguage found no match and its result was stored there.
                If IsNothing(.LanguageName) = True Then .LanguageName = "English"
                ' The selected language, for example German, is copied from
                ' LanguageFiles\German.dll to Language\resource.dll, so the reading below always
                ' uses the one fixed file name whatever the language.
                FileCopy(tLanguageFiles & .LanguageName & ".dll", tLanguage & "resource.dll")
                Dim BooLanguage As Boolean = IO.File.Exists(tLanguage & "resource.dll")
                ' If the copy left no file, the lists stay empty, and UebersetzungLaden then fails
                ' on its first index read and reports the error.
                If BooLanguage = t Then

                    Dim tmpFiles As New Engine.Files
                    Dim tSpr As String = tmpFiles.ReadUTF8File(.FolderAllUserSettings, tLanguage & "resource.dll")
                    ' The array sized here is replaced by the result of the second Split; only
                    ' that result is used. Lines are split on CR LF, so a file with LF-only line
                    ' ends would be read as one long line.
                    Dim SprachDatei(Split(tSpr, vbNewLine).Length - 1) As String
                    SprachDatei = Split(tSpr, vbNewLine)
                    For i As Integer = 0 To SprachDatei.Count - 1
                        Zeile = SprachDatei(i)
                        Zeile.Replace(vbNewLine, "")
                        ' Blank lines add no entry, so they can separate blocks without shifting
                        ' the positions of later texts.
                        If Zeile <> "" Then

                            ' A line counts as a section header if it contains both brackets
                            ' anywhere, so a text line that contains square brackets would switch
                            ' the section instead of adding a text.
                            Dim m As Boolean = (Zeile.Contains("[") AndAlso Zeile.Contains("]"))

                            If m = False Then
                                ' Lines before the first header, or under a header not listed
                                ' here, fall through and are dropped. Each text keeps only the
                                ' part between its first and second colon: "5:Exit" adds "Exit",
                                ' and "5:Exit:Now" also adds only "Exit". The number before the
                                ' colon is ignored; the text's position in its list is what
                                ' counts. A text line without any colon throws, because index 1
                                ' does not exist, and the outer Try ends the whole load.
                                Select Case AktuellerBereich

                                    Case "[Menu]"
                                        'Menü laden
                                        LangStrForMenu.Add((Split(Zeile, ":"))(1))
                                    Case "[ArtefactPosition]"
                                        'Artefakt Position laden
                                        LangStrForArtPos.Add((Split(Zeile, ":"))(1))
                                    Case "[Settings]"
                                        'Einstellungen laden
                                        LangStrForSettings.Add((Split(Zeile, ":"))(1))
                                    Case "[SettingsGeneral]"
                                        'Einstellungen General laden
                                        LangStrForSettingsGeneral.Add((Split(Zeile, ":"))(1))
                                    Case "[SettingsCMM]"
                                        'Einstellungen CMM laden
                                        LangStrForSettingsCMM.Add((Split(Zeile, ":"))(1))
                                    Case "[SensorTyp]"
                                        'Einstellungen CMM Sensortypes laden
                                        LangStrForSensorTyp.Add((Split(Zeile, ":"))(1))
                                    Case "[Damping]"
                                        'Einstellungen CMM Damping laden
                                        LangStrForDamping.Add((Split(Zeile, ":"))(1))
                                    Case "[RotaryTableTyp]"
                                        'Einstellungen CMM Drehtischtypen laden
                                        LangStrForRtTyp.Add((Split(Zeile, ":"))(1))
                                    Case "[SettingsSpecification]"
                                        'Einstellungen Specification laden
                                        LangStrForSettingsSpec.Add((Split(Zeile, ":"))(1))
                                    Case "[SettingsArtefact]"
                                        'Einstellungen Artefakt laden
                                        LangStrForSettingsArt.Add((Split(Zeile, ":"))(1))
                                    Case "[SettingsPCDMIS]"
                                        'Einstellungen PCDMIS laden
                                        LangStrForSettingsPCD.Add((Split(Zeile, ":"))(1))
                                    Case "[SettingsAdvanced]"
                                        'Einstellungen Erweitert laden
                                        LangStrForSettingsAdv.Add((Split(Zeile, ":"))(1))
                                    Case "[MeasParameter]"
                                        'Messparameter laden
                                        LangStrForMeasParam.Add((Split(Zeile, ":"))(1))
                                    Case "[License]"
                                        'Lizenzinfo laden
                                        LangStrForLicense.Add((Split(Zeile, ":"))(1))
                                    Case "[LicenseRequest]"
                                        'Lizenzanforderung laden
                                        LangStrForLicenseRequest.Add((Split(Zeile, ":"))(1))
                                    Case "[InfoAbout]"
                                        'Info Über laden
                                        LangStrForInfoAbout.Add((Split(Zeile, ":"))(1))
                                    Case "[CommentMsgBox]"
                                        'Kommentar MsgBox laden
                                        LangStrForCommentMsgBox.Add((Split(Zeile, ":"))(1))
                                    Case "[CommentPCDMIS]"
                                        'Kommentar PC-DMIS laden
                                        LangStrForCommentPcdmis.Add((Split(Zeile, ":"))(1))
                                    Case "[ToolTipText]"
                                        'ToolTipText laden
                                        LangStrForToolTipText.Add((Split(Zeile, ":"))(1))
                                End Select
                            Else
                                ' Colons are trimmed from both ends, so "[Menu]:" becomes
                                ' "[Menu]"; spaces are not trimmed, so "[Menu] " matches no
                                ' section and its texts are dropped.
                                If m = t Then AktuellerBereich = Zeile.Trim(CChar(":"))
                            End If
                        End If
                    Next
                End If
            End With
            ' Runs only when the parsing above finished without an exception.
            UebersetzungLaden()
        Catch ex As Exception
            WriteErrorMessage(ex, True)
            Exit Sub
        End Try
    End Sub

    '***********************************************************
    ' Sprache den Objekten zuweisen
    '***********************************************************
    Public Sub UebersetzungLaden()
        Dim t As Boolean = True
        'Sprache laden
        Try
            Dim Admin As String = String.Empty
            ' The Administrator suffix is added to the window title when IsAdmin reports elevated
            ' rights.
            If IsAdmin() = True Then Admin = " (Administrator)"
            With LangStrForMenu
                'FrmHauptmenü
                Select Case AppSettings.IsBETAVersion
                    Case False : FrmHaupt.Text = My.Application.Info.ProductName & " " & My.Application.Info.Version.ToString & Admin
                    Case t : FrmHaupt.Text = My.Application.Info.ProductName & " " & My.Application.Info.Version.ToString & " BETA" & Admin
                End Select

                ' The Menu section must hold at least 57 texts, indices 0 to 56. If it holds
                ' fewer, Item throws at the first missing index, the assignments after it are
                ' skipped, and SetMenuLanguageStrings is not reached. Items 1, 28 and 45 are not
                ' read in this module, but they still take up their positions.
                FrmHaupt.DateiMenu.Text = .Item(0)                                          '0 Menü Datei

                FrmHaupt.EinstellungenMenu.Text = .Item(2)                                   '2 Menü Einstellungen
                FrmHaupt.ExtrasMenu.Text = .Item(3)                                         '3 Menü Extras
                FrmHaupt.MessparamMenu.Text = .Item(4)                                      '4 Menü Messparameter
                FrmHaupt.BeendenMenu.Text = .Item(5)                                        '5 Menü Beenden
                FrmHaupt.HelpMenu.Text = .Item(6)                                           '6 Menü Hilfe
                FrmHaupt.ManualMenu.Text = .Item(7)                                         '7 Menü Handbuch Kurzinfo
                FrmHaupt.InfoUeberMenu.Text = .Item(8)                                      '8 Menü Info Über
                FrmHaupt.LizenzinfoMenu.Text = .Item(9)                                     '9 Menü Lizenzinfo
                FrmHaupt.SpracheMenu.Text = .Item(10)                                       '10 Menü Sprache
                FrmHaupt.lblPHeadType.Text = .Item(29)                                      '29
                FrmHaupt.rbTouchTrigger.Text = .Item(30)                                     '30
                FrmHaupt.rbScanning.Text = .Item(31)                                         '31
                FrmHaupt.lblProbeName.Text = .Item(32)                                       '32
                FrmHaupt.btnRefreshProbes.Text = .Item(33)                                   '33
                FrmHaupt.lblTipSph.Text = .Item(34)                                          '34
                FrmHaupt.lblTipGauge.Text = .Item(35)                                        '35
                FrmHaupt.lblUseTest.Text = .Item(36)                                         '36
                FrmHaupt.chboxUsePFTU.Text = .Item(37)                                       '37
                FrmHaupt.chboxUseTHPScan.Text = .Item(38)                                    '38
                FrmHaupt.chboxUseRONtSingle.Text = .Item(39)                                 '39
                FrmHaupt.chboxUseRONtScan.Text = .Item(40)                                   '40
                FrmHaupt.chboxUseGauge.Text = .Item(41)                                      '41
                FrmHaupt.rbSteel.Text = .Item(42)                                            '42
                FrmHaupt.rbNexcera.Text = .Item(43)                                          '43
                FrmHaupt.chboxMeasZero.Text = .Item(44)                                      '44
                FrmHaupt.chboxUseRT.Text = .Item(46)
                FrmHaupt.chboxRTcover.Text = .Item(47)
                FrmHaupt.chboxUseMP.Text = .Item(48)
                FrmHaupt.chboxUseToolCh.Text = .Item(49)
                FrmHaupt.lblMpNom.Text = .Item(50)
                FrmHaupt.lblArtName.Text = .Item(51)
                FrmHaupt.lblArtOrientation.Text = .Item(52)
                FrmHaupt.chboxUseTempComp.Text = .Item(53)
                ' The alignment checkbox caption is chosen by UseMP at load time only; after UseMP
                ' changes, the caption stays as it is until UebersetzungLaden runs again.
                Select Case AppSettings.UseMP
                    Case False : FrmHaupt.chboxManAlig.Text = .Item(54)
                    Case t : FrmHaupt.chboxManAlig.Text = .Item(55)
                End Select
                FrmHaupt.btnMeas.Text = .Item(56)

            End With

            ' Clearing first stops a reload from adding the orientations twice; it also drops the
            ' current selection in the combo box.
            FrmHaupt.cbxArtOrientation.Items.Clear()

            'Artefakt Position in ComboBox schreiben
            With LangStrForArtPos
                For z As Integer = 0 To .Count - 1
                    ' Empty texts, from lines such as "3:", are skipped, so a combo box index can
                    ' then differ from its index in LangStrForArtPos. For example, with a blank
                    ' second entry, combo item 1 is list item 2.
                    If .Item(z) <> String.Empty Then FrmHaupt.cbxArtOrientation.Items.Add(.Item(z))
                Next
            End With
            ' Language menu captions and tooltips are set next, only after the main captions
            ' succeeded.
            SetMenuLanguageStrings()
        Catch ex As Exception
            WriteErrorMessage(ex, True)
            Exit Sub
        End Try
    End Sub

    Private Sub SetMenuLanguageStrings()
        Try
            With FrmHaupt
                ' Menu texts 11 to 27 are the names of the language menu entries.
                .MenuGerman.Text = LangStrForMenu.Item(11)
                .MenuEnglish.Text = LangStrForMenu.Item(12)
                .MenuFrench.Text = LangStrForMenu.Item(13)
                .MenuItalian.Text = LangStrForMenu.Item(14)
                .MenuJapanese.Text = LangStrForMenu.Item(15)
                .MenuChineseSimplified.Text = LangStrForMenu.Item(16)
                .MenuTraditionalChinese.Text = LangStrForMenu.Item(17)
                .MenuKorean.Text = LangStrForMenu.Item(18)
                .MenuDutch.Text = LangStrForMenu.Item(19)
                .MenuPolish.Text = LangStrForMenu.Item(20)
                .MenuPortuguese.Text = LangStrForMenu.Item(21)
                .MenuRussian.Text = LangStrForMenu.Item(22)
                .MenuSwedish.Text = LangStrForMenu.Item(23)
                .MenuSpanish.Text = LangStrForMenu.Item(24)
                .MenuCzech.Text = LangStrForMenu.Item(25)
                .MenuTurkish.Text = LangStrForMenu.Item(26)
                .MenuHungarian.Text = LangStrForMenu.Item(27)
                'Sprache
                Select Case AppSettings.LanguageName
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
            Exit Sub
        End Try
    End Sub

    Public Sub SetToolTipText()
        Try
            With FrmHaupt
                ' The ToolTipText section needs at least 13 texts, indices 0 to 12. If it has
                ' fewer, the remaining tooltips on both forms are skipped at the first missing
                ' index.
                .ToolTipFirst.SetToolTip(.rbTouchTrigger, LangStrForToolTipText.Item(0))
                .ToolTipFirst.SetToolTip(.rbScanning, LangStrForToolTipText.Item(1))
                .ToolTipFirst.SetToolTip(.btnRefreshProbes, LangStrForToolTipText.Item(2))
                .ToolTipFirst.SetToolTip(.cbxTipSph, LangStrForToolTipText.Item(3))
                .ToolTipFirst.SetToolTip(.cbxTipGauge, LangStrForToolTipText.Item(4))
                .ToolTipFirst.SetToolTip(.chboxRTcover, LangStrForToolTipText.Item(5))
                .ToolTipFirst.SetToolTip(.cbxArtName, LangStrForToolTipText.Item(6))
                .ToolTipFirst.SetToolTip(.cbxArtOrientation, LangStrForToolTipText.Item(7))
                .ToolTipFirst.SetToolTip(.chboxManAlig, LangStrForToolTipText.Item(8))
                .ToolTipFirst.SetToolTip(.btnMeas, LangStrForToolTipText.Item(9))
            End With

            With FrmEinstellungen
                ' Text 6 is used for the artefact name combo box on both forms, so a single text
                ' serves both.
                .ToolTipSettings.SetToolTip(.cbxArtName, LangStrForToolTipText.Item(6))
                .ToolTipSettings.SetToolTip(.butSave, LangStrForToolTipText.Item(10))
                .ToolTipSettings.SetToolTip(.butOK, LangStrForToolTipText.Item(11))
                .ToolTipSettings.SetToolTip(.butCancel, LangStrForToolTipText.Item(12))
            End With
        Catch ex As Exception
            WriteErrorMessage(ex, True)
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Shared by the three license helpers, each of which overwrites it. When a helper's Select
    ''' matches no case, it returns the value left by the last helper called. For example, Volume 4
    ''' after SpracheLizenzArt returns that function's license type text.
    ''' </summary>
    Private cUeber As String
    Public Function SpracheLizenzVariante() As String
        Try
            ' License volumes 1 to 3 map to InfoAbout texts 12 to 14, so the InfoAbout section
            ' must reach at least index 14 for this to succeed.
            Select Case LicenseValid.Volume
                Case 1 : cUeber = LangStrForInfoAbout.Item(12) '"Education Lizenz"
                Case 2 : cUeber = LangStrForInfoAbout.Item(13) '"Commercial Lizenz"
                Case 3 : cUeber = LangStrForInfoAbout.Item(14) '"NIST Lizenz"
            End Select
            Return cUeber
        Catch ex As Exception
            WriteErrorMessage(ex, True)
            Return ""
        End Try
    End Function

    Public Function SpracheLizenzArt() As String
        Try
            ' License types 1 and 2 map to InfoAbout texts 15 and 16, but type 3 jumps to text 25,
            ' so that section needs at least 26 entries for USB licenses.
            Select Case LicenseValid.Type
                Case 1 : cUeber = LangStrForInfoAbout.Item(15) '"Netzwerk Lizenz"
                Case 2 : cUeber = LangStrForInfoAbout.Item(16) '"Einzel Platz Lizenz"
                Case 3 : cUeber = LangStrForInfoAbout.Item(25) '"USB Lizenz"
            End Select
            Return cUeber
        Catch ex As Exception
            WriteErrorMessage(ex, True)
            Return ""
        End Try
    End Function

    Public Function SpracheLizenzDauer() As String
        Try
            ' Only the literal "unbegrenzt", compared case-insensitively, is translated, using
            ' text 17; any other expiry value is returned unchanged and untranslated.
            If LicenseValid.ExpiryDate.ToLower = "unbegrenzt" Then
                cUeber = LangStrForInfoAbout.Item(17)
            Else
                cUeber = LicenseValid.ExpiryDate
            End If
            Return cUeber
        Catch ex As Exception
            WriteErrorMessage(ex, True)
            Return ""
        End Try
    End Function

    Public Function PCDLRNLanguage() As String
        Try
            ' Maps the current language of the connected measuring software to the language names
            ' used for LanguageName and the language file names, so that software's language can
            ' be applied to this program.
            Select Case PCD.App.CurrentLanguage
                Case PCDLRN.Enum_Language_Type.Eng : Return "English"
                Case PCDLRN.Enum_Language_Type.Ita : Return "Italian"
                Case PCDLRN.Enum_Language_Type.Frn : Return "French"
                Case PCDLRN.Enum_Language_Type.Grm : Return "German"
                Case PCDLRN.Enum_Language_Type.Spn : Return "Spanish"
                Case PCDLRN.Enum_Language_Type.Prt : Return "Portuguese"
                Case PCDLRN.Enum_Language_Type.Jpn : Return "Japanese"
                Case PCDLRN.Enum_Language_Type.Chn : Return "Chinese Simplified"
                Case PCDLRN.Enum_Language_Type.Kor : Return "Korean"
                Case PCDLRN.Enum_Language_Type.Pol : Return "Polish"
                Case PCDLRN.Enum_Language_Type.Rus : Return "Russian"
                Case PCDLRN.Enum_Language_Type.Cze : Return "Czech"
                Case PCDLRN.Enum_Language_Type.Swe : Return "Swedish"
                Case PCDLRN.Enum_Language_Type.Twn : Return "Traditional Chinese"
                Case PCDLRN.Enum_Language_Type.Trk : Return "Turkish"
                Case PCDLRN.Enum_Language_Type.Hng : Return "Hungarian"
                Case PCDLRN.Enum_Language_Type.Nld : Return "Dutch"
            End Select
        Catch ex As Exception
            WriteErrorMessage(ex, True)
        End Try
        ' Reached for a language not listed above or after an error; a caller storing this Nothing
        ' in LanguageName gets English on the next SpracheLaden.
        Return Nothing
    End Function
End Module
