using System.Collections.Concurrent;
using Newtonsoft.Json;
using Newtonsoft.Json.Serialization;
using Newtonsoft.Json.Linq;
using StreamJsonRpc;
using System.Diagnostics;
using System.Net.WebSockets;
using OtpNet;

namespace LORROTIX;

/// <summary>
/// Loads HexMF tooltip and calibration data over StreamJsonRpc
/// (WebSocket transport).
///
/// <para>
/// The expensive part — one conditional <c>LoadTipDataAsync</c> per tip of
/// every probe — runs with bounded parallelism
/// (<see cref="MaxConcurrentTipRequests"/>). The bulk tooltip enumeration and
/// all per-tip calls are dispatched on the connection's JSON-RPC pipeline; the
/// transport multiplexes by request id.
/// </para>
///
/// <para>
/// A UI can observe <see cref="Probes"/>, which holds the result of the most
/// recent load call.
/// </para>
/// </summary>
public class HexMFConnector : IAsyncDisposable
{
    private static readonly Uri ServerUri = new Uri("wss://localhost:8333");

    private const string TotpSecret = "REPLACEWITHTOTPSECRET";
    private static readonly byte[] TotpSecretBytes = Base32Encoding.ToBytes(TotpSecret);

    /// <summary>
    /// Caps concurrent in-flight <c>LoadTipDataAsync</c> calls. Higher = faster
    /// load against a real probe with many tips, lower = gentler on the
    /// controller.
    /// </summary>
    public int MaxConcurrentTipRequests { get; init; } = 16;

    /// <summary>
    /// Mutual exclusion for <see cref="LoadProbesAsync"/>. Concurrent runs would
    /// interleave the per-tip JSON-RPC pipeline and stomp the published
    /// <see cref="Probes"/> list; serialise instead.
    /// </summary>
    private readonly SemaphoreSlim _loadProbesGate = new(initialCount: 1, maxCount: 1);

    private ClientWebSocket? _socket;
    private JsonRpc? _jsonRpc;

    /// <summary>
    /// 0 means live and 1 means disposed. It is an int so that Interlocked can switch it.
    /// </summary>
    private int _disposed;

    /// <summary>
    /// True once <see cref="ConnectAsync"/> has completed (including authentication).
    /// </summary>
    public bool IsConnected { get; private set; }

    public HexMfVersionInfo? HexMfVersion { get; private set; }

    public HexMfVersionInfo? MaestroVersion { get; private set; }

    public bool VersionAccessDenied { get; private set; }

    /// <summary>
    /// Result of the most recent <see cref="LoadProbesAsync"/> run. Empty until the
    /// first load completes. The list reference is replaced as a whole on each load.
    /// </summary>
    public IReadOnlyList<Probe> Probes { get; private set; } = Array.Empty<Probe>();

    ~HexMFConnector()
    {
        DisposeUnmanaged();
    }

    public async Task ConnectAsync(CancellationToken cancellationToken)
    {
        ThrowIfDisposed();

        try
        {
            await OpenConnectionAsync(cancellationToken).ConfigureAwait(false);
            await AuthenticateAsync(cancellationToken).ConfigureAwait(false);
            IsConnected = true;

            // Force fresh reads on a clean handshake; the previous session's
            // permission state doesn't necessarily apply after a reconnect.
            VersionAccessDenied = false;
            HexMfVersion = null;
            MaestroVersion = null;
        }
        catch (Exception ex)
        {
            // Only remote invocation errors are logged, but every failure is rethrown after
            // cleanup.
            if (ex is RemoteInvocationException)
                Debug.WriteLine(ex.ToString());

            // Partial init must not leak: dispose channel, close WS, clear state.
            await SafeCloseAfterFailedConnectAsync().ConfigureAwait(false);
            throw;
        }
    }

    private async Task OpenConnectionAsync(CancellationToken cancellationToken)
    {
        _socket = new ClientWebSocket();
        await _socket.ConnectAsync(ServerUri, cancellationToken).ConfigureAwait(false);

        var handler = new WebSocketMessageHandler(_socket, CreateFormatter(), 4 * 1024);

        _jsonRpc = new JsonRpc(handler);
        // The handler is subscribed before listening starts, so a disconnect right after start is
        // not missed.
        _jsonRpc.Disconnected += OnJsonRpcDisconnected;
        _jsonRpc.StartListening();
    }

    private static JsonMessageFormatter CreateFormatter()
    {
        var formatter = new JsonMessageFormatter();
        var serializer = formatter.JsonSerializer;
        // Null members are left out of outgoing arguments, so a tip id is sent with only the
        // fields it has set. Member names go out in camelCase.
        serializer.NullValueHandling = NullValueHandling.Ignore;
        serializer.ContractResolver = new CamelCasePropertyNamesContractResolver();

        return formatter;
    }

    private async Task AuthenticateAsync(CancellationToken cancellationToken)
    {
        if (_jsonRpc is null)
            throw new InvalidOperationException("JSON-RPC channel is not initialized.");

        // The one-time code uses a 30-second step, SHA-256 and 6 digits, and the controller must
        // use the same settings. It is computed from the local clock at call time, so the client
        // and controller clocks must agree closely or authentication returns false.
        var totp = new Totp(TotpSecretBytes, step: 30, mode: OtpHashMode.Sha256, totpSize: 6);
        var totpCode = totp.ComputeTotp();

        var result = await _jsonRpc.InvokeWithParameterObjectAsync<bool>(
            "rpc.authenticate",
            new { cst = totpCode },
            cancellationToken).ConfigureAwait(false);

        // Throwing here sends ConnectAsync into its cleanup path, which leaves IsConnected false.
        if (!result)
            throw new InvalidOperationException("Authentication failed.");
    }

    /// <summary>
    /// Loads the HexMF controller version and stores it in <see cref="HexMfVersion"/>.
    /// </summary>
    public async Task<HexMfVersionInfo?> LoadHexMfVersionAsync(CancellationToken cancellationToken = default)
    {
        ThrowIfDisposed();

        if (!IsConnected || _jsonRpc is null)
            throw new InvalidOperationException("Connector is not connected. Call ConnectAsync first.");

        var versionInfo = await TryGetHexMfVersionAsync(cancellationToken).ConfigureAwait(false);
        HexMfVersion = versionInfo;
        return versionInfo;
    }

    public async Task<HexMfVersionInfo?> LoadMaestroVersionAsync(CancellationToken cancellationToken = default)
    {
        ThrowIfDisposed();

        if (!IsConnected || _jsonRpc is null)
            throw new InvalidOperationException("Connector is not connected. Call ConnectAsync first.");

        var versionInfo = await TryGetMaestroVersionAsync(cancellationToken).ConfigureAwait(false);
        MaestroVersion = versionInfo;
        return versionInfo;
    }
    private Task<HexMfVersionInfo?> TryGetHexMfVersionAsync(CancellationToken cancellationToken)
        => TryGetVersionInfoAsync("applogic.GetHexMFVersion", cancellationToken);

    private Task<HexMfVersionInfo?> TryGetMaestroVersionAsync(CancellationToken cancellationToken)
        => TryGetVersionInfoAsync("applogic.GetMaestroVersion", cancellationToken);

    private async Task<HexMfVersionInfo?> TryGetVersionInfoAsync(
        string method,
        CancellationToken cancellationToken)
    {
        try
        {
            var rawResponse = await _jsonRpc!.InvokeWithCancellationAsync<JToken>(method, null, cancellationToken)
                .ConfigureAwait(false);
            
            // Parse the successful response
            var versionInfo = ExtractVersionInfo(rawResponse);
            
            // Check if versionString is missing or empty
            if (versionInfo is not null && 
                (versionInfo.VersionString is null || 
                 string.IsNullOrWhiteSpace(versionInfo.VersionString)))
            {
                VersionAccessDenied = true;
                Debug.WriteLine("versionString field is missing or empty in the response.");
                return versionInfo; // Return the object anyway, but flag is set
            }
            
            return versionInfo;
        }
        catch (RemoteRpcException ex) when (IsPermissionDenied(ex))
        {
            // Permission denied — this is expected, not an error
            VersionAccessDenied = true;
            return null;
        }
        catch (RemoteInvocationException ex) when (IsPermissionDenied(ex))
        {
            // Some servers wrap the error differently
            VersionAccessDenied = true;
            return null;
        }
        catch (Exception ex)
        {
            // Other errors should be logged but not block the UI
            Debug.WriteLine($"Failed to query version from {method}: {ex.Message}");
            return null;
        }
    }

    /// <summary>
    /// Reads the version info from the response, falling back to envelope
    /// wrappers (e.g. <c>{ "return value": { ... } }</c>) when the direct
    /// read has no usable version string.
    /// </summary>
    private static HexMfVersionInfo? ExtractVersionInfo(JToken? token)
    {
        if (token is null)
            return null;

        var direct = token.ToObject<HexMfVersionInfo?>();
        if (HasUsableVersionString(direct))
            return direct;

        if (token is JObject obj)
        {
            JToken? wrapped;
            // The first key that is present wins. If its content has no usable version string, the
            // later keys are not tried and the direct read is returned.
            if (obj.TryGetValue("return value", out wrapped)
                || obj.TryGetValue("returnValue", out wrapped)
                || obj.TryGetValue("result", out wrapped)
                || obj.TryGetValue("data", out wrapped))
            {
                var wrappedInfo = wrapped?.ToObject<HexMfVersionInfo?>();
                if (HasUsableVersionString(wrappedInfo))
                    return wrappedInfo;
            }
        }

        // return the original so callers can flag VersionAccessDenied based on
        // null/empty VersionString.
        return direct;
    }

    private static bool HasUsableVersionString(HexMfVersionInfo? info)
        => info is not null && !string.IsNullOrWhiteSpace(info.VersionString);

    private static bool IsPermissionDenied(RemoteRpcException ex)
        => ex.Message?.IndexOf("permission denied", StringComparison.OrdinalIgnoreCase) >= 0;

    private static bool IsPermissionDenied(RemoteInvocationException ex)
        => ex.Message?.IndexOf("permission denied", StringComparison.OrdinalIgnoreCase) >= 0;


    /// <summary>
    /// Any disconnect disposes the connector without awaiting. _disposed is never reset, so after a
    /// dropped connection every public call throws ObjectDisposedException and a new instance is
    /// needed.
    /// </summary>
    private void OnJsonRpcDisconnected(object? sender, JsonRpcDisconnectedEventArgs e)
    {
        _ = DisposeAsync();
    }

    private void ThrowIfDisposed()
    {
        // This volatile read pairs with the Interlocked.Exchange calls in the dispose paths.
        if (Volatile.Read(ref _disposed) != 0)
            throw new ObjectDisposedException(GetType().FullName);
    }

    private async Task CloseAsync()
    {
        // State is cleared before the socket is closed, so observers see the disconnect even if
        // closing throws.
        IsConnected = false;

        HexMfVersion = null;
        MaestroVersion = null;
        VersionAccessDenied = false;

        // The close handshake is attempted only on an open socket and is limited to 5 seconds. A
        // timeout or socket error aborts the socket instead.
        if (_socket is { State: WebSocketState.Open })
        {
            using var cts = new CancellationTokenSource(TimeSpan.FromSeconds(5));
            try
            {
                await _socket.CloseAsync(WebSocketCloseStatus.NormalClosure, "Client closing", cts.Token)
                    .ConfigureAwait(false);
            }
            catch (OperationCanceledException)
            {
                _socket.Abort();
            }
            catch (WebSocketException)
            {
                _socket.Abort();
            }
        }
    }

    /// <summary>
    /// Cleans partial init after a failed connect/authenticate so <see cref="IAsyncDisposable.DisposeAsync"/>
    /// and <see cref="LoadProbesAsync"/> do not see a half-finished session.
    /// </summary>
    private async Task SafeCloseAfterFailedConnectAsync()
    {
        // The handler is detached before Dispose so that tearing down the channel does not raise
        // OnJsonRpcDisconnected and dispose the whole connector. _disposed stays 0, so
        // ConnectAsync can be retried on this instance.
        if (_jsonRpc is not null)
        {
            _jsonRpc.Disconnected -= OnJsonRpcDisconnected;
            // Completion is captured before Dispose because the field is cleared afterwards. The
            // wait is capped at 2 seconds, and a faulted completion is ignored.
            var listenCompletion = _jsonRpc.Completion;
            _jsonRpc.Dispose();
            try
            {
                await Task.WhenAny(listenCompletion, Task.Delay(TimeSpan.FromSeconds(2))).ConfigureAwait(false);
            }
            catch
            {
                // Ignore — no pending invocations expected on a handshake failure.
            }

            _jsonRpc = null;
        }

        try
        {
            await CloseAsync().ConfigureAwait(false);
        }
        catch (Exception ex)
        {
            Debug.WriteLine($"Cleanup after failed connect: {ex.Message}");
        }

        _socket?.Dispose();
        _socket = null;
    }

    public async ValueTask DisposeAsync()
    {
        // Only the first caller among DisposeAsync and the finalizer runs the cleanup.
        if (Interlocked.Exchange(ref _disposed, 1) != 0)
            return;

        if (_jsonRpc is not null)
        {
            _jsonRpc.Disconnected -= OnJsonRpcDisconnected;
            // On dispose we can drop pending invocations.
            var listenCompletion = _jsonRpc.Completion;
            _jsonRpc.Dispose();
            try
            {
                await Task.WhenAny(listenCompletion, Task.Delay(TimeSpan.FromSeconds(2))).ConfigureAwait(false);
            }
            catch
            {
                // Ignore - no pending invocations.
            }
            _jsonRpc = null;
        }

        try
        {
            await CloseAsync().ConfigureAwait(false);
        }
        catch (Exception ex)
        {
            Debug.WriteLine($"Connector dispose error: {ex.Message}");
        }
        finally
        {
            _socket?.Dispose();
            _socket = null;
            _loadProbesGate.Dispose();

            GC.SuppressFinalize(this);
        }
    }

    /// <summary>
    /// This is the finalizer path, so it does no awaiting and does only synchronous abort and
    /// dispose.
    /// </summary>
    private void DisposeUnmanaged()
    {
        if (Interlocked.Exchange(ref _disposed, 1) != 0)
            return;

        try
        {
            if (_jsonRpc is not null)
            {
                _jsonRpc.Disconnected -= OnJsonRpcDisconnected;
                _jsonRpc.Dispose();
            }

            _socket?.Abort();
            _socket?.Dispose();
            _loadProbesGate.Dispose();
        }
        catch
        {
            // Ignore any exception thrown during unmanaged cleanup.
        }
    }

    /// <summary>
    /// Calls the HexMF <c>environment_builder.AddArticulation</c> RPC. The returned
    /// list contains the ids reported back by the controller.
    /// </summary>
    public async Task<IReadOnlyList<string>> AddArticulationAsync(
        string toolAssemblyId,
        double aAngle,
        double bAngle,
        CancellationToken cancellationToken = default)
    {
        ThrowIfDisposed();

        if (!IsConnected || _jsonRpc is null)
            throw new InvalidOperationException("Connector is not connected. Call ConnectAsync first.");

        // Arguments are positional in the order assembly id, A angle, B angle. A null result
        // becomes an empty list.
        var result = await _jsonRpc.InvokeWithCancellationAsync<List<string>>(
            "environment_builder.AddArticulation",
            new object?[] { toolAssemblyId, aAngle, bAngle },
            cancellationToken).ConfigureAwait(false);

        return result ?? new List<string>();
    }

    /// <summary>
    /// Resolves the assembly's <c>ToolAssemblyId</c> from the configured tool list
    /// (request <c>tools.GetAllAvailableToolTipInfos</c>) and forwards to
    /// <see cref="AddArticulationAsync"/>. Used where the assembly is only
    /// addressable by name.
    /// </summary>
    public async Task<IReadOnlyList<string>> AddArticulationByNameAsync(
        string assemblyName,
        double aAngle,
        double bAngle,
        CancellationToken cancellationToken = default)
    {
        ThrowIfDisposed();

        if (!IsConnected || _jsonRpc is null)
            throw new InvalidOperationException("Connector is not connected. Call ConnectAsync first.");

        var allInfos = await _jsonRpc.InvokeWithParameterObjectAsync<List<ToolTipInfoDto>>(
            "tools.GetAllAvailableToolTipInfos",
            null,
            cancellationToken).ConfigureAwait(false);

        // The name match is ordinal and case-sensitive. The first matching tip entry supplies the
        // assembly id.
        var match = allInfos.FirstOrDefault(t => string.Equals(t.AssemblyName, assemblyName, StringComparison.Ordinal))
            ?? throw new InvalidOperationException($"No tool assembly with AssemblyName '{assemblyName}' found.");

        var toolAssemblyId = match.ToolAssemblyId
            ?? throw new InvalidOperationException($"Tool assembly '{assemblyName}' has no ToolAssemblyId.");

        return await AddArticulationAsync(toolAssemblyId, aAngle, bAngle, cancellationToken).ConfigureAwait(false);
    }

    /// <summary>
    /// Loads tooltips and calibration data, groups them by tool-assembly id (one
    /// probe per assembly, one <c>Tip</c> per tooltip) and returns the populated
    /// list. Also publishes the result on <see cref="Probes"/>.
    ///
    /// <para>
    /// Concurrency: the bulk tooltip enumeration (<c>GetAllAvailableToolTipInfos</c>)
    /// runs first, then per-tip <c>LoadTipDataAsync</c> calls are dispatched with
    /// bounded parallelism (<see cref="MaxConcurrentTipRequests"/>).
    /// </para>
    /// </summary>
    public async Task<IReadOnlyList<Probe>> LoadProbesAsync(
        ProbeLoadOptions options = ProbeLoadOptions.All,
        CancellationToken cancellationToken = default)
    {
        ThrowIfDisposed();

        if (!IsConnected || _jsonRpc is null)
            throw new InvalidOperationException("Connector is not connected. Call ConnectAsync first.");

        // Concurrent runs would race on the publish step; serialise the whole flow.
        await _loadProbesGate.WaitAsync(cancellationToken).ConfigureAwait(false);
        try
        {
            // Phase 1: bulk fetch of the tooltip catalog.
            var allInfos = await _jsonRpc.InvokeWithParameterObjectAsync<List<ToolTipInfoDto>>(
                "tools.GetAllAvailableToolTipInfos",
                null,
                cancellationToken).ConfigureAwait(false);

            // Entries without an EbId are dropped here and never become tips, so the Id null check
            // in LoadTipDataAsync does not trigger from this path.
            var realTips = allInfos
                .Where(t => !string.IsNullOrEmpty(t.Id?.EbId))
                .ToList();

            // Phase 2: per-tip loads with bounded parallelism. Tasks fill the
            // collected bag as they complete; the execution order is
            // non-deterministic, so we sort before grouping.
            var collected = new ConcurrentBag<TipData>();
            // Only RemoteInvocationException is swallowed per tip. A lost connection or
            // cancellation ends the whole loop with an exception, and Probes keeps its previous
            // list.
            using var throttle = new SemaphoreSlim(MaxConcurrentTipRequests);
            await Task.WhenAll(realTips.Select(async info =>
                {
                    await throttle.WaitAsync(cancellationToken).ConfigureAwait(false);
                    try
                    {
                        var data = await LoadTipDataAsync(info, options, cancellationToken).ConfigureAwait(false);
                        if (data is TipData d)
                            collected.Add(d);
                    }
                    finally
                    {
                        throttle.Release();
                    }
                })).ConfigureAwait(false);

            // Re-impose deterministic order before grouping so consecutive
            // runs publish identical probe/tip layouts. Key: assembly,
            // then tip number, then joints (A/B axes).
            var sorted = collected
                .OrderBy(d => d.Info.AssemblyName, StringComparer.OrdinalIgnoreCase)
                .ThenBy(d => d.Info.TipNumber)
                .ThenBy(d => d.Info.Joints?.A ?? 0.0)
                .ThenBy(d => d.Info.Joints?.B ?? 0.0)
                .ToList();

            // Phase 3: group by id, build Probe instances with their Tips.
            var groups = new Dictionary<string, List<TipData>>(sorted.Count);
            foreach (var data in sorted)
            {
                // ToolAssemblyId can be null. Fall back to a per-entry unique id
                // so unrelated entries don't collapse into the same probe.
                var key = data.Info.ToolAssemblyId ?? Guid.NewGuid().ToString();
                if (!groups.TryGetValue(key, out var bucket))
                {
                    bucket = new List<TipData>();
                    groups[key] = bucket;
                }
                bucket.Add(data);
            }

            var probes = new List<Probe>(groups.Count);
            foreach (var bucket in groups.Values)
                probes.Add(BuildProbe(bucket));

            // Publish the new snapshot.
            Probes = probes;
            return probes;
        }
        finally
        {
            _loadProbesGate.Release();
        }
    }

    /// <summary>
    /// Loads per-tip metadata subject to <paramref name="options"/>. Every
    /// independent RPC fires concurrently; nominal geometry and qualification
    /// result are skipped when neither <see cref="ProbeLoadOptions.Diameter"/> nor
    /// <see cref="ProbeLoadOptions.Offset"/> is requested.
    /// </summary>
    private async Task<TipData?> LoadTipDataAsync(ToolTipInfoDto info, ProbeLoadOptions options, CancellationToken cancellationToken)
    {
        if (info.Id is null)
            return null;

        // Diameter and offset both need the nominal geometry and the qualification result, so
        // either option fetches both.
        var fetchQual = options.HasFlag(ProbeLoadOptions.Diameter) || options.HasFlag(ProbeLoadOptions.Offset);

        var nominalTask = fetchQual
            ? SafeInvokeAsync<TipGeometryDto>("tools.GetNominalTipGeometry", info.Id, cancellationToken)
            : Task.FromResult<TipGeometryDto?>(null);

        var qualTask = fetchQual
            ? SafeInvokeAsync<QualificationResultDto>("tools.GetQualificationResult", info.Id, cancellationToken)
            : Task.FromResult<QualificationResultDto?>(null);

        // GetAllAvailableToolTipInfos may already populate IsQualified —
        // re-use that value instead of an extra round-trip per tip.
        // (tools.IsQualified is the fallback when the bulk entry lacks it.)
        var bulkHasIsQualified = info.IsQualified.HasValue;

        var fetchIsQualified = options.HasFlag(ProbeLoadOptions.IsQualified);
        // A value from the bulk entry wins even when IsQualified was not requested. With no bulk
        // value and the option off, the tip reads as not qualified.
        var isQualifiedTask = bulkHasIsQualified
            ? Task.FromResult<bool>(info.IsQualified!.Value)
            : (fetchIsQualified
                ? SafeInvokeValueAsync<bool>("tools.IsQualified", info.Id, cancellationToken)
                : Task.FromResult<bool>(false));

        var qualInfosTask = options.HasFlag(ProbeLoadOptions.QualificationInfos)
            ? SafeInvokeListAsync<QualificationInfoDto>("tools.GetQualificationInfos", info.Id, cancellationToken)
            : Task.FromResult<List<QualificationInfoDto>>(new List<QualificationInfoDto>());

        // Each tip can have up to four RPCs in flight. With the default MaxConcurrentTipRequests
        // of 16, that is up to 64 concurrent calls on the pipeline.
        await Task.WhenAll(nominalTask, qualTask, isQualifiedTask, qualInfosTask).ConfigureAwait(false);

        var nominal = nominalTask.Result;
        var qual = qualTask.Result;
        var qualified = isQualifiedTask.Result;
        var qualInfos = qualInfosTask.Result;

        // Radius is doubled into a diameter. Example: radius 1.5 and RadiusDeviation 0.002 give
        // nominal 3.0, deviation 0.004 and measured 3.004. When geometry is skipped or fails, all
        // three stay 0.
        var nominalDiameter = (nominal?.Radius ?? 0.0) * 2.0;
        var deviation = 0.0;
        var tipOffset = new TipOffset();
        if (qual is not null)
        {
            deviation = qual.RadiusDeviation * 2.0;
            // Only X, Y and Z are read from an array of three or more values, and any further
            // values are ignored. A shorter or missing array leaves the default TipOffset.
            if (qual.OffsetActual is { Length: >= 3 } off)
                tipOffset = new TipOffset { X = off[0], Y = off[1], Z = off[2] };
        }
        var measuredDiameter = nominalDiameter + deviation;

        var qualifications = (qualInfos ?? new List<QualificationInfoDto>())
            .Select(q => new TipQualificationInfo
            {
                Algorithm = q.Algorithm,
                CalibrationDateString = q.CalibrationDate?.AsString,
                CalibrationTimestampMs = q.CalibrationDate?.TimestampMs ?? 0,
            })
            .ToList();

        return new TipData(info, qualified, measuredDiameter, nominalDiameter, deviation, tipOffset, qualifications);
    }

    /// <summary>
    /// Only remote errors become null. A missing channel, a lost connection and cancellation still
    /// throw.
    /// </summary>
    private async Task<T?> SafeInvokeAsync<T>(string method, object? argument, CancellationToken ct)
        where T : class
    {
        try
        {
            var rpc = _jsonRpc ?? throw new InvalidOperationException("JSON-RPC channel is not initialized.");
            return await rpc.InvokeWithCancellationAsync<T>(method, new object?[] { argument }, ct).ConfigureAwait(false);
        }
        catch (RemoteInvocationException ex)
        {
            Trace.WriteLine($"[HexMF] {method} failed: {ex.Message}");
            return null;
        }
    }

    private async Task<T> SafeInvokeValueAsync<T>(string method, object? argument, CancellationToken ct)
        where T : struct
    {
        try
        {
            var rpc = _jsonRpc ?? throw new InvalidOperationException("JSON-RPC channel is not initialized.");
            return await rpc.InvokeWithCancellationAsync<T>(method, new object?[] { argument }, ct).ConfigureAwait(false);
        }
        catch (RemoteInvocationException ex)
        {
            Trace.WriteLine($"[HexMF] {method} failed: {ex.Message}");
            // For bool this is false, so a failed tools.IsQualified call reports the tip as not
            // qualified.
            return default;
        }
    }

    private async Task<List<T>> SafeInvokeListAsync<T>(string method, object? argument, CancellationToken ct)
        where T : class
    {
        try
        {
            var rpc = _jsonRpc ?? throw new InvalidOperationException("JSON-RPC channel is not initialized.");
            var result = await rpc.InvokeWithCancellationAsync<List<T>>(method, new object?[] { argument }, ct).ConfigureAwait(false);
            return result ?? new List<T>();
        }
        catch (RemoteInvocationException ex)
        {
            Trace.WriteLine($"[HexMF] {method} failed: {ex.Message}");
            return new List<T>();
        }
    }

    /// <summary>
    /// Compacts a parsed HexMF tip record; nested into <see cref="Probe.Tips"/>.
    /// </summary>
    private readonly record struct TipData(
        ToolTipInfoDto Info,
        bool Qualified,
        double MeasuredDiameter,
        double NominalDiameter,
        double Deviation,
        TipOffset Offset,
        IReadOnlyList<TipQualificationInfo> Qualifications);

    /// <summary>
    /// Materialises a list of <see cref="TipData"/> sharing one
    /// <c>ToolAssemblyId</c> into a single <see cref="Probe"/> with its tips
    /// fully wired up. Tips are already sorted by the caller.
    /// </summary>
    private static Probe BuildProbe(List<TipData> bucket)
    {
        // A bucket is created only when an entry is added to it, so it always has at least one
        // element.
        var first = bucket[0].Info;

        // Detect whether tip numbers or joint angles vary across the tips.
        var varyTipNumber = false;
        var varyJoints = false;
        if (bucket.Count > 1)
        {
            var firstNumber = bucket[0].Info.TipNumber;
            var firstAngles = bucket[0].Info.Joints;
            var firstA = firstAngles?.A ?? 0.0;
            var firstB = firstAngles?.B ?? 0.0;
            for (var i = 1; i < bucket.Count; i++)
            {
                var probe = bucket[i].Info;

                if (!varyTipNumber && probe.TipNumber != firstNumber)
                    varyTipNumber = true;

                var a = probe.Joints?.A ?? 0.0;
                var b = probe.Joints?.B ?? 0.0;
                if (!varyJoints && (a != firstA || b != firstB))
                    varyJoints = true;

                if (varyTipNumber && varyJoints)
                    break;
            }
        }

        var tips = new List<Tip>(bucket.Count);
        foreach (var data in bucket)
        {
            var info = data.Info;
            // Clone Joints so downstream mutations on Tip never leak back
            // into the JointsDto held by ToolTipInfoDto.
            TipJoints? joints = info.Joints is null
                ? null
                : new TipJoints { A = info.Joints.A, B = info.Joints.B };
            var tip = new Tip
            {
                Id = info.Id?.EbId,
                Number = info.TipNumber + 1, // 1-based: matches the UI ("Tip 1 ...").
                IsQualified = data.Qualified,
                Joints = joints ?? new TipJoints { A = 0.0, B = 0.0 },
                Diameter = new TipDiameter
                {
                    Measured = data.MeasuredDiameter,
                    Nominal = data.NominalDiameter,
                    Deviation = data.Deviation,
                },
                Offset = data.Offset,
                Qualifications = data.Qualifications,
                Name = BuildTipName(info.TipNumber, joints, varyTipNumber, varyJoints),
            };

            tips.Add(tip);
        }

        return new Probe
        {
            Id = first.ToolAssemblyId,
            AssemblyName = first.AssemblyName,
            SensorType = first.SensorType,
            ToolAssemblyId = first.ToolAssemblyId,
            MachineAssemblyId = first.MachineAssemblyId,
            IsFastCal = first.IsFastCal,
            IsFastCalEnabled = first.IsFastCalEnabled,
            Tips = tips,
        };
    }

    /// <summary>
    /// Builds a tip name: always carries the 1-based <c>T{TipNumber}</c>, and
    /// appends <c>A{a}B{b}</c> when joint angles are known.
    /// </summary>
    private static string? BuildTipName(int tipNumber, TipJoints? joints, bool varyTipNumber, bool varyJoints)
    {
        // Example: tipNumber 0 with A 90 and B 45.126 gives "T1A90B45.13". The format uses the
        // current culture, so the decimal separator can be a comma.
        var tipPart = $"T{tipNumber + 1}";
        var jointsPart = joints is not null
            ? $"A{joints.A:0.##}B{joints.B:0.##}"
            : string.Empty;
        return tipPart + jointsPart;
    }

    #region Response DTOs

    private sealed record ToolTipInfoDto
    {
        public string? AssemblyName { get; init; }
        public ToolTipIdDto? Id { get; init; }
        public bool IsFastCal { get; init; }
        public bool IsFastCalEnabled { get; init; }
        /// <summary>
        /// Nullable, so that a value the bulk entry leaves out can be told apart from false.
        /// </summary>
        public bool? IsQualified { get; init; }
        public string? SensorType { get; init; }
        public string? ToolAssemblyId { get; init; }
        public string? MachineAssemblyId { get; init; }
        public JointsDto? Joints { get; init; }
        /// <summary>
        /// Zero-based, and shown 1-based in Tip.Number and the tip name.
        /// </summary>
        public int TipNumber { get; init; }
    }

    private sealed record ToolTipIdDto
    {
        public string? HardId { get; init; }
        public string? EbId { get; init; }
        public string? EbFastCalId { get; init; }
        public string? PbId { get; init; }
        public JointsDto? Joints { get; init; }
    }

    private sealed record JointsDto
    {
        public double A { get; init; }
        public double B { get; init; }
    }

    private sealed record TipGeometryDto
    {
        public ArticulatedOffsetDto? ArticulatedOffset { get; init; }
        public double Radius { get; init; }
    }

    private sealed record ArticulatedOffsetDto
    {
        public double[]? Offset { get; init; }
        public double WristA { get; init; }
        public double WristB { get; init; }
    }

    private sealed record QualificationResultDto
    {
        /// <summary>
        /// Doubled into the diameter deviation. OffsetActual holds X, Y and Z in that order.
        /// </summary>
        public double RadiusDeviation { get; init; }
        public double[]? OffsetActual { get; init; }
    }

    private sealed record QualificationInfoDto
    {
        public string? Algorithm { get; init; }
        public CalibrationDateDto? CalibrationDate { get; init; }
    }

    private sealed record CalibrationDateDto
    {
        public string? AsString { get; init; }
        public long TimestampMs { get; init; }
    }

    #endregion
}
