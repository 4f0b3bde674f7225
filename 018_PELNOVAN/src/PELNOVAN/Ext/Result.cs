using System.Diagnostics.CodeAnalysis;
using PELNOVAN.Ext.Internals;

namespace PELNOVAN.Ext;

///  <summary>
/// 	The <see cref="Result{T,E}"/> represents the presence or absence of a value.
/// 	This struct wraps around any value whether it be a class or a struct and accounts for nulls.
/// </summary>
public readonly struct Result<T, E>
{
	/// <summary>
	/// default(Result) has false here, so an uninitialised result reads as Err holding default(E).
	/// </summary>
	readonly bool _isOk;

	readonly T _okValue;
	readonly E _errValue;

	/// <summary>
	/// Only the field that matches the state is meaningful; the other one holds default.
	/// </summary>
	Result(bool isOk, T v, E e) => (_isOk, _okValue, _errValue) = (isOk, v, e);

	[Obsolete($"Use {nameof(Prelude)}.{nameof(Prelude.Ok)} and {nameof(Prelude)}.{nameof(Prelude.Err)}", true)]
	public Result()
	{
		throw Prelude.Unreachable($"it is never legal to call this constructor");
	}

	/// <summary>
	/// Creates a result in the <c>OK</c> state.
	/// </summary>
	internal static Result<T, E> CreateOk(T v) => new(true, v, default!);

	/// <summary>
	/// Creates a result in the <c>ERR</c> state.
	/// </summary>
	internal static Result<T, E> CreateErr(E e) => new(false, default!, e);

	/// <summary>
	/// Ok&lt;T&gt; and Err&lt;E&gt; carry one side only, so these conversions let either side take
	/// its type from the target Result.
	/// </summary>
	public static implicit operator Result<T, E>(Ok<T> r)  => Prelude.Ok<T, E>(r.Inner());
	public static implicit operator Result<T, E>(Err<E> r) => Prelude.Err<T, E>(r.Inner());

	public bool IsOk()  => _isOk;
	public bool IsErr() => !_isOk;

	/// <summary>
	/// Returns true if result to okay/ok value and the predicate function returns true  
	/// </summary>
	public bool IsOkAnd(Func<T, bool> predicate) => _isOk  && predicate(_okValue);
	public bool IsErrAnd(Func<E, bool> predicate) => !_isOk && predicate(_errValue);

	/// <summary>
	/// Applies an action to inspect the <see cref="Result{T,E}"/> to determine.
	/// </summary>
	public Result<T, E> Inspect(Action<T> inspect)
	{
		if (_isOk)
			inspect(_okValue);

		return this;
	}

	/// <summary>
	/// Applies an action to inspect the <see cref="Result{T,E}"/> Err state.
	/// </summary>
	public Result<T, E> InspectErr(Action<E> inspect)
	{
		if (!_isOk)
			inspect(_errValue);

		return this;
	}

	/// <summary>
	/// Converts an <see cref="Result{T,E}"/> to <see cref="Option"/>, where <c>OK</c> maps to <c>Some</c> member
	/// and the <c>ER</c> map to <c>None</c>.
	/// </summary>
	public Option<T> Ok()
	{
		if (!_isOk)
			return Prelude.NoneOf<T>();

		return Prelude.Some(_okValue);
	}

	/// <summary>
	/// Converts an <see cref="Result{T,E}"/> to <see cref="Option"/>, the opposite of <see cref="Result{T,E}.Ok"/>, where <c>OK</c> maps to <c>None</c> members and vice versa.
	/// </summary>
	public Option<E> Err()
	{
		// Err maps to Some even when the error value itself is null.
		if (!_isOk)
			return Prelude.Some(_errValue);


		return Prelude.NoneOf<E>();
	}

	/// <summary>
	/// Takes the current result value and map onto a new result constructor.
	/// </summary>
	public Result<R, E> Map<R>(Func<T, R> map)
	{
		if (!_isOk)
			return Prelude.Err<R, E>(_errValue);

		return Prelude.Ok<R, E>(map(_okValue));
	}

	/// <summary>
	/// Maps a <see cref="Result{T,E}"/> to a <typeparamref name="R"/> value or provided default value if it is in <c>ERR</c> state.
	/// </summary>
	public R MapOr<R>(R fallback, Func<T, R> map)
	{
		if (!_isOk)
			return fallback;

		return map(_okValue);
	}

	/// <summary>
	/// Maps a <see cref="Result{T,E}"/> to a <typeparamref name="R"/> value or applies the <paramref name="fallback"/> function parameter to the <c>ERR</c> value.
	/// </summary>
	public R MapOrElse<R>(Func<E, R> fallback, Func<T, R> map)
	{
		if (!_isOk)
			return fallback(_errValue);

		return map(_okValue);
	}

	public Result<T, R> MapErr<R>(Func<E, R> map)
	{
		if (!_isOk)
			return Prelude.Err<T, R>(map(_errValue));

		return Prelude.Ok<T, R>(_okValue);
	}

	/// <summary>
	/// retunrs the result if split is ok, otherwise returns the error state.
	/// </summary>
	public Result<R, E> And<R>(Result<R, E> then)
	{
		if (!_isOk)
			return Prelude.Err<R, E>(_errValue);

		return then;
	}

	/// <summary>
	/// Applies a function to a wrapped value without unpacking or otherwise affecting <see cref="Result{T,E}"/>.
	/// </summary>
	/// <param name="then">The function proceeding the original result type before.</param>
	public Result<R, E> AndThen<R>(Func<T, Result<R, E>> then)
	{
		if (!_isOk)
			return Prelude.Err<R, E>(_errValue);

		return then(_okValue);
	}

	/// <summary>
	/// returns the <paramref name="other"/> result if the current Result state is failure.
	/// </summary>
	public Result<T, E> Or(Result<T, E> other)
	{
		if (!_isOk)
			return other;

		return this;
	}

	/// <summary>
	/// returns the <paramref name="else"/> result if the current Result state is failure.
	/// </summary>
	/// <param name="else">the function proceeding the original result type to unbox the ERR state</param>
	public Result<T, E> OrElse(Func<E, Result<T, E>> @else)
	{
		if (!_isOk)
		{
			return @else(_errValue);
		}

		return this;
	}

	/// <summary>
	/// Unboxes the value from its <c>result</c>
	/// </summary>
	public T Unwrap()
	{
		if (_isOk)
			return _okValue;

		// An error that is an Exception is thrown as is, so its own type reaches the caller;
		// throwing it again here resets its stack trace.
		if (_errValue is Exception exc)
			throw exc;

		var exception = new InvalidOperationException("Called `Unwrap` on an Err value");
		// Any other error is kept as text in Data, so a null error is stored as null.
		exception.Data.Add("ErrValue", _errValue?.ToString());
		throw exception;
	}

	/// <summary>
	/// Similar to <see cref="Option"/>, returns either the result value or the <paramref name="fallback"/> value.
	/// </summary>
	public T UnwrapOr(T fallback)
	{
		if (!_isOk)
			return fallback;

		return _okValue;
	}

	/// <summary>
	/// returns the result value or the <paramref name="fallback"/> function is applied.
	/// </summary>
	/// <param name="fallback">the function proceeding the original result type to unbox the ERR state</param>
	public T UnwrapOrElse(Func<E, T> fallback)
	{
		if (!_isOk)
			return fallback(_errValue);

		return _okValue;
	}

	public T Expect(string msg)
	{
		if (_isOk)
			return _okValue!;

		// The message is prefixed once here, and the Func overload passes through this method too,
		// so it also gets the prefix once.
		msg = $"expectation violated: {msg}";
		// An Exception error becomes the inner exception so its details are kept.
		if (_errValue is Exception exc)
			throw new InvalidOperationException(msg, exc);

		// An Error value goes into the message text instead of into Data.
		if (_errValue is Error err)
			throw new InvalidOperationException($"{msg}: {err}");
		
		var exception =  new InvalidOperationException(msg);
		exception.Data.Add("ErrValue", _errValue?.ToString());
		throw exception;
	}
	public T Expect(Func<E, string> msg)
	{
		if (_isOk)
			return _okValue;


		// msg is called only on Err, so it may rely on having a real error value.
		return Expect(msg(_errValue));
	}

	/// <summary>
	/// when extracting the value from an option, an out <see cref="bool"/> can be used to determine if a value is present or not.
	/// </summary>
	public bool Try([NotNullWhen(true)] out T ok)
	{
		// ok is always written, and holds default(T) when the result is Err.
		ok = _okValue;
		return _isOk;
	}
		
	/// <summary>
	/// when extracting the value from an option, an out <see cref="bool"/> can be used to determine if a value is present or not.
	/// </summary>
	public bool Try([NotNullWhen(true)] out T ok, [NotNullWhen(false)] out E err)
	{
		ok = _okValue;
		err = _errValue;

		return _isOk;
	}

	/// <summary>
	/// err holds default(E) when the result is Ok, so use it only when this returns true.
	/// </summary>
	public bool TryErr([NotNullWhen(true)] out E err)
	{
		err = _errValue;
		return !_isOk;
	}

	/// <summary>
	/// Representative string of <see cref="Result{T,E}"/> 
	/// </summary>
	public override string ToString()
	{
		return _isOk ? $"Ok({_okValue})" : $"Err({_errValue})";
	}

	/// <summary>
	/// Combines the hash codes of the state, the Ok value and the Err value.
	/// </summary>
	public override int GetHashCode()
	{
		return Prelude.Hash(_isOk, _okValue, _errValue);
	}
}
