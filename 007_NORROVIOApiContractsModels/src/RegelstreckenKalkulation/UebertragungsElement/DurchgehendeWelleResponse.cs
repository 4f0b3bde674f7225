/*
 * Reports one shaft element's result as its Id and ratio, serialized under the JSON keys Id and
 * Ratio.
 */
using System.Text.Json.Serialization;

namespace NORROVIO.ApiContracts.Models.RegelstreckenKalkulation.UebertragungsElement;

public record DurchgehendeWelleResponse : IResponseUebertragungsElement
{
    [JsonPropertyName("Id")]
    public required int Id { get; init; }

    [JsonPropertyName("Ratio")]
    public required double Uebersetzung { get; init; }
}
