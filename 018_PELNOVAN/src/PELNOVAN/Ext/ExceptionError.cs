/*
 * Wraps an exception as an Error: Format writes it through ExceptionFormatter plus a newline, and
 * PrintMembers adds the exception after any base members in the record's ToString text.
 */
using System;
using System.Text;
using PELNOVAN.Ext.Util;

namespace PELNOVAN.Ext
{
    public record ExceptionError<E>(E Exception) : Error where E : Exception
    {
        public override void Format(System.IO.TextWriter writer)
        {
            ExceptionFormatter.Format(writer, Exception);
            writer.WriteLine();
        }

        protected override bool PrintMembers(StringBuilder builder)
        {
            if (base.PrintMembers(builder)) builder.Append(", ");
            builder.Append("Exception = ");
            builder.Append(Exception);
            return true;
        }
    }
}
