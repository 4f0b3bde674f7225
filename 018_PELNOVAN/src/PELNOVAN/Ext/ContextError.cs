using System;
using System.Collections.Generic;
using System.IO;

namespace PELNOVAN.Ext
{
    /// <summary>
    /// A base ContextError type that other ContextError types need to derive from
    /// </summary>
    public abstract record ContextError(Error Error) : Error
    {
        /// <summary>
        /// Enumerates the error causes
        /// </summary>
        /// <returns>The error causes</returns>
        public override IEnumerable<Error> EnumerateCauses()
        {
            // The wrapped error is the only cause given, so a chain of ContextErrors can be walked
            // one level at a time.
            yield return Error;
        }

        /// <summary>
        /// The method for writing out a context header
        /// </summary>
        /// <param name="writer">The text writer to print the context header to</param>
        protected static void WriteHeader(TextWriter writer)
        {
            writer.Write("context:");
        }

        /// <summary>
        /// The method for writing key-value pairs to a text writer
        /// </summary>
        /// <typeparam name="T">The value type</typeparam>
        /// <param name="writer">The text writer to print the key-value pair to</param>
        /// <param name="key">The key</param>
        /// <param name="value">The value</param>
        protected static void WriteKV<T>(TextWriter writer, string key, T value)
        {
            // The invariant culture keeps numbers and dates printed the same on every machine.
            // Each pair comes out as " key=value;", so two pairs read " a=1; b=2;".
            writer.Write(" {0}={1};", key, Convert.ToString(value, System.Globalization.CultureInfo.InvariantCulture));
        }

        /// <summary>
        /// The abstract method for writing out the context of an error
        /// </summary>
        /// <param name="writer">The text writer to write the context to</param>
        public abstract void WriteKVs(TextWriter writer);

        /// <summary>
        /// Formats the message of the error to the specified text writer
        /// </summary>
        /// <param name="writer">The text writer to print the message to</param>
        public sealed override void Format(TextWriter writer)
        {
            // This writes the same header as WriteHeader. Because Format is sealed, subclasses
            // change only the pairs, and the wrapped error is always printed after "for: " on the
            // next line.
            writer.Write("context:");
            WriteKVs(writer);
            writer.WriteLine();
            writer.Write("for: ");
            Error.Format(writer);
        }

        /// <summary>
        /// Appends the members of this instance to the specified string builder
        /// </summary>
        /// <param name="builder">The string builder to append the members to</param>
        protected override bool PrintMembers(System.Text.StringBuilder builder)
        {
            // A comma is added only when the base record printed a member, so the output never
            // begins with a stray separator.
            if (base.PrintMembers(builder))
            {
                builder.Append(", ");
            }

            builder.Append("Error = ").Append(Error);
            return true;
        }
    }

    /// <summary>
    /// A ContextError carrying a single key-value pair
    /// </summary>
    public record ContextError<A>(Error Error, string Key, A Value) : ContextError(Error)
    {
        /// <summary>
        /// The method for writing the context of an error
        /// </summary>
        /// <param name="writer">The text writer to print to</param>
        public override void WriteKVs(TextWriter writer)
        {
            WriteKV(writer, Key, Value);
        }

        /// <summary>
        /// Appends the members of this instance to the specified string builder
        /// </summary>
        /// <param name="builder">The string builder to append the members to</param>
        protected override bool PrintMembers(System.Text.StringBuilder builder)
        {
            // Key and Value are added after the members of the base record, including the wrapped
            // Error.
            if (base.PrintMembers(builder))
            {
                builder.Append(", ");
            }

            builder.Append("Key = ").Append(Key);
            builder.Append(", Value = ").Append(Value);
            return true;
        }
    }

    /// <summary>
    /// A ContextError carrying two key-value pairs
    /// </summary>
    public record ContextError<A, B>(Error Error, string KeyA, A ValueA, string KeyB, B ValueB) : ContextError(Error)
    {
        /// <summary>
        /// The method for writing the context of an error
        /// </summary>
        /// <param name="writer">The text writer to print to</param>
        public override void WriteKVs(TextWriter writer)
        {
            // Pairs are written in declaration order, A before B.
            WriteKV(writer, KeyA, ValueA);
            WriteKV(writer, KeyB, ValueB);
        }

        /// <summary>
        /// Appends the members of this instance to the specified string builder
        /// </summary>
        /// <param name="builder">The string builder to append the members to</param>
        protected override bool PrintMembers(System.Text.StringBuilder builder)
        {
            // The base members, including Error, come first, then the two key-value pairs.
            if (base.PrintMembers(builder))
            {
                builder.Append(", ");
            }

            builder.Append("KeyA = ").Append(KeyA);
            builder.Append(", ValueA = ").Append(ValueA);
            builder.Append(", KeyB = ").Append(KeyB);
            builder.Append(", ValueB = ").Append(ValueB);
            return true;
        }
    }
}
