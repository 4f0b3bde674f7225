/*
 * Holds the ambient conditions for a gearbox calculation: gearbox temperature, gearbox starting
 * temperature, ambient temperature and installation height. Each is a required double with an
 * English JSON name.
 */
using System.Diagnostics.CodeAnalysis;
using System.Text.Json.Serialization;
using NORROVIO.ApiContracts.Attributes;

namespace NORROVIO.ApiContracts.Models.GetriebeKalkulation;

[CustomDisplayName("AmbientConditions")]
public record GetriebeUmgebungsbedingungenRequest
{
    [JsonPropertyName("GearboxTemperature")]
    public required double GetriebeTemperatur { get; init; }
    
    [JsonPropertyName("GearboxStartingTemperature")]
    public required double GetriebeStartTemperatur { get; init; }
    
    [JsonPropertyName("AmbientTemperature")]
    public required double UmgebungsTemperatur { get; init; }
    
    [JsonPropertyName("InstallationHeight")]
    public required double InstallationsHoehe { get; init; }

    /// <summary>
    /// Copies all four values, so a with-expression yields a new record in which only the named
    /// properties differ.
    /// </summary>
    [SetsRequiredMembers]
    protected GetriebeUmgebungsbedingungenRequest(GetriebeUmgebungsbedingungenRequest original)
    {
        GetriebeTemperatur = original.GetriebeTemperatur;
        GetriebeStartTemperatur = original.GetriebeStartTemperatur;
        UmgebungsTemperatur = original.UmgebungsTemperatur;
        InstallationsHoehe = original.InstallationsHoehe;
    }
    
    /// <summary>
    /// The copy constructor suppresses the default constructor, so this one is kept public for
    /// object initializers and for serializers.
    /// </summary>
    public GetriebeUmgebungsbedingungenRequest() { }
}
