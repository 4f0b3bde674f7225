/*
 * Two-value enum numbered from 1, so Start is 1 and Ende is 2.
 */
#nullable enable

namespace NORROVIO.ApiContracts.Models.RegelstreckenKalkulation.Applikationen;

public enum Beschleunigungsart { Start = 1, Ende }
