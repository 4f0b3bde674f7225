/*
 * Carries the two operating values of a request, with English JSON keys and an English display
 * name.
 */
using NORROVIO.ApiContracts.Attributes;
using System.Text.Json.Serialization;

namespace NORROVIO.ApiContracts.Models;

[CustomDisplayName("OperatingParameters")]
public record BetriebsdatenRequest
{
    [JsonPropertyName("OperatingDuration")]
    public double Betriebsdauer { get; init; }
    [JsonPropertyName("OperatingFactor")]
    public double Betriebsfaktor { get; init; }
}
