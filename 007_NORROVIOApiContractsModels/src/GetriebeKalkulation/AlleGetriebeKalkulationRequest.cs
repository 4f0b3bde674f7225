using System.Collections.Generic;
using System.Text.Json.Serialization;
using NORROVIO.ApiContracts.Attributes;

namespace NORROVIO.ApiContracts.Models.GetriebeKalkulation;

/// <summary>
///     Request für die Getriebe-Kalkulation
/// </summary>
[CustomDisplayName("Gearbox Calculation")]
public record AlleGetriebeKalkulationRequest
{
    /// <summary>Alle Ladezyklen in einer Lebensdauer</summary>
    [JsonPropertyName("LoadCycle")]
    public required IReadOnlyCollection<GetriebeZeitpunktRequest> Zeitpunkte { get; init; }

    /// <summary>Betriebsdaten für die Getriebe-Kalkulation</summary>
    [JsonPropertyName("OperatingParameters")]
    public required GetriebeBetriebsdatenRequest Betriebsdaten { get; init; }

    /// <summary>Umgebungsbedingungen für die Getriebe-Kalkulation</summary>
    [JsonPropertyName("AmbientConditions")]
    public required GetriebeUmgebungsbedingungenRequest Umgebungsbedingungen { get; init; }
}
