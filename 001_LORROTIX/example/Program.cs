// Connects to the HexMF server of the controller, reads its versions, loads the probes and adds an
// articulation to the first probe.
using LORROTIX;

var connector = new HexMFConnector();
try
{
    await connector.ConnectAsync(CancellationToken.None);
    Console.WriteLine($"HexMF: {(await connector.LoadHexMfVersionAsync())?.VersionString}");
    Console.WriteLine($"Maestro: {(await connector.LoadMaestroVersionAsync())?.VersionString}");
    foreach (var probe in await connector.LoadProbesAsync())
        Console.WriteLine($"{probe.AssemblyName}: {string.Join(", ", probe.Tips.Select(t => $"{t.Name} {t.Diameter.Measured:0.0000}"))}");
    var ids = await connector.AddArticulationAsync(connector.Probes[0].ToolAssemblyId!, 90, 90);
    Console.WriteLine($"Articulation: {string.Join(", ", ids)}");
}
catch (Exception ex)
{
    Console.WriteLine(ex.Message);
}
finally
{
    await connector.DisposeAsync();
}
