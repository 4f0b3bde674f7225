/*
 * Input and profile type enums, each numbered from 1, so a default value of 0 matches no member.
 */
#nullable enable

namespace NORROVIO.ApiContracts.Models.RegelstreckenKalkulation.Applikationen;

public enum EingabeTyp { ZeitGeschwindigkeit = 1, WegGeschwindigkeit, ZeitWeg, GeschwindigkeitBeschleunigung }

public enum Profiltyp { Linear = 1, Sinus, GenSinus, ModSinus, ModTrapez, Polynom3Ordnung, Polynom5Ordnung, Polynom7Ordnung }
