''' <summary>
''' Covers starting and ending the program: the main window opens with every artefact type and a
''' disabled measure button, and exiting writes the JSON settings. When PC-DMIS is already running,
''' CheckOnStart stops at the licence check.
''' </summary>
Public Class StartTests

    <Fact>
    Public Sub StartOpensTheMainWindowAndExitWritesTheSettings()
        Dim form = Program.Start()
        Assert.True(form.Visible)
        Assert.Equal(App.AllOptions, form.CbArtType.Items.Cast(Of String)())
        Assert.Equal("Start measuring", form.btnMeas.Text)
        Assert.False(form.btnMeas.Enabled)

        form.ChUseGauge.Checked = True
        form.BeendenMenu.PerformClick()
        Program.Pump(200)

        Assert.True(form.IsDisposed)
        ' The ticked gauge test must appear in the settings file written on exit.
        Assert.Contains("""Gauge"": true", File.ReadAllText(App.JsonSettingsFile))
        Assert.Empty(Program.Messages)
    End Sub

    <Fact>
    Public Sub WherePcdmisRunsTheStartEndsOnTheRefusedLicence()
        Dim form = Program.Start()
        ' PCD.App is started before CheckOnStart, so that the check sees a running process and
        ' fails only on the refused licence.
        Call New Engine_PCDLRN.PCDMIS().StartPCDMISProces(App.WorkingPath, False, Nothing, False)

        Assert.False(CBool(Program.CallMember(form, "CheckOnStart")))
        Assert.True(CBool(Program.Field(form, "PcdIsRunning")))
        Assert.False(LicenseValid.Valid)
        Assert.Empty(Program.Messages)
        form.Close()
    End Sub

End Class
