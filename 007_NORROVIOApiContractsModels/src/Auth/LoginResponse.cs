/*
 * Response record holding one required JWT string.
 */
#nullable enable

namespace NORROVIO.ApiContracts.Models.Auth;

public record LoginResponse
{
    public required string JwtToken { get; init; }
}
