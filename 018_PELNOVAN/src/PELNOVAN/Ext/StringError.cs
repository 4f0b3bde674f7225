/*
 * Error holding a message and an optional underlying Error. Format writes the message, then
 * "caused by: " and the cause's own format, so nested causes print as a chain. EnumerateCauses
 * draws from Cause, and PrintMembers adds Message and Cause to ToString.
 */
using System.Collections.Generic;
using System.Text;

namespace PELNOVAN.Ext
{
    public record StringError(string Message, Option<Error> Cause) : Error
    {
        public override IEnumerable<Error> EnumerateCauses() => Cause.Iter();

        public override void Format(System.IO.TextWriter writer)
        {
            writer.WriteLine(Message);
            if (Cause.Try(out var cause)) {
                writer.Write("caused by: ");
                cause.Format(writer);
            }
        }

        protected override bool PrintMembers(StringBuilder builder)
        {
            if (base.PrintMembers(builder)) builder.Append(", ");
            builder.Append("Message = ");
            builder.Append(Message);
            builder.Append(", Cause = ");
            builder.Append(Cause.ToString());
            return true;
        }
    }
}
