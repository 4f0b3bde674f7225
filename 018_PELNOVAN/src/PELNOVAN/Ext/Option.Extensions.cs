using System.ComponentModel;

namespace PELNOVAN.Ext;

public static class OptionExtensions
{
	/// <summary>
	/// Removes an inner nested <see cref="Option{T}"/> via identity function
	/// </summary>
	public static Option<T> Flatten<T>(this Option<Option<T>> self) => self.AndThen(Prelude.Identity);

	/// <summary>
	/// Reverses the option state to a result state
	/// </summary>
	public static Result<Option<T>, E> Transpose<T, E>(this Option<Result<T, E>> self)
	{
		// The outer None becomes Ok(None), so only an inner Err produces an Err result.
		if (self.Try(out var result))
		{
			// Try writes both out values whatever the state, and only err is read when it returns
			// false.
			if (!result.Try(out var ok, out var err))
				return Prelude.Err(err);

			return Prelude.Ok(Prelude.Some(ok));
		}

		return Prelude.Ok(Prelude.NoneOf<T>());
	}

	/// <summary>
	/// Some people refuse to check the result before. Well, you can force it to nullable then
	/// </summary>
	public static T? UnwrapOrNull<T>(this Option<T> self) where T : struct =>
		self.MapOr<T?>(default, v => v);

	/// <summary>
	/// Allows LINQ to perform pattern matching and JOINs
	/// </summary>
	[EditorBrowsable(EditorBrowsableState.Never)]
	public static Option<R> Select<T, R>(this Option<T> self, Func<T, R> map) =>
		self.Map(map);
	
	/// <summary>
	/// Allows LINQ to perform pattern matching and JOINs  
	/// </summary>
	[EditorBrowsable(EditorBrowsableState.Never)]
	public static Option<R> SelectMany<A, B, R>(this Option<A> self, Func<A, Option<B>> bind, Func<A, B, R> project) =>
		self.AndThen(a => bind(a).Map(b => project(a, b)));

	/// <summary>
	/// Allows LINQ to perform pattern matching and JOINs  
	/// </summary>
	[EditorBrowsable(EditorBrowsableState.Never)]
	public static Option<T> Where<T>(this Option<T> self, Func<T, bool> predicate) =>
		self.Filter(predicate);
}

public static class Option
{
	/// <summary>
	/// Convert a <see cref="Nullable{T}"/> into an <see cref="Option"/>, converts to <c>None</c> with null
	/// </summary>
	public static Option<T> FromNullable<T>(T? v) where T : struct =>
		v.HasValue ? Prelude.Some(v.Value) : Prelude.NoneOf<T>();

	/// <summary>
	/// Convert a <see cref="object"/> into an <see cref="Option"/>, converts to <c>None</c> with null
	/// </summary>
	public static Option<T> FromNullable<T>(T? v) =>
		v is not null ? Prelude.Some(v) : Prelude.NoneOf<T>();

	/// <summary>
	/// Converts a string to an option if string is not null, empty or whitespace.
	/// </summary>
	public static Option<string> FromString(string str) =>
		string.IsNullOrWhiteSpace(str) ? Prelude.NoneOf<string>() : Prelude.Some(str);

	/// <summary>
	/// Converts an enumerable to an <see cref="ICollection{T}"/> option if there are any items in the collection
	/// </summary>
	public static Option<ICollection<T>> FromEnumerable<T>(IEnumerable<T> source)
	{
		// An ICollection is used as it is and not copied, so later changes to it show through the
		// option; any other sequence is copied into an array.
		var collection = source as ICollection<T> ?? source?.ToArray();
		// A null source becomes null through ?., so null and empty input both give None.
		if (collection is not { Count: > 0 })
			return Prelude.None;

		return Prelude.Some(collection);
	}
}
