namespace PELNOVAN.Ext;

/// <summary>
/// Reached through Guard.Any; the checks over several values at once are its extension methods
/// (GuardAnyExtensions).
/// </summary>
public readonly struct GuardsAny
{
}
