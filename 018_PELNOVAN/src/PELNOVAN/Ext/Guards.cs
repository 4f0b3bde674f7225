/*
 * Argument checks reached through the zero-size Guards value, so calls read as Guard.Null(x). Each
 * check returns its input unchanged when it passes, so it can sit inline in an assignment, and
 * throws ArgumentException or ArgumentNullException otherwise. CallerArgumentExpression captures
 * the caller's argument text as the reported parameter name, and an optional message is appended
 * to the fixed text.
 */
using System;
using System.Collections;
using System.Runtime.CompilerServices;

namespace PELNOVAN.Ext
{
    public readonly struct Guards
    {
        public GuardsAny Any => default;
    }

    public static class GuardExtensions
    {
        public static T Undefined<T>(
            this Guards a,
            T value,
            string? message = null,
            [CallerArgumentExpression("value")] string? parameterName = null
        ) where T : struct, Enum {
            // Rejects values that match no declared member, for example a cast from an integer
            // that no member has.
            if (Enum.IsDefined(typeof(T), value)) return value;
            throw new ArgumentException($"{value} is not a valid value of {typeof(T).Name}. {message}", parameterName);
        }

        public static T Null<T>(
            this Guards a,
            T? value,
            string? message = null,
            [CallerArgumentExpression("value")] string? parameterName = null
        ) where T : struct {
            // Unwraps the nullable, so callers get a plain T back.
            if (value is not null) return value.Value;
            throw new ArgumentNullException(parameterName, $"Value cannot be null. {message}");
        }

        public static T Null<T>(
            this Guards a,
            T value,
            string? errorMessage = null,
            [CallerArgumentExpression("value")] string? parameterName = null
        ) {
            // For an unconstrained T that is a value type this comparison is always true, so such
            // values always pass.
            if (value != null) return value;
            throw new ArgumentNullException(parameterName, $"Value cannot be null. {errorMessage}");
        }

        public static T NullOrEmpty<T>(
            this Guards a,
            T source,
            string? message = null,
            [CallerArgumentExpression("source")] string? parameterName = null
        ) where T : IEnumerable {
            // The null check runs first, so the emptiness test never sees a null source.
            _ = Prelude.Guard.Null(source, message, parameterName);
            bool IsEmpty(IEnumerable source) {
                var enumerator = source.GetEnumerator();
                // Pulls at most one element and disposes the enumerator if it is disposable.
                using (enumerator as IDisposable) return !enumerator.MoveNext();
            }

            // An ICollection answers through Count without enumerating; any other sequence starts
            // its own enumeration, separate from whatever the caller does later with the returned
            // source.
            if (source is ICollection c ? c.Count == 0 : IsEmpty(source))
                throw new ArgumentException($"Enumerable cannot be empty. {message}", parameterName);

            return source;
        }

        public static string NullOrEmpty(
            this Guards a,
            string str,
            string? message = null,
            [CallerArgumentExpression("str")] string? parameterName = null
        ) {
            // An empty string fails here, but a string of spaces passes; NullOrWhiteSpace below
            // rejects that too.
            if (string.IsNullOrEmpty(str)) throw new ArgumentException($"String cannot be null or empty. {message}", parameterName);
            return str;
        }

        public static string NullOrWhiteSpace(
            this Guards a,
            string str,
            string? message = null,
            [CallerArgumentExpression("str")] string? parameterName = null
        ) {
            if (string.IsNullOrWhiteSpace(str)) throw new ArgumentException($"String cannot be null or only whitespace. {message}", parameterName);
            return str;
        }

        public static T Default<T>(
            this Guards a,
            T value,
            string? message = null,
            [CallerArgumentExpression("value")] string? parameterName = null
        ) where T : struct {
            // Rejects the type's zero value, such as 0 for int, through an ArgumentNullException
            // even though a struct cannot be null.
            if (Equals(value, default(T))) throw new ArgumentNullException(parameterName, $"Value cannot be default. {message}");
            return value;
        }
    }
}
