/*
 * Result record of nine doubles, each mapped to a descriptive English JSON name; unlike the other
 * response records, no property is required, so a value absent from the JSON deserializes as 0.
 */
#nullable enable

using System.Text.Json.Serialization;

namespace NORROVIO.ApiContracts.Models.DrehmomentKalkulation;

public record StandardErgebnisseResponse
{
    [JsonPropertyName("CycleTorque")]
    public double T2Z { get; init; }

    [JsonPropertyName("MaximumTorque")]
    public double T2Max { get; init; }

    [JsonPropertyName("ContinuousTorque")]
    public double T2D { get; init; }

    [JsonPropertyName("ContinuousInputSpeed")]
    public double n1D { get; init; }

    [JsonPropertyName("MaximumInputSpeed")]
    public double n1Max { get; init; }

    /// <summary>
    /// A_TMax, A_nMax and A_TZ all get a "Capacity" prefix in JSON, while Lh becomes
    /// "LifetimeSystem".
    /// </summary>
    [JsonPropertyName("CapacityMaxLoad")]
    public double A_TMax { get; init; }

    [JsonPropertyName("CapacityMaxSpeed")]
    public double A_nMax { get; init; }

    [JsonPropertyName("CapacitySystem")]
    public double A_TZ { get; init; }

    [JsonPropertyName("LifetimeSystem")]
    public double Lh { get; init; }
}
