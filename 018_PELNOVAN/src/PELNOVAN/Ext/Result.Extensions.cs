using System.ComponentModel;

namespace PELNOVAN.Ext;

public static class ResultExtensions
{
	/// <summary>
	/// Removes an inner nested result type by returning it via identity.  
	/// </summary>
	public static Result<T, E> Flatten<T, E>(this Result<Result<T, E>, E> self) => self.AndThen(Prelude.Identity);

	/// <summary>
	/// Reverses the option state to a result state
	/// </summary>
	public static Option<Result<T, E>> Transpose<T, E>(this Result<Option<T>, E> self)
		=> self.Try(out var some, out var err)
			? some.Try(out var ok) ? Prelude.Some(Prelude.Ok<T, E>(ok)) : Prelude.None
			: Prelude.Some(Prelude.Err<T, E>(err));

	/// <summary>
	/// useful when working with legacy exceptions
	/// </summary>
	public static Result<T, Error> WrapException<T, E>(this Result<T, E> self)
		where E : Exception
		=> self.MapErr(e => (Error)e.AsError());

	[EditorBrowsable(EditorBrowsableState.Never)]
	public static Result<R, E> Select<T, R, E>(this Result<T, E> self, Func<T, R> map) =>
		self.Map(map);

	[EditorBrowsable(EditorBrowsableState.Never)]
	public static Result<R, E> SelectMany<A, B, R, E>(this Result<A, E> self, Func<A, Result<B, E>> bind, Func<A, B, R> project) =>
		self.AndThen(a => bind(a).Map(b => project(a, b)));
}

public static partial class Result
{
	/// <summary>
	/// Upon invoking <see cref="Func{TResult}"/>, will wrap any known or unknown <see cref="Exception"/>.
	/// </summary>
	public static Result<T, Exception> Catch<T>(Func<T> fallible) => Catch<T, Exception>(fallible);
	
	public static Result<Unit, Exception> Catch(Action fallible) => Catch<Exception>(fallible);
	/// <summary>
	/// The action is turned into a function that returns unit, so one catch path serves both forms.
	/// </summary>
	public static Result<Unit, E> Catch<E>(Action fallible) where E : Exception =>
		Catch<Unit, E>(fallible.WithReturn(Prelude.unit));
}
