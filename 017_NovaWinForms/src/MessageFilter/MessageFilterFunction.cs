/*
 * Pairs a filter handler with an optional parent control that limits which windows it serves.
 */
using System;
using System.Windows.Forms;

namespace Nova.WinForms.MessageFilter
{
    public class MessageFilterFunction
    {
        public Func<Message, bool> Function { get; set; }

        public Control? ParentControl { get; set; }
    }
}
