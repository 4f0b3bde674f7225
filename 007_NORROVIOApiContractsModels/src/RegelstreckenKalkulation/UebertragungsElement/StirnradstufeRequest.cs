using NORROVIO.ApiContracts.Attributes;
using System.Text.Json.Serialization;

namespace NORROVIO.ApiContracts.Models.RegelstreckenKalkulation.UebertragungsElement;
/// <summary>
/// Modell für die Spurstufe in der Kalkulation
/// </summary>
[CustomDisplayName("Spurstage")]
public record StirnradstufeRequest : IRequestUebertragungsElement
{
    /// <inheritdoc/>
    [JsonPropertyName("Id")]
    public int Id { get; init; }

    /// <summary>
    /// Durchmesser Ritzel/Motor in mm
    /// </summary>
    [JsonPropertyName("DiameterM2")]
    public double DurchmesserM2 { get; init; }

    /// <summary>
    /// Durchmesser Rad/Last in mm
    /// </summary>
    [JsonPropertyName("DiameterM1")]
    public double DurchmesserM1 { get; init; }

    /// <summary>
    /// Massenträgheitsmoment Ritzel/Motor in kg*m²
    /// </summary>
    [JsonPropertyName("InertiaM2")]
    public double MassentraegheitM2 { get; init; }

    /// <summary>
    /// Massenträgheitsmoment Rad/Last in kg*m²
    /// </summary>
    [JsonPropertyName("InertiaM1")]
    public double MassentraegheitM1 { get; init; }

    /// <summary>
    /// Schrägungswinkel in °
    /// </summary>
    [JsonPropertyName("HelixAngle")]
    public double Schraegungswinkel { get; init; }

    /// <summary>
    /// Reibmoment in N/mm
    /// </summary>
    [JsonPropertyName("FrictionTorque")]
    public double Reibmoment { get; init; }

    /// <summary>
    /// Wirkungsgrad in %
    /// </summary>
    [JsonPropertyName("Efficiency")]
    public double Wirkungsgrad { get; init; }

    /// <summary>
    /// Steifigkeit in N/mm
    /// </summary>
    [JsonPropertyName("Stiffness")]
    public double Steifigkeit { get; init; }

    /// <summary>
    /// Verdrehspiel in °
    /// </summary>
    [JsonPropertyName("Backlash")]
    public double Verdrehspiel { get; init; }

    /// <summary>
    /// Radialer Lastangriffspunkt in mm
    /// </summary>
    [JsonPropertyName("RadialForcePoint")]
    public double RadialerLastangriffspunkt { get; init; }
}
