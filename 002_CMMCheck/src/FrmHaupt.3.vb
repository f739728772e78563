' Builds the main form's startup state. FrmHaupt_Load first fixes the install and all-users paths
' in AppSettings, then runs a fixed sequence: critical file check, log reset, persisted user
' settings, folder creation, registry permission checks, culture, XML settings, language, license,
' and a PC-DMIS connection check. Any failed precondition calls End, which closes the whole
' application rather than only the form. GetLastSettings runs after the settings loaders and
' copies the AppSettings values into the controls. Add_Handler wires menu hover and language
' events and makes the probe combo boxes owner-drawn.
Imports System.IO
Imports Engine
Imports Engine_PCDLRN

Partial Public Class FrmHaupt
    Inherits System.Windows.Forms.Form

    Private Sub FrmHaupt_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            'have to be at the beginning of FrmHaupt_Load
            With AppSettings
                ' Path and FolderAllUserSettings end with a backslash, because every later path
                ' here is built by plain string concatenation. For example, FolderAllUserSettings
                ' & "Results\" depends on that trailing separator.
                .Path = Application.StartupPath & "\"
                .FolderAllUserSettings = Environment.GetFolderPath(Environment.SpecialFolder.CommonDocuments).ToString & "\Hexagon\PC-DMIS " & My.Application.Info.AssemblyName & "\"
                .XmlSettingsFile = .FolderAllUserSettings & "CmmCheckSettings.xml"
                .PartProgramPath = .Path & "MeasRoutines\"
            End With
            Add_Handler()

            Dim twoFilesExist As Boolean = False

            ' With twoFilesExist = False, "twoFilesExist <> X" is simply X. The condition
            ' therefore reads: not (config and Engine.dll both exist) or Engine_PCDLRN.dll is
            ' missing, so the app ends if any of the three files is absent.
            If Not (twoFilesExist <> CriticalFileExists(My.Application.Info.ProductName & ".exe.config") AndAlso twoFilesExist <> CriticalFileExists("Engine.dll")) OrElse twoFilesExist = CriticalFileExists("Engine_PCDLRN.dll") Then
                End
            End If
            AppSettings.IsBETAVersion = False

            ' The log lives in the all-users folder and is deleted at each start, so it only holds
            ' entries from the current session.
            LogFileName = Path.Combine(AppSettings.FolderAllUserSettings, "CmmCheck.log")
            If File.Exists(LogFileName) Then
                File.Delete(LogFileName)
            End If

            LoadAppSettings()
            ' If the saved interface value is empty, LEITZ is used as the default.
            If MachineInterface = String.Empty Then
                MachineInterface = "LEITZ"
            End If

            'check if the AppSettings.UsedCPU X64 or x86
            Select Case Split(My.Application.Info.LoadedAssemblies(0).CodeBase, "Framework64").Length
                Case 1 'x86
                    AppSettings.UsedCPU = "x86"
                Case Else 'X64
                    AppSettings.UsedCPU = "x64"
            End Select

            AppAllUserFolders()

            'Check access and user admin
            Dim accessRights = New UserAccessRights("")
            Dim hasWritePermission As Boolean

            ' The application ends silently unless the registry key used for PC-DMIS automation is
            ' writable. The same rule applies to the VB settings key checked next.
            hasWritePermission = accessRights.WritePermissionsForRegistryExist(AppSettings.FolderAllUserSettings, "HKEY_CLASSES_ROOT\PCDLRN.Application\")
            If Not hasWritePermission Then
                End
            End If

            hasWritePermission = accessRights.WritePermissionsForRegistryExist(AppSettings.FolderAllUserSettings, "HKEY_CURRENT_USER\Software\VB and VBA Program Settings\")
            If Not hasWritePermission Then
                End
            End If

            'SetCulture
            Dim myCultureInfo = New CultureInfo
            Dim currentCulture As Globalization.CultureInfo = myCultureInfo.SetCulture(AppSettings.FolderAllUserSettings, "en-US")

            'Load App Settings
            LoadSettingsXml()

            'Load last language
            SpracheLaden() 'must be before GetLicense

            'Read License
            GetLicenseInfo()

            'check if PC-DMIS is running
            'You cannot do anything before the license is check and decoded
            'IF the Engine is installed on two PCs you can not see if PC-DMIS
            'is running on the other computer
            Select Case RunningPCDMIS()
                ' Without a running PC-DMIS the form still opens, but measuring, help and probe
                ' refresh stay disabled. The license and probe checks below are skipped.
                Case False
                    btnMeas.Enabled = False
                    HelpMenu.Enabled = False
                    btnRefreshProbes.Enabled = False
                Case True 'Check License and if PC-DMIS is running
                    'read License
                    LicenseValid = New Engine_PCDLRN.License.LicenseInfos
                    ' Any exception while reading the license ends the application. The same
                    ' happens when the returned Valid flag is false.
                    Try
                        If DebugMode = True Then
                            WriteLogFile(New StackTrace().GetFrame(0).GetMethod().Name & ": " & "ReadLicenseOrLicenseRequestFile = Start")
                        End If
                        LicenseValid = MyLicense.ReadLicenseOrLicenseRequestFile(MSGBOXCommentsApplicationInformations)
                        If DebugMode = True Then
                            WriteLogFile(New StackTrace().GetFrame(0).GetMethod().Name & ": " & "ReadLicenseOrLicenseRequestFile = End")
                            WriteLogFile(New StackTrace().GetFrame(0).GetMethod().Name & ": " & "LicenseValid = " & LicenseValid.Valid)
                        End If
                    Catch ex As Exception
                        End
                    End Try

                    If Not CBool(LicenseValid.Valid) Then
                        End
                    End If
                    Reg_OriRead()
                    PCD.App.Visible = True

                    'if value of PCD.App.BuildNumber not available at start of PCD use the version string only
                    Try
                        ' BuildNumber can throw while PC-DMIS is still starting. In that case the
                        ' catch falls back to the version string alone.
                        VPRG = PCD.App.VersionString & " #" & PCD.App.BuildNumber
                    Catch exBuildNumber As Exception
                        VPRG = PCD.App.VersionString
                    End Try
                    If DebugMode Then
                        WriteLogFile(New StackTrace().GetFrame(0).GetMethod().Name & ": " & "PC-DMIS Version = " & VPRG)
                    End If
                    ' The first four characters are compared as strings, not as numbers. For
                    ' example, "2019" < "2021" is true, so the version message is shown and the
                    ' app ends. A VPRG shorter than four characters makes Substring throw into the
                    ' outer Catch.
                    If VPRG.Substring(0, 4) < SupportedVersion.Substring(0, 4) Then
                        MsgLoPcdVersion()
                        End
                    End If
                    ' At least one probe must exist in PC-DMIS. A new TopMost form is the message
                    ' box owner so the box stays in front of other windows, and then the app ends.
                    PcdmisProbes = ListeDerTaster()
                    If PcdmisProbes.Count <= 0 Then
                        MessageBox.Show(New Form With {.TopMost = True}, "You have to create the first probe on the CMM.", "No probes found", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        End

                    End If
                    SetProbes("", "", "")
            End Select

            ' This is a one-shot sync. When the flag is set, the PC-DMIS language is stored and
            ' the matching menu item is clicked, which raises its Click event. The flag is cleared
            ' afterwards. An unlisted language name is still stored, but no menu item is clicked.
            If AppSettings.LanguageFromPcd Then
                Dim language As String = PCDLRNLanguage()
                If Not AppSettings.LanguageName = language Then
                    AppSettings.LanguageName = language
                    Select Case language
                        Case "English"
                            MenuEnglish.PerformClick()
                        Case "Italian"
                            MenuItalian.PerformClick()
                        Case "French"
                            MenuFrench.PerformClick()
                        Case "German"
                            MenuGerman.PerformClick()
                        Case "Spanish"
                            MenuSpanish.PerformClick()
                        Case "Portuguese"
                            MenuPortuguese.PerformClick()
                        Case "Japanese"
                            MenuJapanese.PerformClick()
                        Case "Chinese Simplified"
                            MenuChineseSimplified.PerformClick()
                        Case "Korean"
                            MenuKorean.PerformClick()
                        Case "Polish"
                            MenuPolish.PerformClick()
                        Case "Russian"
                            MenuRussian.PerformClick()
                        Case "Czech"
                            MenuCzech.PerformClick()
                        Case "Swedish"
                            MenuSwedish.PerformClick()
                        Case "Traditional Chinese"
                            MenuTraditionalChinese.PerformClick()
                        Case "Turkish"
                            MenuTurkish.PerformClick()
                        Case "Hungarian"
                            MenuHungarian.PerformClick()
                        Case "Dutch"
                            MenuDutch.PerformClick()
                    End Select

                End If
                AppSettings.LanguageFromPcd = False
            End If

            ' GetLastSettings runs after LoadAppSettings, because the radio buttons depend on
            ' PHTypeScan, which is read there.
            GetLastSettings()
            Dim testcolors = SetDataGridViewColorsFormats(DgvLengths, Color.White, Color.FromArgb(19, 46, 53), True)
            ' Splitters are sized relative to the current form. For example, a width of 900 gives
            ' 594 for SplitContainer1 and a height of 600 gives 102 for SplitContainer2.
            ' SplitContainer4 is aligned to SplitContainer2 minus twice its bottom padding.
            SplitContainer1.SplitterDistance = CInt(SplitContainer1.Width * 0.66)
            SplitContainer2.SplitterDistance = CInt(SplitContainer2.Height * 0.17)
            SplitContainer4.SplitterDistance = SplitContainer2.SplitterDistance - SplitContainer2.Panel1.Padding.Bottom * 2
            SplitContainer1.Panel1MinSize = 450
            FirstFormLoaded = True
            GetMeasRoutinesAtStart()

            'Filter numbers
            AddHandler tboxMpNom.KeyPress, AddressOf EingabeFilter
            'hardcoded chboxMeasZero location because it is not working if it is in DesignerMode
            chboxMeasZero.Location = New Point(cbxTipGauge.Location.X, cbxTipGauge.Location.Y + cbxTipGauge.Height + cbxTipGauge.Margin.Bottom + chboxMeasZero.Margin.Top)

        Catch ex As Exception
            ' Any failure during startup ends up here instead of propagating out of the Load
            ' event.
            WriteErrorMessage(ex, True)
        End Try
    End Sub

    Private Sub Add_Handler()
        Try
            Dim menuItem As System.Windows.Forms.ToolStripMenuItem

            ' Handlers are attached to three menu levels. Each For Each casts its entries to
            ' ToolStripMenuItem, so any other item type at these levels throws and stops the
            ' remaining wiring in the Catch.
            For Each menuItem In MenuLeiste.Items
                AddHandler menuItem.MouseEnter, AddressOf DateiMenu_MouseEnter
                AddHandler menuItem.MouseLeave, AddressOf DateiMenu_MouseLeave
                For Each subMenuItem As System.Windows.Forms.ToolStripMenuItem In menuItem.DropDownItems
                    AddHandler subMenuItem.MouseEnter, AddressOf DateiMenu_MouseEnter
                    AddHandler subMenuItem.MouseLeave, AddressOf DateiMenu_MouseLeave
                    For Each subSubMenuItem As System.Windows.Forms.ToolStripMenuItem In subMenuItem.DropDownItems
                        AddHandler subSubMenuItem.MouseEnter, AddressOf DateiMenu_MouseEnter
                        AddHandler subSubMenuItem.MouseLeave, AddressOf DateiMenu_MouseLeave
                    Next
                Next
            Next

            ' Each entry of the language menu shares MenuLanguage_Click. This is what the
            ' PerformClick calls in FrmHaupt_Load trigger.
            For Each tsmi As ToolStripMenuItem In SpracheMenu.DropDownItems
                AddHandler tsmi.Click, AddressOf MenuLanguage_Click
            Next

            'Handle ComboBoxes used to buffer probe and positions
            AddHandler cbxTip1.DrawItem, AddressOf CB_DrawItem
            ' All seven probe combo boxes share one DrawItem and one DropDownClosed handler, so a
            ' new tip box needs all three settings added here.
            AddHandler cbxTip2.DrawItem, AddressOf CB_DrawItem
            AddHandler cbxTip3.DrawItem, AddressOf CB_DrawItem
            AddHandler cbxTip4.DrawItem, AddressOf CB_DrawItem
            AddHandler cbxTip5.DrawItem, AddressOf CB_DrawItem
            AddHandler cbxTipSph.DrawItem, AddressOf CB_DrawItem
            AddHandler cbxTipGauge.DrawItem, AddressOf CB_DrawItem


            AddHandler cbxTip1.DropDownClosed, AddressOf CB_DropDownClosed
            AddHandler cbxTip2.DropDownClosed, AddressOf CB_DropDownClosed
            AddHandler cbxTip3.DropDownClosed, AddressOf CB_DropDownClosed
            AddHandler cbxTip4.DropDownClosed, AddressOf CB_DropDownClosed
            AddHandler cbxTip5.DropDownClosed, AddressOf CB_DropDownClosed
            AddHandler cbxTipSph.DropDownClosed, AddressOf CB_DropDownClosed
            AddHandler cbxTipGauge.DropDownClosed, AddressOf CB_DropDownClosed


            ' WinForms only raises DrawItem when DrawMode is not Normal. Without these lines
            ' CB_DrawItem would never run.
            cbxTip1.DrawMode = DrawMode.OwnerDrawFixed
            cbxTip2.DrawMode = DrawMode.OwnerDrawFixed
            cbxTip3.DrawMode = DrawMode.OwnerDrawFixed
            cbxTip4.DrawMode = DrawMode.OwnerDrawFixed
            cbxTip5.DrawMode = DrawMode.OwnerDrawFixed
            cbxTipSph.DrawMode = DrawMode.OwnerDrawFixed
            cbxTipGauge.DrawMode = DrawMode.OwnerDrawFixed

        Catch ex As Exception
            WriteErrorMessage(ex, True)
        End Try
    End Sub

    Private Sub LoadAppSettings()
        Try
            Dim mySetting As My.MySettings = My.Settings
            ' Reload re-reads the persisted user settings, discarding any unsaved in-memory
            ' changes before the values are copied out.
            mySetting.Reload()
            PHTypeScan = mySetting.PHeadTypeScan
            LastProbe.lastTip = mySetting.LastTip
            LastProbe.lastTip2 = mySetting.LastTip2
            LastProbe.mpT1 = mySetting.MPTip1
            LastProbe.mpT2 = mySetting.MPTip2
            LastProbe.mpT3 = mySetting.MPTip3
            LastProbe.mpT4 = mySetting.MPTip4
            LastProbe.mpT5 = mySetting.MPTip5
            MachineInterface = mySetting.MaInterfac
            ' An empty location, meaning a saved point of exactly (0,0), falls back to the default
            ' 930x660 size at the screen origin instead of the saved size.
            If mySetting.MeLocation.IsEmpty Then
                Size = New Size(930, 660)
                Location = New Point(0, 0)
            Else
                Size = mySetting.MeSize
                Location = mySetting.MeLocation
            End If
            ' This only drops the local reference; My.Settings itself stays available.
            mySetting = Nothing
            If DebugMode = True Then
                WriteLogFile(New StackTrace().GetFrame(0).GetMethod().Name & ": " & "App Settins loaded = true")
            End If
        Catch ex As Exception
            ' A failure here leaves the earlier globals unchanged. FrmHaupt_Load then still
            ' applies the LEITZ default if MachineInterface is empty.
            WriteErrorMessage(ex, False)
        End Try
    End Sub

    Private Sub AppAllUserFolders()
        Try
            With AppSettings
                ' Each missing folder is created only when the permission check passes, otherwise
                ' the application ends. The root folder is checked against its Hexagon parent, and
                ' the subfolders are checked against the root.
                Dim allUsersHasAccessRights = New UserAccessRights(.FolderAllUserSettings)

                If Not Directory.Exists(.FolderAllUserSettings) Then
                    If allUsersHasAccessRights.DirectoryPermissionsExist(.FolderAllUserSettings, Environment.GetFolderPath(Environment.SpecialFolder.CommonDocuments).ToString & "\Hexagon\", "MkDir") Then
                        Directory.CreateDirectory(.FolderAllUserSettings)
                    Else
                        End
                    End If
                End If
                If Not Directory.Exists(.FolderAllUserSettings & "Language\") Then
                    If allUsersHasAccessRights.DirectoryPermissionsExist(.FolderAllUserSettings, .FolderAllUserSettings, "MkDir") Then
                        Directory.CreateDirectory(.FolderAllUserSettings & "Language\")
                    Else
                        End
                    End If
                End If

                ' OutputFolder and TempFolder are set here even when the folders already exist, so
                ' code running after this method can rely on them.
                OutputFolder = .FolderAllUserSettings & "Results\"
                If Not Directory.Exists(OutputFolder) Then
                    If allUsersHasAccessRights.DirectoryPermissionsExist(.FolderAllUserSettings, .FolderAllUserSettings, "MkDir") Then
                        Directory.CreateDirectory(OutputFolder)
                    Else
                        End
                    End If
                End If

                ' Results is handled before Results\Temp, so by this point the parent normally
                ' already exists.
                TempFolder = .FolderAllUserSettings & "Results\Temp\"
                If Not Directory.Exists(TempFolder) Then
                    If allUsersHasAccessRights.DirectoryPermissionsExist(.FolderAllUserSettings, .FolderAllUserSettings, "MkDir") Then
                        Directory.CreateDirectory(TempFolder)
                    Else
                        End
                    End If
                End If

                If Not Directory.Exists(.FolderAllUserSettings & "MeasRoutines\") Then
                    If allUsersHasAccessRights.DirectoryPermissionsExist(.FolderAllUserSettings, .FolderAllUserSettings, "MkDir") Then
                        Directory.CreateDirectory(.FolderAllUserSettings & "MeasRoutines\")
                    Else
                        End
                    End If
                End If
                ' Probing.FORM is copied from the install's MeasRoutines folder into the all-users
                ' MeasRoutines folder created just above.
                CopyMyFile(.PartProgramPath & "Probing.FORM", .FolderAllUserSettings & "MeasRoutines\Probing.FORM", False, False)
            End With
        Catch ex As Exception
            WriteErrorMessage(ex, True)
        End Try
    End Sub

    Public Sub GetLastSettings()
        Try
            With AppSettings
                ' Any material other than "Nexcera", including an empty value, selects steel.
                Select Case .GaugeMaterial
                    Case "Nexcera"
                        rbNexcera.Checked = True
                    Case Else
                        rbSteel.Checked = True
                End Select

                ' A stored position outside the current list leaves the orientation box with no
                ' selection (-1) instead of throwing.
                If AppSettings.ArtPosition <= cbxArtOrientation.Items.Count - 1 Then
                    cbxArtOrientation.SelectedIndex = AppSettings.ArtPosition
                Else
                    cbxArtOrientation.SelectedIndex = -1
                End If

                chboxUsePFTU.Checked = .UseP
                chboxUseTHPScan.Checked = .UseTHP
                chboxUseRONtSingle.Checked = .UseRONtP
                chboxUseRONtScan.Checked = .UseRONtS
                chboxUseGauge.Checked = .UseGauge
                chboxMeasZero.Checked = .MeasZero

                ' The RT checkbox is only restored when its measurement routine is found and
                ' CanUseRT allows it. Otherwise it keeps its current state.
                If GetMeasRoutine(chboxUseRT) Then
                    If CanUseRT() Then
                        chboxUseRT.Checked = .UseRTtest
                    End If
                End If

                ' The eleventh orientation entry is kept only when the RT test is enabled. The
                ' Count > 10 guard keeps RemoveAt within range.
                If Not .UseRTtest AndAlso cbxArtOrientation.Items.Count > 10 Then
                    cbxArtOrientation.Items.RemoveAt(10)
                End If

                chboxRTcover.Checked = .UseRtFullCover

                chboxUseMP.Checked = .UseMP
                chboxUseToolCh.Checked = .UseToolCh
                chboxUseTempComp.Checked = .UseTempComp
                chboxManAlig.Checked = .ManAlignment

                ' Gauge controls follow UseGauge first. The UseMP branch below runs afterwards and
                ' hides the gauge tip box again, so the order of these blocks matters.
                lblTipGauge.Visible = .UseGauge
                cbxTipGauge.Visible = .UseGauge
                chboxMeasZero.Visible = .UseGauge
                rbSteel.Visible = .UseGauge
                rbNexcera.Visible = .UseGauge
                DgvLengths.Visible = .UseGauge
                ' A stored nominal of zero or less falls back to the artefact's calibration sphere
                ' diameter.
                If AppSettings.MpNom > 0 Then
                    tboxMpNom.Text = AppSettings.MpNom
                Else
                    tboxMpNom.Text = ArtefactSettings.SphCalDia
                End If
                If .UseMP Then
                    chboxUseToolCh.Visible = True

                    tboxMpNom.Visible = True
                    lblMpNom.Visible = True
                    panMPTips.Visible = True
                    lblTipSph.Visible = False
                    cbxTipSph.Visible = False
                    lblTipGauge.Visible = False
                    cbxTipGauge.Visible = False
                Else
                    chboxUseToolCh.Visible = False

                    tboxMpNom.Visible = False
                    lblMpNom.Visible = False
                    panMPTips.Visible = False
                    lblTipSph.Visible = True
                    cbxTipSph.Visible = True
                End If
                ' The dark colour, the same one used for the grid header, marks manual alignment
                ' on; red marks it off.
                If chboxManAlig.Checked Then
                    chboxManAlig.BackColor = Color.FromArgb(19, 46, 53)
                Else
                    chboxManAlig.BackColor = Color.FromArgb(224, 0, 37)
                End If

                ' Both radio buttons are set explicitly so they always mirror PHTypeScan from the
                ' user settings.
                rbScanning.Checked = PHTypeScan
                rbTouchTrigger.Checked = Not PHTypeScan

                With cbxArtName
                    ' The first entry is empty so that no artefact can be chosen. A stored name
                    ' missing from ArtefactList is appended so it can still be shown as the
                    ' selected text.
                    .Items.Clear()
                    .Items.Add(String.Empty)
                    For i As Integer = 0 To ArtefactList.Count - 1
                        .Items.Add(ArtefactList.Item(i))
                    Next
                    If Not IsNothing(ArtefactSettings.ArtefactName) Then
                        If Not .Items.Contains(ArtefactSettings.ArtefactName) Then
                            .Items.Add(ArtefactSettings.ArtefactName)
                        End If
                        .Text = ArtefactSettings.ArtefactName
                    End If
                End With

            End With
        Catch ex As Exception
            WriteErrorMessage(ex, True)
        End Try
    End Sub

End Class
