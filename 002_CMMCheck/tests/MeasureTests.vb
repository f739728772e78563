''' <summary>
''' Runs a measurement from the main window and checks what it leaves behind: the result file, the
''' changed routine files, the alignment and the start of the monitoring program, or nothing when
''' the run is cancelled. ChooseTwoTests selects the sphere and gauge tests and starts PCD.App
''' itself, because the licence check keeps the form from doing so. The run is started by calling
''' the click handler through reflection. Program.Pump then keeps the message loop turning until the
''' form's type list is enabled again, which marks the end of the run.
''' </summary>
Public Class MeasureTests

    ''' <summary>
    ''' Goes five folders up from the test output to the repository root, then into the build output
    ''' of stubs/CmmMonitoring. That program appends its log beside its own executable, which is why
    ''' the log is read from this folder.
    ''' </summary>
    Private Shared ReadOnly Monitoring As String = Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "..", "..", "..", "stubs", "CmmMonitoring", "bin", "Debug", "net48"))

    ''' <summary>
    ''' With no prepare callback, the usual artefact and probe files are written.
    ''' </summary>
    Private Shared Function ChooseTwoTests(Optional prepare As Action(Of String) = Nothing) As FrmFirst
        Dim form = Program.Start(If(prepare, AddressOf Program.PrepareArtefactAndProbe))
        form.CbArtType.SelectedItem = "CMM-Check 2.0"
        form.ChUseP.Checked = True
        form.ChUseGauge.Checked = True
        form.cbxArtOrientation.SelectedIndex = 0
        ' Starts PCD.App, reads the orientation settings and refreshes the probes, as the form
        ' would after a valid licence.
        Program.StartPcdmisBehindLicence(form)
        Return form
    End Function

    <Fact>
    Public Sub RunOfTwoTestsWritesTheOutputFileFromTheRoutinesResults()
        ' CMM Monitoring is found where its registry entry points.
        Dim form = ChooseTwoTests(Sub(folder)
                                      Program.PrepareArtefactAndProbe(folder)
                                      ' The registry value tells the program where to find the
                                      ' monitoring executable, so it starts the built copy in
                                      ' Monitoring.
                                      Microsoft.Win32.Registry.SetValue("HKEY_CURRENT_USER\Software\Eltero\CMM Monitoring", "ProgramPath", Monitoring)
                                      ' The log is only ever appended to, so deleting it leaves
                                      ' just this run's line for the final check.
                                      File.Delete(Path.Combine(Monitoring, "CMM Monitoring.log"))
                                  End Sub)
        AppSettings.AppGeneral.AutoStartCmmMonitoring = True
        ' btnMeas is still disabled, and PerformClick does nothing on a disabled button, so the
        ' handler is invoked directly.
        Assert.False(form.btnMeas.Enabled)

        Program.CallMember(form, "BtnMeas_Click_1", form.btnMeas, EventArgs.Empty)
        Dim output As String = Nothing
        ' Waits up to 30 seconds for a result file and a re-enabled type list. Pump returns False
        ' on timeout, which fails the test instead of reading a missing file.
        Assert.True(Program.Pump(30000, Function()
                                            output = Directory.GetFiles(CMM_Check.My.MySettings.Default.OutputPath, "CmmCheckResult_*.txt").FirstOrDefault()
                                            Return output IsNot Nothing AndAlso form.CbArtType.Enabled
                                        End Function))

        Dim lines = File.ReadAllLines(output)
        Assert.Contains("ACC_Type;CMM-Check 2.0", lines)
        Assert.Contains("Part_Program_Name;Sphere", lines)
        ' The interpolation uses the current culture, so the expected line reads 25.4 or 25,4 to
        ' match the culture in use.
        Assert.Contains($"Sphere_Singlepoints_Diameter;{25.4}", lines)
        Assert.Contains("Part_Program_Name;Gauge2_0", lines)
        Assert.Contains("StepGauge_Dist_cart_Selected;ARRAY(20,100)", lines)
        ' No base test was chosen, so its routine must not appear in the output.
        Assert.DoesNotContain("Part_Program_Name;Base2_0", lines)
        ' The routines were extracted, changed and saved before they ran.
        Assert.Contains("RIGHT=""1""", File.ReadAllLines(Path.Combine(App.MRPath, "CMM-Check2.0", "Sphere.PRG")).First(Function(l) l.Contains("USEPTEST")))
        Assert.True(File.Exists(Path.Combine(PCDLRN.StandIn.Home, "Alignments", "A_BASE2_0.ALN")))
        Assert.Empty(Dmis.Measurement.RoutineParameter)
        Assert.Contains("started with: -m last", File.ReadAllText(Path.Combine(Monitoring, "CMM Monitoring.log")))
        ' The registry key lives outside the temporary folder, so it is removed here to keep it
        ' from reaching other tests.
        Microsoft.Win32.Registry.CurrentUser.DeleteSubKeyTree("Software\Eltero")
        form.Close()
    End Sub

    <Fact>
    Public Sub RunCancelledInPcdmisMakesTheFormReady()
        Dim form = ChooseTwoTests()
        ' An empty file named cancel in PCDLRN.StandIn.Home. With it present, the run is expected
        ' to end without results.
        File.WriteAllText(Path.Combine(PCDLRN.StandIn.Home, "cancel"), "")

        Program.CallMember(form, "BtnMeas_Click_1", form.btnMeas, EventArgs.Empty)
        ' Right after the click the type list is disabled, which shows that the run has started;
        ' the next line waits for it to end.
        Assert.False(form.CbArtType.Enabled)
        Assert.True(Program.Pump(20000, Function() form.CbArtType.Enabled))

        Assert.Empty(Dmis.Measurement.RoutineParameter)
        ' A cancelled run must write no result file and must leave RoutineParameter empty.
        Assert.Empty(Directory.GetFiles(CMM_Check.My.MySettings.Default.OutputPath, "*.txt"))
        form.Close()
    End Sub

End Class
