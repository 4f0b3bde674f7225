/*
 * Describes one gearbox element of a request. Its Id reappears in FensaniaGetriebeResponse, so
 * each result can be matched to the element that produced it.
 */
using NORROVIO.ApiContracts.Attributes;
using System.Text.Json.Serialization;
namespace NORROVIO.ApiContracts.Models.RegelstreckenKalkulation.UebertragungsElement
{
    [CustomDisplayName("FensaniaGearbox")]
    public record FensaniaGetriebeRequest : IRequestUebertragungsElement
    {
        [JsonPropertyName("Id")]
        public required int Id { get; init; }

        /// <summary>
        /// The wire name is "Productcode" here but "ProductKey" in the response.
        /// </summary>
        [JsonPropertyName("Productcode")]
        public required ProduktschluesselRequest Produktschluessel { get; init; }

        [JsonPropertyName("AmbientConditions")]
        public required FensaniaGetriebeUmgebungsbedingungenRequest Umgebungsbedingungen { get; init; }
    }
}
