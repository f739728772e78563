' Reads a sectioned text file of translations for one language into public string lists, one list
' per section, and then writes those strings into the controls of FrmFirst by fixed list index.
' SpracheLaden empties every list, fills them from Language\<name>.dll under the startup folder,
' stores the language name in AppSettings and then calls UebersetzungLaden. That call runs
' SetMenuLanguageStrings and then SetToolTipText, so the lists must be filled first. The remaining
' functions turn license fields and the PCDLRN application's current language into display text or
' language names.
Imports System.IO

Module MdlLanguage

#Region "Deklarationen"

    ' Frontend Language
    Public LngMenu As New List(Of String)
    Public LngArtPos As New List(Of String)
    Public LngSettings As New List(Of String)
    Public LngSettingsGeneral As New List(Of String)
    Public LngSettingsCMM As New List(Of String)
    Public LngSensorTyp As New List(Of String)
    Public LngDamping As New List(Of String)
    Public LngRtTyp As New List(Of String)
    Public LngSettingsSpec As New List(Of String)
    Public LngSettingsArt As New List(Of String)
    Public LngSettingsPCD As New List(Of String)
    Public LngSettingsAdv As New List(Of String)
    Public LngMeasParam As New List(Of String)
    Public LngLicense As New List(Of String)
    Public LngLicenseRequest As New List(Of String)
    Public LngInfoAbout As New List(Of String)
    Public LngCommentMsgBox As New List(Of String)
    Public LngCommentPcdmis As New List(Of String)
    Public LngToolTipText As New List(Of String)

    ''' <summary>
    ''' Shared result slot for the three license functions; when no Case matches, it keeps whatever
    ''' an earlier call left in it, and that value is returned.
    ''' </summary>
    Dim cUeber As String
    ''' <summary>
    ''' Kept between calls and not reset by SpracheLaden, so any lines that come before the first
    ''' header of a newly loaded file are sorted into the section seen last.
    ''' </summary>
    Private curSection As String = ""  ' Aktueller Abschnitt

#End Region

#Region "Sprachen laden / sprachspezifische Übersetzungen setzen"

    ''' <summary>
    ''' Clears all lists first, so loading a second language replaces the texts instead of appending
    ''' to them. If the file does not exist, the lists stay empty but the name is still stored, and
    ''' UebersetzungLaden then fails at LngMenu(0) with an index error, which its own Catch reports.
    ''' </summary>
    Public Sub SpracheLaden(language As String)

        ' Frame 0 of a new stack trace is this method, so ProcName is "SpracheLaden", passed on to
        ' GetFileContent.
        Dim ProcName As String = New StackTrace().GetFrame(0).GetMethod().Name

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
            Dim LanguagePath As String = Path.Combine(Application.StartupPath, "Language")
            ' An empty or Nothing name falls back to English, e.g. "" reads Language\English.dll;
            ' this also covers Nothing from PCDLRNLanguage.
            If String.IsNullOrEmpty(language) Then language = "English"

            Dim line As String
            ' The file carries a .dll extension but is read here as plain text lines.
            Dim fPath As String = Path.Combine(LanguagePath, language & ".dll")
            If File.Exists(fPath) Then

                Dim aLines As String() = GetFileContent(ProcName, fPath, Nothing)

                For i As Integer = 0 To aLines.Length - 1
                    line = aLines(i)
                    ' Removes only complete CR+LF pairs inside the line; a single CR or LF stays
                    ' in the text.
                    line = line.Replace(vbCrLf, "")

                    ' Only truly empty lines are skipped, so a line of spaces is stored as an
                    ' entry and shifts every later index in its section.
                    If line = "" Then Continue For

                    ' Wenn Abschnittstitel [***]
                    If line.StartsWith("["c) AndAlso line.EndsWith("]"c) Then
                        ' The whole header, brackets included, becomes the section key compared
                        ' with the Case labels below; after an unknown header, lines are dropped
                        ' until a known one appears.
                        curSection = line.Trim(":"c)
                        Continue For
                    End If

                    ' Analysiere die Zeile basierend auf dem aktuellen Abschnitt
                    Select Case curSection

                        ' Each line is appended in order, so the Nth text after a header has index
                        ' N-1: after "[Menu]", "File", "x", "Settings" gives LngMenu(2) =
                        ' "Settings".
                        Case "[Menu]"
                            LngMenu.Add(line)

                        Case "[ArtefactPosition]"
                            LngArtPos.Add(line)

                        Case "[Settings]"
                            LngSettings.Add(line)

                        Case "[SettingsGeneral]"
                            LngSettingsGeneral.Add(line)

                        Case "[SettingsCMM]"
                            LngSettingsCMM.Add(line)

                        Case "[SensorTyp]"
                            LngSensorTyp.Add(line)

                        Case "[Damping]"
                            LngDamping.Add(line)

                        Case "[RotaryTableTyp]"
                            LngRtTyp.Add(line)

                        Case "[SettingsSpecification]"
                            LngSettingsSpec.Add(line)

                        Case "[SettingsArtefact]"
                            LngSettingsArt.Add(line)

                        Case "[SettingsPCDMIS]"
                            LngSettingsPCD.Add(line)

                        Case "[SettingsAdvanced]"
                            LngSettingsAdv.Add(line)

                        Case "[MeasParameter]"
                            LngMeasParam.Add(line)

                        Case "[License]"
                            LngLicense.Add(line)

                        Case "[LicenseRequest]"
                            LngLicenseRequest.Add(line)

                        Case "[InfoAbout]"
                            LngInfoAbout.Add(line)

                        Case "[CommentMsgBox]"
                            LngCommentMsgBox.Add(line)

                        Case "[CommentPCDMIS]"
                            LngCommentPcdmis.Add(line)

                        Case "[ToolTipText]"
                            LngToolTipText.Add(line)

                    End Select

                Next

            End If

            ' Anpassung an neue Sprachdefinition
            AppSettings.AppGeneral.LanguageName = language
            ' Runs after LanguageName is set, because SetMenuLanguageStrings picks the checked
            ' menu item from that stored name.
            UebersetzungLaden()

        Catch ex As Exception
            ' Any exception while reading or sorting lines ends loading here, leaving the lists
            ' partly filled.
            WriteErrorMessage(ex, True)
        End Try
    End Sub

    ''' <summary>
    ''' Reads fixed positions, so [Menu] needs at least 60 lines (the highest index used is 59).
    ''' Everything is in one Try, so a short list throws at the first missing index: controls set
    ''' earlier keep the new text, later ones and the SetMenuLanguageStrings chain are skipped.
    ''' </summary>
    Private Sub UebersetzungLaden()

        ' Lets the Select Case below test a Boolean setting against a named constant.
        Const TrueValue As Boolean = True

        Try

            ' Menüeinträge setzen
            FrmFirst.DateiMenu.Text = LngMenu(0)
            ' Submenu entries get the ChrW(&H25B8) character and a space in front of the text;
            ' top-level headers (indices 0, 3, 6) do not.
            FrmFirst.EinstellungenMenu.Text = $"{ChrW(&H25B8)} {LngMenu(2)}"
            FrmFirst.ExtrasMenu.Text = LngMenu(3)
            FrmFirst.MessparamMenu.Text = $"{ChrW(&H25B8)} {LngMenu(4)}"
            FrmFirst.BeendenMenu.Text = $"{ChrW(&H25B8)} {LngMenu(5)}"
            FrmFirst.HelpMenu.Text = LngMenu(6)
            FrmFirst.ManualMenu.Text = $"{ChrW(&H25B8)} {LngMenu(7)}"
            FrmFirst.InfoUeberMenu.Text = $"{ChrW(&H25B8)} {LngMenu(8)}"
            FrmFirst.LizenzinfoMenu.Text = $"{ChrW(&H25B8)} {LngMenu(9)}"
            FrmFirst.SpracheMenu.Text = $"{ChrW(&H25B8)} {LngMenu(10)}"

            ' MessSetup Groupbox
            FrmFirst.lblProbeName.Text = LngMenu(29) 'System.Messtaster"
            FrmFirst.lblTipSph.Text = LngMenu(31)    'Tip Head + Sphere"
            FrmFirst.lblTipGauge.Text = LngMenu(32)  'Tip One Gauge"

            FrmFirst.ChUseP.Text = LngMenu(33)       '"Use MachineForm"
            FrmFirst.ChUseTHP.Text = LngMenu(34)     '"Use MachineTip + Head + Sphere"
            FrmFirst.ChUseRONtSingle.Text = LngMenu(35)     '"Use MeasPoints [RONt] (single)"
            FrmFirst.ChUseRONtScan.Text = LngMenu(36)     '"Use MeasPoints [RONt] (scan)"
            FrmFirst.ChUseGauge.Text = LngMenu(37)   '"Use Gauge"
            FrmFirst.ChZeroFirst.Text = LngMenu(38)  '"Align Reference with ZERO First (untoggle for manual alignments)"
            FrmFirst.ChUseRT.Text = LngMenu(39)      ' "Use rotation table"
            FrmFirst.ChRTFull.Text = LngMenu(40)     ' "Parmaterprogramm automatisch erstellen" -> "Create measuring program automatically"
            FrmFirst.ChUseMP.Text = LngMenu(41)      ' "Use measurement plan"
            FrmFirst.ChUseToolCh.Text = LngMenu(42)  '"Use Tool Change"
            FrmFirst.lblMpNom.Text = LngMenu(43)     '"Use PCDMIS MP:"
            FrmFirst.LblArtefactType.Text = LngMenu(44)    '"Artefact Typ:"
            FrmFirst.LblArtefactName.Text = LngMenu(45)    '"Artefact Name:"
            FrmFirst.lblArtOrientation.Text = LngMenu(46)   '"Artefact Position"
            FrmFirst.ChUseTempComp.Text = LngMenu(47)        '"Use Material Temp Comp"

            ' Erst die allg. Sprache einstellen danach wird die spez. Sprache geladen
            Select Case AppSettings.AppGeneral.UsePart.MP
                ' When UsePart.MP is True the alignment checkbox gets text 49, otherwise text 48,
                ' so this label follows the setting only when the language is (re)loaded.
                Case TrueValue
                    FrmFirst.ChManAlign.Text = LngMenu(49)    '"Perform manual alignment with Measpoint"
                Case Else
                    FrmFirst.ChManAlign.Text = LngMenu(48)    '"Perform manual alignment"
            End Select

            FrmFirst.btnMeas.Text = LngMenu(50)          ' "Start measuring"
            FrmFirst.BtRefreshProbes.Text = LngMenu(51)  '"Refresh"
            FrmFirst.LblMPTips.Text = LngMenu(52)        ' "optional"
            FrmFirst.ChbSensorScan.Text = LngMenu(53)    ' "Use sensor scanning without a sensor change"

            ' Softwareupdate
            FrmFirst.LbUpdate.Text = LngMenu(56)    '"Download latest version"
            FrmFirst.BtDownload.Text = LngMenu(57)  ' "&download"
            FrmFirst.ReleaseNotesMenu.Text = $"{ChrW(&H25B8)} {LngMenu(58)}" ' "Release notes"
            FrmFirst.IdeaCenterMenu.Text = $"{ChrW(&H25B8)} {LngMenu(59)}" ' "Idea Center"

            ' Lade die Werte aus LngArtPos in LngDoePosItems
            FrmFirst.cbxArtOrientation.Items.Clear()
            ' Rebuilds the orientation list from LngArtPos after clearing it, so items from the
            ' previous language do not remain. Blank lines are never stored while loading, so item
            ' index z equals LngArtPos index z.
            For z As Integer = 0 To LngArtPos.Count - 1
                If Not String.IsNullOrEmpty(LngArtPos(z)) Then
                    FrmFirst.cbxArtOrientation.Items.Add(LngArtPos(z))
                End If
            Next

            ' Chooses text 55 or 54 from the saved IOMSphRight setting; like the alignment label,
            ' it is refreshed only here.
            If My.Settings.IOMSphRight = True Then
                FrmFirst.LblSphRight.Text = LngMenu(55)
            Else
                FrmFirst.LblSphRight.Text = LngMenu(54)
            End If

            ' Called last so that menu and tooltip texts are set only after the main labels
            ' succeeded.
            SetMenuLanguageStrings()

        Catch ex As Exception
            WriteErrorMessage(ex, True)
        End Try
    End Sub

    ''' <summary>
    ''' Language names come from LngMenu indices 11 to 27, one per language menu item. The Case
    ''' strings must match the file base names and the names returned by PCDLRNLanguage exactly, or
    ''' no item is checked here. This code only sets Checked to True and never clears it on other
    ''' items.
    ''' </summary>
    Private Sub SetMenuLanguageStrings()

        Try

            FrmFirst.MenuGerman.Text = LngMenu(11)
            FrmFirst.MenuEnglish.Text = LngMenu(12)
            FrmFirst.MenuFrench.Text = LngMenu(13)
            FrmFirst.MenuItalian.Text = LngMenu(14)
            FrmFirst.MenuJapanese.Text = LngMenu(15)
            FrmFirst.MenuChineseSimplified.Text = LngMenu(16)
            FrmFirst.MenuTraditionalChinese.Text = LngMenu(17)
            FrmFirst.MenuKorean.Text = LngMenu(18)
            FrmFirst.MenuDutch.Text = LngMenu(19)
            FrmFirst.MenuPolish.Text = LngMenu(20)
            FrmFirst.MenuPortuguese.Text = LngMenu(21)
            FrmFirst.MenuRussian.Text = LngMenu(22)
            FrmFirst.MenuSwedish.Text = LngMenu(23)
            FrmFirst.MenuSpanish.Text = LngMenu(24)
            FrmFirst.MenuCzech.Text = LngMenu(25)
            FrmFirst.MenuTurkish.Text = LngMenu(26)
            FrmFirst.MenuHungarian.Text = LngMenu(27)

            ' Set Checked states based on language selection
            Select Case AppSettings.AppGeneral.LanguageName
                Case "Chinese Simplified"
                    FrmFirst.MenuChineseSimplified.Checked = True
                Case "Traditional Chinese"
                    FrmFirst.MenuTraditionalChinese.Checked = True
                Case "Czech"
                    FrmFirst.MenuCzech.Checked = True
                Case "Dutch"
                    FrmFirst.MenuDutch.Checked = True
                Case "English"
                    FrmFirst.MenuEnglish.Checked = True
                Case "French"
                    FrmFirst.MenuFrench.Checked = True
                Case "German"
                    FrmFirst.MenuGerman.Checked = True
                Case "Hungarian"
                    FrmFirst.MenuHungarian.Checked = True
                Case "Italian"
                    FrmFirst.MenuItalian.Checked = True
                Case "Japanese"
                    FrmFirst.MenuJapanese.Checked = True
                Case "Korean"
                    FrmFirst.MenuKorean.Checked = True
                Case "Polish"
                    FrmFirst.MenuPolish.Checked = True
                Case "Portuguese"
                    FrmFirst.MenuPortuguese.Checked = True
                Case "Russian"
                    FrmFirst.MenuRussian.Checked = True
                Case "Spanish"
                    FrmFirst.MenuSpanish.Checked = True
                Case "Swedish"
                    FrmFirst.MenuSwedish.Checked = True
                Case "Turkish"
                    FrmFirst.MenuTurkish.Checked = True
            End Select

            ' ToolTipText neu setzen
            SetToolTipText()

        Catch ex As Exception
            WriteErrorMessage(ex, True)
        End Try
    End Sub

    ''' <summary>
    ''' Uses LngToolTipText indices 2 to 9 and 14, so the [ToolTipText] section needs at least 15
    ''' lines; a shorter list throws, and tooltips set before the missing index keep their new text.
    ''' </summary>
    Private Sub SetToolTipText()

        Try
            ' First TAB
            FrmFirst.ToolTipFirst.SetToolTip(FrmFirst.BtRefreshProbes, LngToolTipText(2))           ' Taster neu einlesen
            FrmFirst.ToolTipFirst.SetToolTip(FrmFirst.cbxTipSph, LngToolTipText(3))                 ' Kugelaufnahme
            FrmFirst.ToolTipFirst.SetToolTip(FrmFirst.cbxTipGauge, LngToolTipText(4))               ' Gaugefinger
            FrmFirst.ToolTipFirst.SetToolTip(FrmFirst.ChRTFull, LngToolTipText(5))
            FrmFirst.ToolTipFirst.SetToolTip(FrmFirst.CbArtName, LngToolTipText(6))                 ' Artefaktname
            FrmFirst.ToolTipFirst.SetToolTip(FrmFirst.cbxArtOrientation, LngToolTipText(7))         ' obere Seite findet man lie die [PX_UP]
            FrmFirst.ToolTipFirst.SetToolTip(FrmFirst.ChManAlign, LngToolTipText(8))                ' manuelles ausrichten
            FrmFirst.ToolTipFirst.SetToolTip(FrmFirst.btnMeas, LngToolTipText(9))                   ' messen starten
            FrmFirst.ToolTipFirst.SetToolTip(FrmFirst.ChbSensorScan, LngToolTipText(14))           ' überschreiben vom RT Sensor
        Catch ex As Exception
            WriteErrorMessage(ex, True)
        End Try

    End Sub

#End Region

#Region "Company Lizenz Übersetzung"

    ''' <summary>
    ''' Compares LicenseValid.Volume with the strings "1", "2" and "3" and returns LngInfoAbout 12,
    ''' 13 or 14, e.g. Volume "2" returns LngInfoAbout(13). Any other value returns the earlier
    ''' cUeber, and an exception returns "".
    ''' </summary>
    Public Function SpracheLizenzVariante() As String
        Try
            Select Case LicenseValid.Volume
                Case CStr(1)
                    cUeber = LngInfoAbout(12)
                Case CStr(2)
                    cUeber = LngInfoAbout(13)
                Case CStr(3)
                    cUeber = LngInfoAbout(14)
            End Select
            Return cUeber
        Catch ex As Exception
            WriteErrorMessage(ex, True)
        End Try
        Return ""
    End Function

    ''' <summary>
    ''' Maps LicenseValid.Type "1", "2", "3" to LngInfoAbout 15, 16 and 25; other values return the
    ''' earlier cUeber, and an exception returns "".
    ''' </summary>
    Public Function SpracheLizenzArt() As String
        Try
            Select Case LicenseValid.Type
                Case CStr(1)
                    cUeber = LngInfoAbout(15)
                Case CStr(2)
                    cUeber = LngInfoAbout(16)
                Case CStr(3)
                    cUeber = LngInfoAbout(25)
            End Select
            Return cUeber
        Catch ex As Exception
            WriteErrorMessage(ex, True)
        End Try
        Return ""
    End Function

    ''' <summary>
    ''' Only the literal "unbegrenzt", in any letter case, is translated (to LngInfoAbout(17)); any
    ''' other expiry text is returned unchanged. A Nothing ExpiryDate throws inside the Try and
    ''' yields "".
    ''' </summary>
    Public Function SpracheLizenzDauer() As String
        Try
            If LicenseValid.ExpiryDate.Equals("unbegrenzt", StringComparison.OrdinalIgnoreCase) Then
                cUeber = LngInfoAbout(17)
            Else
                cUeber = LicenseValid.ExpiryDate
            End If
            Return cUeber
        Catch ex As Exception
            WriteErrorMessage(ex, True)
        End Try
        Return ""
    End Function

#End Region

#Region "PCDLRN Language Typen Convertierung"

    ''' <summary>
    ''' Converts the PCDLRN application's current language enum into the language names used for the
    ''' translation file names and the language menu, e.g. Twn gives "Traditional Chinese".
    ''' </summary>
    Public Function PCDLRNLanguage() As String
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
        ' Reached when the language has no Case here or the call throws; Nothing passed to
        ' SpracheLaden loads English.
        Return Nothing
    End Function

#End Region

End Module
