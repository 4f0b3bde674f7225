/*
 * Extension overloads on GuardsAny that check two, three or four values in one call, handing each
 * value in argument order to Prelude.Guard.Null with the shared message and that value's own
 * caller expression as its parameter name.
 */
using System.Runtime.CompilerServices;

namespace PELNOVAN.Ext;

public static class GuardAnyExtensions
{
	/// <summary>
	/// The Unit parameter is never read and cannot take a string, so a third positional string
	/// argument cannot land in message; message must be passed by name.
	/// </summary>
	public static void Null<A, B, C, D>(this GuardsAny a, A valueA, B valueB, C valueC, D valueD, Unit __ = default, string? message = null, [CallerArgumentExpression(nameof(valueA))] string? parameterAName = null,
	                                    [CallerArgumentExpression(nameof(valueB))] string? parameterBName = null, [CallerArgumentExpression(nameof(valueC))] string? parameterCName = null, [CallerArgumentExpression(nameof(valueD))] string? parameterDName = null)
	{
		// Each call gets its own captured name, so the check names the exact argument expression
		// written at the call site.
		Prelude.Guard.Null(valueA, message, parameterAName);
		Prelude.Guard.Null(valueB, message, parameterBName);
		Prelude.Guard.Null(valueC, message, parameterCName);
		Prelude.Guard.Null(valueD, message, parameterDName);
	}
	public static void Null<A, B, C>(this GuardsAny a, A valueA, B valueB, C valueC, Unit __ = default, string? message = null, [CallerArgumentExpression(nameof(valueA))] string? parameterAName = null,
	                                 [CallerArgumentExpression(nameof(valueB))] string? parameterBName = null, [CallerArgumentExpression(nameof(valueC))] string? parameterCName = null)
	{
		Prelude.Guard.Null(valueA, message, parameterAName);
		Prelude.Guard.Null(valueB, message, parameterBName);
		Prelude.Guard.Null(valueC, message, parameterCName);
	}
	public static void Null<A, B>(this GuardsAny a, A valueA, B valueB, Unit __ = default, string? message = null, [CallerArgumentExpression(nameof(valueA))] string? parameterAName = null,
	                              [CallerArgumentExpression(nameof(valueB))] string? parameterBName = null)
	{
		Prelude.Guard.Null(valueA, message, parameterAName);
		Prelude.Guard.Null(valueB, message, parameterBName);
	}
}
