using System.ComponentModel;
using PELNOVAN.Ext.Internals;

namespace PELNOVAN.Ext;

///  <summary>
/// 	The <see cref="Outcome{T,E}"/> represents the presence or absence of a value.
/// 	This struct wraps around any value whether it be a class or a struct and accounts for nulls.
/// 	The value can be extracted using <see cref="IsOk()"/> and compared against the boolean result,
/// 	or without this safety net using <see cref="Ok()"/> to obtain the raw value contained inside.
/// 	<br/>
/// 	<br/>
/// </summary>
public readonly struct Outcome<T, E>
{
	/// <summary>
	/// In the Fail state this still holds a value, since Fail carries a value together with its
	/// errors.
	/// </summary>
	readonly T                               _value;
	readonly IReadOnlyCollection<E> _errs;

	Outcome(T v, IReadOnlyCollection<E> e) => (_value, _errs) = (v, e);

	[Obsolete($"Use {nameof(Prelude)}.{nameof(Prelude.Ok)} and {nameof(Prelude)}.{nameof(Prelude.Fail)}", true)]
	public Outcome()
	{
		throw Prelude.Unreachable($"it is never legal to call this constructor");
	}

	/// <summary>
	/// Creates an outcome in the OK state
	/// </summary>
	internal static Outcome<T, E> CreateOk(T v) => new(v, Array.Empty<E>());

	/// <summary>
	/// Creates an outcome in the FAIL state
	/// </summary>
	internal static Outcome<T, E> CreateFail(T v, IReadOnlyCollection<E> e) => new(v, e);
	public static implicit operator Outcome<T, E>(Ok<T> r) => CreateOk(r.Inner());

	/// <summary>
	/// The state comes only from the error count, so Fail with an empty error collection counts as
	/// Ok.
	/// </summary>
	public bool IsOk()   => _errs.Count <= 0;
	public bool IsFail() => !IsOk();

	/// <summary>
	/// returns the <c>Ok</c> member of <see cref="Outcome{T,E}"/> 
	/// </summary>
	public T Ok() => _value;

	/// <summary>
	/// returns the <c>Fail</c> member of <see cref="Outcome{T,E}"/> 
	/// </summary>
	public IReadOnlyCollection<E> Errs() => _errs;
	
	/// <summary>
	/// Applies a function to the wrapped value and combines the errors of both <see cref="Outcome{T,E}"/> values.
	/// </summary>
	public Outcome<R, E> AndThen<R>(Func<T, Outcome<R, E>> then)
	{
		// then always runs, even in the Fail state, so errors from both steps are collected rather
		// than stopping at the first.
		var (ok, errs) = then(_value);
		// For example, one error here plus two from then gives Fail with three errors in that
		// order; zero plus zero gives the Ok state.
		return _errs.Count + errs.Count > 0
			? Prelude.Fail(ok, _errs.Concat(errs).ToArray())
			: Prelude.Fail(ok, Array.Empty<E>());
	}

	/// <summary>
	/// Map keeps the existing errors and runs map even on a Fail outcome.
	/// </summary>
	public Outcome<R, E> Map<R>(Func<T, R> map) => Prelude.Fail(map(_value), _errs);

	public Outcome<T, R> MapErrs<R>(Func<E, R> map) => MapErrs(e => e.Select(map));

	public Outcome<T, R> MapErrs<R>(Func<IReadOnlyCollection<E>, IEnumerable<R>> map)
	{
		var err = map(_errs);
		// A result that is already a read-only collection is kept as it is; any other sequence is
		// copied into an array once.
		var arrErr = err as IReadOnlyCollection<R> ?? err.ToArray();

		return Prelude.Fail(_value, arrErr);
	}

#pragma warning disable CS0436 // Type conflicts with imported type
	[EditorBrowsable(EditorBrowsableState.Never)]
	public void Deconstruct(out T result, out IReadOnlyCollection<E> errs) => (result, errs) = (_value, _errs);
#pragma warning restore CS0436 // Type conflicts with imported type

	/// <summary>
	/// Returns a string representation of <see cref="Outcome{T,E}"/>
	/// </summary>
	public override string ToString()
	{
		if (IsOk())
		{
			return $"Ok({_value})";
		}
		else
		{
			var errs = string.Join(", ", _errs.Select(e => e?.ToString() ?? "null"));
			return $"Fail({_value}, [{errs}])";
		}
	}
	
	/// <summary>
	/// Combines the hash codes of the Ok value and all Err values.
	/// Asymmetric Outcome to bring differentiation.
	/// </summary>
	public override int GetHashCode() => Prelude.Hash(_value, _errs.Aggregate(0, Prelude.Hash ));

}

public static class Outcome
{
	[EditorBrowsable(EditorBrowsableState.Never)]
	public static Outcome<R, E> Select<T, R, E>(this Outcome<T, E> self, Func<T, R> map) =>
		self.Map(map);

	[EditorBrowsable(EditorBrowsableState.Never)]
	public static Outcome<R, E> SelectMany<A, B, R, E>(this Outcome<A, E> self, Func<A, Outcome<B, E>> bind, Func<A, B, R> project) =>
		self.AndThen(a => bind(a).Map(b => project(a, b)));
}
