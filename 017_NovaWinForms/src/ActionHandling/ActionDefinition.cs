/*
 * Holds a named action as two replaceable delegates: Execute runs it and CanExecute says whether
 * it may run. The identifier must not be null, and it is fixed once the object is built.
 */
using System;
using PELNOVAN.Tools.Extensions;

namespace Nova.WinForms.ActionHandling
{
    public class ActionDefinition : IActionDefinition
    {
        /// <summary>
        /// Until real delegates are assigned, CanExecute returns false and Execute throws
        /// InvalidOperationException.
        /// </summary>
        public ActionDefinition(string identifier) : this(identifier, () => throw new InvalidOperationException("The action has not been initialized yet."), () => false)
        {
        }

        public ActionDefinition(string identifier, Action execute, Func<bool> canExecute)
        {
            identifier.Check4ArgumentNull(nameof(identifier));

            Identifier = identifier;
            CanExecute = canExecute;
            Execute = execute;
        }

        public string Identifier { get; }
        public Func<bool> CanExecute { get; set; }
        public Action Execute { get; set; }
    }
}
