using NORROVIO.ApiContracts.Models.DrehmomentKalkulation;
using System.Text.Json.Serialization;
namespace NORROVIO.ApiContracts.Models.RegelstreckenKalkulation.UebertragungsElement
{
    /// <summary>
    /// Returned for one gearbox element of a request; Id lets callers match it to the
    /// FensaniaGetriebeRequest with the same Id.
    /// </summary>
    public record FensaniaGetriebeResponse : IResponseUebertragungsElement
    {
        [JsonPropertyName("Id")]
        public required int Id { get; init; }

        [JsonPropertyName("Ratio")]
        public required double Uebersetzung { get; init; }

        /// <summary>
        /// Sent as a plain string here, while the request carries a structured
        /// ProduktschluesselRequest under a different JSON name.
        /// </summary>
        [JsonPropertyName("ProductKey")]
        public required string Produktschluessel { get; init; }

        [JsonPropertyName("TorqueCalculation")]
        public required DrehmomentKalkulationResponse DrehmomentKalkulationsErgebnis { get; init; }
    }
}
