using System.Diagnostics.CodeAnalysis;
using PELNOVAN.Ext.Internals;

namespace PELNOVAN.Ext;

///  <summary>
/// 	The <see cref="Option{T}"/> represents the presence or absence of a value.
/// 	This struct wraps around any value whether it be a class or a struct and accounts for nulls.
/// 	The value can be extracted using <see cref="Try(out T)"/> and compared against the boolean result,
/// 	or without this safety net using <see cref="Unwrap()"/> to obtain the raw value contained inside.
/// 	<br/>
/// 	<br/>
/// 	Other helper methods that are exposed via extensions include is extension methods that appear only on the <see cref="Option{T}"/> type where <br/>
/// 	<see cref="OptionExtensions.Select{T,R}"/>, <see cref="OptionExtensions.SelectMany{A,B,R}"/>, <see cref="OptionExtensions.Where{T}"/>
/// </summary>
public readonly struct Option<T>
{
	/// <param name="isSome">Determines if the <see cref="Option"/> contains a value.</param>
	/// <param name="value">The wrapped value stored inside <see cref="Option"/>.</param>
	readonly bool _isSome;
	/// <summary>
	/// In the None state this holds default(T), so UnwrapOrDefault and Try can hand it out without
	/// a state check.
	/// </summary>
	readonly T    _value;

	/// <summary>
	/// Only CreateSome and CreateNone call this, so state and value are always set together.
	/// </summary>
	Option(bool isSome, T v)
	{
		_isSome = isSome;
		_value  = v;
	}

	/// <summary>
	/// Creates an option in the Some state
	/// </summary>
	internal static Option<T> CreateSome(T v) => new(true, v);

	/// <summary>
	/// Creates an option in the None state
	/// </summary>
	internal static Option<T> CreateNone() => new(false, default!);

	/// <summary>
	///	Internal default constructor just in case the struct is used in the <c>default</c> state.
	///	This constructor is unorthodox and is unreachable in everyday code so if you managed to call it - you will now have a headache. 
	/// </summary>
	[Obsolete($"Use {nameof(Prelude)}.{nameof(Prelude.Some)} and {nameof(Prelude)}.{nameof(Prelude.None)}", true)]
	public Option()
	{
		// The Obsolete error stops explicit calls, but default(Option<T>) still skips every
		// constructor and reads as None because _isSome is false.
		throw Prelude.Unreachable($"it is never legal to call this constructor");
	}

	/// <summary>
	/// Allows implicit conversion from <c>None</c>
	/// </summary>
	public static implicit operator Option<T>(None a) => CreateNone();

	/// <summary>
	/// Returns if optional contains a value
	/// </summary>
	public bool IsSome() => _isSome;

	/// <summary>
	/// Returns if the optional value is empty
	/// </summary>
	public bool IsNone() => !_isSome;

	/// <summary>
	/// Returns true if the optional contains a value and the predicate returns true for the contained value.
	/// </summary>
	public bool IsSomeAnd(Func<T, bool> predicate) => _isSome && predicate(_value);

	/// <summary>
	/// Applies an action to the inspected value in an optional
	/// </summary>
	/// <param name="inspect">The action to apply to the value in context</param>
	public Option<T> Inspect(Action<T> inspect)
	{
		if (_isSome)
			inspect(_value);

		// The same option is returned whether or not the action ran, so Inspect can sit inside a
		// chain.
		return this;
	}

	/// <summary>
	/// Maps the value in a context to a new optional result
	/// </summary>
	/// <param name="map">The conversion function from <typeparamref name="T"/> to <typeparamref name="R"/></param>
	/// <typeparam name="R">The result type</typeparam>
	public Option<R> Map<R>(Func<T, R> map)
	{
		if (!_isSome)
			return Prelude.NoneOf<R>();

		// Some wraps whatever map returns, even null, so a mapped option can be Some(null).
		return Prelude.Some(map(_value));
	}

	/// <summary>
	/// Maps the contained value if it is present, otherwise returns the specified default value.
	/// </summary>
	public R MapOr<R>(R fallback, Func<T, R> map)
	{
		if (!_isSome)
			return fallback;

		return map(_value);
	}

	/// <summary>
	/// Maps the contained value if it is present, otherwise takes the specified producer as the default value for conversion. <br/>
	/// </summary>
	public R MapOrElse<R>(Func<R> fallback, Func<T, R> map)
	{
		if (!_isSome)
			return fallback();

		return map(_value);
	}

	/// <summary>
	///	Returns the optional only if the contained value succeeds in the predicate function, otherwise returns <see cref="None"/>.
	/// </summary>
	public Option<T> Filter(Func<T, bool> predicate)
	{
		// The predicate runs only on Some, so it never receives the default value held by None.
		if (!_isSome || !predicate(_value))
			return Prelude.NoneOf<T>();

		return this;
	}

	/// <summary>
	/// Takes the current optional value and continues on with the next one as long as there is a value.
	/// </summary>
	public Option<R> And<R>(Option<R> other)
	{
		if (!_isSome)
			return Prelude.NoneOf<R>();

		// The state of this option is checked but its value is dropped; a Some returns other
		// unchanged, None included.
		return other;
	}

	/// <summary>
	/// Applies a function on the contained value of an optional to continue on to the next context from the result
	/// </summary>
	/// <param name="then">The returned function from the previous context</param>
	/// <typeparam name="R">The type of the resultant context</typeparam>
	public Option<R> AndThen<R>(Func<T, Option<R>> then)
	{
		if (!_isSome)
			return Prelude.NoneOf<R>();

		return then(_value);
	}

	/// <summary>
	/// Returns the optional if it contains a value, otherwise returns <paramref name="other"/>.
	/// </summary>
	public Option<T> Or(Option<T> other)
	{
		if (!_isSome)
			return other;

		return this;
	}

	/// <summary>
	/// U derives from T, so the cast inside UncheckedCast cannot fail at run time.
	/// </summary>
	public Option<T> Or<U>(Option<U> other) where U : T =>
		!_isSome ? other.UncheckedCast<T>() : this;

	/// <summary>
	/// Returns <see cref="Option"/> if it contains a value, or the value from the specified producer function otherwise.
	/// </summary>
	public Option<T> OrElse(Func<Option<T>> @else)
	{
		// The producer runs only on None, so any costly work in it is skipped when a value is
		// present.
		if (!_isSome)
			return @else();

		return this;
	}

	public Option<T> OrElse<U>(Func<Option<U>> @else) where U : T =>
		!_isSome ? @else().UncheckedCast<T>() : this;

	/// <summary>
	/// Converts the <see cref="Option"/> to <see cref="Result{T,E}"/> using, mapping <c>Some</c> to <c>OK</c> and <c>None</c> to <c>Err</c>.
	/// </summary>
	public Result<T, E> OkOr<E>(E err)
	{
		if (!_isSome)
			return Prelude.Err(err);

		return Prelude.Ok<T>(_value);
	}

	/// <summary>
	/// Converts the <see cref="Option"/> to <see cref="Result{T,E}"/> using, mapping <c>Some</c> to <c>OK</c> and <c>None</c> to <c>Err</c>.
	/// </summary>
	public Result<T, E> OkOrElse<E>(Func<E> err)
	{
		if (!_isSome)
			return Prelude.Err(err());

		return Prelude.Ok<T>(_value);
	}

	/// <summary>
	/// Converts the <see cref="Option"/> to <see cref="Result{T,E}"/> using, mapping <c>Some</c> to <c>Err</c> and <c>None</c> to <c>Ok</c>.
	/// </summary>
	public Result<K, T> ErrOr<K>(K ok)
	{
		if (!_isSome)
			return Prelude.Ok(ok);

		return Prelude.Err<T>(_value);
	}

	/// <summary>
	/// Converts the <see cref="Option"/> to <see cref="Result{T,E}"/> using, mapping <c>Some</c> to <c>Err</c> and <c>None</c> to <c>Ok</c>.
	/// </summary>
	public Result<K, T> ErrOrElse<K>(Func<K> ok)
	{
		if (!_isSome)
			return Prelude.Ok(ok());

		return Prelude.Err<T>(_value);
	}

	/// <summary>
	/// Extracts the value inside the <c>Some</c> member of and <see cref="Option"/>. This method throws an exception when the <see cref="Option"/> does not contain a value.
	/// </summary>
	public T Unwrap()
	{
		if (!_isSome)
			throw new InvalidOperationException("Called `Unwrap` on a None value");

		// The null-forgiving operator is needed because T may be nullable, and a Some created with
		// null returns null here.
		return _value!;
	}

	/// <summary>
	/// Unwraps the value contained inside the Some member and returns it.
	/// Returns the <paramref name="fallback"/> when the option does not contain any value.
	/// </summary>
	public T UnwrapOr(T fallback)
	{
		if (_isSome)
			return _value;

		return fallback;
	}

	/// <summary>
	/// Unwraps the value contained inside the Some member and returns it.
	/// Returns the result of the <paramref name="fallback"/> producer when the option does not contain any value.
	/// </summary>
	public T UnwrapOrElse(Func<T> fallback)
	{
		if (_isSome)
			return _value;

		return fallback();
	}

	/// <summary>
	/// Obtains the raw value contained inside the Some member and returns it.
	/// Returns <c>default(T)</c> if the option does not contain a value.
	/// </summary>
	public T UnwrapOrDefault() => _value;

	/// <summary>
	/// Extracts the value inside the <c>Some</c> member of and <see cref="Option"/>. Upon calling a method on a <c>None</c> member, it will throw a <see cref="InvalidOperationException"/> containing the <paramref name="msg"/>
	/// </summary>
	/// <param name="msg">The message to throw back when expectation fails.</param>
	/// <exception cref="InvalidOperationException"></exception>
	public T Expect(string msg)
	{
		if (!_isSome)
			throw new InvalidOperationException($"expectation violated: {msg}");

		return _value!;
	}

	/// <summary>
	/// Extracts the value inside the <c>Some</c> member of and <see cref="Option"/>. Upon calling a method on a <c>None</c> member, it will throw a <see cref="InvalidOperationException"/> containing the <paramref name="msg"/>
	/// </summary>
	/// <param name="msg">The message to throw back when expectation fails.</param>
	/// <exception cref="InvalidOperationException"></exception>
	public T Expect(Func<string> msg)
	{
		if (!_isSome)
			throw new InvalidOperationException($"expectation violated: {msg()}");

		return _value!;
	}

	/// <summary>
	/// when extracting the value from an option, an out <see cref="bool"/> can be used to determine if a value is present or not.
	/// </summary>
	public bool Try([NotNullWhen(true)] out T value)
	{
		// The out value is always written, with default(T) on None, so read it only when the
		// method returns true.
		value = _value!;
		return _isSome;
	}

	/// <summary>
	/// Creates a copy of the <see cref="Option"/> into a new <see cref="IEnumerable{T}"/> with enumerable context.
	/// </summary>
	public IEnumerable<T> Iter()
	{
		// None yields an empty sequence and Some yields one item, so a foreach runs zero or one
		// time.
		return _isSome ? new[] { _value } : Array.Empty<T>();
	}

	/// <summary>
	/// Representative string of <see cref="Option{T}"/>.  
	/// </summary>
	public override string ToString() => _isSome ? $"Some({_value})" : "None"; // Display inner T type's string representation

	/// <summary>
	/// Combines the hash codes of the state and the contained value.
	/// </summary>
	public override int GetHashCode() => Prelude.Hash(_isSome, _value);

	/// <summary>
	/// This boxes the value through object, so a value type is copied on each cast.
	/// </summary>
	Option<R> UncheckedCast<R>()
	{
		if (!_isSome)
			return Prelude.NoneOf<R>();

		// A Some holding null stays Some after the cast.
		return Prelude.Some((R)(object)_value!);
	}
}
