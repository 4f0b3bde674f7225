using System.Text.Json.Serialization;

namespace NORROVIO.ApiContracts.Models.RegelstreckenKalkulation.UebertragungsElement;
/// <summary>
/// Modell für die Wellenkupplung in der Kalkulation
/// </summary>
public record WellenkupplungResponse : IResponseUebertragungsElement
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
