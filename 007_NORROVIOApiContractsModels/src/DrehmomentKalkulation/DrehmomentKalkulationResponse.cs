using System.Collections.Generic;
using System.Text.Json.Serialization;
using NORROVIO.ApiContracts.Models.DrehmomentKalkulation;

namespace NORROVIO.ApiContracts.Models.DrehmomentKalkulation;

/// <summary>
///     Represents a response model for performing torque calculations for various drivetrain components.
///     This implementation is based on the calculation standards set forth by FVA Arbeitsblatt 54 or
///     FVA Arbeitsblatt 735.1.
/// </summary>
public record DrehmomentKalkulationResponse
{
    /// <summary>
    /// Always present in the response, unlike the extended results.
    /// </summary>
    [JsonPropertyName("StandardResults")] public required StandardErgebnisseResponse StandardErgebnisse { get; init; }

    /// <summary>
    /// Nullable and not required, so it may be absent or null; callers must check before reading
    /// capacities or gear stages.
    /// </summary>
    [JsonPropertyName("ExtendedResults")] public ErweiterteErgebnisseResponse? ErweiterteErgebnisse { get; init; }

    /// <summary>
    /// Declared as IEnumerable, so the serializer enumerates it once when writing; a lazy sequence
    /// would run at that moment.
    /// </summary>
    [JsonPropertyName("Messages")] public required IEnumerable<MeldungResponse> Meldungen { get; init; }

    /// <summary>
    /// Operating map and cycle results are indexed lists; both are required but may be empty.
    /// </summary>
    [JsonPropertyName("OperatingMap")]
    public required IReadOnlyList<GetriebeKennfeldDatenpunktResponse> GetriebeKennfeldErgebnisse { get; init; }

    [JsonPropertyName("OperatingCycle")] public required IReadOnlyList<BetriebszyklusResponse> BetriebszyklusErgebnisse { get; init; }

    [JsonPropertyName("OperatingPoint")] public required EffektivpunktResponse EffektivpunktErgebnis { get; init; }
}
