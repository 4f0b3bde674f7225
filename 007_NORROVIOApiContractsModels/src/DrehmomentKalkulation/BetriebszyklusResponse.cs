/*
 * Immutable record holding two required doubles, n1 and T2, which every caller must set at
 * construction.
 */
using System.Diagnostics.CodeAnalysis;
using System.Text.Json.Serialization;
using NORROVIO.ApiContracts.Attributes;

namespace NORROVIO.ApiContracts.Models.DrehmomentKalkulation;

[CustomDisplayName("OperatingCycle")]
public record BetriebszyklusResponse
{
    public required double n1 { get; init; }

    /// <summary>
    /// The explicit name fixes "T2" in JSON even under a naming policy, while n1 follows whatever
    /// policy is configured.
    /// </summary>
    [JsonPropertyName("T2")]
    public required double T2 { get; init; }

    [SetsRequiredMembers]
    protected BetriebszyklusResponse(BetriebszyklusResponse original)
    {
        n1 = original.n1;
        T2 = original.T2;
    }
    
    public BetriebszyklusResponse() { }
}
