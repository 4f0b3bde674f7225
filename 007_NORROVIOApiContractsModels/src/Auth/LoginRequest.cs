/*
 * Login credentials as sent in JSON; both properties are required, and Kennwort is serialized
 * under the name "Password".
 */
#nullable enable
using System.Text.Json.Serialization;

using NORROVIO.ApiContracts.Attributes;

namespace NORROVIO.ApiContracts.Models.Auth;

[CustomDisplayName("Login")]
public record LoginRequest
{
    [JsonPropertyName("Email")]
    public required string Email { get; init; }

    [JsonPropertyName("Password")]
    public required string Kennwort { get; init; }
}
