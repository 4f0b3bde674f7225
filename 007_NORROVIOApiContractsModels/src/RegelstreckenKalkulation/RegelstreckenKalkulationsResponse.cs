/*
 * Returns the calculation result as two sequences under the JSON keys Transmissions and Gauge,
 * both required when deserializing, though either may be empty.
 */
using NORROVIO.ApiContracts.Models.RegelstreckenKalkulation.UebertragungsElement;
using System.Collections.Generic;
using System.Text.Json.Serialization;

namespace NORROVIO.ApiContracts.Models.RegelstreckenKalkulation;

public record RegelstreckenKalkulationsResponse
{
    [JsonPropertyName("Transmissions")]
    public required IEnumerable<IResponseUebertragungsElement> UebertragungsElemente { get; init; }

    [JsonPropertyName("Gauge")]
    public required IEnumerable<MessuhrResponse> MessuhrElemente { get; init; }
}
