using System.Text.Json.Serialization;

namespace NORROVIO.ApiContracts.Models.RegelstreckenKalkulation.UebertragungsElement;
/// <summary>
/// Result for one transmission element; the "Type" discriminator names the same kinds as
/// IRequestUebertragungsElement.
/// </summary>
[JsonPolymorphic(TypeDiscriminatorPropertyName = "Type")]
[JsonDerivedType(typeof(FensaniaGetriebeResponse), "FensaniaGearbox")]
[JsonDerivedType(typeof(DurchgehendeWelleResponse), "Shaft")]
[JsonDerivedType(typeof(RiemenstufeResponse), "Beltstage")]
[JsonDerivedType(typeof(StirnradstufeResponse), "Spurstage")]
[JsonDerivedType(typeof(WellenkupplungResponse), "Coupling")]
public interface IResponseUebertragungsElement
{
    /// <summary>
    /// The Id of the request element this result answers.
    /// </summary>
    int Id { get; init; }

    double Uebersetzung { get; init; }
}
