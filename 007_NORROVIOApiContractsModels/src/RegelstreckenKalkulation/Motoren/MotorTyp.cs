/*
 * Has the same members and values as the other MotorTyp, but without the JSON name override.
 */
#nullable enable

namespace NORROVIO.ApiContracts.Models.RegelstreckenKalkulation.Motoren;

public enum MotorTyp { Schrittmotor = 1, Servomotor }
