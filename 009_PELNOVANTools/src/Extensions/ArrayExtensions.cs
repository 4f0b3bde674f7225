/*
 * Sorts the array in place with Array.Sort, using the default order when comparer is null, and
 * returns the same array so calls can be chained.
 */
using System;
using System.Collections.Generic;

namespace PELNOVAN.Tools.Extensions
{
    public static class ArrayExtensions
    {
        public static T[] Sort<T>(this T[] array, IComparer<T> comparer = null)
        {
            Array.Sort(array, comparer);
            return array;
        }
    }
}
