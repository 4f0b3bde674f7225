using System.Text.Json.Serialization;
using NORROVIO.ApiContracts.Attributes;

namespace NORROVIO.ApiContracts.Models.DrehmomentKalkulation;

/// <summary>
///     Represents the ambient conditions for a gear system, including temperature and installation height.
///     This record is used to model the environmental settings that can influence the lubrication and
///     performance of the gear system.
/// </summary>
[CustomDisplayName("AmbientConditions")]
public record DrehmomentUmgebungsbedingungenRequest
{
    /// <summary>
    /// Required even when zero, so a missing value is an error rather than a silent default of 0.
    /// </summary>
    [JsonPropertyName("GearboxTemperature")]
    public required double GetriebeTemperatur { get; init; }

    [JsonPropertyName("GearboxStartingTemperature")]
    public required double GetriebeStartTemperatur { get; init; }

    /// <summary>
    /// Plain double with no range attribute here, so negative or zero values are not rejected by
    /// this contract.
    /// </summary>
    [JsonPropertyName("InstallationHeight")]
    public required double InstallationsHoehe { get; init; }
}
