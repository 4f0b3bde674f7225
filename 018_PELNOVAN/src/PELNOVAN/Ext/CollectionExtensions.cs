/*
 * Appends every item of a source sequence to a collection and returns that same collection for
 * chaining; a List takes them in one AddRange call, any other collection gets one Add per item.
 */
using System.Collections.Generic;
using JetBrains.Annotations;

// ReSharper disable once CheckNamespace
namespace PELNOVAN.Ext
{
    /// <summary>
    /// Extensions for <see cref="ICollection{T}"/>
    /// </summary>
    public static class CollectionExtensions
    {
        public static ICollection<T> Extend<T>(this ICollection<T> self, IEnumerable<T> source)
        {
            switch (self) {
                case List<T> l:
                    l.AddRange(source);
                    break;
                default:
                    foreach (var item in source)
                        self.Add(item);
                    break;
            }

            return self;
        }
    }
}
