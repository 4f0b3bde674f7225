using System.Collections.Generic;
using JetBrains.Annotations;

namespace PELNOVAN.Ext
{
    /// <summary>
    /// Extensions for <see cref="IEnumerator{T}"/>
    /// </summary>
    [PublicAPI]
    public static class EnumeratorExtensions
    {
        /// <summary>
        /// Advance the given enumerator and wrap the result in an Option
        /// </summary>
        public static Option<T> Next<T>(this IEnumerator<T> enumerator)
        {
            // Consumes one element; calling again advances further rather than re-reading Current.
            if (!enumerator.MoveNext())
                return Prelude.None;
            return Prelude.Some(enumerator.Current);
        }

        /// <summary>
        /// Take a number of elements from the given enumerator
        /// </summary>
        /// <param name="enumerator">the enumerator to take elements from</param>
        /// <param name="count">maximum number of elements to take from the given numerator</param>
        public static IList<T> Take<T>(this IEnumerator<T> enumerator, int count)
        {
            // Zero or negative counts return an empty list without moving the enumerator.
            if (count <= 0)
                return new List<T>();

            var list = new List<T>(count);
            // The count check comes first so no extra element is consumed once the list is full;
            // e.g. count 2 calls MoveNext exactly twice.
            while (list.Count < count && enumerator.MoveNext())
            {
                list.Add(enumerator.Current);
            }

            return list;
        }

        /// <summary>
        /// Skip a maximum number of elements from the given enumerator and return the enumerator for further iteration
        /// </summary>
        /// <param name="enumerator">the enumerator to skip elements from</param>
        /// <param name="count">maximum number of elements to skip</param>
        public static IEnumerator<T> Skip<T>(this IEnumerator<T> enumerator, int count)
        {
            // Each pass decrements the count before testing it, so count 3 advances three times;
            // zero or less advances none.
            do
            {
                var rem = count;
                count = rem - 1;
                if (rem <= 0)
                    break;
            } while (enumerator.MoveNext());

            return enumerator;
        }

        /// <summary>
        /// Produces an enumerable referencing the remaining portion of the enumerator ("the tail" as usage is often
        /// pattern matching). The enumerator can not be reset after using this extension function. Dispose behaviour on
        /// the resulting enumerable passes through to the given enumerable.
        /// </summary>
        public static IEnumerable<T> Residual<T>(this IEnumerator<T> enumerator) => new ResidualEnumerable<T>(enumerator);

        private class ResidualEnumerable<T> : IEnumerable<T>
        {
            private readonly IEnumerator<T> inner;

            public ResidualEnumerable(IEnumerator<T> inner) => this.inner = inner;

            /// <summary>
            /// Hands back the same enumerator every time, so the enumerable can be walked only once
            /// and disposing it disposes the wrapped enumerator.
            /// </summary>
            public IEnumerator<T> GetEnumerator() => inner;

            System.Collections.IEnumerator System.Collections.IEnumerable.GetEnumerator() => inner;
        }
    }
}
