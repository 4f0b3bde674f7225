/*
 * When enums are serialized as strings, Schrittmotor is written as "Steppermotor", while
 * Servomotor keeps its own name.
 */
#nullable enable

using System.Text.Json.Serialization;

namespace NORROVIO.ApiContracts.Models.RegelstreckenKalkulation;

public enum MotorTyp
{
    [JsonStringEnumMemberName("Steppermotor")] Schrittmotor = 1,
    Servomotor = 2
}
