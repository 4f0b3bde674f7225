namespace PELNOVAN.Tools.Extensions
{
    using System;
    using System.Collections;
    using System.Collections.Generic;
    using System.Diagnostics.CodeAnalysis;
    using System.Linq;

    /// <summary>Definiert die erweiterte Funktionalität für die Klasse <see cref="IEnumerable{T}"/>.</summary>
    public static class IEnumerableExtensions
    {
        /// <summary>Konvertiert die <see cref="IEnumerable{T}"/> in ein typisiertes Array wenn diese noch kein typisiertes Array ist. Sollte ein typisiertes Array übergeben werden, wird direkt dieses zurückgegeben. Diese Methode evaluiert das <see cref="IEnumerable{T}"/>.</summary>
        public static T[] AsArray<T> (this IEnumerable<T> source) => source is T[] array
                                                                               ? array
                                                                               : source.ToArray ();

        /// <summary>Konvertiert die <see cref="IEnumerable{T}"/> in eine typisierte <see cref="List{T}"/> wenn diese noch keine typisierte <see cref="List{T}"/> ist. Sollte eine typisierte <see cref="List{T}"/> übergeben werden, wird direkt diese zurückgegeben. Diese Methode evaluiert das <see cref="IEnumerable{T}"/>.</summary>
        public static List<T> AsList<T> (this IEnumerable<T> source) => source is List<T> typedList
                                                                            ? typedList
                                                                            : source.ToList ();

        /// <summary>Konvertiert die <see cref="IEnumerable{T}"/> in eine typisierte <see cref="ICollection{T}"/> wenn diese noch keine typisierte <see cref="ICollection{T}"/> ist. Sollte eine typisierte <see cref="ICollection{T}"/> übergeben werden, wird direkt diese zurückgegeben. Diese Methode evaluiert das <see cref="IEnumerable{T}"/>.</summary>
        public static ICollection<T> AsCollection<T> (this IEnumerable<T> source) => source is not ICollection<T> collection
                                                                                         ? source.ToArray ()
                                                                                         : collection;

        /// <summary>Verbindet die Strings eines IEnumerable.</summary>
        public static string Join (this IEnumerable<string> source, string separator) => string.Join (separator, source);

        /// <summary>Verbindet eine Projektion der Items eines IEnumerable.</summary>
        public static string Join<T> (this IEnumerable<T> source, string separator, Func<T, string> selector) => string.Join (separator, source.Select (selector));

        /// <summary>Wendet die Funktion <paramref name="whenTrue"/> auf die Enumeration an, wenn die Bedingung erfüllt ist.</summary>
        public static IEnumerable<T> When<T> (this IEnumerable<T> source, bool condition, Func<IEnumerable<T>, IEnumerable<T>> whenTrue) => source.When (condition, whenTrue, s => s);

        /// <summary>Wendet die Funktion <paramref name="whenFalse"/> auf die Enumeration an, wenn die Bedingung nicht erfüllt ist.</summary>
        public static IEnumerable<T> WhenNot<T> (this IEnumerable<T> source, bool condition, Func<IEnumerable<T>, IEnumerable<T>> whenFalse) => source.When (condition, s => s, whenFalse);

        /// <summary>Wendet abhängig von der Bedingung <paramref name="whenTrue"/> oder <paramref name="whenFalse"/> auf die Enumeration an.</summary>
        public static IEnumerable<TResult> When<TSource, TResult> (this IEnumerable<TSource> source, Boolean condition, Func<IEnumerable<TSource>, IEnumerable<TResult>> whenTrue, Func<IEnumerable<TSource>, IEnumerable<TResult>> whenFalse)
        {
            // whenFalse is not checked here, so a null whenFalse only fails when the condition is
            // false and it gets called.
            _ = source.Check4ArgumentNull ();
            _ = whenTrue.Check4ArgumentNull ();

            // Only the chosen delegate runs, and the source is passed through without being
            // enumerated here.
            return condition
                       ? whenTrue (source)
                       : whenFalse (source);
        }

        /// <summary>Mehrfaches Select von hierarchischen Objekten. Der <c>selector</c> wird für jedes Objekt aufgerufen und das Objekt und alle vom <c>selector</c> zurückgegebenen Items werden zurückgegeben.</summary>
        public static IEnumerable<T> SelectManyRecursive<T> (this IEnumerable<T> source, Func<T, IEnumerable<T>> selector)
        {
            // Depth-first pre-order: each item is yielded before its children. Cyclic data never
            // ends, and very deep trees nest one iterator per level.
            foreach (var item in source)
            {
                yield return item;
                // The selector must not return null for any item, or the recursive enumeration
                // throws when it starts.
                foreach (var i in selector (item).SelectManyRecursive (selector))
                    yield return i;
            }
        }

        /// <summary>Prüft ob die <see cref="IEnumerable{T}"/> <c>null</c> ist oder keinen Eintrag hat.</summary>
        public static bool IsNullOrEmpty<T> ([NotNullWhen (false)] this IEnumerable<T>? source) => source switch
                                                                                                  {
                                                                                                      null                            => true,
                                                                                                      ICollection<T> genericCollection            => genericCollection.Count == 0,
                                                                                                      ICollection collection      => collection.Count == 0,
                                                                                                      _                                        => IsEmpty (source),
                                                                                                  };

        /// <summary>Prüft, ob die durch <see cref="IEnumerable{T}"/> angegebenen Elemente eindeutig sind. Ein leere Enumeration ist immer eindeutig.</summary>
        [SuppressMessage ("ReSharper", "RedundantTypeArgumentsOfMethod")]
        public static bool IsDistinct<TSource, TKey> (this IEnumerable<TSource> source, Func<TSource, TKey> keySelector) => source.IsDistinct (keySelector, null);

        /// <summary>Prüft, ob die durch <see cref="IEnumerable{T}"/> angegebenen Elemente eindeutig sind. Ein leere Enumeration ist immer eindeutig.</summary>
        [SuppressMessage ("ReSharper", "RedundantTypeArgumentsOfMethod")]
        public static bool IsDistinct<T> (this IEnumerable<T> source, IEqualityComparer<T>? comparer = default) => source.IsDistinct<T, T> (i => i, comparer);

        /// <summary>Prüft, ob die durch <see cref="IEnumerable{T}"/> angegebenen Elemente eindeutig sind. Ein leere Enumeration ist immer eindeutig.</summary>
        private static bool IsDistinct<TSource, TKey> (this IEnumerable<TSource> source, Func<TSource, TKey> keySelector, IEqualityComparer<TKey>? comparer)
        {
            // The key selector is checked before the set is built, so a null selector fails even
            // for an empty source.
            _ = keySelector.Check4ArgumentNull ();
            // A null comparer makes HashSet use the default equality comparer for TKey.
            var set = new HashSet<TKey> (comparer);
            foreach (var item in source.Check4ArgumentNull ())
            {
                var key = keySelector (item);
                // This stops at the first duplicate key, so the rest of the source is not
                // enumerated.
                if (! set.Add (key))
                    return false;
            }

            // Reached only when every key was new, so an empty source counts as distinct.
            return true;
        }

        /// <summary>Prüft ob die <see cref="IEnumerable{T}"/> keinen Eintrag hat.</summary>
        internal static bool IsEmpty<T> (IEnumerable<T> source)
        {
            // Only the first MoveNext is needed; the enumerator is disposed so lazy sources
            // release their resources.
            using var enumerator = source.GetEnumerator ();
            return ! enumerator.MoveNext ();
        }
    }
}
