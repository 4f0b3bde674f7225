/*
 * Polymorphic contract for application requests: the JSON carries a "Type" discriminator, and
 * "GeneralLoad" selects AllgemeineLastRequest, the only registered derived type.
 */
#nullable enable

using System.Text.Json.Serialization;

using NORROVIO.ApiContracts.Attributes;

namespace NORROVIO.ApiContracts.Models.RegelstreckenKalkulation.Applikationen;

[CustomDisplayName("Application - ")]
[JsonPolymorphic(TypeDiscriminatorPropertyName = "Type")]
[JsonDerivedType(typeof(AllgemeineLastRequest), "GeneralLoad")]
public interface IRequestApplikation
{
    BetriebsdatenRequest Betriebsdaten { get; init; }
}
