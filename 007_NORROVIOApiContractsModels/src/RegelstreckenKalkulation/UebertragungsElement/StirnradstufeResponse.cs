using System.Text.Json.Serialization;

namespace NORROVIO.ApiContracts.Models.RegelstreckenKalkulation.UebertragungsElement;
/// <summary>
/// Modell für die Spurstufe in der Kalkulation
/// </summary>
public record StirnradstufeResponse : IResponseUebertragungsElement
{
    /// <inheritdoc/>
    [JsonPropertyName("Id")]
    public required int Id { get; init; }

    /// <summary>
    /// Übersetzung
    /// </summary>
    [JsonPropertyName("Ratio")]
    public required double Uebersetzung { get; init; }
}
