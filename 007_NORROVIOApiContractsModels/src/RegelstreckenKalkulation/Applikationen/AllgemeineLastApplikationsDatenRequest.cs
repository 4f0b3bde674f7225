using NORROVIO.ApiContracts.Attributes;
using System.ComponentModel.DataAnnotations;
using System.Text.Json.Serialization;

namespace NORROVIO.ApiContracts.Models.RegelstreckenKalkulation.Applikationen;
/// <summary>
/// Modell für die Applikationsdaten einer allgemeinen Last
/// </summary>
[CustomDisplayName("ApplicationData")]
public record AllgemeineLastApplikationsDatenRequest
{
    /// <summary>
    /// Radialer Lastangriffspunkt in mm
    /// </summary>
    [JsonPropertyName("RadialForcePoint")]
    public required double RadialForce { get; init; }

    /// <summary>
    /// Axialer Lastangriffspunkt in mm
    /// </summary>
    [JsonPropertyName("AxialForcePoint")]
    public required double AxialForce { get; init; }

    /// <summary>
    /// Steifigkeit in N/mm
    /// </summary>
    [JsonPropertyName("Stiffness")]
    public required double Steifigkeit { get; init; }
}
