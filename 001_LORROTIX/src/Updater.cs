using System.Net.Http;
using System.Reflection;
using System.Windows.Forms;
using Newtonsoft.Json.Linq;

namespace LORROTIX;

/// <summary>
/// Asks a download server for the newest version of the running program and downloads it.
/// The server answers <c>{url}/latest.json</c> with <c>{ "version": "…", "file": "…" }</c> and
/// serves the file under <c>{url}/{file}</c>.
/// </summary>
public class Updater
{
    private readonly string _url;
    private string? _file;

    public Updater(string url)
    {
        _url = url.TrimEnd('/');
    }

    /// <summary>The newest version the server offers; null until a check succeeded.</summary>
    public Version? DownloadVersion { get; private set; }

    public bool UpdateAvailable { get; set; }

    public bool DownloadComplete { get; private set; }

    /// <summary>True when the server offers a version newer than the running program's.</summary>
    public async Task<bool> CheckForUpdateAsync()
    {
        using var client = new HttpClient();
        var latest = JObject.Parse(await client.GetStringAsync($"{_url}/latest.json").ConfigureAwait(false));
        DownloadVersion = Version.Parse((string)latest["version"]!);
        _file = (string?)latest["file"];
        var running = (Assembly.GetEntryAssembly() ?? Assembly.GetExecutingAssembly()).GetName().Version;
        UpdateAvailable = DownloadVersion > running;
        return UpdateAvailable;
    }

    /// <summary>Downloads the offered file into the temporary folder.</summary>
    public async Task DownloadUpdateAsync(IWin32Window? owner, IProgress<int>? progress, CancellationToken cancellationToken)
    {
        if (!UpdateAvailable || string.IsNullOrEmpty(_file))
            return;
        using var client = new HttpClient();
        using var response = await client.GetAsync($"{_url}/{_file}", cancellationToken).ConfigureAwait(false);
        response.EnsureSuccessStatusCode();
        var target = Path.Combine(Path.GetTempPath(), Path.GetFileName(_file));
        using (var file = File.Create(target))
            await response.Content.CopyToAsync(file).ConfigureAwait(false);
        progress?.Report(100);
        DownloadComplete = true;
    }
}
