using System;
using System.Collections.Generic;

namespace PELNOVAN.Ext;

public static class OutcomeExtensions
{
    /// <summary>
    /// <para>Reports error case of an Outcome.</para>
    /// </summary>
    /// <param name="result">An Outcome.</param>
    /// <param name="msg">The message to be reported.</param>
    /// <typeparam name="T"></typeparam>
    /// <typeparam name="E"></typeparam>
    public static T Report<T, E>(this Outcome<T, E> result, string msg) where E : Error
        => result.Report(_ => msg);

    /// <summary>
    /// <para>Reports error case of an Outcome.</para>
    /// </summary>
    /// <param name="result">An Outcome.</param>
    /// <param name="msg">Will be called to generate message when the Outcome is error.</param>
    /// <typeparam name="T"></typeparam>
    /// <typeparam name="E"></typeparam>
    public static T Report<T, E>(
        this Outcome<T, E> result,
        Func<IReadOnlyCollection<E>, string> msg)
        where E : Error
    {
        // The value is read even on failure; Report returns it in both cases, so callers get
        // whatever the Outcome carried alongside its errors.
        var (t, es) = result;

        // On failure the message factory runs once with all errors and one aggregated Error is
        // reported, so a handler sees a single entry per failed Outcome.
        if (result.IsFail())
            GlobalReporting.Report(Prelude.Errors.Aggregate(msg(es), es));

        return t;
    }
}
