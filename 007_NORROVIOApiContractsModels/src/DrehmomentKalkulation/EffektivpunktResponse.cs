using System.Text.Json.Serialization;

namespace NORROVIO.ApiContracts.Models.DrehmomentKalkulation;

/// <summary>
///     Represents a response containing the effective operating point results, including the mean speed (n1) and the equivalent torque (T_m3).
/// </summary>
public record EffektivpunktResponse
{
    /// <summary>
    /// JSON names differ from the C# names: n1 is sent as MeanSpeed and T_m3 as EquivalentTorque.
    /// </summary>
    [JsonPropertyName("MeanSpeed")]
    public required double n1 { get; init; }

    [JsonPropertyName("EquivalentTorque")]
    public required double T_m3 { get; init; }
}
