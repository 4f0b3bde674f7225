/*
 * Fires handlers on extended mouse button down messages, keyed by a MouseButton value taken from
 * WParam.
 */
using System.Windows.Forms;

namespace Nova.WinForms.MessageFilter
{
    public class MouseButtonMessageFilter : MessageFilterBase<MouseButton>
    {
        protected override bool ShouldTrigger(ref Message m)
            => m.Msg == (int)WindowsMessage.WmXButtondown;

        /// <summary>
        /// Masking with 32767 keeps only the lowest 15 bits of WParam before the cast.
        /// </summary>
        protected override MouseButton GetTriggerKey(ref Message m)
            => (MouseButton)(m.WParam.ToInt32() & 32767);
    }
}
