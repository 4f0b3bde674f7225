/*
 * One response data point of four required doubles whose JSON names differ from the property
 * names; for example, n is written as "n1" and T2D_nom as "T2D".
 */
#nullable enable

using System.Text.Json.Serialization;

namespace NORROVIO.ApiContracts.Models.DrehmomentKalkulation;

public record GetriebeKennfeldDatenpunktResponse
{
    [JsonPropertyName("n1")]
    public required double n { get; init; }

    [JsonPropertyName("T2D")]
    public required double T2D_nom { get; init; }

    [JsonPropertyName("T2Z")]
    public required double T2Z_nom { get; init; }

    [JsonPropertyName("T2Max")]
    public required double T2Max { get; init; }
}
