using PELNOVAN.Ext.Internals;

namespace PELNOVAN.Ext;

public static class ErrorsExtensions
{
    /// <summary>
    /// Gathers the errors under one message; the sequence is read once, here.
    /// </summary>
    public static AggregateError Aggregate(this Errors a, string msg, IEnumerable<Error> errors) =>
        new(msg, errors.ToList());

    public static DuplicateKeyError<T, K> DuplicateKey<T, K>(this Errors a, T item, K key, string? sourceName) =>
        new(item, key, sourceName!);
}
