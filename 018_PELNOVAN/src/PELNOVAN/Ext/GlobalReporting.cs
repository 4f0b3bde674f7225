using System;
using System.Collections.Concurrent;
using System.Diagnostics.CodeAnalysis;
using System.Runtime.ExceptionServices;
using System.Threading;

namespace PELNOVAN.Ext;

public static class GlobalReporting
{
    /// <summary>
    /// Static event: handlers are shared by every thread and scope, unlike the per-flow collection
    /// below.
    /// </summary>
    static event Action<HandledException> ReportingHook;

    /// <summary>
    /// AsyncLocal so a Collect scope follows its own async flow; code running outside that flow
    /// falls through to the hook or a rethrow.
    /// </summary>
    static readonly AsyncLocal<ConcurrentBag<HandledException>?> ErrorCollection = new();

    public static void Report(Error error) =>
        Report(new HandledErrorException(error));

    /// <summary>
    /// <para>Report an handled exception to the current registered exception hook.</para>
    /// </summary>
    /// <param name="exception"></param>
    public static void Report(HandledException exception)
    {
        // An active Collect scope takes precedence over any registered hook; the exception is
        // stored and not thrown.
        if (ErrorCollection.Value is not null)
        {
            ErrorCollection.Value.Add(exception);
            return;
        }

        if (ReportingHook is null)
        {
            // With no scope and no hook the report becomes a throw; Capture keeps the exception's
            // original stack information.
            ExceptionDispatchInfo.Capture(exception).Throw();
            return;
        }

        ReportingHook(exception);
    }

    /// <summary>
    /// <para>Register a handler which is called with each reported HandledException.</para>
    /// </summary>
    /// <param name="handler"></param>
    /// <returns></returns>
    [SuppressMessage("Usage", "VSTHRD104:Offer async methods")]
    public static IDisposable Register(Action<HandledException> handler)
    {
        ReportingHook += handler;

        // Disposing the returned handle removes this handler; disposing twice removes one more
        // matching subscription if the same delegate was added again.
        return Prelude.Defer(() => ReportingHook -= handler);
    }

    /// <summary>
    /// <para>Invokes func with GlobalReporting Scope turned on and collect any exceptions thrown during its execution.</para>
    /// </summary>
    /// <remarks>
    /// <para>No exceptions is thrown by this method for GlobalReporting errors. They are meant to be returned via
    /// this method in a formal way.</para>
    /// <para>Noted that this will not catch exceptions thrown by tasks which are executed in different thread or
    /// scheduled outside the lifetime of func call.</para>
    /// <para>As these are in the domain of Dependencies, for such cases consider using callback design with Register</para>
    /// </remarks>
    /// <param name="func"></param>
    /// <typeparam name="T"></typeparam>
    public static Outcome<T, HandledException> Collect<T>(Func<T> func)
    {
        // Installs a fresh bag for this scope; the finally below restores the outer scope's bag,
        // so nested Collect calls leave the outer scope collecting as before.
        var previous = ErrorCollection.Value;
        ErrorCollection.Value = new ConcurrentBag<HandledException>();

        using (Prelude.Defer(() => ErrorCollection.Value = previous))
        {
            // Errors reported while func runs end up in the bag; if func throws, nothing is
            // returned and the scope is still cleared.
            return Prelude.Fail(func(), ErrorCollection.Value);
        }
    }

    /// <summary>
    /// <para>Invokes func with GlobalReporting Scope turned on and collect any exceptions thrown during its execution.</para>
    /// </summary>
    /// <remarks>
    /// <para>No exceptions is thrown by this method for GlobalReporting errors. They are meant to be returned via
    /// this method in a formal way.</para>
    /// <para>Noted that this will not catch exceptions thrown by tasks which are executed in different thread or
    /// scheduled outside the lifetime of func call.</para>
    /// <para>As these are in the domain of Dependencies, for such cases consider using callback design with Register</para>
    /// </remarks>
    /// <param name="func"></param>
    public static IReadOnlyCollection<HandledException> Collect(Action func) =>
        Collect(func.WithReturn(Prelude.unit)).Errs();
}
