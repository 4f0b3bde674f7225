/*
 * Carries one gauge result of the drive train calculation as an immutable record, mapping German
 * property names to fixed English JSON keys such as Ratio, Backlash and the Inertia, Speed, Torque
 * and Power values. Every member is required, so System.Text.Json deserialization fails when any
 * key is missing.
 */
using System.Text.Json.Serialization;

namespace NORROVIO.ApiContracts.Models.RegelstreckenKalkulation;

public record MessuhrResponse
{
    /// <summary>
    /// Has no JsonPropertyName, so its key comes from the serializer's naming policy rather than a
    /// fixed name like the other members.
    /// </summary>
    public required int id { get; init; }

    [JsonPropertyName("Ratio")]
    public required double Uebersetzung { get; init; }

    [JsonPropertyName("Backlash")]
    public required double Verdrehspiel { get; init; }

    [JsonPropertyName("InertiaMax")]
    public required double Jp_Max { get; init; }

    [JsonPropertyName("SpeedMax")]
    public required double n_Max { get; init; }

    [JsonPropertyName("SpeedMid")]
    public required double n_Mid { get; init; }

    [JsonPropertyName("TorqueMax")]
    public required double Tp_Max { get; init; }



    [JsonPropertyName("TorqueMid")]
    public required double Tp_Mid { get; init; }

    [JsonPropertyName("TorqueEff")]
    public required double Tp_Eff { get; init; }

    [JsonPropertyName("TorqueMid1N")]
    public required double Tpn_mid1 { get; init; }

    [JsonPropertyName("TorqueMid3N")]
    public required double Tpn_mid3 { get; init; }


    [JsonPropertyName("TorqueMid10d3N")]
    public required double Tpn_mid33 { get; init; }

    [JsonPropertyName("PowerMax")]
    public required double P_Max { get; init; }

    [JsonPropertyName("PowerMid")]
    public required double P_Mid { get; init; }
}
