// Stand-in for the HexMF server of a CMM controller: JSON-RPC over a WebSocket on
// wss://localhost:<port> (default 8333). It answers the methods HexMFConnector calls from a data file
// of its own (tool assemblies, tips, versions, TOTP secret) and refuses a wrong one-time code.
// Usage: dotnet HexMFServer.dll <data.json> <cert.pem> <key.pem> [port]
using System.Security.Cryptography.X509Certificates;
using Newtonsoft.Json;
using Newtonsoft.Json.Serialization;
using OtpNet;
using StreamJsonRpc;

// Each WebSocket connection gets its own HexMF object, so rpc.authenticate must succeed on every
// connection before other methods answer. All connections share one ServerData, and the reads and
// AddArticulation lock on it. Replies are serialized with camel-case names, and null members are
// left out.
var data = JsonConvert.DeserializeObject<ServerData>(File.ReadAllText(args[0]))!;
var certificate = X509Certificate2.CreateFromPemFile(args[1], args[2]);
var port = args.Length > 3 ? int.Parse(args[3]) : 8333;

var builder = WebApplication.CreateBuilder();
builder.Logging.ClearProviders();
builder.WebHost.ConfigureKestrel(k => k.ListenLocalhost(port, l => l.UseHttps(X509CertificateLoader.LoadPkcs12(certificate.Export(X509ContentType.Pkcs12), null))));
var app = builder.Build();
app.UseWebSockets();
app.Run(async context =>
{
    if (!context.WebSockets.IsWebSocketRequest) { context.Response.StatusCode = 400; return; }
    using var socket = await context.WebSockets.AcceptWebSocketAsync();
    var formatter = new JsonMessageFormatter();
    formatter.JsonSerializer.ContractResolver = new CamelCasePropertyNamesContractResolver();
    formatter.JsonSerializer.NullValueHandling = NullValueHandling.Ignore;
    using var rpc = new JsonRpc(new WebSocketMessageHandler(socket, formatter), new HexMF(data));
    rpc.StartListening();
    await rpc.Completion;
});
Console.WriteLine($"HexMF stand-in on wss://localhost:{port}");
app.Run();

public sealed class ServerData
{
    public string TotpSecret { get; set; } = "";
    public string HexMFVersion { get; set; } = "";
    public string MaestroVersion { get; set; } = "";
    public List<Assembly> Assemblies { get; set; } = new();
}

public sealed class Assembly
{
    public string ToolAssemblyId { get; set; } = "";
    public string AssemblyName { get; set; } = "";
    public string? SensorType { get; set; }
    public string? MachineAssemblyId { get; set; }
    public List<TipData> Tips { get; set; } = new();
}

public sealed class TipData
{
    public string EbId { get; set; } = "";
    public int TipNumber { get; set; }
    public double A { get; set; }
    public double B { get; set; }
    public double Radius { get; set; }
    public double RadiusDeviation { get; set; }
    public double[] Offset { get; set; } = new double[3];
    public bool Qualified { get; set; }
    public string? Algorithm { get; set; }
    public DateTime CalibrationDate { get; set; }
}

public sealed class TipId
{
    public string? EbId { get; set; }
}

/// <summary>The JSON-RPC methods; a session is served only after rpc.authenticate succeeded.</summary>
public sealed class HexMF(ServerData data)
{
    private bool _authenticated;

    [JsonRpcMethod("rpc.authenticate")]
    public bool Authenticate(string cst)
    {
        var totp = new Totp(Base32Encoding.ToBytes(data.TotpSecret), step: 30, mode: OtpHashMode.Sha256, totpSize: 6);
        _authenticated = totp.VerifyTotp(cst, out _, new VerificationWindow(previous: 1, future: 1));
        return _authenticated;
    }

    private void Demand()
    {
        if (!_authenticated)
            throw new LocalRpcException("permission denied: not authenticated");
    }

    [JsonRpcMethod("applogic.GetHexMFVersion")]
    public object GetHexMFVersion() { Demand(); return new { versionString = data.HexMFVersion }; }

    [JsonRpcMethod("applogic.GetMaestroVersion")]
    public object GetMaestroVersion() { Demand(); return new { versionString = data.MaestroVersion }; }

    [JsonRpcMethod("tools.GetAllAvailableToolTipInfos")]
    public List<object> GetAllAvailableToolTipInfos()
    {
        Demand();
        lock (data)
            return data.Assemblies.SelectMany(a => a.Tips.Select(t => (object)new
            {
                assemblyName = a.AssemblyName,
                id = new { ebId = t.EbId },
                sensorType = a.SensorType,
                toolAssemblyId = a.ToolAssemblyId,
                machineAssemblyId = a.MachineAssemblyId,
                joints = new { a = t.A, b = t.B },
                tipNumber = t.TipNumber,
            })).ToList();
    }

    private TipData Find(TipId id)
    {
        Demand();
        lock (data)
            return data.Assemblies.SelectMany(a => a.Tips).FirstOrDefault(t => t.EbId == id.EbId)
                ?? throw new LocalRpcException($"unknown tip {id.EbId}");
    }

    [JsonRpcMethod("tools.GetNominalTipGeometry")]
    public object GetNominalTipGeometry(TipId id) { var t = Find(id); return new { radius = t.Radius, articulatedOffset = new { offset = t.Offset, wristA = t.A, wristB = t.B } }; }

    [JsonRpcMethod("tools.GetQualificationResult")]
    public object GetQualificationResult(TipId id) { var t = Find(id); return new { radiusDeviation = t.RadiusDeviation, offsetActual = t.Offset }; }

    [JsonRpcMethod("tools.IsQualified")]
    public bool IsQualified(TipId id) => Find(id).Qualified;

    [JsonRpcMethod("tools.GetQualificationInfos")]
    public List<object> GetQualificationInfos(TipId id)
    {
        var t = Find(id);
        if (t.Algorithm is null)
            return new List<object>();
        var date = new DateTimeOffset(t.CalibrationDate, TimeSpan.Zero);
        return new List<object> { new { algorithm = t.Algorithm, calibrationDate = new { asString = date.ToString("yyyy-MM-dd HH:mm:ss"), timestampMs = date.ToUnixTimeMilliseconds() } } };
    }

    /// <summary>Adds a tip at the given wrist angles to the assembly and returns its id.</summary>
    [JsonRpcMethod("environment_builder.AddArticulation")]
    public List<string> AddArticulation(string toolAssemblyId, double aAngle, double bAngle)
    {
        Demand();
        lock (data)
        {
            var assembly = data.Assemblies.FirstOrDefault(a => a.ToolAssemblyId == toolAssemblyId)
                ?? throw new LocalRpcException($"unknown tool assembly {toolAssemblyId}");
            var model = assembly.Tips.First();
            var tip = new TipData
            {
                EbId = $"{toolAssemblyId}-A{aAngle}B{bAngle}",
                TipNumber = model.TipNumber,
                A = aAngle,
                B = bAngle,
                Radius = model.Radius,
                Offset = model.Offset,
            };
            assembly.Tips.Add(tip);
            return new List<string> { tip.EbId };
        }
    }
}
