/*
 * Renders an exception as text: a line with its type name and message, an optional line of data
 * pairs, each inner exception written recursively after an arrow marker, and then the stack trace.
 */
using System;
using System.Globalization;
using System.IO;

namespace PELNOVAN.Ext.Util;

public static class ExceptionFormatter
{
    public static string GetString(Exception exception)
    {
        using var writer = new StringWriter();
        Format(writer, exception);
        return writer.ToString();
    }

    public static void Format(TextWriter writer, Exception exception)
    {
        writer.WriteLine("{0}: {1}", exception.GetType().Name, exception.Message);

        if (exception.Data.Count > 0)
        {
            writer.Write("   data:");
            foreach (var key in exception.Data.Keys)
            {
                // Invariant culture formats numbers and dates in the data values the same way on
                // every machine.
                var strKey = Convert.ToString(key, CultureInfo.InvariantCulture);
                var strValue = Convert.ToString(exception.Data[key], CultureInfo.InvariantCulture);
                writer.Write(" {0}={1};", strKey, strValue);
            }

            writer.WriteLine();
        }

        if (exception.InnerException is not null)
        {
            writer.Write(" ---> ");
            // The recursion writes the inner exception's own stack trace before the end marker, so
            // the outer trace comes last. For example, A wrapping B prints A's header, then B's
            // block, then the marker, then A's trace.
            Format(writer, exception.InnerException);
            writer.WriteLine();
            writer.WriteLine("   --- End of inner exception stack trace ---");
        }

        writer.Write(exception.StackTrace);
    }
}
