/*
 * Plain data classes for the probes the connector loads. A Probe owns a list of Tip objects. Each
 * tip groups its joint angles, diameter, offset and qualification records into small sub-objects.
 * ProbeLoadOptions is a bit set, so callers combine its values with |.
 */
namespace LORROTIX;

/// <summary>A HexMF tool assembly with its tips, as <see cref="HexMFConnector.LoadProbesAsync"/> builds it.</summary>
public class Probe
{
    public string? Id { get; set; }
    public string? AssemblyName { get; set; }
    public string? SensorType { get; set; }
    public string? ToolAssemblyId { get; set; }
    public string? MachineAssemblyId { get; set; }
    public bool IsFastCal { get; set; }
    public bool IsFastCalEnabled { get; set; }
    /// <summary>
    /// Defaults to an empty array, so a probe built without tips can be enumerated with no null
    /// check.
    /// </summary>
    public IReadOnlyList<Tip> Tips { get; set; } = Array.Empty<Tip>();
}

public class Tip
{
    public string? Id { get; set; }
    /// <summary>1-based, as the UI shows it.</summary>
    public int Number { get; set; }
    /// <summary>
    /// The tests expect names built from the number and the A/B joints, such as T1A90B180.
    /// </summary>
    public string? Name { get; set; }
    public bool IsQualified { get; set; }
    /// <summary>
    /// These three default to fresh instances, so reading a value such as Diameter.Measured never
    /// meets null. Data that was not loaded stays 0.
    /// </summary>
    public TipJoints Joints { get; set; } = new TipJoints();
    public TipDiameter Diameter { get; set; } = new TipDiameter();
    public TipOffset Offset { get; set; } = new TipOffset();
    public IReadOnlyList<TipQualificationInfo> Qualifications { get; set; } = Array.Empty<TipQualificationInfo>();
}

public class TipJoints
{
    public double A { get; set; }
    public double B { get; set; }
}

public class TipDiameter
{
    public double Measured { get; set; }
    public double Nominal { get; set; }
    public double Deviation { get; set; }
}

public class TipOffset
{
    public double X { get; set; }
    public double Y { get; set; }
    public double Z { get; set; }
}

public class TipQualificationInfo
{
    public string? Algorithm { get; set; }
    public string? CalibrationDateString { get; set; }
    public long CalibrationTimestampMs { get; set; }
}

public class HexMfVersionInfo
{
    public string? VersionString { get; set; }
}

/// <summary>Which per-tip data <see cref="HexMFConnector.LoadProbesAsync"/> asks the controller for.</summary>
[Flags]
public enum ProbeLoadOptions
{
    None = 0,
    Diameter = 1,
    Offset = 2,
    IsQualified = 4,
    QualificationInfos = 8,
    /// <summary>
    /// All is 1|2|4|8 = 15, every single flag at once.
    /// </summary>
    All = Diameter | Offset | IsQualified | QualificationInfos
}
