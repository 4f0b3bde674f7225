namespace PELNOVAN.Ext;

/// <summary>
/// Reached through Prelude.Parse; the parsers are its extension methods (ParsersExtensions).
/// </summary>
public readonly struct Parsers
{
}
