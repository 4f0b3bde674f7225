/*
 * Wraps an Error, or the error side of a Result, in a ContextError carrying one to four named
 * values, and reports Result errors to GlobalReporting. The Context overloads take each value's
 * name from the caller's argument text, so err.Context(path, count) records the keys "path" and
 * "count". The Result forms leave success untouched and widen the error type to Error. The Report
 * forms hand any error to the reporter and turn the Result into an Option.
 */
using System.CodeDom.Compiler;
using System.Runtime.CompilerServices;

namespace PELNOVAN.Ext;

public static class ErrorExtensions
{
    /// <summary>
    /// The Unit parameter sits between the values and the name parameters, so an extra positional
    /// argument binds to it instead of overriding nameA. A name passed explicitly, even null,
    /// replaces the argument text.
    /// </summary>
    public static Error Context<A>(
        this Error cause,
        A a,
        Unit b = default,
        [CallerArgumentExpression(nameof(a))] string? nameA = null) =>
        new ContextError<A>(cause, nameA!, a);

    /// <summary>
    /// Each overload adds one value and one captured name, and the Unit parameter always comes
    /// right after the last value.
    /// </summary>
    public static Error Context<A, B>(
        this Error cause,
        A a,
        B b,
        Unit c = default,
        [CallerArgumentExpression(nameof(a))] string? nameA = null,
        [CallerArgumentExpression(nameof(b))] string? nameB = null) =>
        new ContextError<A, B>(cause, nameA!, a, nameB!, b);

    public static Error Context<A, B, C>(
        this Error cause,
        A a,
        B b,
        C c,
        Unit d = default,
        [CallerArgumentExpression(nameof(a))] string? nameA = null,
        [CallerArgumentExpression(nameof(b))] string? nameB = null,
        [CallerArgumentExpression(nameof(c))] string? nameC = null) =>
        new ContextError<A, B, C>(cause, nameA!, a, nameB!, b, nameC!, c);

    public static Error Context<A, B, C, D>(
        this Error cause,
        A a,
        B b,
        C c,
        D d,
        Unit e = default,
        [CallerArgumentExpression(nameof(a))] string? nameA = null,
        [CallerArgumentExpression(nameof(b))] string? nameB = null,
        [CallerArgumentExpression(nameof(c))] string? nameC = null,
        [CallerArgumentExpression(nameof(d))] string? nameD = null) =>
        new ContextError<A, B, C, D>(cause, nameA!, a, nameB!, b, nameC!, c, nameD!, d);

    /// <summary>
    /// Try yields either the success value or the error. Only the error branch allocates a
    /// ContextError, with err as its cause.
    /// </summary>
    public static Result<T, Error> Context<T, E, A>(
        this Result<T, E> self,
        A a,
        Unit b = default,
        [CallerArgumentExpression(nameof(a))] string? nameA = null)
        where E : Error => 
            self.Try(out var ok, out var err)
                ? Ok(ok)
                : Err<Error>(new ContextError<A>(err, nameA!, a));

    /// <summary>
    /// On success, ok is rewrapped with Ok so the return type becomes Result&lt;T, Error&gt;. This
    /// lets calls chain onto results whose error type was narrower.
    /// </summary>
    public static Result<T, Error> Context<T, E, A, B>(
        this Result<T, E> self,
        A a,
        B b,
        Unit c = default,
        [CallerArgumentExpression(nameof(a))] string? nameA = null,
        [CallerArgumentExpression(nameof(b))] string? nameB = null)
        where E : Error =>
            self.Try(out var ok, out var err)
                ? Ok(ok)
                : Err<Error>(new ContextError<A, B>(err, nameA!, a, nameB!, b));

    public static Result<T, Error> Context<T, E, A, B, C>(
        this Result<T, E> self,
        A a,
        B b,
        C c,
        Unit d = default,
        [CallerArgumentExpression(nameof(a))] string? nameA = null,
        [CallerArgumentExpression(nameof(b))] string? nameB = null,
        [CallerArgumentExpression(nameof(c))] string? nameC = null)
        where E : Error =>
            self.Try(out var ok, out var err)
                ? Ok(ok)
                : Err<Error>(new ContextError<A, B, C>(err, nameA!, a, nameB!, b, nameC!, c));

    /// <summary>
    /// The four-value ContextError receives err first, then the names and values interleaved as
    /// nameA, a, nameB, b and so on, matching its constructor order.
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
        where E : Error =>
            self.Try(out var ok, out var err)
                ? Ok(ok)
                : Err<Error>(new ContextError<A, B, C, D>(err, nameA!, a, nameB!, b, nameC!, c, nameD!, d));

    /// <summary>
    /// Reports non-zero error to the global reporter.
    /// </summary>
    public static Option<T> Report<T, E>(this Result<T, E> result)
        where E : Error =>
        result.InspectErr(GlobalReporting.Report).Ok();

    /// <summary>
    /// Maps error to contextual error with provided string.
    /// Then reports non-zero error to the global reporter.
    /// </summary>
    public static Option<T> Report<T, E>(this Result<T, E> result, string msg)
        where E : Error =>
        result.Report(_ => msg);

    /// <summary>
    /// Maps error to contextual error with provided string.
    /// Then reports non-zero error to the global reporter.
    /// </summary>
    public static Option<T> Report<T, E>(this Result<T, E> result, Func<E, string> msg)
        where E : Error =>
        result.InspectErr(e => GlobalReporting.Report(new StringError(msg(e), Some<Error>(e)))).Ok();
}
