using System.Collections.Generic;
using System.Text.Json.Serialization;
using NORROVIO.ApiContracts.Attributes;
using NORROVIO.ApiContracts.Models.DrehmomentKalkulation;

namespace NORROVIO.ApiContracts.Models.DrehmomentKalkulation;

/// <summary>
///     Represents a request model for performing torque calculations for various drivetrain components.
///     This implementation is based on the calculation standards set forth by FVA Arbeitsblatt 54 or
///     FVA Arbeitsblatt 735.1.
/// </summary>
[CustomDisplayName("Torque Calculation")]
public record DrehmomentKalkulationRequest
{
    /// <summary>
    /// Every property is required, so System.Text.Json rejects a payload that omits any of the four
    /// top-level objects; the C# names differ from the English JSON names.
    /// </summary>
    [JsonPropertyName("Gearbox")] public required DrehmomentGetriebeRequest Getriebe { get; init; }

    /// <summary>
    /// Read-only collection of time points; an empty array still satisfies the required check, so a
    /// cycle with no points can arrive.
    /// </summary>
    [JsonPropertyName("LoadCycle")] public required IReadOnlyCollection<DrehmomentZeitpunktRequest> Zeitpunkte { get; init; }

    [JsonPropertyName("OperatingParameters")] public required BetriebsdatenRequest Betriebsdaten { get; init; }

    [JsonPropertyName("AmbientConditions")] public required DrehmomentUmgebungsbedingungenRequest Umgebungsbedingungen { get; init; }
}
