/*
 * Holds the same required Email and Kennwort as LoginRequest, but with no JSON names or display
 * attribute.
 */
#nullable enable

namespace NORROVIO.ApiContracts.Models.Auth;

public record LoginRequestValidiert
{
    public required string Email { get; init; }

    public required string Kennwort { get; init; }
}
