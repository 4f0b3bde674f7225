using NORROVIO.ApiContracts.Attributes;
using System.Text.Json.Serialization;

namespace NORROVIO.ApiContracts.Models.RegelstreckenKalkulation.UebertragungsElement;
/// <summary>
/// Modell für die Wellenkupplung in der Kalkulation
/// </summary>
[CustomDisplayName("Coupling")]
public record WellenkupplungRequest : IRequestUebertragungsElement
{
    /// <inheritdoc/>
    [JsonPropertyName("Id")]
    public int Id { get; init; }

    /// <summary>
    /// Massenträgheitsmoment in kg*m²
    /// </summary>
    [JsonPropertyName("Inertia")]
    public double Massentraegheit { get; init; }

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
}
