/*
 * Keeps handlers keyed by a trigger value that is derived from each message. Subclasses decide
 * which messages qualify and how their key is computed. Register adds a handler, optionally
 * limited to windows inside a parent control. PreFilterMessage finds the matching handler and
 * returns its result. Under IMessageFilter, a result of true stops the message from being
 * dispatched.
 */
using System;
using System.Collections.Generic;
using System.Windows.Forms;
using PELNOVAN.Tools.Extensions;

namespace Nova.WinForms.MessageFilter
{
    public abstract class MessageFilterBase<TTrigger> : MessageFilterBase
    {
        private readonly IDictionary<TTrigger, MessageFilterFunction> _functions;

        protected MessageFilterBase()
            => _functions = new Dictionary<TTrigger, MessageFilterFunction>();

        /// <summary>
        /// This overload runs the action and always reports true, so a matched message is consumed.
        /// </summary>
        public MessageFilterBase<TTrigger> Register(TTrigger triggerKey, Action<Message> action, Control parent = null)
        {
            action.Check4ArgumentNull();

            return Register(triggerKey, m =>
            {
                action(m);
                return true;
            }, parent);
        }

        public virtual MessageFilterBase<TTrigger> Register(TTrigger triggerKey, Func<Message, bool> func, Control parent = null)
        {
            func.Check4ArgumentNull();

            // Dictionary.Add throws when the key is already registered, so each trigger has at
            // most one handler.
            _functions.Add(triggerKey, new MessageFilterFunction
            {
                Function = func,
                ParentControl = parent
            });

            // Returns the filter itself so calls to Register can be chained.
            return this;
        }

        protected abstract bool ShouldTrigger(ref Message m);

        protected abstract TTrigger GetTriggerKey(ref Message m);

        [System.Diagnostics.DebuggerStepThrough]
        public override bool PreFilterMessage(ref Message m)
        {
            // Returns false early, before any key is computed, when nothing is registered or the
            // message type does not qualify.
            if (_functions.Count == 0 || !ShouldTrigger(ref m))
                return false;

            var key = GetTriggerKey(ref m);

            var messageFilterFunction = _functions.GetValueOrDefault(key);

            // The && chain stops at the first false, so the handler runs only when one is found
            // and the window lies within its parent control.
            return messageFilterFunction is not null && IsHandleDescendantOf(m.HWnd, messageFilterFunction.ParentControl) && messageFilterFunction.Function(m);
        }
    }
}
