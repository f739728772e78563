''' <summary>
''' Checks how probes and their tips reach the probe and tip lists, from three sources: the probe
''' files through parsing, automation of a running PC-DMIS, and the tool assemblies of a HexMF
''' server. The probe files are written by PrepareArtefactAndProbe: one file per probe, each line
''' holding a tip name first and an optional nickname third. Chosen tips are expected to survive a
''' restart once the probe is selected again.
''' </summary>
Public Class ProbeTests

    <Fact>
    Public Sub RefreshListsTheProbesEachWithItsTipsAndTheChosenTipsComeBack()
        Dim form = Program.Start(AddressOf Program.PrepareArtefactAndProbe)
        ' With parsing on, Refresh reads the probe files rather than asking a running PCD.App.
        AppSettings.AppGeneral.PcdParsing = True

        form.BtRefreshProbes.PerformClick()
        Assert.Equal({"PROBE1", "PROBE2"}, form.cbxProbe.Items.Cast(Of String)())
        Assert.Equal({"T1A0B0", "T1A90B0"}, form.cbxTipSph.Items.Cast(Of String)())
        form.cbxProbe.SelectedItem = "PROBE2"
        ' Choosing a probe fills every tip list, the sphere list and cbxTip5 alike, with that
        ' probe's three tips.
        Assert.Equal({"T2A0B0", "T2A0B90", "T2A90B90"}, form.cbxTipSph.Items.Cast(Of String)())
        Assert.Equal({"T2A0B0", "T2A0B90", "T2A90B90"}, form.cbxTip5.Items.Cast(Of String)())
        form.cbxTipSph.SelectedItem = "T2A0B90"
        form.cbxTipGauge.SelectedItem = "T2A90B90"
        Assert.EndsWith("[T2A0B90]", form.ChManAlign.Text)
        form.BeendenMenu.PerformClick()

        form = Program.Restart()
        form.BtRefreshProbes.PerformClick()
        form.cbxProbe.SelectedItem = "PROBE2"
        ' The saved tips only come back once the same probe is listed and selected again.
        Assert.Equal("T2A0B90", form.cbxTipSph.Text)
        Assert.Equal("T2A90B90", form.cbxTipGauge.Text)
        Assert.Empty(Program.Messages)
        form.Close()
    End Sub

    <Fact>
    Public Sub AutomationListsTheProbesOfTheRunningPcdmis()
        Dim form = Program.Start(AddressOf Program.PrepareArtefactAndProbe)
        Program.StartPcdmisBehindLicence(form)
        Assert.True(RunningPCDMIS())
        Assert.Equal({"PROBE1", "PROBE2"}, Dmis.Probes.Select(Function(p) p.ID))
        ' Nick comes from the third field of each probe file line, "Front" and "Side" for PROBE1.
        Assert.Equal({"Front", "Side"}, Dmis.Probes(0).Tips.Select(Function(t) t.Nick))
        ' The temporary routine that lists the probes is quit again.
        Assert.Null(PCD.App.ActivePartProgram)
        form.Close()
    End Sub

    <Fact>
    Public Sub HexMFMachineListsTheToolAssembliesOfItsServer()
        Dim form = Program.Start()
        AppSettings.CMM.CmmAttributes.Interface = "I++"
        AppSettings.CMM.CmmAttributes.Controller = "hexmf"
        ' The server runs only inside this block. Dispose kills its process, so the refresh must
        ' happen here.
        Using Program.StartHexMFServer()
            form.BtRefreshProbes.PerformClick()
        End Using
        Assert.Equal({"ASSEMBLY_1", "ASSEMBLY_2"}, form.cbxProbe.Items.Cast(Of String)())
        Assert.Equal({"T1A0B0", "T1A90B180"}, form.cbxTipSph.Items.Cast(Of String)())
        Assert.Empty(Program.Messages)
        form.Close()
    End Sub

End Class
