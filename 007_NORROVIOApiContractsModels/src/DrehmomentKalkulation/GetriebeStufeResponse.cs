/*
 * Response record of an integer Id and two doubles; A_T and Lh appear in JSON as "Capacity" and
 * "Lifetime".
 */
#nullable enable

using System.Text.Json.Serialization;

namespace NORROVIO.ApiContracts.Models.DrehmomentKalkulation;

public record GetriebeStufeResponse
{
    [JsonPropertyName("ID")]
    public required int Id { get; init; }

    [JsonPropertyName("Capacity")]
    public required double A_T { get; init; }

    [JsonPropertyName("Lifetime")]
    public required double Lh { get; init; }
}
