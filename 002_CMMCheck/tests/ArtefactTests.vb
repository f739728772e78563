''' <summary>
''' Drives the main window through artefact type, orientation, sphere side and test choices, and
''' checks what it shows and what survives a restart. Each test begins with Program.Start, which
''' gives it a fresh temporary folder, reset settings and an empty message list, after running an
''' optional prepare callback that writes files there. Setting control properties directly makes the
''' form's change handlers run just as user input would. Program.Restart reopens the window in the
''' same folder, so choices saved on exit can be compared.
''' </summary>
Public Class ArtefactTests

    ''' <summary>
    ''' Writes the usual A1 artefact and probe files, then a second artefact of another type with a
    ''' single 60 length. The type list then has two entries to choose from.
    ''' </summary>
    Private Shared Sub PrepareTwoTypes(folder As String)
        Program.PrepareArtefactAndProbe(folder)
        Dim artefact As New ClsArtefact With {.Type = "I.O.360 Check m", .Name = "M1", .Sphere = New Sphere With {.CalDiam = 18.2}}
        artefact.Gauge.Lengths.Add(New GaugeLengths With {.NomLen = 60, .CalLen = 60, .Selected = True})
        ' The path is built like the one in PrepareArtefactAndProbe, relative to the test's
        ' temporary folder, so the form finds M1 beside A1.
        JsonHandling.WriteJsonFile(Path.Combine(folder, New ClsApplication().WorkingPath, "Artefacts", "M1.json"), New RootArtefact With {.Artefact = artefact})
    End Sub

    <Fact>
    Public Sub ChoosingArtefactOrientationSideAndTestsIsKeptAfterRestart()
        Dim form = Program.Start(AddressOf PrepareTwoTypes)
        form.CbArtType.SelectedItem = "I.O.360 Check m"
        ' With only M1 of that type, the name list has one entry and it becomes the current global
        ' Artefact.
        Assert.Equal({"M1"}, CType(form.CbArtName.DataSource, List(Of String)))
        Assert.Equal("M1", Artefact.Name)
        ' FormatNumber with 5 decimals follows the current culture, for example "18.20000" in
        ' English. Comparing against it keeps the test independent of the decimal separator.
        Assert.Equal(FormatNumber(18.2, 5), form.tboxMpNom.Text)
        Assert.Equal({"60"}, form.DgvLengths.Columns.Cast(Of DataGridViewColumn)().Select(Function(c) c.HeaderText))
        Assert.True(form.TogSphRight.Visible)

        ' Assert.NotSame compares references, so each orientation or side change must assign a new
        ' Image object, not just redraw the old one.
        form.cbxArtOrientation.SelectedIndex = 3
        Dim xyPicture = form.PicArtOrientation.Image
        Assert.NotNull(xyPicture)
        form.cbxArtOrientation.SelectedIndex = 0
        Assert.NotSame(xyPicture, form.PicArtOrientation.Image)
        Dim leftPicture = form.PicArtOrientation.Image
        form.TogSphRight.Checked = True
        Assert.NotSame(leftPicture, form.PicArtOrientation.Image)

        ' These two changes are expected to reach AppSettings at once, before any exit writes
        ' them.
        form.ChUseP.Checked = False
        form.ChUseRONtSingle.Checked = True
        Assert.True(AppSettings.AppGeneral.UsePart.RONtP)
        Assert.False(AppSettings.AppGeneral.UsePart.P)
        ' Exiting through the menu writes the settings. Restart then reads them back in the same
        ' folder, because only Start resets them.
        form.BeendenMenu.PerformClick()

        form = Program.Restart()
        Assert.Equal("I.O.360 Check m", form.CbArtType.Text)
        Assert.Equal("M1", form.CbArtName.Text)
        Assert.Equal(0, form.cbxArtOrientation.SelectedIndex)
        Assert.True(form.TogSphRight.Checked)
        Assert.True(form.ChUseRONtSingle.Checked)
        Assert.False(form.ChUseP.Checked)
        ' Messages collects the text of every message box seen since Start, so empty means none
        ' appeared during either run.
        Assert.Empty(Program.Messages)
        form.Close()
    End Sub

    <Fact>
    Public Sub MeasurementPlanShowsItsTipsAndLocksTheOtherTests()
        Dim form = Program.Start(AddressOf Program.PrepareArtefactAndProbe)
        form.CbArtType.SelectedItem = "CMM-Check 2.0"
        ' Gauge is ticked first, so the next step can show that choosing the measurement plan
        ' unticks it.
        form.ChUseGauge.Checked = True

        form.ChUseMP.Checked = True
        Assert.True(form.cbxTip1.Visible)
        Assert.True(form.ChUseToolCh.Visible)
        Assert.False(form.cbxArtOrientation.Visible)
        Assert.False(form.ChUseGauge.Checked)
        Assert.False(form.ChUseP.Enabled)

        ' Unticking the plan reverses the locks: the tip box hides, and the sphere test and the
        ' orientation list come back.
        form.ChUseMP.Checked = False
        Assert.False(form.cbxTip1.Visible)
        Assert.True(form.ChUseP.Enabled)
        Assert.True(form.cbxArtOrientation.Visible)
        form.Close()
    End Sub

    <Fact>
    Public Sub RotaryTableTestRunsAloneOnItsOwnPosition()
        Dim form = Program.Start(AddressOf Program.PrepareArtefactAndProbe)
        form.CbArtType.SelectedItem = "CMM-Check 2.0"
        form.cbxArtOrientation.SelectedIndex = 2
        ' The rotary table settings are changed behind the form. Ticking and unticking ChUseMP
        ' runs its handlers once with these settings in place before ChUseRT is checked.
        Pcd_Settings.RotabMode = 1
        AppSettings.CMM.CmmAttributes.RotaryTable = "Rotary table"
        form.ChUseMP.Checked = True
        form.ChUseMP.Checked = False
        Assert.True(form.ChUseRT.Enabled)

        form.ChUseRT.Checked = True
        ' The form adds an extra eleventh entry for the rotary table while the test is ticked. The
        ' list then holds 11 items and the new entry has index 10.
        Assert.Equal(10, form.cbxArtOrientation.SelectedIndex)
        Assert.Equal("Rotary-Table", form.cbxArtOrientation.Text)
        Assert.False(form.ChUseP.Checked)
        Assert.False(form.ChUseP.Enabled)
        Assert.True(form.ChRTFull.Visible)

        form.ChUseRT.Checked = False
        ' After unticking, the list is back to 10 entries and the earlier choice, index 2, is
        ' restored.
        Assert.Equal(10, form.cbxArtOrientation.Items.Count)
        Assert.Equal(2, form.cbxArtOrientation.SelectedIndex)
        Assert.True(form.ChUseP.Enabled)
        form.Close()
    End Sub

End Class
