/*
 * Holds the ambient conditions nested inside FensaniaGetriebeRequest under "AmbientConditions".
 * All three values are required, so System.Text.Json rejects a payload that lacks any of them, and
 * their JSON names differ from the property names.
 */
using System.Text.Json.Serialization;
using NORROVIO.ApiContracts.Attributes;
namespace NORROVIO.ApiContracts.Models.RegelstreckenKalkulation.UebertragungsElement
{
    [CustomDisplayName("AmbientConditions")]
    public record FensaniaGetriebeUmgebungsbedingungenRequest
    {
        [JsonPropertyName("GearboxTemperature")]
        public required double GetriebeTemperatur { get; init; }

        [JsonPropertyName("GearboxStartingTemperature")]
        public required double GetriebeStartTemperatur { get; init; }

        [JsonPropertyName("InstallationHeight")]
        public required double InstallationsHoehe { get; init; }
    }
}
