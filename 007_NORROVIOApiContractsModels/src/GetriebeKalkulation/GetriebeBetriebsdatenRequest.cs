using System.Text.Json.Serialization;
using NORROVIO.ApiContracts.Attributes;

namespace NORROVIO.ApiContracts.Models.GetriebeKalkulation;

/// <summary>
/// Betriebsdaten für die Getriebe-Kalkulation
/// </summary>
[CustomDisplayName("Operating Parameter")]
public record GetriebeBetriebsdatenRequest
{
    /// <summary>
    /// Betriebsdauer
    /// Mindestbetriebsdauer [h]
    /// </summary>
    [JsonPropertyName("OperatingDuration")]
    public double Betriebsdauer { get; init; }
}
