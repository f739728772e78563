Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Starts the program's main window as My.Application does, each time in a folder of its own with a
''' PC-DMIS stand-in home of its own; answers message boxes and keeps their texts.
''' </summary>
Friend Module Program

    Friend ReadOnly Messages As New List(Of String)
    Friend ReadOnly Answers As New Queue(Of DialogResult)
    Private watcher As Timer

    Friend Function Start(Optional prepare As Action(Of String) = Nothing) As FrmFirst
        ' Windows a failed test left open go first.
        For Each window In Application.OpenForms.Cast(Of Form)().ToList()
            window.Dispose()
        Next
        Dim folder As String = Path.Combine(Path.GetTempPath(), "cmmcheck-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(folder)
        Environment.CurrentDirectory = folder
        Environment.SetEnvironmentVariable("PCDMIS_STANDIN_HOME", Path.Combine(folder, "pcdmis"))
        PCDLRN.StandIn.Stop()
        PCD = Nothing
        Dmis = New ClsPCDMIS
        CMM_Check.My.MySettings.Default.Reset()
        Messages.Clear()
        Answers.Clear()
        prepare?.Invoke(folder)
        Return Restart()
    End Function

    ''' <summary>Starts the main window again in the same folder, with the settings of the last run.</summary>
    Friend Function Restart() As FrmFirst
        WatchMessageBoxes()
        Dim form As FrmFirst = CMM_Check.My.MyProject.Forms.FrmFirst
        form.Show()
        Pump(200)
        Return form
    End Function

    ''' <summary>Lets the window handle its messages and timers until the condition holds.</summary>
    Friend Function Pump(milliseconds As Integer, Optional condition As Func(Of Boolean) = Nothing) As Boolean
        Dim watch = Stopwatch.StartNew()
        Do
            Application.DoEvents()
            If condition IsNot Nothing AndAlso condition() Then Return True
            Threading.Thread.Sleep(20)
        Loop While watch.ElapsedMilliseconds < milliseconds
        Return condition Is Nothing
    End Function

    Private Sub WatchMessageBoxes()
        If watcher IsNot Nothing Then Return
        watcher = New Timer With {.Interval = 50}
        AddHandler watcher.Tick,
            Sub()
                For Each box In Application.OpenForms.Cast(Of Form)().Where(Function(f) f.GetType().Name = "MessageBoxForm").ToList()
                    Messages.Add(CStr(box.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(box)))
                    box.DialogResult = If(Answers.Count > 0, Answers.Dequeue(), DialogResult.OK)
                Next
            End Sub
        watcher.Start()
    End Sub

    ''' <summary>
    ''' An artefact file in the program's artefact folder and a probe file of the PC-DMIS stand-in.
    ''' </summary>
    Friend Sub PrepareArtefactAndProbe(folder As String)
        Dim artefacts As String = Path.Combine(folder, New ClsApplication().WorkingPath, "Artefacts")
        Directory.CreateDirectory(artefacts)
        Dim artefact As New ClsArtefact With {.Type = "CMM-Check 2.0", .Name = "A1", .SNo = "S1",
            .Sphere = New Sphere With {.SNo = "K1", .CalDiam = 25.4, .Alpha = 11.5},
            .Gauge = New Gauge With {.SNo = "G1", .Alpha = 11.5}}
        artefact.Gauge.Lengths.Add(New GaugeLengths With {.NomLen = 20, .CalLen = 20.0001, .Selected = True})
        artefact.Gauge.Lengths.Add(New GaugeLengths With {.NomLen = 100, .CalLen = 100.0002, .Selected = True})
        JsonHandling.WriteJsonFile(Path.Combine(artefacts, "A1.json"), New RootArtefact With {.Artefact = artefact})
        Dim probes As String = Path.Combine(folder, "pcdmis", "Probes")
        Directory.CreateDirectory(probes)
        File.WriteAllLines(Path.Combine(probes, "PROBE1.PRB"), {"T1A0B0;3;Front", "T1A90B0;3;Side"})
        File.WriteAllLines(Path.Combine(probes, "PROBE2.PRB"), {"T2A0B0;5;", "T2A0B90;5;", "T2A90B90;5;"})
    End Sub

    ''' <summary>
    ''' What the program's start does once PC-DMIS runs and the licence is valid (CanUsePcd behind its
    ''' licence check): the stand-in runs, its settings are read and the probes listed.
    ''' </summary>
    Friend Sub StartPcdmisBehindLicence(form As FrmFirst)
        PCD.App = New Engine_PCDLRN.PCDMIS().StartPCDMISProces(App.WorkingPath, False, Nothing, False)
        Reg_OriRead()
        form.BtRefreshProbes.PerformClick()
    End Sub

    ''' <summary>Calls a private member of the window, as its events do.</summary>
    Friend Function CallMember(target As Object, name As String, ParamArray args As Object()) As Object
        Return target.GetType().GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance).Invoke(target, args)
    End Function

    ''' <summary>The HexMF stand-in server with its data file, on wss://localhost:8333; ends when disposed.</summary>
    Friend Function StartHexMFServer() As IDisposable
        Dim stub As String = Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "..", "..", "..", "stubs", "HexMFServer"))
        Dim server = Process.Start(New ProcessStartInfo("dotnet", String.Join(" ", {"bin/Debug/net10.0/HexMFServer.dll", "HexMF.json", "cert/localhost.pem", "cert/localhost.key"})) With {
            .WorkingDirectory = stub, .UseShellExecute = False, .RedirectStandardOutput = True})
        Pump(20000, Function()
                        Try
                            Using New Net.Sockets.TcpClient("localhost", 8333)
                                Return True
                            End Using
                        Catch ex As Net.Sockets.SocketException
                            Return False
                        End Try
                    End Function)
        Return New ServerProcess With {.Process = server}
    End Function

    Private Class ServerProcess
        Implements IDisposable
        Public Process As Process
        Public Sub Dispose() Implements IDisposable.Dispose
            Process.Kill()
            Process.WaitForExit()
        End Sub
    End Class

    Friend Function FreePort() As Integer
        Dim listener As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        listener.Start()
        FreePort = CType(listener.LocalEndpoint, Net.IPEndPoint).Port
        listener.Stop()
    End Function

    Friend Function Field(target As Object, name As String) As Object
        Return target.GetType().GetField(name, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(target)
    End Function

End Module
