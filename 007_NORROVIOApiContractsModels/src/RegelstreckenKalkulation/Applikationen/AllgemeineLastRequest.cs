using System.Collections.Generic;
using System.Text.Json.Serialization;
using NORROVIO.ApiContracts.Attributes;

namespace NORROVIO.ApiContracts.Models.RegelstreckenKalkulation.Applikationen;

/// <summary>
///     Request für die Applikation "Allgemeine Last"
/// </summary>
/// <param name="Zeitpunkte">Alle Lastkollektive</param>
/// <param name="ApplikationsDaten">Applikationsdaten</param>
/// <param name="Betriebsdaten">Angaben des Kunden</param>
[CustomDisplayName("General Load")]
public record AllgemeineLastRequest : IRequestApplikation
{
    /// <summary>Alle Lastkollektive</summary>
    [JsonPropertyName("LoadSegments")]
    public required IReadOnlyCollection<AllgemeineLastZeitpunktRequest> Zeitpunkte { get; init; }

    /// <summary>Applikationsdaten</summary>
    [JsonPropertyName("ApplicationData")]
    public required AllgemeineLastApplikationsDatenRequest ApplikationsDaten { get; init; }

    /// <summary>Angaben des Kunden</summary>
    [JsonPropertyName("OperatingParameters")]
    public required BetriebsdatenRequest Betriebsdaten { get; init; }
}
