/*
 * Integration tests for HexMFConnector. HexMFServer finds the solution folder and starts the
 * server build from stubs/HexMFServer with dotnet. It blocks until localhost:8333 accepts TCP
 * connections. Each test then drives a connector against it, and Dispose kills the process.
 * Passing a TOTP secret gives the server a temporary copy of its data file with that secret
 * written in.
 */
using System.Diagnostics;
using System.Net.Sockets;
using Xunit;

namespace LORROTIX.Tests;

/// <summary>The HexMF stand-in server (stubs/HexMFServer) with a data file, on wss://localhost:8333.</summary>
public sealed class HexMFServer : IDisposable
{
    /// <summary>
    /// The process is owned here. If Dispose is skipped, the old server keeps port 8333 and the
    /// next test's readiness check would connect to it.
    /// </summary>
    private readonly Process _process;

    public HexMFServer(string? totpSecret = null)
    {
        var root = AppDomain.CurrentDomain.BaseDirectory;
        // Walks up from the test binary folder to the folder holding CMMCheck.slnx. TrimEnd
        // matters for a path ending in a slash: /x/bin/ is trimmed to /x/bin, and GetDirectoryName
        // then returns /x.
        while (!File.Exists(Path.Combine(root, "CMMCheck.slnx")))
            root = Path.GetDirectoryName(root.TrimEnd('/'))!;
        var stub = Path.Combine(root, "stubs", "HexMFServer");
        var data = Path.Combine(stub, "HexMF.json");
        if (totpSecret is not null)
        {
            // A unique temporary copy is used, so the shared HexMF.json is never changed. Every
            // occurrence of the marker text is replaced with the given secret.
            data = Path.Combine(Path.GetTempPath(), $"hexmf-{Guid.NewGuid():N}.json");
            File.WriteAllText(data, File.ReadAllText(Path.Combine(stub, "HexMF.json")).Replace("REPLACEWITHTOTPSECRET", totpSecret));
        }
        // Arguments are the built server dll, the data file, and the certificate and key files.
        // Each is quoted so paths with spaces survive. The dll must already be built in Debug.
        _process = Process.Start(new ProcessStartInfo("dotnet", $"\"{Path.Combine(stub, "bin", "Debug", "net10.0", "HexMFServer.dll")}\" \"{data}\" \"{Path.Combine(stub, "cert", "localhost.pem")}\" \"{Path.Combine(stub, "cert", "localhost.key")}\"")
        { UseShellExecute = false, RedirectStandardOutput = true })!;
        var watch = Stopwatch.StartNew();
        while (true)
        {
            // Retries a TCP connect every 200 ms. The first success closes the socket and returns.
            // A SocketException after 20 s fails the when filter and escapes the constructor,
            // which fails the test.
            try { using var probe = new TcpClient("localhost", 8333); return; }
            catch (SocketException) when (watch.ElapsedMilliseconds < 20000) { Thread.Sleep(200); }
        }
    }

    public void Dispose()
    {
        // Waiting for exit after Kill frees port 8333 before another test starts a server.
        _process.Kill();
        _process.WaitForExit();
    }
}

public class HexMFConnectorTests
{
    [Fact]
    public async Task ConnectorReadsVersionsProbesAndAddsAnArticulation()
    {
        using var server = new HexMFServer();
        var connector = new HexMFConnector();
        await connector.ConnectAsync(CancellationToken.None);
        Assert.True(connector.IsConnected);
        // The expected strings come from the default HexMF.json.
        Assert.Equal("HexMF 3.4.1", (await connector.LoadHexMfVersionAsync())?.VersionString);
        Assert.Equal("Maestro 2.0.7", (await connector.LoadMaestroVersionAsync())?.VersionString);

        var probes = await connector.LoadProbesAsync();
        Assert.Equal(new[] { "ASSEMBLY_1", "ASSEMBLY_2" }, probes.Select(p => p.AssemblyName));
        var first = probes[0];
        Assert.Equal(new[] { "T1A0B0", "T1A90B180" }, first.Tips.Select(t => t.Name));
        // Compares to 6 decimal places, so small floating-point differences do not fail the test.
        Assert.Equal(3.0008, first.Tips[0].Diameter.Measured, 6);
        Assert.True(first.Tips[0].IsQualified);
        Assert.False(first.Tips[1].IsQualified);
        Assert.Equal("Sphere", first.Tips[0].Qualifications.Single().Algorithm);
        // Without joints that differ, tips of one assembly differ by number: T1, T2.
        Assert.Equal(new[] { "T1A0B0", "T2A0B0" }, probes[1].Tips.Select(t => t.Name));

        // Adds the articulation by assembly name. The test expects exactly one id back. After
        // reloading, the first probe should gain a tip named T1A90B90: number 1 kept, joints A90
        // B90.
        var ids = await connector.AddArticulationByNameAsync("ASSEMBLY_1", 90, 90);
        Assert.Equal(new[] { "TA-1-A90B90" }, ids);
        Assert.Contains("T1A90B90", (await connector.LoadProbesAsync())[0].Tips.Select(t => t.Name));
        await connector.DisposeAsync();
    }

    [Fact]
    public async Task WrongSecretEndsInAuthenticationFailed()
    {
        // The server gets this secret in place of the one in the default file. The test expects
        // the connector's one-time code to be refused.
        using var server = new HexMFServer(totpSecret: "JBFHX9CSUMMI2IFV");
        var connector = new HexMFConnector();
        // Connecting must throw InvalidOperationException with this exact message and leave
        // IsConnected false. DisposeAsync is still called on the failed connector.
        var failure = await Assert.ThrowsAsync<InvalidOperationException>(() => connector.ConnectAsync(CancellationToken.None));
        Assert.Equal("Authentication failed.", failure.Message);
        Assert.False(connector.IsConnected);
        await connector.DisposeAsync();
    }
}
