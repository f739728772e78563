/*
 * Tests Updater against an in-process UpdateServer.Server on a free loopback port. One test offers
 * a version one minor step above the running assembly and downloads it. The other offers the
 * running version, so neither the check nor the download reports anything.
 */
using System.Net;
using System.Net.Sockets;
using System.Reflection;
using Xunit;

namespace LORROTIX.Tests;

public class UpdaterTests
{
    private static int FreePort()
    {
        // Binding port 0 makes the system choose a free port. It is read and released for the
        // server to use.
        var listener = new TcpListener(IPAddress.Loopback, 0);
        listener.Start();
        var port = ((IPEndPoint)listener.LocalEndpoint).Port;
        listener.Stop();
        return port;
    }

    /// <summary>
    /// Uses the same assembly Updater compares against: the entry assembly, or else the one that
    /// defines Updater.
    /// </summary>
    private static Version Running => (Assembly.GetEntryAssembly() ?? typeof(Updater).Assembly).GetName().Version!;

    [Fact]
    public async Task NewerVersionIsOfferedAndDownloaded()
    {
        var offered = new Version(Running.Major, Running.Minor + 1, 0, 0);
        // Updater saves the download into the temporary folder under the served file name. Since
        // this file already lives there, the download overwrites it with the same content, and the
        // read below checks that.
        var setup = Path.Combine(Path.GetTempPath(), $"setup-{Guid.NewGuid():N}.zip");
        File.WriteAllText(setup, "the update");
        var port = FreePort();
        using var server = new UpdateServer.Server(port, offered.ToString(), setup);
        // The server matches only on path endings, so the /PRODUCT prefix just checks that Updater
        // appends latest.json and the file name after it.
        var updater = new Updater($"http://127.0.0.1:{port}/PRODUCT");

        Assert.True(await updater.CheckForUpdateAsync());
        Assert.Equal(offered, updater.DownloadVersion);

        await updater.DownloadUpdateAsync(null, null, CancellationToken.None);
        Assert.True(updater.DownloadComplete);
        Assert.Equal("the update", File.ReadAllText(Path.Combine(Path.GetTempPath(), Path.GetFileName(setup))));
    }

    [Fact]
    public async Task SameVersionIsNoUpdate()
    {
        var port = FreePort();
        // setup.zip is never read. With equal versions UpdateAvailable is false, so
        // DownloadUpdateAsync returns before any request and DownloadComplete stays false.
        using var server = new UpdateServer.Server(port, Running.ToString(), "setup.zip");
        var updater = new Updater($"http://127.0.0.1:{port}/PRODUCT");

        Assert.False(await updater.CheckForUpdateAsync());
        await updater.DownloadUpdateAsync(null, null, CancellationToken.None);
        Assert.False(updater.DownloadComplete);
    }
}
