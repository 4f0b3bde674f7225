/*
 * Empty record with no members, so it serializes as an empty JSON object.
 */
namespace NORROVIO.ApiContracts.Models.RegelstreckenKalkulation.UebertragungsElement;

public record MotorResponse
{
}
