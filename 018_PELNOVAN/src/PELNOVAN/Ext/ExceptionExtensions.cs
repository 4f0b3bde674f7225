/*
 * Mirrors the Error context helpers for exceptions: each Context overload first wraps the
 * exception with AsError into an ExceptionError. It then builds a ContextError holding one to four
 * values whose keys come from the caller's argument text. The Result forms accept a Result whose
 * error is an Exception, pass success through and return an Error-typed result. The Report forms
 * turn any exception into a HandledException carrying the caller's message and the exception, send
 * it to GlobalReporting, and return an Option.
 */
using System.CodeDom.Compiler;
using System.Runtime.CompilerServices;

namespace PELNOVAN.Ext;

public static class ExceptionExtensions
{
    /// <summary>
    /// AsError makes the cause an ExceptionError rather than the exception itself. The Unit
    /// parameter keeps extra positional arguments off nameA.
    /// </summary>
    public static Error Context<A>(
        this Exception cause,
        A a,
        Unit b = default,
        [CallerArgumentExpression(nameof(a))] string? nameA = null) =>
        new ContextError<A>(cause.AsError(), nameA!, a);

    public static Error Context<A, B>(
        this Exception cause,
        A a,
        B b,
        Unit c = default,
        [CallerArgumentExpression(nameof(a))] string? nameA = null,
        [CallerArgumentExpression(nameof(b))] string? nameB = null) =>
        new ContextError<A, B>(cause.AsError(), nameA!, a, nameB!, b);

    /// <summary>
    /// For three values, the keys captured for a, b and c become KeyA, KeyB and KeyC in that order.
    /// </summary>
    public static Error Context<A, B, C>(
        this Exception cause,
        A a,
        B b,
        C c,
        Unit d = default,
        [CallerArgumentExpression(nameof(a))] string? nameA = null,
        [CallerArgumentExpression(nameof(b))] string? nameB = null,
        [CallerArgumentExpression(nameof(c))] string? nameC = null) =>
        new ContextError<A, B, C>(cause.AsError(), nameA!, a, nameB!, b, nameC!, c);

    public static Error Context<A, B, C, D>(
        this Exception cause,
        A a,
        B b,
        C c,
        D d,
        Unit e = default,
        [CallerArgumentExpression(nameof(a))] string? nameA = null,
        [CallerArgumentExpression(nameof(b))] string? nameB = null,
        [CallerArgumentExpression(nameof(c))] string? nameC = null,
        [CallerArgumentExpression(nameof(d))] string? nameD = null) =>
        new ContextError<A, B, C, D>(cause.AsError(), nameA!, a, nameB!, b, nameC!, c, nameD!, d);

    /// <summary>
    /// Only a failed result builds anything: err is wrapped by AsError before the ContextError is
    /// made. The Error-typed result lets exception errors join chains of Error results.
    /// </summary>
    public static Result<T, Error> Context<T, E, A>(
        this Result<T, E> self,
        A a,
        Unit b = default,
        [CallerArgumentExpression(nameof(a))] string? nameA = null)
        where E : Exception =>
            self.Try(out var ok, out var err)
                ? Ok(ok)
                : Err<Error>(new ContextError<A>(err.AsError(), nameA!, a));

    /// <summary>
    /// Same as the one-value form with a second pair; only the err branch calls AsError, so
    /// successful results create no wrapper.
    /// </summary>
    public static Result<T, Error> Context<T, E, A, B>(
        this Result<T, E> self,
        A a,
        B b,
        Unit c = default,
        [CallerArgumentExpression(nameof(a))] string? nameA = null,
        [CallerArgumentExpression(nameof(b))] string? nameB = null)
        where E : Exception =>
            self.Try(out var ok, out var err)
                ? Ok(ok)
                : Err<Error>(new ContextError<A, B>(err.AsError(), nameA!, a, nameB!, b));

    public static Result<T, Error> Context<T, E, A, B, C>(
        this Result<T, E> self,
        A a,
        B b,
        C c,
        Unit d = default,
        [CallerArgumentExpression(nameof(a))] string? nameA = null,
        [CallerArgumentExpression(nameof(b))] string? nameB = null,
        [CallerArgumentExpression(nameof(c))] string? nameC = null)
        where E : Exception =>
            self.Try(out var ok, out var err)
                ? Ok(ok)
                : Err<Error>(new ContextError<A, B, C>(err.AsError(), nameA!, a, nameB!, b, nameC!, c));

    /// <summary>
    /// Names and values are interleaved in the ContextError call in the same a-to-d order as the
    /// parameters.
    /// </summary>
    public static Result<T, Error> Context<T, E, A, B, C, D>(
        this Result<T, E> self,
        A a,
        B b,
        C c,
        D d,
        Unit e = default,
        [CallerArgumentExpression(nameof(a))] string? nameA = null,
        [CallerArgumentExpression(nameof(b))] string? nameB = null,
        [CallerArgumentExpression(nameof(c))] string? nameC = null,
        [CallerArgumentExpression(nameof(d))] string? nameD = null)
        where E : Exception =>
            self.Try(out var ok, out var err)
                ? Ok(ok)
                : Err<Error>(new ContextError<A, B, C, D>(err.AsError(), nameA!, a, nameB!, b, nameC!, c, nameD!, d));

    /// <summary>
    /// This is generic over the exact exception type, so ExceptionError&lt;E&gt; keeps that type;
    /// an IOException gives an ExceptionError&lt;IOException&gt;.
    /// </summary>
    public static ExceptionError<E> AsError<E>(this E exception) where E : Exception =>
        new(exception);

    /// <summary>
    /// Maps error to contextual error with provided string and HandledException.
    /// Then reports non-zero error to the global reporter.
    /// </summary>
    public static Option<T> Report<T, E>(this Result<T, E> result, string msg)
        where E : Exception =>
        result.Report(_ => msg);

    /// <summary>
    /// Maps error to contextual error with provided string and HandledException.
    /// Then reports non-zero error to the global reporter.
    /// </summary>
    public static Option<T> Report<T, E>(this Result<T, E> result, Func<E, string> msg)
        where E : Exception =>
        result.InspectErr(e => GlobalReporting.Report(new HandledException(msg(e), e))).Ok();
}
