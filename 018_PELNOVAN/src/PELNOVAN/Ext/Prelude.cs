/*
 * Static entry points for use with using static: constructors for Option, Result, Outcome, Ok and
 * Err values, zero-size accessors, disposable helpers, and small fixed-result functions that fit
 * where a delegate is required.
 */
using System;
using System.Collections.Generic;
using System.Diagnostics.CodeAnalysis;
using PELNOVAN.Ext.Internals;
using static PELNOVAN.Ext.Option;

// ReSharper disable once CheckNamespace
namespace PELNOVAN.Ext
{
    /// <summary>
    /// Prelude associated functions
    /// </summary>
    public static class Prelude
    {
        public static Errors Errors => default;

        /// <summary>
        /// The default Guards struct; the checks are extension methods on it, so Guard.Null(x)
        /// allocates nothing.
        /// </summary>
        public static Guards Guard => default;

        public static Option<T> Some<T>(T v) => Option<T>.CreateSome(v);

        public static Option<T> NoneOf<T>() => Option<T>.CreateNone();

        /// <summary>
        /// Untyped empty value; BoolExtensions returns it where an Option&lt;T&gt; is expected,
        /// while NoneOf names the type explicitly.
        /// </summary>
        public static None None => default;

        public static Outcome<T, E> Fail<T, E>(T v, IReadOnlyCollection<E> e) => Outcome<T, E>.CreateFail(v, e);

        /// <summary>
        /// One-sided values with a single type parameter; the two-parameter overloads build a full
        /// Result when both types must be named.
        /// </summary>
        public static Ok<T> Ok<T>(T v) => new Ok<T>(v);

        public static Result<T, E> Ok<T, E>(T v) => Result<T, E>.CreateOk(v);

        public static Err<E> Err<E>(E e) => new Err<E>(e);

        public static Result<T, E> Err<T, E>(E e) => Result<T, E>.CreateErr(e);

        public static Parsers Parse => default;

        /// <summary>
        /// A null action yields null, which a using statement accepts; the attribute tells
        /// nullability analysis the result is non-null whenever action is.
        /// </summary>
        [return: NotNullIfNotNull("action")]
        public static IDisposable? Defer(Action? action) => action is null ? null : new Finalizer(action);

        public static IDisposable ComposeAll(params IDisposable[] disposables) => new MultipleDisposable(disposables);

        public static T Identity<T>(T v) => v;

        public static void Noop() { }

        public static void Noop<A>(A a) { }

        public static void Noop<A, B>(A a, B __) { }

        public static void Noop<A, B, C>(A a, B __, C ___) { }

        public static void Noop<A, B, C, D>(A a, B __, C ___, D ____) { }

        /// <summary>
        /// Returning unit lets a discard stand where a Func is required rather than an Action.
        /// </summary>
        public static Unit Drop<A>(A a) => unit;

        public static Unit Drop<A, B>(A a, B __) => unit;

        public static Unit Drop<A, B, C>(A a, B __, C ___) => unit;

        public static Unit Drop<A, B, C, D>(A a, B __, C ___, D ____) => unit;

        public static bool Always() => true;

        public static bool Always<A>(A a) => true;

        public static bool Always<A, B>(A a, B __) => true;

        public static bool Always<A, B, C>(A a, B __, C ___) => true;

        public static bool Always<A, B, C, D>(A a, B __, C ___, D ____) => true;

        public static bool Never() => false;

        public static bool Never<A>(A a) => false;

        public static bool Never<A, B>(A a, B __) => false;

        public static bool Never<A, B, C>(A a, B __, C ___) => false;

        public static bool Never<A, B, C, D>(A a, B __, C ___, D ____) => false;

        /// <summary>
        /// A null argument hashes to 0 instead of throwing; the overloads with more arguments hash
        /// a value tuple, which also accepts null members.
        /// </summary>
        public static int Hash<A>(A a) => ReferenceEquals(a, null) ? 0 : a.GetHashCode();

        public static int Hash<A, B>(A a, B b) => (a, b).GetHashCode();

        public static int Hash<A, B, C>(A a, B b, C c) => (a, b, c).GetHashCode();

        public static int Hash<A, B, C, D>(A a, B b, C c, D d) => (a, b, c, d).GetHashCode();

        public static Unit unit => default;

        // Useful because control-paths are artificially reachable due to low-level C# control-flow
        public static InvalidOperationException Unreachable() =>
            new("The program executed an instruction that was thought to be unreachable");

        // Useful because control-paths are artificially reachable due to low-level C# control-flow
        public static InvalidOperationException Unreachable(string because) =>
            new("The program executed an instruction that was thought to be unreachable because: " + because);
    }
}
