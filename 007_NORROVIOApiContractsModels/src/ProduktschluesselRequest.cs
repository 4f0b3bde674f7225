/*
 * Describes a product code as a record of series, frame size, ratio and option codes, exchanged
 * under English JSON names while the properties keep their own names.
 */
using NORROVIO.ApiContracts.Attributes;
using System.Text.Json.Serialization;

namespace NORROVIO.ApiContracts.Models;

[CustomDisplayName("Productcode")]
public record ProduktschluesselRequest
{
    /// <summary>
    /// Every property is required, so creating the record demands setting each one in the
    /// initializer.
    /// </summary>
    [JsonPropertyName("Series")]
    public required string Serie { get; init; }
    [JsonPropertyName("FrameSize")]
    public required int Baugroesse { get; init; }
    /// <summary>
    /// Only the ratio is fractional; frame size is whole and all other members are strings.
    /// </summary>
    [JsonPropertyName("Ratio")]
    public required double Uebersetzung { get; init; }
    [JsonPropertyName("CodeBacklash")]
    public required string Verdrehspiel { get; init; }
    [JsonPropertyName("CodeLubrication")]
    public required string Schmierung { get; init; }
    [JsonPropertyName("CodeSurface")]
    public required string Oberflaeche { get; init; }
    [JsonPropertyName("CodeOutputShaft")]
    public required string AusfuehrungAbtriebswelle { get; init; }
    [JsonPropertyName("CodeOutputFlange")]
    public required string AusfuehrungAbtriebsflansch { get; init; }
    [JsonPropertyName("CodeInputSystem")]
    public required string Antriebssystem { get; init; }
    [JsonPropertyName("CodeClampingSystem")]
    public required string Spannsystem { get; init; }
    [JsonPropertyName("CodeInputDesign")]
    public required string AusfuehrungAntrieb { get; init; }
}
