/*
 * Returns, for one belt stage, only the Id of the matching RiemenstufeRequest and the ratio for
 * it, with no product key or torque result as in the gearbox response.
 */
using NORROVIO.ApiContracts.Attributes;
using System.Text.Json.Serialization;
namespace NORROVIO.ApiContracts.Models.RegelstreckenKalkulation.UebertragungsElement
{
    public record RiemenstufeResponse : IResponseUebertragungsElement
    {
        [JsonPropertyName("Id")]
        public required int Id { get; init; }

        [JsonPropertyName("Ratio")]
        public required double Uebersetzung { get; init; }
    }
}
