/*
 * Carries a belt-stage element's diameters, inertias, forces, friction, efficiency, stiffness and
 * backlash as plain doubles under English JSON names. Every property is required, so
 * deserialization fails when one is absent. No range checks exist here, so zero or negative values
 * pass through unchanged.
 */
using NORROVIO.ApiContracts.Attributes;
using System.Text.Json.Serialization;
namespace NORROVIO.ApiContracts.Models.RegelstreckenKalkulation.UebertragungsElement
{
    [CustomDisplayName("Beltstage")]
    public record RiemenstufeRequest : IRequestUebertragungsElement
    {
        [JsonPropertyName("Id")]
        public required int Id { get; init; }

        /// <summary>
        /// The JSON names keep the M2/M1 suffixes, and M2 is declared before M1 in both the
        /// diameter pair and the inertia pair.
        /// </summary>
        [JsonPropertyName("DiameterM2")]
        public required double DurchmesserM2 { get; init; }

        [JsonPropertyName("DiameterM1")]
        public required double DurchmesserM1 { get; init; }

        [JsonPropertyName("InertiaM2")]
        public required double MassentraegheitM2 { get; init; }

        [JsonPropertyName("InertiaM1")]
        public required double MassentraegheitM1 { get; init; }

        [JsonPropertyName("PretensionForce")]
        public required double Vorspannkraft { get; init; }

        [JsonPropertyName("FrictionTorque")]
        public required double Reibmoment { get; init; }

        [JsonPropertyName("Efficiency")]
        public required double Wirkungsgrad { get; init; }

        [JsonPropertyName("Stiffness")]
        public required double Steifigkeit { get; init; }

        [JsonPropertyName("Backlash")]
        public required double Verdrehspiel { get; init; }

        [JsonPropertyName("RadialForcePoint")]
        public required double RadialerLastangriffspunkt { get; init; }
    }
}
