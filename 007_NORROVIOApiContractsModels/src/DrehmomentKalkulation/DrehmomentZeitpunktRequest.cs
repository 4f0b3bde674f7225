using NORROVIO.ApiContracts.Attributes;

namespace NORROVIO.ApiContracts.Models.DrehmomentKalkulation;

/// <summary>
///     Represents a request model for torque calculation at a specific time point. This record contains
///     properties that define the identifier for the time point, the time value, the rotational speed (RPM),
///     and the load torque value. These values describe the operating conditions of the load cycle.
/// </summary>
[CustomDisplayName("LoadCycle")]
public record DrehmomentZeitpunktRequest
{
    /// <summary>
    /// Property names are used as JSON names unchanged, so the payload keys are id, t, n and Tp in
    /// this exact casing.
    /// </summary>
    public required int id { get; init; }

    public required double t { get; init; }

    public required double n { get; init; }

    public required double Tp { get; init; }
}
