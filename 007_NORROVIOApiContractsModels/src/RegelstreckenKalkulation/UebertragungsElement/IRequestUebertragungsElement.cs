/*
 * Polymorphic contract for transition elements: the JSON "Type" discriminator picks one of five
 * registered request types; for example, "Shaft" deserializes as DurchgehendeWelleRequest and
 * "Coupling" as WellenkupplungRequest.
 */
#nullable enable
using System.Text.Json.Serialization;

using NORROVIO.ApiContracts.Attributes;

namespace NORROVIO.ApiContracts.Models.RegelstreckenKalkulation.UebertragungsElement;
[CustomDisplayName("Transition Element - ")]
[JsonPolymorphic(TypeDiscriminatorPropertyName = "Type")]
[JsonDerivedType(typeof(FensaniaGetriebeRequest), "FensaniaGearbox")]
[JsonDerivedType(typeof(DurchgehendeWelleRequest), "Shaft")]
[JsonDerivedType(typeof(RiemenstufeRequest), "Beltstage")]
[JsonDerivedType(typeof(StirnradstufeRequest), "Spurstage")]
[JsonDerivedType(typeof(WellenkupplungRequest), "Coupling")]
public interface IRequestUebertragungsElement
{
    /// <summary>
    /// Every element exposes an integer Id, settable only during initialization.
    /// </summary>
    int Id { get; init; }
}
