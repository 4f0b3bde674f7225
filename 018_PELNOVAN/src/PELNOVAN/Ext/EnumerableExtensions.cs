using System;
using System.Collections.Generic;
using System.Linq;
using System.Runtime.CompilerServices;
using static PELNOVAN.Ext.Prelude;

namespace PELNOVAN.Ext
{
    /// <summary>
    /// An extension class for IEnumerables
    /// </summary>
    public static class EnumerableExtensions
    {
        /// <summary>
        /// Aggregates a list of errors from an enumerable
        /// </summary>
        /// <param name="errors">The errors to aggregate.</param>
        /// <param name="msg">The message of the aggregate error.</param>
        public static AggregateError Aggregate(this IEnumerable<Error> errors, string msg)
        {
            return Errors.Aggregate(msg, errors);
        }

        /// <summary>
        /// Creates a Result of key-value pairs from an IEnumerable according to a specified key selector function.
        /// </summary>
        /// <typeparam name="T">The source type.</typeparam>
        /// <typeparam name="K">The key type.</typeparam>
        /// <param name="keySelector">The key selector.</param>
        /// <param name="comparer">The key comparer.</param>
        /// <param name="sourceParameterName">The source parameter name.</param>
        /// <returns>A Dictionary containing the keys and the values.</returns>
        /// <exception cref="ArgumentNullException">The source is null.</exception>
        public static Result<Dictionary<K, T>, DuplicateKeyError<T, K>> ToDictionaryResult<T, K>(
            this IEnumerable<T> source,
            Func<T, K> keySelector,
            IEqualityComparer<K>? comparer = null,
            [CallerArgumentExpression("source")] string? sourceParameterName = null)
        {
            // Identity keeps each element itself as the value, so this overload shares the
            // duplicate check of the three-type version.
            return source.ToDictionaryResult(keySelector, Identity, comparer, sourceParameterName);
        }

        /// <summary>
        /// Creates a Result of key-(element selector) pairs from an IEnumerable according to a specified key selector function.
        /// </summary>
        /// <typeparam name="T">The source type.</typeparam>
        /// <typeparam name="K">The key type.</typeparam>
        /// <typeparam name="V">The element selector type.</typeparam>
        /// <param name="keySelector">The key selector.</param>
        /// <param name="valueSelector">The value selector.</param>
        /// <param name="comparer">The key comparer.</param>
        /// <param name="sourceParameterName">The source parameter name.</param>
        /// <returns>A Dictionary containing the keys and evaluated values of the element selector.</returns>
        /// <exception cref="ArgumentNullException">The source is null.</exception>
        public static Result<Dictionary<K, V>, DuplicateKeyError<T, K>> ToDictionaryResult<T, K, V>(
            this IEnumerable<T> source,
            Func<T, K> keySelector,
            Func<T, V> valueSelector,
            IEqualityComparer<K>? comparer = null,
            [CallerArgumentExpression("source")] string? sourceParameterName = null)
        {
            Guard.Null(source, sourceParameterName);
            // The capacity hint is taken only from ICollection sources, so lazy sequences are not
            // enumerated twice; any other source starts at zero and grows. A null comparer falls
            // back to the default equality for K.
            var dict = new Dictionary<K, V>(source is ICollection<T> collection ? collection.Count : 0, comparer);
            foreach (var item in source)
            {
                var key = keySelector(item);
                // The first duplicate ends the whole call, so items after it are never read and
                // the partly built dictionary is dropped. With keys 1, 2, 1, 3 the error names the
                // second 1, and 3 is never seen.
                if (dict.ContainsKey(key))
                {
                    return Err(Errors.DuplicateKey<T, K>(item, key, sourceParameterName));
                }

                // The value selector runs only after the key check passes, so it is never called
                // for a duplicate item.
                dict.Add(key, valueSelector(item));
            }

            return Ok(dict);
        }

        /// <summary>
        /// Creates an Outcome of Dictionary of key-value pairs from an IEnumerable according to a specified key selector function.
        /// If there are multiple values with the same key, the key takes the first value, and the rest are accumulated into an error case.
        /// </summary>
        /// <typeparam name="T">The source type.</typeparam>
        /// <typeparam name="K">The key type.</typeparam>
        /// <param name="keySelector">The key selector.</param>
        /// <param name="comparer">The key comparer.</param>
        /// <param name="sourceParameterName">The source parameter name.</param>
        /// <returns>An Outcome containing a Dictionary and an IEnumerator of errors.</returns>
        /// <exception cref="ArgumentNullException">The source is null.</exception>
        public static Outcome<Dictionary<K, T>, DuplicateKeyError<T, K>> ToDictionaryOutcome<T, K>(
            this IEnumerable<T> source,
            Func<T, K> keySelector,
            IEqualityComparer<K>? comparer = null,
            [CallerArgumentExpression("source")] string? sourceParameterName = null)
        {
            // Identity stores each element as its own value.
            return source.ToDictionaryOutcome(keySelector, Identity, comparer, sourceParameterName);
        }

        /// <summary>
        /// Creates an Outcome of Dictionary of key-value pairs from an IEnumerable according to a specified key selector function.
        /// </summary>
        /// <typeparam name="T">The source type.</typeparam>
        /// <typeparam name="K">The key type.</typeparam>
        /// <typeparam name="V">The element selector type.</typeparam>
        /// <param name="keySelector">The key selector.</param>
        /// <param name="valueSelector">The value selector.</param>
        /// <param name="comparer">The key comparer.</param>
        /// <param name="sourceParameterName">The source parameter name.</param>
        /// <returns>An Outcome containing a Dictionary and an IEnumerator of errors.</returns>
        /// <exception cref="ArgumentNullException">The source is null.</exception>
        public static Outcome<Dictionary<K, V>, DuplicateKeyError<T, K>> ToDictionaryOutcome<T, K, V>(
            this IEnumerable<T> source,
            Func<T, K> keySelector,
            Func<T, V> valueSelector,
            IEqualityComparer<K>? comparer = null,
            [CallerArgumentExpression("source")] string? sourceParameterName = null)
        {
            Guard.Null(source, sourceParameterName);
            // The capacity is pre-sized only for ICollection sources, as in ToDictionaryResult, so
            // a lazy source is read once.
            var dict = new Dictionary<K, V>(source is ICollection<T> collection ? collection.Count : 0, comparer);
            var err = new Accumulator<DuplicateKeyError<T, K>>();
            foreach (var item in source)
            {
                var key = keySelector(item);
                // The first item with a key wins and later ones become errors. With keys 1, 2, 1,
                // 1 the dictionary holds two entries and two errors are gathered, each carrying
                // its own item.
                if (dict.ContainsKey(key))
                {
                    err.Add(Errors.DuplicateKey<T, K>(item, key, sourceParameterName));
                    continue;
                }

                dict.Add(key, valueSelector(item));
            }

            // The dictionary is returned together with every gathered error, so callers get the
            // partial map even when duplicates were found.
            return Fail(dict, err.Take());
        }

        /// <summary>
        /// Takes each successful case from a sequence of Result.
        /// </summary>
        /// <typeparam name="T">The success type.</typeparam>
        /// <typeparam name="E">The error type.</typeparam>
        /// <param name="source">The source sequence.</param>
        /// <returns>An IEnumerable of successful cases.</returns>
        /// <exception cref="ArgumentNullException">The source is null.</exception>
        public static IEnumerable<T> WhereOk<T, E>(this IEnumerable<Result<T, E>> source)
        {
            // The yield-based body makes this method lazy, so the null check only runs on the
            // first MoveNext, not when WhereOk is called.
            Guard.Null(source);

            foreach (var result in source)
            {
                if (result.Try(out var value))
                {
                    yield return value;
                }
            }
        }

        /// <summary>
        /// Takes each error case from a sequence of Result.
        /// </summary>
        /// <typeparam name="T">The success type.</typeparam>
        /// <typeparam name="E">The error type.</typeparam>
        /// <param name="source">The source sequence.</param>
        /// <returns>An IEnumerable of error cases.</returns>
        /// <exception cref="ArgumentNullException">The source is null.</exception>
        public static IEnumerable<E> WhereErr<T, E>(this IEnumerable<Result<T, E>> source)
        {
            // As in WhereOk, the check runs lazily on first enumeration because this is an
            // iterator method.
            Guard.Null(source);

            foreach (var result in source)
            {
                if (result.TryErr(out var value))
                {
                    yield return value;
                }
            }
        }

        /// <summary>
        /// Takes each successful case from a sequence of Option.
        /// </summary>
        /// <typeparam name="T">The success type.</typeparam>
        /// <param name="source">The source sequence.</param>
        /// <returns>An IEnumerable of successful cases.</returns>
        /// <exception cref="ArgumentNullException">The source is null.</exception>
        public static IEnumerable<T> WhereSome<T>(this IEnumerable<Option<T>> source)
        {
            // The null check is deferred to first enumeration since the method body is an
            // iterator.
            Guard.Null(source);

            foreach (var either in source)
            {
                if (either.Try(out var value))
                {
                    yield return value;
                }
            }
        }

        /// <summary>
        /// Maps each element of a sequence and takes each successful case from a function that returns an Option.
        /// </summary>
        /// <typeparam name="T">The element type.</typeparam>
        /// <typeparam name="R">The mapped type.</typeparam>
        /// <param name="source">The source sequence.</param>
        /// <param name="func">The mapping function.</param>
        /// <returns>An IEnumerable of mapped values.</returns>
        /// <exception cref="ArgumentNullException">The source is null.</exception>
        public static IEnumerable<R> SelectSome<T, R>(this IEnumerable<T> source, Func<T, Option<R>> func)
        {
            // The null check is deferred until enumeration; func is not checked and runs once per
            // element as the output is pulled.
            Guard.Null(source);

            foreach (var t in source)
            {
                if (func(t).Try(out var value))
                {
                    yield return value;
                }
            }
        }

        /// <summary>
        /// Partitions a sequence of Result into an Outcome of successful and error cases.
        /// </summary>
        /// <typeparam name="T">The success type.</typeparam>
        /// <typeparam name="E">The error type.</typeparam>
        /// <param name="source">The source sequence.</param>
        /// <returns>Outcome of successful and error cases.</returns>
        /// <exception cref="ArgumentNullException">The source is null.</exception>
        public static Outcome<IReadOnlyCollection<T>, E> PartitionResults<T, E>(this IEnumerable<Result<T, E>> source)
        {
            Guard.Null(source);
            var ok = new Accumulator<T>();
            var err = new Accumulator<E>();
            foreach (var result in source)
            {
                // Each result lands in exactly one side, so the two counts add up to the number of
                // source items, and input order is kept on each side.
                if (result.Try(out var value, out var e))
                {
                    ok.Add(value);
                }
                else
                {
                    err.Add(e);
                }
            }

            // Both accumulators are filled in one pass, so the source is enumerated once even when
            // it is lazy.
            return Fail<IReadOnlyCollection<T>, E>(ok.Take(), err.Take());
        }

        /// <summary>
        /// Collects a sequence of Result into a Result containing a sequence of successful cases or the first error case.
        /// </summary>
        /// <typeparam name="T">The success type.</typeparam>
        /// <typeparam name="E">The error type.</typeparam>
        /// <param name="source">The source sequence.</param>
        /// <returns>A Result containing a sequence of successful cases or the first error case.</returns>
        /// <exception cref="ArgumentNullException">The source is null.</exception>
        public static Result<T[], E> Collect<T, E>(this IEnumerable<Result<T, E>> source)
        {
            // source is not checked here, so a null source fails at the foreach instead of through
            // Guard.
            var ok = new Accumulator<T>();
            foreach (var result in source)
            {
                // The first error stops the enumeration and the successes gathered so far are
                // dropped. For Ok 1, Err a, Err b the answer is Err a.
                if (!result.Try(out var value, out var err))
                {
                    return Err(err);
                }

                ok.Add(value);
            }

            // An empty source gives Ok with an empty array.
            return Ok(ok.Take());
        }

        /// <summary>
        /// Collects a sequence of Option into an Option of a collection.
        /// </summary>
        /// <typeparam name="T">The success type.</typeparam>
        /// <param name="source">The source sequence.</param>
        /// <returns>An Option containing an array.</returns>
        /// <exception cref="ArgumentNullException">The source is null.</exception>
        public static Option<T[]> Collect<T>(this IEnumerable<Option<T>> source)
        {
            var ok = new Accumulator<T>();
            foreach (var option in source)
            {
                if (!option.Try(out var value))
                {
                    // One None makes the whole result None and stops the reading; an empty source
                    // gives Some of an empty array.
                    return None;
                }

                ok.Add(value);
            }

            return Some(ok.Take());
        }

        /// <summary>
        /// Returns the first element in a sequence as Option or None if the sequence is empty.
        /// </summary>
        /// <typeparam name="T">The element type.</typeparam>
        /// <param name="source">The source sequence.</param>
        /// <returns>An Option containing the first element or None.</returns>
        /// <exception cref="ArgumentNullException">The source is null.</exception>
        public static Option<T> FirstOrNone<T>(this IEnumerable<T> source)
        {
            Guard.Null(source);

            using IEnumerator<T> e = source.GetEnumerator();
            // Only one element is pulled, so this works on infinite sequences, and the enumerator
            // is disposed when the method returns.
            return e.Next();
        }

        /// <summary>
        /// Returns the first element of the sequence as Option that satisfies a condition or None if no such element is found.
        /// </summary>
        /// <typeparam name="T">The element type.</typeparam>
        /// <param name="source">The source sequence.</param>
        /// <param name="predicate">The condition.</param>
        /// <returns>An Option containing the first element that satisfies a condition or None.</returns>
        /// <exception cref="ArgumentNullException">The source or predicate is null.</exception>
        public static Option<T> FirstOrNone<T>(this IEnumerable<T> source, Func<T, bool> predicate)
        {
            Guard.Any.Null(source, predicate);

            foreach (var item in source)
            {
                if (predicate(item))
                {
                    // The search stops at the first match, so later elements and predicate calls
                    // never happen.
                    return Some(item);
                }
            }

            return None;
        }

        /// <summary>
        /// Returns the last element in a sequence as Option or None if the sequence is empty.
        /// </summary>
        /// <typeparam name="T">The element type.</typeparam>
        /// <param name="source">The source sequence.</param>
        /// <returns>An Option containing the last element or None.</returns>
        /// <exception cref="ArgumentNullException">The source is null.</exception>
        public static Option<T> LastOrNone<T>(this IEnumerable<T> source)
        {
            Guard.Null(source);

            // IList sources are read by index in constant time; other sources are walked to the
            // end, which never finishes on an infinite sequence.
            if (source is IList<T> list)
            {
                int count = list.Count;
                return count > 0 ? Some(list[count - 1]) : None;
            }
            else
            {
                using IEnumerator<T> e = source.GetEnumerator();
                if (e.MoveNext())
                {
                    T last;
                    // The do-while keeps only the latest element, so memory stays constant no
                    // matter how long the sequence is.
                    do
                    {
                        last = e.Current;
                    }
                    while (e.MoveNext());

                    return Some(last);
                }
            }

            return None;
        }

        /// <summary>
        /// Returns the last element of the sequence as Option that satisfies a condition or None if no such element is found.
        /// </summary>
        /// <typeparam name="T">The element type.</typeparam>
        /// <param name="source">The source sequence.</param>
        /// <param name="predicate">The condition.</param>
        /// <returns>An Option containing the last element that satisfies a condition or None.</returns>
        /// <exception cref="ArgumentNullException">The source or predicate is null.</exception>
        public static Option<T> LastOrNone<T>(this IEnumerable<T> source, Func<T, bool> predicate)
        {
            Guard.Any.Null(source, predicate);

            // Enumerable.Reverse buffers the whole sequence before the first predicate call, even
            // when the match is near the end.
            foreach (var item in source.Reverse())
            {
                if (predicate.Invoke(item))
                {
                    return Some(item);
                }
            }

            return None;
        }

        /// <summary>
        /// Applies a sequence of functions to each element and the result of the previous function and a seed.
        /// </summary>
        /// <typeparam name="T">The element type.</typeparam>
        /// <param name="source">The source sequence.</param>
        /// <param name="seed">The seed.</param>
        /// <param name="fold">The aggregating function.</param>
        /// <returns>Result of applying the final function.</returns>
        /// <exception cref="ArgumentNullException">The source or fold is null.</exception>
        public static T Fold<T>(this IEnumerable<T> source, T seed, Func<T, T, T> fold)
        {
            // This delegates to Enumerable.Aggregate, which supplies the null checks. An empty
            // source returns the seed unchanged, and with 1, 2, 3, seed 0 and addition the result
            // is 6.
            return source.Aggregate(seed, fold);
        }

        /// <summary>
        /// Applies a sequence of functions to each element and the result of the previous function and a seed.
        /// Returns an error if a function returns an error.
        /// </summary>
        /// <typeparam name="T">The element type.</typeparam>
        /// <typeparam name="R">The result type.</typeparam>
        /// <typeparam name="E">The error type.</typeparam>
        /// <param name="source">The source sequence.</param>
        /// <param name="seed">The seed.</param>
        /// <param name="fold">The aggregating function.</param>
        /// <returns>Result of applying of the final function or an error.</returns>
        /// <exception cref="ArgumentNullException">The source or fold is null.</exception>
        public static Result<R, E> TryFold<T, R, E>(this IEnumerable<T> source, R seed, Func<R, T, Result<R, E>> fold)
        {
            Guard.Any.Null(source, fold);
            var aggregate = seed;

            foreach (var item in source)
            {
                var res = fold(aggregate, item);
                // The first error stops the fold and is returned as is; the partial aggregate is
                // dropped.
                if (!res.Try(out var accum, out var err))
                {
                    return Err(err);
                }

                aggregate = accum;
            }

            // An empty source gives Ok of the seed.
            return Ok(aggregate);
        }

        /// <summary>
        /// Applies a sequence of functions to each element and the result of the previous function and a seed.
        /// Returns an error if a function returns an error.
        /// </summary>
        /// <typeparam name="T">The element type.</typeparam>
        /// <typeparam name="R">The result type.</typeparam>
        /// <param name="source">The source sequence.</param>
        /// <param name="seed">The seed.</param>
        /// <param name="fold">The aggregating function.</param>
        /// <returns>Result of applying of the final function or None.</returns>
        /// <exception cref="ArgumentNullException">The source or fold is null.</exception>
        public static Option<R> TryFold<T, R>(this IEnumerable<T> source, R seed, Func<R, T, Option<R>> fold)
        {
            Guard.Any.Null(source, fold);
            var aggregate = seed;

            foreach (var item in source)
            {
                var res = fold(aggregate, item);
                if (!res.Try(out var accum))
                {
                    // The first None stops the fold; an empty source gives Some of the seed.
                    return None;
                }

                aggregate = accum;
            }

            return Some(aggregate);
        }

        /// <summary>
        /// Reduces a series of values to a single value with a reduce function.
        /// </summary>
        /// <typeparam name="T">The element type.</typeparam>
        /// <param name="source">The source sequence.</param>
        /// <param name="reduce">The reduce function.</param>
        /// <returns>The final value as an Option.</returns>
        /// <exception cref="ArgumentNullException">The source or reduce is null.</exception>
        public static Option<T> Reduce<T>(this IEnumerable<T> source, Func<T, T, T> reduce)
        {
            Guard.Any.Null(source, reduce);
            // This enumerator is not disposed. The first element becomes the seed and the rest are
            // folded from the same enumerator, so the source is read once. An empty source gives
            // None, and a single element comes back with reduce never called.
            var enumerator = source.GetEnumerator();
            return enumerator
                .Next()
                .Map(s => Fold(enumerator.Residual(), s, reduce));
        }

        /// <summary>
        /// Reduces a series of values to either a single value or None depending on the reduce function.
        /// </summary>
        /// <typeparam name="T">The element type.</typeparam>
        /// <param name="source">The source sequence.</param>
        /// <param name="reduce">The reduce function.</param>
        /// <returns>The final value as an Option or else None.</returns>
        /// <exception cref="ArgumentNullException">The source or reduce is null.</exception>
        public static Option<T> TryReduce<T>(this IEnumerable<T> source, Func<T, T, Option<T>> reduce)
        {
            Guard.Any.Null(source, reduce);
            // As in Reduce, the first element seeds the fold over the rest; None comes back both
            // for an empty source and when reduce gives None.
            var enumerator = source.GetEnumerator();
            return enumerator
                .Next()
                .AndThen(s => TryFold(enumerator.Residual(), s, reduce));
        }

        /// <summary>
        /// Reduces a series of values to either a single value or an error depending on the reduce function.
        /// </summary>
        /// <typeparam name="T">The element type.</typeparam>
        /// <typeparam name="E">The error type.</typeparam>
        /// <param name="source">The source sequence.</param>
        /// <param name="reduce">The reduce function.</param>
        /// <returns>The final value as an Option containing either a Result containing an error or the value.</returns>
        /// <exception cref="ArgumentNullException">The source or reduce is null.</exception>
        public static Option<Result<T, E>> TryReduce<T, E>(this IEnumerable<T> source, Func<T, T, Result<T, E>> reduce)
        {
            Guard.Any.Null(source, reduce);
            // The outer None means the source was empty. An error from reduce is carried as Some
            // of Err, so the two cases stay apart.
            var enumerator = source.GetEnumerator();
            return enumerator
                .Next()
                .Map(s => TryFold(enumerator.Residual(), s, reduce));
        }

        /// <summary>
        /// Eagerly iterates over a sequence without storing the result and returns a Unit.
        /// </summary>
        /// <param name="source">The source sequence.</param>
        /// <returns>Unit.</returns>
        /// <exception cref="ArgumentNullException">The source is null.</exception>
        public static Unit Consume(this System.Collections.IEnumerable source)
        {
            Guard.Null(source);

            // The loop body is empty because only the side effects of moving through the sequence
            // matter; the enumerator is not disposed here.
            System.Collections.IEnumerator enumerator = source.GetEnumerator();

            while (enumerator.MoveNext())
            {
            }

            return unit;
        }

        /// <summary>
        /// Inspects each element of a sequence.
        /// </summary>
        /// <typeparam name="T">The element type.</typeparam>
        /// <param name="source">The source sequence.</param>
        /// <param name="inspect">The inspect function.</param>
        /// <returns>The resulting sequence.</returns>
        public static IEnumerable<T> Inspect<T>(this IEnumerable<T> source, Action<T> inspect)
        {
            // Select is lazy, so inspect runs only as the result is enumerated, and again each
            // time it is enumerated.
            return source.Select(v =>
            {
                inspect(v);
                return v;
            });
        }

        /// <summary>
        /// Returns an empty collection if the source sequence is null
        /// </summary>
        /// <typeparam name="T">The element type.</typeparam>
        /// <param name="source">The source sequence.</param>
        /// <returns>The resulting sequence.</returns>
        public static IEnumerable<T> OrEmpty<T>(this IEnumerable<T>? source)
        {
            return source ?? Array.Empty<T>();
        }

        /// <summary>
        /// Enumerates a sequence with an index.
        /// </summary>
        /// <typeparam name="T">The element type.</typeparam>
        /// <param name="source">The source sequence.</param>
        /// <returns>The resulting sequence.</returns>
        public static IEnumerable<(int index, T value)> Enumerate<T>(this IEnumerable<T> source)
        {
            // Indices start at zero and go up by one per yielded item, in source order.
            int index = 0;
            foreach (var item in source)
            {
                yield return (index, item);
                index++;
            }
        }
    }
}
