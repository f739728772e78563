''' <summary>
''' Covers the update check and reading the CMM data from the controller at start.
''' UpdateServer.Server offers a version and a file on a free local port, and the tests point
''' UpdateUrl at it. For the controller, a first run sets the interface and the controller option
''' and exits so they are saved. A second run then starts against a CmmController.Controller, or
''' none, to read them.
''' </summary>
Public Class UpdateControllerTests

    <Fact>
    Public Sub NewerVersionShowsTheBarDownloadsAndTheBarCloses()
        Dim setup As String = Path.Combine(Path.GetTempPath(), $"cmmcheck-setup-{Guid.NewGuid():N}.zip")
        File.WriteAllText(setup, "the update")
        ' The operating system picks an unused loopback port, which is released for the server to
        ' take.
        Dim port As Integer = Program.FreePort()
        Using New UpdateServer.Server(port, "2.2026.2.0", setup)
            ' UpdateUrl is set in the prepare callback, after Start has reset the settings and
            ' before the window shows and checks for updates.
            Dim form = Program.Start(Sub(folder) CMM_Check.My.MySettings.Default.UpdateUrl = $"http://127.0.0.1:{port}/CMMCHECK")
            Assert.True(Program.Pump(10000, Function() form.TlpUpdate.Visible))
            ' The server offers "2.2026.2.0" and the bar shows "2026.2.0", so the leading "2." is
            ' not shown.
            Assert.Equal("New version 2026.2.0 is available!", form.LbUpdate.Text)

            ' The test raises OnMouseDown directly, with the left button and one click at 0,0,
            ' rather than a click.
            Program.CallMember(form.BtDownload, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0))
            Assert.True(Program.Pump(10000, Function() Not form.TlpUpdate.Visible))
            Assert.Equal("the update", File.ReadAllText(Path.Combine(Path.GetTempPath(), Path.GetFileName(setup))))

            ' The bar is made visible again, so that the close button can be shown to hide it.
            form.TlpUpdate.Visible = True
            Program.CallMember(form.BtClose, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0))
            Assert.False(form.TlpUpdate.Visible)
            form.Close()
        End Using
    End Sub

    <Fact>
    Public Sub SameVersionShowsNoBar()
        Dim port As Integer = Program.FreePort()
        Using New UpdateServer.Server(port, "2.2026.1.0", "setup.zip")
            Dim form = Program.Start(Sub(folder) CMM_Check.My.MySettings.Default.UpdateUrl = $"http://127.0.0.1:{port}/CMMCHECK")
            ' There is nothing to wait for when no bar should appear, so a fixed 1.5 seconds gives
            ' the check time to finish.
            Program.Pump(1500)
            Assert.False(form.TlpUpdate.Visible)
            form.Close()
        End Using
    End Sub

    ''' <summary>
    ''' Exiting writes the interface and the controller option to the settings, so that they take
    ''' effect only on the caller's Restart.
    ''' </summary>
    Private Shared Function StartReadingTheCmm(cmmInterface As String) As FrmFirst
        Dim form = Program.Start()
        AppSettings.CMM.CmmAttributes.Interface = cmmInterface
        AppSettings.CMM.CmmAttributes.GetCmmFromController = True
        form.BeendenMenu.PerformClick()
        Return form
    End Function

    <Fact>
    Public Sub CmmTypeSerialFirmwareAndSizeComeFromTheController()
        StartReadingTheCmm("LEITZ")
        ' The controller answers CMMTYP with the type, serial number, a firmware of V4.2 and sizes
        ' 12, 10 and 7 on port 2003, where the LEITZ interface is expected to connect.
        Using New CmmController.Controller(2003, "PMM", "SN4711", "4.2", "12", "10", "7")
            Dim form = Program.Restart()
            ' The controller is read in the background, so the test waits up to 10 seconds for the
            ' serial number to appear.
            Assert.True(Program.Pump(10000, Function() AppSettings.CMM.CmmAttributes.SNo = "SN4711"))
            form.EinstellungenMenu.PerformClick()
            Program.Pump(200)
            Dim settings = CMM_Check.My.MyProject.Forms.FrmSettings
            Assert.Equal("SN4711", settings.tboxCmmSn.Text)
            Assert.Equal("4.2", settings.tboxFirmware.Text)
            Assert.Equal({"12", "10", "7"}, {settings.tboxCmmSizeX.Text, settings.tboxCmmSizeY.Text, settings.tboxCmmSizeZ.Text})
            Assert.True(settings.ChGetCmmType.Checked)
            settings.Close()
            form.Close()
        End Using
    End Sub

    <Fact>
    Public Sub WithoutControllerTheSettingIsCleared()
        ' No controller is listening, so reading fails; the option is expected to be switched off
        ' without any message box.
        StartReadingTheCmm("FDC")
        Dim form = Program.Restart()
        Assert.True(Program.Pump(10000, Function() Not AppSettings.CMM.CmmAttributes.GetCmmFromController))
        Assert.Empty(Program.Messages)
        form.Close()
    End Sub

End Class
