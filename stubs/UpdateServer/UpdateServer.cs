// Stand-in for the download server that LORROTIX.Updater asks: on http://127.0.0.1:<port>/ it answers
// <any path>/latest.json with the offered version and file, and <any path>/<file> with the file.
// Usage: UpdateServer <port> <version> <file>
using System.Net;
using System.Text;

namespace UpdateServer;

/// <summary>
/// Answers requests one at a time on a background task until Dispose closes the listener. Main
/// keeps the process alive, and any path other than the two named gets 404.
/// </summary>
public sealed class Server : IDisposable
{
    private readonly HttpListener _listener = new();
    private readonly string _version;
    private readonly string _file;

    public Server(int port, string version, string file)
    {
        _version = version;
        _file = file;
        _listener.Prefixes.Add($"http://127.0.0.1:{port}/");
        _listener.Start();
        Task.Run(ServeAsync);
    }

    private async Task ServeAsync()
    {
        while (_listener.IsListening)
        {
            HttpListenerContext context;
            try { context = await _listener.GetContextAsync().ConfigureAwait(false); }
            catch (Exception) when (!_listener.IsListening) { return; }
            var name = Path.GetFileName(_file);
            var path = context.Request.Url.AbsolutePath;
            byte[]? body = null;
            if (path.EndsWith("/latest.json", StringComparison.Ordinal))
                body = Encoding.UTF8.GetBytes($"{{\"version\":\"{_version}\",\"file\":\"{name}\"}}");
            else if (path.EndsWith("/" + name, StringComparison.Ordinal))
                body = File.ReadAllBytes(_file);
            context.Response.StatusCode = body is null ? 404 : 200;
            if (body is not null)
                await context.Response.OutputStream.WriteAsync(body, 0, body.Length).ConfigureAwait(false);
            context.Response.Close();
        }
    }

    public void Dispose() => _listener.Close();

    public static void Main(string[] args)
    {
        using var server = new Server(int.Parse(args[0]), args[1], Path.GetFullPath(args[2]));
        Console.WriteLine($"Offering {args[1]} on http://127.0.0.1:{args[0]}/ until ended");
        Thread.Sleep(Timeout.Infinite);
    }
}
