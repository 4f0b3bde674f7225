/*
 * Message record pairing a Meldungstyp with text; Typ is serialized under "Type".
 */
#nullable enable

using System.Text.Json.Serialization;

namespace NORROVIO.ApiContracts.Models.DrehmomentKalkulation;

/// <summary>
/// Values start at 1, so Warnung is 2 and Fehler is 3, and a default value of 0 matches no member.
/// </summary>
public enum Meldungstyp { Info = 1, Warnung, Fehler }

public record MeldungResponse
{
    [JsonPropertyName("Type")]
    public required Meldungstyp Typ { get; init; }

    [JsonPropertyName("Text")]
    public required string Text { get; init; }
}
