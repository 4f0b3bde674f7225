/*
 * Fires handlers on key-down messages, keyed by the modifier keys held at that moment together
 * with the pressed key.
 */
using System.Windows.Forms;

namespace Nova.WinForms.MessageFilter
{
    public class ShortcutMessageFilter : MessageFilterBase<(Keys ModifierKeys, Keys PressedKey)>
    {
        protected override bool ShouldTrigger(ref Message m)
            => m.Msg == (int)WindowsMessage.WmKeydown;

        /// <summary>
        /// Control.ModifierKeys is read at filtering time, so a handler registered under
        /// (Keys.Control, Keys.S) matches S pressed while Ctrl is held.
        /// </summary>
        protected override (Keys ModifierKeys, Keys PressedKey) GetTriggerKey(ref Message m)
            => (Control.ModifierKeys, (Keys)(int)m.WParam);
    }
}
