''' <summary>
''' Covers the menu bar: language switching, the settings, info and licence windows, importing an
''' artefact through the settings, and the measuring parameters. Dialog windows are taken from the
''' My.Forms default instances after a short Pump, so that the menu's Show has been handled. Where
''' the program's own file dialogs would block, the test calls the settings form's private methods
''' through Program.CallMember. Answers queued before a click decide the next message box; otherwise
''' the message-box watcher answers OK.
''' </summary>
Public Class MenuTests

    <Fact>
    Public Sub GermanFromTheLanguageMenuIsKeptAfterRestart()
        Dim form = Program.Start()
        ' Available gives the item's own setting, while Visible stays false for items of a
        ' drop-down that is not open.
        Assert.True(form.MenuGerman.Available)
        Assert.False(form.MenuFrench.Available)

        form.MenuGerman.PerformClick()
        Assert.Equal("Datei", form.DateiMenu.Text)
        Assert.True(form.MenuGerman.Checked)
        Assert.False(form.MenuEnglish.Checked)
        ' Switching the language also changes list contents, not just the menu captions.
        Assert.Equal("X-Achse", form.cbxArtOrientation.Text)
        form.BeendenMenu.PerformClick()

        form = Program.Restart()
        ' A German caption after a restart shows that the language choice was written on exit and
        ' read again.
        Assert.Equal("Messung starten", form.btnMeas.Text)
        Assert.Empty(Program.Messages)
        form.Close()
    End Sub

    <Fact>
    Public Sub SettingsAreSavedAndClosingThemBringsTheMainWindowBack()
        Dim form = Program.Start()
        form.EinstellungenMenu.PerformClick()
        ' The 200 ms pump lets the settings window show and the main window hide before they are
        ' checked.
        Program.Pump(200)
        Dim settings = CMM_Check.My.MyProject.Forms.FrmSettings
        Assert.True(settings.Visible)
        Assert.False(form.Visible)

        settings.tboxCustomer.Text = "Customer A"
        ' Type and subtype are stored as one value joined by a hyphen, "Global" and "S Blue"
        ' giving "Global-S Blue".
        settings.cbxCmmTyp.SelectedItem = "Global"
        settings.cbxCmmSubTyp.SelectedItem = "S Blue"
        settings.butOK.PerformClick()
        Program.Pump(200)
        Assert.True(form.Visible)
        form.BeendenMenu.PerformClick()

        form = Program.Restart()
        Assert.Equal("Customer A", AppSettings.AppGlobal.Customer)
        Assert.Equal("Global-S Blue", AppSettings.CMM.CmmAttributes.Type)
        Assert.Empty(Program.Messages)
        form.Close()
    End Sub

    <Fact>
    Public Sub InfoAndLicenceShowTheRefusedLicence()
        Dim form = Program.Start()
        form.InfoUeberMenu.PerformClick()
        Program.Pump(200)
        Dim info = CMM_Check.My.MyProject.Forms.FrmInfo
        ' LabelVersion starts with 2026.1.0, the same version for which the update tests expect no
        ' update bar.
        Assert.Equal("CMMCheck.Tests", info.LabelProductName.Text)
        Assert.StartsWith("Version 2026.1.0", info.LabelVersion.Text)
        ' The licence library refuses every licence and leaves CustomerName empty, so the customer
        ' label is blank.
        Assert.Equal("", info.lbl_Kunde.Text)
        info.OKButton.PerformClick()
        Program.Pump(200)
        Assert.True(form.Visible)

        form.LizenzinfoMenu.PerformClick()
        ' The licence text appears in a modal message box. The watcher's timer still ticks inside
        ' that modal loop, records the text and closes the box, so PerformClick returns.
        Assert.Contains(Program.Messages, Function(m) m.Contains("Valid: False"))
        Assert.True(form.Visible)
        form.Close()
    End Sub

    <Fact>
    Public Sub ArtefactImportedInTheSettingsAppearsInTheMainWindow()
        Dim form = Program.Start(AddressOf Program.PrepareArtefactAndProbe)
        form.CbArtType.SelectedItem = "CMM-Check 2.0"
        ' Start made the temporary folder the current directory, so the ACDX file lands there. It
        ' holds one length of 20 with a calibrated value of 20.0003 and a sphere diameter of
        ' 25.40012.
        Dim acdx As String = Path.Combine(Environment.CurrentDirectory, "B7.acdx")
        File.WriteAllText(acdx, "<Artifact><ACC_Type>KMG-Check 2.0</ACC_Type><ACC_Name>B7</ACC_Name><ACC_SerialNumber>SN7</ACC_SerialNumber>" &
            "<Properties><ArtifactProperties><Properties><String Key=""SerialNumberSphere"">K7</String><String Key=""SerialNumberSE"">G7</String><String Key=""AlphaSE"">11.5</String><String Key=""DiameterSphere"">25.40012</String>" &
            "<String Key=""Length1_NominalLength"">20</String><String Key=""Length1_CalibratedLength"">20.0003</String><String Key=""Length1_MeasureState"">True</String>" &
            "</Properties></ArtifactProperties></Properties></Artifact>")
        form.EinstellungenMenu.PerformClick()
        Program.Pump(200)
        Dim settings = CMM_Check.My.MyProject.Forms.FrmSettings

        ' What the file dialogs hand on: the chosen ACDX file, then the JSON file to save it as.
        Assert.True(Program.CallMember(settings, "LoadArtefact", acdx))
        ' After LoadArtefact has read the file, NewArtefact is called with EmptyArtefact's result,
        ' and the artefact it returns is wrapped for saving.
        Dim root As New RootArtefact With {.Artefact = Program.CallMember(settings, "NewArtefact", Program.CallMember(settings, "EmptyArtefact"))}
        Assert.True(Program.CallMember(settings, "ArtefactSaved", Path.Combine(CMM_Check.My.MySettings.Default.ArtefactPath, "B7.json"), "B7", root))
        ' Queued for the question that butOK is expected to ask. Without it the watcher would
        ' answer OK.
        Program.Answers.Enqueue(DialogResult.Yes)
        settings.butOK.PerformClick()
        Program.Pump(200)

        ' Closing the settings must reload the name list, so the new artefact is offered,
        ' selected, and its calibrated values become the global Artefact.
        Assert.Contains("B7", form.CbArtName.Items.Cast(Of String)())
        Assert.Equal("B7", form.CbArtName.Text)
        Assert.Equal(25.40012, Artefact.Sphere.CalDiam)
        Assert.Equal(20.0003, Artefact.Gauge.Lengths.Single().CalLen)
        form.Close()
    End Sub

    <Fact>
    Public Sub MeasuringParametersAreSavedAndTheDensityGoesToPcdmis()
        Dim form = Program.Start()
        ' PCD.App must be running before the parameters are saved, or there would be no PCDLRN
        ' setting to check.
        Program.StartPcdmisBehindLicence(form)
        form.MessparamMenu.PerformClick()
        Program.Pump(200)
        Dim parameters = CMM_Check.My.MyProject.Forms.FrmMeasParam
        parameters.tboxMoveSpd.Text = "150"
        parameters.tboxDensity.Text = "7"
        parameters.butOK.PerformClick()
        Program.Pump(200)

        Assert.True(form.Visible)
        ' The speed typed as text is stored as the number 150.
        Assert.Equal(150, AppSettings.CMM.CmmMeasParam.MoveSpeed)
        ' The density is expected as the ScanPointDensity value in the USER_ANALOG_PROBING section
        ' of PCDLRN's settings.
        Assert.Equal("7", PCDLRN.StandIn.GetSetting("USER_ANALOG_PROBING", "ScanPointDensity"))
        Assert.Empty(Program.Messages)
        form.Close()
    End Sub

End Class
