/*
 * Describes a gearbox selection as an immutable record: series, frame size, number of stages,
 * ratio and two codes. Each property carries an English JSON name and must be set by every caller.
 */
using System.ComponentModel.DataAnnotations;
using System.Diagnostics.CodeAnalysis;
using System.Text.Json.Serialization;
using NORROVIO.ApiContracts.Attributes;

namespace NORROVIO.ApiContracts.Models.DrehmomentKalkulation;

[CustomDisplayName("Gearbox")]
public record DrehmomentGetriebeRequest
{
    [Required]
    [JsonPropertyName("Series")]
    public required string Baureihe { get; init; }
    
    [Required]
    [JsonPropertyName("FrameSize")]
    public required int Baugroesse { get; init; }
    
    [JsonPropertyName("NumberOfStages")]
    public required int AnzStufen { get; init; }

    [Required]
    [JsonPropertyName("Ratio")]
    public required double Uebersetzung { get; init; }

    [Required]
    [JsonPropertyName("CodeClampingSystemDiameter")]
    public required int D30 { get; init; }

    [Required]
    [JsonPropertyName("CodeLubrication")]
    public required string Schmierung { get; init; }

    /// <summary>
    /// SetsRequiredMembers lets with-expressions and derived records use this constructor without
    /// restating the six properties, so any property added later must also be copied here.
    /// </summary>
    [SetsRequiredMembers]
    protected DrehmomentGetriebeRequest(DrehmomentGetriebeRequest original)
    {
        Baureihe = original.Baureihe;
        Baugroesse = original.Baugroesse;
        AnzStufen = original.AnzStufen;
        Uebersetzung = original.Uebersetzung;
        D30 = original.D30;
        Schmierung = original.Schmierung;
    }
    
    /// <summary>
    /// The explicit copy constructor removes the implicit parameterless one, so this restores it
    /// for object initializers, which must set all six properties.
    /// </summary>
    public DrehmomentGetriebeRequest() { }
}
