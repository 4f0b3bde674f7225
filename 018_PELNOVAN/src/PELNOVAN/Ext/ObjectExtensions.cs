using System;
using JetBrains.Annotations;

// ReSharper disable once CheckNamespace
namespace PELNOVAN.Ext
{
    /// <summary>
    /// General extensions for most CLR objects
    /// </summary>
    [PublicAPI]
    public static class ObjectExtensions
    {
        /// <summary>
        /// Call Action that returns nothing on input T and return input object
        /// </summary>
        /// <param name="item">Input T</param>
        /// <param name="action">Action that returns nothing</param>
        /// <typeparam name="T">Type of source object</typeparam>
        /// <returns>Source object</returns>
        public static T Tap<T>(this T item, Action<T> action)
        {
            // Action runs for its side effect; the original item is returned even if the action
            // changed its state.
            action(item);
            return item;
        }

        /// <summary>
        /// Call a Func that takes input T and returns another object of type R onto input T returns R
        /// </summary>
        /// <param name="item">Input T</param>
        /// <param name="conversion">Func that transforms T to R</param>
        /// <typeparam name="T">Type of input object</typeparam>
        /// <typeparam name="R">Type of action-result object</typeparam>
        /// <returns>R object</returns>
        public static R Pipe<T, R>(this T item, Func<T, R> conversion) => conversion(item);
    }
}
