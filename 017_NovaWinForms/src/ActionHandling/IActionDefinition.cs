/*
 * A named action whose execute and can-execute delegates callers may replace.
 */
using System;

namespace Nova.WinForms.ActionHandling
{
	public interface IActionDefinition
	{
		string Identifier { get; }
		Func<bool> CanExecute { get; set; }
		Action Execute { get; set; }
	}
}
