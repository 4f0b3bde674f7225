/*
 * Describes the input of a drive train calculation: one application, a read-only collection of
 * transmission elements and an optional motor.
 */
using NORROVIO.ApiContracts.Attributes;
using NORROVIO.ApiContracts.Models.RegelstreckenKalkulation.Applikationen;
using NORROVIO.ApiContracts.Models.RegelstreckenKalkulation.Motoren;
using NORROVIO.ApiContracts.Models.RegelstreckenKalkulation.UebertragungsElement;
using System.Collections.Generic;
using System.Text.Json.Serialization;

namespace NORROVIO.ApiContracts.Models.RegelstreckenKalkulation;

[CustomDisplayName("Drive Train Calculation")]
public record RegelstreckeKalkulationsRequest
{
    [JsonPropertyName("Application")]
    public required IRequestApplikation Applikation { get; init; }

    [JsonPropertyName("Transmissions")]
    public required IReadOnlyCollection<IRequestUebertragungsElement> Uebertragungen { get; init; }

    /// <summary>
    /// Not required and nullable, so a request without a Motor key deserializes with Motor set to
    /// null.
    /// </summary>
    [JsonPropertyName("Motor")]
    public MotorRequest? Motor { get; init; }
}
