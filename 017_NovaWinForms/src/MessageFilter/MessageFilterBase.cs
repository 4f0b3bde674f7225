/*
 * Base for application-wide message filters. Constructing an instance registers it through
 * Application.AddMessageFilter, and Dispose removes it again. It also checks whether a window
 * handle belongs to a control inside a given parent by walking the Parent links upward.
 */
using System;
using System.Windows.Forms;

namespace Nova.WinForms.MessageFilter
{
    public abstract class MessageFilterBase : IMessageFilter, IDisposable
    {
        protected const int MaxRecursionDepth = 20;

        protected MessageFilterBase()
            => Application.AddMessageFilter(this);

        [System.Diagnostics.DebuggerStepThrough]
        public abstract bool PreFilterMessage(ref Message m);

        /// <summary>
        /// A null parent means no restriction, so every handle counts as a descendant.
        /// </summary>
        protected static bool IsHandleDescendantOf(nint controlHandle, Control parentControl)
            => parentControl is null || ParentOfControlHandleEquals(controlHandle, parentControl);

        private static bool ParentOfControlHandleEquals(nint controlHandle, Control parentControl)
            => ParentOfControlEquals(Control.FromHandle(controlHandle), parentControl);

        private static bool ParentOfControlEquals(Control control, Control parentControl, int currentDepth = 0)
        {
            // Because of the post-increment, calls at depths 0 through 20 pass, so the control and
            // up to 20 ancestors are compared. A call at depth 21 throws.
            if (currentDepth++ > MaxRecursionDepth)
                throw new StackOverflowException($"Maximum recursion depth of [{MaxRecursionDepth}] has been reached.");

            // Control.FromHandle can yield null for a handle with no control. Reaching the top of
            // the Parent chain also gives null, and either case ends with false.
            if (control is null)
                return false;

            if (control == parentControl)
                return true;

            return ParentOfControlEquals(control.Parent, parentControl, currentDepth);
        }

        public virtual void Dispose()
            => Application.RemoveMessageFilter(this);
    }
}
