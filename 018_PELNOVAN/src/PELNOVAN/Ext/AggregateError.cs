using System.Collections.Generic;

namespace PELNOVAN.Ext
{
    /// <summary>
    /// Several errors reported together under one message; each of them is a cause.
    /// </summary>
    public record AggregateError(string Message, IReadOnlyList<Error> Errors) : Error
    {
        public override IEnumerable<Error> EnumerateCauses() => Errors;

        public override void Format(System.IO.TextWriter writer)
        {
            writer.WriteLine(Message);
            // Each error's Format ends its own line, so every error starts a line of its own.
            foreach (var error in Errors) {
                writer.Write(" - ");
                error.Format(writer);
            }
        }
    }
}
