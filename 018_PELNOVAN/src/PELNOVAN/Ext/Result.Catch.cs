namespace PELNOVAN.Ext;

public static partial class Result
{
	/// <summary>
	/// Upon invoking <see cref="Func{TResult}"/>, wraps an exception of type <typeparamref name="E"/> as Err;
	/// any other exception is not caught.
	/// </summary>
	public static Result<T, E> Catch<T, E>(Func<T> fallible) where E : Exception
	{
		try
		{
			return Prelude.Ok<T, E>(fallible());
		}
		catch (E e)
		{
			return Prelude.Err<T, E>(e);
		}
	}
}
