using NORROVIO.ApiContracts.Attributes;
using System.ComponentModel.DataAnnotations;
using System.Text.Json.Serialization;

namespace NORROVIO.ApiContracts.Models.RegelstreckenKalkulation.Motoren;
/// <summary>
/// Modell für den Motor
/// </summary>
[CustomDisplayName("Motor")]
public record MotorRequest
{
    /// <summary>
    /// Motortyp
    /// </summary>
    [JsonPropertyName("Type")]
    public required string Typ { get; init; }

    /// <summary>
    /// Hersteller
    /// </summary>
    [JsonPropertyName("Manufacturer")]
    public required string Hersteller { get; init; }

    /// <summary>
    /// Serie
    /// </summary>
    [JsonPropertyName("Series")]
    public required string Baureihe { get; init; }

    /// <summary>
    /// Bauform
    /// </summary>
    [JsonPropertyName("BasicType")]
    public required string GrundTyp { get; init; }

    /// <summary>
    /// Spezialtyp
    /// </summary>
    [JsonPropertyName("SpecialType")]
    public required string SpezialTyp { get; init; }

    /// <summary>
    /// Nennspannung
    /// </summary>
    [JsonPropertyName("Voltage")]
    public required double Spannung { get; init; }

    /// <summary>
    /// Nennspannungstyp
    /// </summary>
    [JsonPropertyName("VoltageType")]
    public required string SpannungsTyp { get; init; }
}
