using System;

// ReSharper disable once CheckNamespace
namespace PELNOVAN.Ext
{
    /// <summary>
    /// Extensions for <see cref="Action"/> and the generic family
    /// </summary>
    public static class ActionExtensions
    {
        /// <summary>
        /// Lift a function of 0 parameters to a function of 0 parameters which also returns the given value after invocation
        /// </summary>
        /// <param name="action">function to lift</param>
        /// <param name="value">the value to tag-on to the lifted function</param>
        public static Func<R> WithReturn<R>(this Action action, R value) =>
            () => {
                // The action runs on every invocation of the returned function, and the same value
                // object is returned each time.
                action();
                return value;
            };

        /// <summary>
        /// Lift a function of 1 parameter to a function of 1 parameter which also returns the given value after invocation
        /// </summary>
        /// <param name="action">function to lift</param>
        /// <param name="value">the value to tag-on to the lifted function</param>
        /// <typeparam name="T">type of the parameter of the function passed to this function</typeparam>
        /// <typeparam name="R">type of the value returned by the lifted function</typeparam>
        public static Func<T, R> WithReturn<T, R>(this Action<T> action, R value) =>
            x => {
                // Same value instance returned on every call; action exceptions propagate before
                // anything is returned.
                action(x);
                return value;
            };

        /// <summary>
        /// Lift a function of 2 parameters to a function of 2 parameters which also returns the given value after
        /// invocation
        /// </summary>
        /// <param name="action">function to lift</param>
        /// <param name="value">the value to tag-on to the lifted function</param>
        public static Func<Ta, Tb, R> WithReturn<Ta, Tb, R>(this Action<Ta, Tb> action, R value) =>
            (a, b) => {
                // Both arguments pass through unchanged; the result ignores them and is always the
                // captured value.
                action(a, b);
                return value;
            };

        /// <summary>
        /// Lift a function of 3 parameters to a function of 3 parameters which also returns the given value after
        /// invocation
        /// </summary>
        /// <param name="action">function to lift</param>
        /// <param name="value">the value to tag-on to the lifted function</param>
        public static Func<Ta, Tb, Tc, R> WithReturn<Ta, Tb, Tc, R>(this Action<Ta, Tb, Tc> action, R value) =>
            (a, b, c) => {
                // Action runs first, so any side effect is complete before the captured value is
                // returned.
                action(a, b, c);
                return value;
            };

        /// <summary>
        /// Lift a function of 4 parameters to a function of 4 parameters which also returns the given value after
        /// invocation
        /// </summary>
        /// <param name="action">function to lift</param>
        /// <param name="value">the value to tag-on to the lifted function</param>
        public static Func<Ta, Tb, Tc, Td, R> WithReturn<Ta, Tb, Tc, Td, R>(this Action<Ta, Tb, Tc, Td> action, R value) =>
            (a, b, c, d) => {
                // Exceptions from the action propagate and no value is returned.
                action(a, b, c, d);
                return value;
            };
    }
}
