' Configures the license-check information and wires the main form's menus and input controls to
' the stored settings. Menu handlers hide the main form and show another form. The language
' handler stores the chosen language in the XML settings and reloads the texts, keeping the
' artefact orientation selection. The probe-tip, gauge-material, orientation and option handlers
' write each choice to My.Settings or the XML AppSettings, and several of these writes wait until
' FirstFormLoaded is set, so values applied during startup are not saved back. The gauge material
' chooses the six-picture list that ChangePicture indexes by orientation.
Imports Engine_PCDLRN

Partial Public Class FrmHaupt
    Inherits System.Windows.Forms.Form

#Region "Main Program"

    ''' <summary>
    ''' Fills MSGBOXCommentsApplicationInformations with file names, keys, message texts and
    ''' translated strings. If an exception occurs, WriteErrorMessage reports it and every
    ''' assignment after the failing one is skipped.
    ''' </summary>
    Private Sub GetLicenseInfo()
        Try
            With MSGBOXCommentsApplicationInformations
                .LicenseOrLicenseRequestFile = "PCDMIS_CMM_Check_license.dat"
                .CodeKeyForReadLicenseOrLicenseRequest = 100
                .ApplicationPath = Application.StartupPath
                .FolderAlleUserSettings = AppSettings.FolderAllUserSettings
                ' Both folders get a trailing backslash so that a file name can be appended
                ' directly, e.g. "C:\App" becomes "C:\App\".
                If Not .ApplicationPath.EndsWith("\") Then .ApplicationPath += "\"
                If Not .FolderAlleUserSettings.EndsWith("\") Then .FolderAlleUserSettings += "\"
                .DebugMode = DebugMode
                .SoftwareCodeKey = 51172
                ' AppSettings.ProductCode is copied from the key just set, so both always hold the
                ' same value.
                AppSettings.ProductCode = .SoftwareCodeKey
                ' Only the major version is passed, so minor and build numbers play no part here.
                .ApplicationMajorVersion = My.Application.Info.Version.Major
                .CommentApplicationMajorVersionIsHigherThanInLicense = "The license you are using is not matching to the product"
                .CommentExpiryDateExceeded = "Expiry Date Exceeded"
                .CommentExpiryDateWillBeExceeded1 = "The license will expire in "
                .CommentExpiryDateWillBeExceeded2 = " day(s)."
                .CommentExpiryDateIsExceeded = "The license is expire since "
                .CommentFalsePortlockID = "Portlock ID doesn't match to the license"
                .CommentFalseSoftwareCodeKey = "Wrong Software Code Key"
                .CommentTitle = My.Application.Info.AssemblyName
                .CommentItIsNotALicenseFile = "It is not a license file"
                .MSGBOXInfoPCDMISHasToBeStarted = "PC-DMIS has to be started!"
                .Window.Top = 0
                .Window.Left = 0
                With .LanguageStrings
                    ' The indexes show the minimum sizes of the language tables: LangStrForLicense
                    ' needs 3 entries, LangStrForLicenseRequest needs 17 (indexes 0 to 16), and
                    ' LangStrForInfoAbout needs 26 (indexes up to 25). A shorter table throws, and
                    ' the remaining strings stay unset.
                    .Lizenz1 = LangStrForLicense(0)
                    .Lizenz2 = LangStrForLicense(1)
                    .Lizenz3 = LangStrForLicense(2)
                    .LicenseRequest1 = LangStrForLicenseRequest(0)
                    .LicenseRequest2 = LangStrForLicenseRequest(1)
                    .LicenseRequest3 = LangStrForLicenseRequest(2)
                    .LicenseRequest4 = LangStrForLicenseRequest(3)
                    .LicenseRequest5 = LangStrForLicenseRequest(4)
                    .LicenseRequest6 = LangStrForLicenseRequest(5)
                    .LicenseRequest7 = LangStrForLicenseRequest(6)
                    .LicenseRequest8 = LangStrForLicenseRequest(7)
                    .LicenseRequest9 = LangStrForLicenseRequest(8)
                    .LicenseRequest10 = LangStrForLicenseRequest(9)
                    .LicenseRequest11 = LangStrForLicenseRequest(10)
                    .LicenseRequest12 = LangStrForLicenseRequest(11)
                    .LicenseRequest13 = LangStrForLicenseRequest(12)
                    .LicenseRequest14 = LangStrForLicenseRequest(13)
                    .LicenseRequest15 = LangStrForLicenseRequest(14)
                    .LicenseRequest16 = LangStrForLicenseRequest(15)
                    .LicenseRequest17 = LangStrForLicenseRequest(16)
                    ' AdditionalOptions receives a new empty list, replacing whatever list it
                    ' referenced before.
                    .AdditionalOptions = New List(Of String)
                    .InfoUeber4 = LangStrForInfoAbout(4)
                    .InfoUeber5 = LangStrForInfoAbout(5)
                    .InfoUeber6 = LangStrForInfoAbout(6)
                    .InfoUeber7 = LangStrForInfoAbout(7)
                    .InfoUeber8 = LangStrForInfoAbout(8)
                    .InfoUeber9 = LangStrForInfoAbout(9)
                    .InfoUeber10 = LangStrForInfoAbout(10)
                    .InfoUeber11 = LangStrForInfoAbout(11)
                    .InfoUeber12 = LangStrForInfoAbout(12)
                    .InfoUeber13 = LangStrForInfoAbout(13)
                    .InfoUeber14 = LangStrForInfoAbout(14)
                    .InfoUeber15 = LangStrForInfoAbout(15)
                    .InfoUeber16 = LangStrForInfoAbout(16)
                    .InfoUeber17 = LangStrForInfoAbout(17)
                    .InfoUeber17 = LangStrForInfoAbout(18)
                    .InfoUeber17 = LangStrForInfoAbout(19)
                    .InfoUeber17 = LangStrForInfoAbout(20)
                    .InfoUeber17 = LangStrForInfoAbout(21)
                    .InfoUeber17 = LangStrForInfoAbout(22)
                    .InfoUeber17 = LangStrForInfoAbout(23)
                    .InfoUeber17 = LangStrForInfoAbout(24)
                    .InfoUeber18 = LangStrForInfoAbout(25)
                End With
            End With
        Catch ex As Exception
            WriteErrorMessage(ex, True)
        End Try
    End Sub

    ''' <summary>
    ''' The main form is hidden rather than closed, so its controls and fields keep their values
    ''' while the settings form is shown.
    ''' </summary>
    Private Sub EinstellungenMenu_Click(sender As Object, e As EventArgs) Handles EinstellungenMenu.Click

        Hide()
        FrmEinstellungen.Show()
    End Sub

    Private Sub BeendenMenu_Click(sender As Object, e As EventArgs) Handles BeendenMenu.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' This follows the same hide-then-show pattern as the settings menu, here for the
    ''' measurement-parameter form.
    ''' </summary>
    Private Sub MessparamMenu_Click(sender As Object, e As EventArgs) Handles MessparamMenu.Click
        Hide()
        FrmMeasParam.Show()
    End Sub

    Private Sub InfoUeberMenu_Click(sender As Object, e As EventArgs) Handles InfoUeberMenu.Click
        Hide()
        frmInfo.Show()
    End Sub

    ''' <summary>
    ''' Saves the orientation index in lastIndex before the texts are reloaded and restores it
    ''' afterwards, so the chosen orientation survives the switch. ChangePicture also reads
    ''' lastIndex. Returns True on success; otherwise it reports the exception and returns False.
    ''' </summary>
    Private Function ChangeLanguages(Language As String) As Boolean
        Try
            Me.lastIndex = Me.cbxArtOrientation.SelectedIndex
            ' Clears the check mark on every item in the language menu before the new language is
            ' applied.
            For Each item As ToolStripMenuItem In SpracheMenu.DropDownItems
                item.Checked = False
            Next
            AppSettings.LanguageName = Language
            ' The language is written to the XML settings so that it is also used on the next
            ' start.
            XmlChangeValue("AppSettings", "LanguageName", AppSettings.LanguageName)
            SpracheLaden()
            Me.cbxArtOrientation.SelectedIndex = Me.lastIndex
            Return True
        Catch ex As Exception
            WriteErrorMessage(ex, True)
        End Try
        Return False
    End Function

    ''' <summary>
    ''' This method has no Handles clause, so it runs only for menu items it was attached to with
    ''' AddHandler. It maps the item's Name to a language name, e.g. "MenuChineseSimplified" to
    ''' "Chinese Simplified". A name not listed changes nothing, but ShowTipForManAlign still runs.
    ''' </summary>
    Private Sub MenuLanguage_Click(sender As Object, e As EventArgs)
        Try
            Dim Tsm As ToolStripMenuItem = CType(sender, ToolStripMenuItem)
            Dim Res As Boolean
            Select Case Tsm.Name
                Case "MenuGerman"
                    Res = ChangeLanguages("German")
                Case "MenuEnglish"
                    Res = ChangeLanguages("English")
                Case "MenuChineseSimplified"
                    Res = ChangeLanguages("Chinese Simplified")
                Case "MenuTraditionalChinese"
                    Res = ChangeLanguages("Traditional Chinese")
                Case "MenuCzech"
                    Res = ChangeLanguages("Czech")
                Case "MenuDutch"
                    Res = ChangeLanguages("Dutch")
                Case "MenuFrench"
                    Res = ChangeLanguages("French")
                Case "MenuHungarian"
                    Res = ChangeLanguages("Hungarian")
                Case "MenuItalian"
                    Res = ChangeLanguages("Italian")
                Case "MenuJapanese"
                    Res = ChangeLanguages("Japanese")
                Case "MenuKorean"
                    Res = ChangeLanguages("Korean")
                Case "MenuPolish"
                    Res = ChangeLanguages("Polish")
                Case "MenuPortuguese"
                    Res = ChangeLanguages("Portuguese")
                Case "MenuRussian"
                    Res = ChangeLanguages("Russian")
                Case "MenuSpanish"
                    Res = ChangeLanguages("Spanish")
                Case "MenuSwedish"
                    Res = ChangeLanguages("Swedish")
                Case "MenuTurkish"
                    Res = ChangeLanguages("Turkish")
            End Select
            ShowTipForManAlign()
        Catch ex As Exception
            WriteErrorMessage(ex, True)
        End Try
    End Sub

    ''' <summary>
    ''' Both radio buttons share this handler. Switching the probe type raises it once for the
    ''' button being checked and once for the one being cleared. Nothing happens until
    ''' FirstFormLoaded is set, and My.Settings is saved on every pass.
    ''' </summary>
    Private Sub RbPhType_CheckedChanged(sender As Object, e As EventArgs) Handles rbScanning.CheckedChanged, rbTouchTrigger.CheckedChanged
        Dim IsScanning As Boolean = True

        If FirstFormLoaded Then
            With My.Settings
                If rbScanning.Checked = False Then
                    .PHeadTypeScan = False
                    chboxUseTHPScan.Enabled = False
                    chboxUseRONtScan.Enabled = False
                    ' Unchecking these boxes raises chboxNoGauge_CheckedChanged, which also writes
                    ' False to the UseThp and UseRONtScanning XML keys.
                    chboxUseTHPScan.Checked = False
                    chboxUseRONtScan.Checked = False
                Else
                    If rbScanning.Checked = IsScanning Then
                        .PHeadTypeScan = True
                        PHTypeScan = True
                        ' The scanning options become available again only when chboxUseRT and
                        ' chboxUseMP are both unchecked. Otherwise they stay disabled even for a
                        ' scanning head.
                        If chboxUseRT.Checked = False AndAlso chboxUseMP.Checked = False Then
                            chboxUseTHPScan.Enabled = True
                            chboxUseRONtScan.Enabled = True
                        End If
                    End If
                End If
                .Save()
            End With
        End If
    End Sub

    ''' <summary>
    ''' The tip text is stored only after loading, but the Wrist flag is updated and settings are
    ''' saved on every change. Wrist is True when the text contains both a capital "T" and a capital
    ''' "A" anywhere, e.g. "T1A90B0" gives True and "TIP1" gives False. An empty text leaves Wrist
    ''' unchanged.
    ''' </summary>
    Private Sub cbxTipSph_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbxTipSph.SelectedIndexChanged
        Try
            Dim cb As ComboBox = CType(sender, ComboBox)
            If FirstFormLoaded Then
                LastProbe.lastTip = cb.Text
                My.Settings.LastTip = LastProbe.lastTip
            End If
            If Not String.IsNullOrEmpty(cb.Text) Then
                If cb.Text.Contains("T") AndAlso cb.Text.Contains("A") Then
                    My.Settings.Wrist = True
                Else
                    My.Settings.Wrist = False
                End If
            End If
            My.Settings.Save()
            ShowTipForManAlign()
        Catch ex As Exception
            WriteErrorMessage(ex, True)
        End Try
    End Sub

    ''' <summary>
    ''' The gauge tip is remembered only after loading, so the selection applied during startup is
    ''' not written back.
    ''' </summary>
    Private Sub cbxTipGauge_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbxTipGauge.SelectedIndexChanged
        Try
            Dim cb As ComboBox = CType(sender, ComboBox)
            If FirstFormLoaded Then
                LastProbe.lastTip2 = cb.Text
                My.Settings.LastTip2 = LastProbe.lastTip2
                My.Settings.Save()
            End If
        Catch ex As Exception
            WriteErrorMessage(ex, True)
        End Try
    End Sub

    ''' <summary>
    ''' Five tip combo boxes share this handler. The sender's Name picks which of the five slots in
    ''' LastProbe and My.Settings is updated. ShowTipForManAlign runs even before loading finishes.
    ''' </summary>
    Private Sub cbxTipMP_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbxTip1.SelectedIndexChanged, cbxTip2.SelectedIndexChanged, cbxTip3.SelectedIndexChanged, cbxTip4.SelectedIndexChanged, cbxTip5.SelectedIndexChanged
        Try
            If FirstFormLoaded Then
                Dim cb As ComboBox = CType(sender, ComboBox)
                With My.Settings
                    Select Case cb.Name
                        Case "cbxTip1"
                            LastProbe.mpT1 = cbxTip1.Text
                            .MPTip1 = LastProbe.mpT1
                        Case "cbxTip2"
                            LastProbe.mpT2 = cbxTip2.Text
                            .MPTip2 = LastProbe.mpT2
                        Case "cbxTip3"
                            LastProbe.mpT3 = cbxTip3.Text
                            .MPTip3 = LastProbe.mpT3
                        Case "cbxTip4"
                            LastProbe.mpT4 = cbxTip4.Text
                            .MPTip4 = LastProbe.mpT4
                        Case "cbxTip5"
                            LastProbe.mpT5 = cbxTip5.Text
                            .MPTip5 = LastProbe.mpT5
                    End Select
                    .Save()
                End With
            End If
            ShowTipForManAlign()
        Catch ex As Exception
            WriteErrorMessage(ex, True)
        End Try
    End Sub

    ''' <summary>
    ''' This is an owner-draw handler for combo boxes, attached with AddHandler. It paints the item
    ''' text, and while the list is open it shows a tooltip with the probe nickname of the
    ''' highlighted item next to that item. An index of -1 means there is no item to draw.
    ''' </summary>
    Private Sub CB_DrawItem(sender As Object, e As DrawItemEventArgs)

        Try
            If e.Index = -1 Then Exit Sub
            Dim cb As ComboBox = CType(sender, ComboBox)
            Dim X As Integer
            Dim Y As Integer
            If Not IsNothing(cb) Then
                Dim _ProbeIdx As Integer = cbxProbe.SelectedIndex
                ' The nickname comes from the probe selected in cbxProbe, indexed by the item's
                ' position, so lstNickName must list nicknames in the same order as the combo's
                ' items. Any exception, such as cbxProbe having no selection, ends drawing without
                ' a message.
                Dim ttText As String = ListProbes(_ProbeIdx).lstNickName(e.Index).ToString
                Dim cont As Control = cb
                ' Adds up the offsets of every parent except the form itself, which gives the
                ' combo's position in form coordinates for the tooltip.
                While Not cont.Parent Is Nothing
                    cont = cont.Parent
                    If cont.Name <> Me.Name Then
                        X += cont.Location.X
                        Y += cont.Location.Y
                    End If
                End While
                Dim _width = 0.0F
                Dim g As Graphics = cb.CreateGraphics()
                _width = System.Math.Max(_width, g.MeasureString(cb.Items(e.Index).ToString(), cb.Font).Width)
                ' The tooltip goes 30 pixels right of the item text and one row per index below
                ' the combo. Example: a panel at (10,20), a combo at (100,50) with height 21 and
                ' ItemHeight 15, and item 2 with text width 40 give X = 10+100+40+30 = 180 and Y =
                ' 20+50+21+30+2*15 = 151.
                Dim location As New Point(CInt(X + cb.Location.X + _width + 30), Y + cb.Location.Y + cb.Height + 30 + e.Index * cb.ItemHeight)

                e.DrawBackground()
                Using br As New SolidBrush(e.ForeColor)
                    e.Graphics.DrawString(cb.Items(e.Index).ToString(), e.Font, br, e.Bounds)
                End Using
                If (e.State And DrawItemState.Selected) = DrawItemState.Selected AndAlso cb.DroppedDown Then
                    ToolTipCbItems.Show(ttText, Me, location)
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Hides the item tooltip when the list closes, since it is shown only while the list is
    ''' dropped down.
    ''' </summary>
    Private Sub CB_DropDownClosed(sender As Object, e As EventArgs)
        ToolTipCbItems.Hide(sender)
    End Sub

    'Artefact
    Private Sub cbxArtID_SelectedValueChanged(sender As Object, e As EventArgs) Handles cbxArtName.SelectedValueChanged
        ' A named artefact loads its data and shows its sphere calibration diameter as the MP
        ' nominal value. An empty name falls back to MpSphereDiameter from the XML settings.
        Try
            If cbxArtName.Text.Length > 0 Then
                GetArtData(cbxArtName.Text)
                tboxMpNom.Text = CStr(ArtefactSettings.SphCalDia)
            Else
                tboxMpNom.Text = GetSingleXmlValue("AppSettings", "MpSphereDiameter")
            End If
        Catch ex As Exception
            WriteErrorMessage(ex, True)
        End Try
    End Sub

    Private Sub rbGaugeMaterial_CheckedChanged(sender As Object, e As EventArgs) Handles rbSteel.CheckedChanged, rbNexcera.CheckedChanged
        Try
            Dim rbutton As RadioButton = CType(sender, RadioButton)
            ' The material is the control name without its first two characters, e.g. "rbNexcera"
            ' gives "Nexcera". The Select below compares in upper case.
            AppSettings.GaugeMaterial = rbutton.Name.Substring(2)
            If FirstFormLoaded Then XmlChangeValue("AppSettings", "GaugeMaterial", AppSettings.GaugeMaterial)
            Select Case AppSettings.GaugeMaterial.ToUpper
                Case "STEEL"
                    ' The order of the pictures matters because ChangePicture uses their indexes:
                    ' X axis, Z axis, XY, XZ, space, RT.
                    ArtOriPicList = New Bitmap() {My.Resources.SteelX_axis, My.Resources.SteelZ_axis, My.Resources.SteelXY, My.Resources.SteelXZ, My.Resources.SteelSpace, My.Resources.SteelRT}
                Case "NEXCERA"
                    ArtOriPicList = New Bitmap() {My.Resources.CerX_axis, My.Resources.CerZ_axis, My.Resources.CerXY, My.Resources.CerXZ, My.Resources.CerSpace, My.Resources.CerRT}
            End Select
            ' Both the picture and the grid are refreshed so that they match the new material.
            ChangePicture()
            DgvFill()
        Catch ex As Exception
            WriteErrorMessage(ex, True)
        End Try
    End Sub

    Private Sub cbxArtOrientation_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbxArtOrientation.SelectedIndexChanged
        Try
            ' ChangePicture runs before ArtPosition is stored. For index 10 it may change
            ' SelectedIndex, which raises this handler again with the new index.
            Me.ChangePicture()
            AppSettings.ArtPosition = cbxArtOrientation.SelectedIndex
            If FirstFormLoaded Then XmlChangeValue("AppSettings", "ArtefactPosition", CStr(AppSettings.ArtPosition))
        Catch ex As Exception
            WriteErrorMessage(ex, True)
        End Try
    End Sub

    ''' <summary>
    ''' Maps the orientation index to one of the six material pictures. Indexes 0–1 use picture 0, 2
    ''' uses 1, 3 uses 2, 4–5 use 3, and 6–9 use 4, so index 7 shows the space picture. Nothing is
    ''' shown until a gauge material has filled ArtOriPicList.
    ''' </summary>
    Private Sub ChangePicture()
        Try
            If Not IsNothing(ArtOriPicList) Then
                With picArtOrientation
                    Select Case cbxArtOrientation.SelectedIndex
                        Case 0, 1
                            .Image = ArtOriPicList(0)
                        Case 2
                            .Image = ArtOriPicList(1)
                        Case 3
                            .Image = ArtOriPicList(2)
                        Case 4, 5
                            .Image = ArtOriPicList(3)
                        Case 6 To 9
                            .Image = ArtOriPicList(4)
                        Case 10
                            ' Index 10 is valid only with chboxUseRT checked. Otherwise the
                            ' selection returns to lastIndex, or is cleared to -1 if lastIndex is
                            ' also 10. The resulting re-entry then reaches Case Else and clears
                            ' the picture.
                            If chboxUseRT.Checked Then
                                .Image = ArtOriPicList(5) 'Artefact_RT_Type
                            Else
                                If Not lastIndex = 10 Then
                                    cbxArtOrientation.SelectedIndex = lastIndex
                                Else
                                    cbxArtOrientation.SelectedIndex = -1
                                End If
                            End If
                        Case Else
                            .Image = Nothing
                    End Select
                End With
            End If
        Catch ex As Exception
            WriteErrorMessage(ex, True)
        End Try
    End Sub

    Private Sub cbxArtOrientation_TextChanged(sender As Object, e As EventArgs) Handles cbxArtOrientation.TextChanged
        ' When the orientation text becomes empty, the picture is cleared.
        If Len(sender.Text) <= 0 Then
            picArtOrientation.Image = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Four option checkboxes share this handler. Any toggle removes the eleventh orientation entry
    ''' (index 10) if it is present. After loading, the checkbox Name selects both the AppSettings
    ''' flag and its XML key. CStr writes the value as "True" or "False".
    ''' </summary>
    Private Sub chboxNoGauge_CheckedChanged(sender As Object, e As EventArgs) Handles chboxUseTHPScan.CheckedChanged, chboxUseRONtScan.CheckedChanged, chboxUseRONtSingle.CheckedChanged, chboxUsePFTU.CheckedChanged
        Try
            Dim cb As CheckBox = CType(sender, CheckBox)
            If cbxArtOrientation.Items.Count > 10 Then cbxArtOrientation.Items.RemoveAt(10)
            If FirstFormLoaded Then
                With AppSettings
                    Select Case cb.Name
                        Case "chboxUsePFTU"
                            .UseP = cb.Checked
                            XmlChangeValue("AppSettings", "UsePFTU", CStr(.UseP))
                        Case "chboxUseTHPScan"
                            .UseTHP = cb.Checked
                            XmlChangeValue("AppSettings", "UseThp", CStr(.UseTHP))
                        Case "chboxUseRONtSingle"
                            .UseRONtP = cb.Checked
                            XmlChangeValue("AppSettings", "UseRONtSinglePoints", CStr(.UseRONtP))
                        Case "chboxUseRONtScan"
                            .UseRONtS = cb.Checked
                            XmlChangeValue("AppSettings", "UseRONtScanning", CStr(.UseRONtS))
                    End Select
                End With
            End If
        Catch ex As Exception
            WriteErrorMessage(ex, True)
        End Try
    End Sub


#End Region

End Class
