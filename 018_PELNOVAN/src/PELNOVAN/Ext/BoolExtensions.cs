using System;
using JetBrains.Annotations;
using static PELNOVAN.Ext.Prelude;

// ReSharper disable once CheckNamespace
namespace PELNOVAN.Ext
{
    /// <summary>
    /// Extensions for <see cref="bool"/>
    /// </summary>
    [PublicAPI]
    public static class BoolExtensions
    {
        /// <summary>
        /// Convert a boolean value to Option, where true becomes Some with the given value and the false Option.None
        /// </summary>
        /// <param name="self">the boolean value to convert</param>
        /// <param name="t">the value to contain in the produced Option</param>
        public static Option<T> ThenSome<T>(this bool self, T t) => self ? Some(t) : None;

        /// <summary>
        /// Convert a boolean value to Option. True becomes Some with the result of the given function, and false
        /// becomes Option.None
        /// </summary>
        /// <param name="self">the boolean value to convert</param>
        /// <param name="f">function to produce a value for the produced Option</param>
        public static Option<T> Then<T>(this bool self, Func<T> f) => self ? Some(f()) : None;

        /// <summary>
        /// Convert a boolean value to Result. True becomes Ok with the given value (using Unit), and false
        /// become Err with the given value
        /// </summary>
        /// <param name="self">the boolean value to convert</param>
        /// <param name="err">the value to put in the Err if self is false</param>
        public static Result<Unit, E> OkOr<E>(this bool self, E err) => self ? Ok<Unit, E>(unit) : Err<Unit, E>(err);

        /// <summary>
        /// Convert a boolean value to Result. True becomes Ok with the given value (using Unit), and false
        /// become Err with the result of evaluating the given function
        /// </summary>
        /// <param name="self">the boolean value to convert</param>
        /// <param name="err">the value to put in the Err if self is false</param>
        public static Result<Unit, E> OkOrElse<E>(this bool self, Func<E> err) =>
            self ? Ok<Unit, E>(unit) : Err<Unit, E>(err());
    }
}
