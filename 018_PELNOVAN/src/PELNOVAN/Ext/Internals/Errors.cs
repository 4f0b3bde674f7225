namespace PELNOVAN.Ext.Internals;

/// <summary>
/// Entry point for the error factories; reached through Prelude.Errors, the factories are its
/// extension methods (ErrorsExtensions).
/// </summary>
public readonly struct Errors
{
}
