/*
 * Holds the extended torque results, which DrehmomentKalkulationResponse may leave null: two
 * capacity values and the per-stage gear results, all required whenever this object is present.
 */
using System.Collections.Generic;
using System.Text.Json.Serialization;

namespace NORROVIO.ApiContracts.Models.DrehmomentKalkulation;

/// <summary>
///     Represents the calculated output results of a torque calculation.
/// </summary>
public record ErweiterteErgebnisseResponse
{
    [JsonPropertyName("CapacityClampingSystem")]
    public required double A_Spannsystem { get; init; }

    [JsonPropertyName("CapacityInternalComponents")]
    public required double A_Wellen { get; init; }

    [JsonPropertyName("GearStages")]
    public required IReadOnlyList<GetriebeStufeResponse> GetriebeStufen { get; init; }
}
