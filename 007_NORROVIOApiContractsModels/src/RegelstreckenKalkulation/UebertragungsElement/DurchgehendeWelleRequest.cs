/*
 * Describes one shaft transmission element by Id, inertia and stiffness, all three keys required,
 * and can be used wherever an IRequestUebertragungsElement is expected.
 */
using NORROVIO.ApiContracts.Attributes;
using System.Text.Json.Serialization;

namespace NORROVIO.ApiContracts.Models.RegelstreckenKalkulation.UebertragungsElement;

[CustomDisplayName("Shaft")]
public record DurchgehendeWelleRequest : IRequestUebertragungsElement
{
    [JsonPropertyName("Id")]
    public required int Id { get; init; }

    [JsonPropertyName("Inertia")]
    public required double Massentraegheit { get; init; }

    [JsonPropertyName("Stiffness")]
    public required double Steifigkeit { get; init; }
}
