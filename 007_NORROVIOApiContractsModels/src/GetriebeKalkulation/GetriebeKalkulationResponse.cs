/*
 * Pairs a product key with a torque calculation result as an immutable record, with English JSON
 * names.
 */
using System.Diagnostics.CodeAnalysis;
using System.Text.Json.Serialization;
using NORROVIO.ApiContracts.Models.DrehmomentKalkulation;

namespace NORROVIO.ApiContracts.Models.GetriebeKalkulation;

public record GetriebeKalkulationResponse
{
    [JsonPropertyName("ProductKey")]
    public required string Produktschluessel { get; init; }

    [JsonPropertyName("TorqueCalculationResult")]
    public required DrehmomentKalkulationResponse DrehmomentKalkulationsErgebnis { get; init; }

    /// <summary>
    /// Copies both properties, which lets a with-expression build a changed record without setting
    /// them again.
    /// </summary>
    [SetsRequiredMembers]
    protected GetriebeKalkulationResponse(GetriebeKalkulationResponse original)
    {
        Produktschluessel = original.Produktschluessel;
        DrehmomentKalkulationsErgebnis = original.DrehmomentKalkulationsErgebnis;
    }
    
    public GetriebeKalkulationResponse() { }
}
