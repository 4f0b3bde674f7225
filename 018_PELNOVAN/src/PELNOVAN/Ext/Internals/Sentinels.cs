/*
 * Read-only wrappers that mark an absent value, a success value or an error value, each with its
 * own text form and hash.
 */
namespace PELNOVAN.Ext.Internals;

public readonly struct None
{
    public override string ToString() => "None";

    public override int GetHashCode() => 0;
}

public readonly struct Ok<T>
{
    readonly T inner;

    public Ok(T inner)
    {
        this.inner = inner;
    }

    internal T Inner() => inner;

    public override string ToString() => $"Ok({inner})";

    /// <summary>
    /// Ok passes true with its value second, while Err passes false with its value third, so Ok(x)
    /// and Err(x) hash from different inputs.
    /// </summary>
    public override int GetHashCode() => Prelude.Hash<bool, T, int>(true, inner, 0);
}

public readonly struct Err<E>
{
    readonly E inner;

    public Err(E inner)
    {
        this.inner = inner;
    }

    internal E Inner() => inner;

    public override string ToString() => $"Err({inner})";

    public override int GetHashCode() => Prelude.Hash<bool, int, E>(false, 0, inner);
}
