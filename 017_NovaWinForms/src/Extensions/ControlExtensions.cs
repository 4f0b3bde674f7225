/*
 * Adds Control helpers that run actions through the shared ActionExecutionManager instance, start
 * a layout pause, and lazily enumerate descendant controls in depth-first order.
 */
using System;
using System.Collections.Generic;
using System.Windows.Forms;
using Nova.WinForms.ActionHandling;
using Nova.WinForms.Controls;

namespace Nova.WinForms.Extensions
{
    public static class ControlExtensions
    {
        /// <summary>
        /// Wraps the delegate in an ActionDefinition whose third argument is a delegate that always
        /// returns true.
        /// </summary>
        public static void TryExecuteAction(this Control control, string name, Action action)
            => control.TryExecuteAction(new ActionDefinition(name, action, () => true));

        /// <summary>
        /// Passes the control as the second argument and null for the remaining two.
        /// </summary>
        public static void TryExecuteAction(this Control control, IActionDefinition actionDefinition)
            => ActionExecutionManager.Instance.TryExecuteAction(actionDefinition, control, null, null);

        public static IDisposable StartLayoutPause(this Control control)
            => ControlLayoutPause.Start(control);

        public static IEnumerable<Control> FindControls(this Control parentControl)
            => FindControls<Control>(parentControl);

        /// <summary>
        /// Each child is yielded before its own descendants, and the search continues below
        /// children that are not of type T. Because this is an iterator, nothing is walked until
        /// the result is enumerated.
        /// </summary>
        public static IEnumerable<T> FindControls<T>(this Control parentControl) where T : Control
        {
            foreach (Control control in parentControl.Controls)
            {
                if (control is T controlAsT)
                    yield return controlAsT;

                foreach (var foundT in FindControls<T>(control))
                    yield return foundT;
            }
        }
    }
}
