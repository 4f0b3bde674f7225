/*
 * String wrapper whose equality, ordering and hash all use the ordinal ignore-case comparer, so
 * "Hello" and "HELLO" are equal and hash alike. Strings convert to it implicitly, so comparisons
 * can mix both types. Converting back to string is explicit and returns the stored text unchanged.
 */
using System;
using System.Collections.Generic;

namespace PELNOVAN.Ext;

/// <summary>
/// Case insensitive String type. Default comparer is OrdinalIgnoreCase.
/// </summary>
[Serializable]
public readonly struct Uncased :
    IEquatable<string>, IEquatable<Uncased>,
    IComparable, IComparable<string>, IComparable<Uncased>,
    IEnumerable<char>
{
    public IEnumerator<char> GetEnumerator() => _inner.GetEnumerator();

    public static Uncased Empty { get; } = string.Empty;
    readonly string _inner;

    public Uncased() : this(string.Empty) { }

    public Uncased(string inner)
    {
        _inner = Prelude.Guard.Null(inner);
    }

    public static implicit operator Uncased(string str) => new(str);

    public static explicit operator string(Uncased str) => str.ToString();

    public override bool Equals(object? obj)
    {
        // An Uncased argument is unwrapped through Equals(Uncased) into its string, so every
        // equality path ends in the same comparer call.
        return obj switch
        {
            Uncased un => Equals(un),
            _ => StringComparer.OrdinalIgnoreCase.Equals(_inner, obj)
        };
    }

    /// <summary>
    /// The cast to object sends the string through the switch's fallback arm, where a null argument
    /// compares unequal to any non-null stored text.
    /// </summary>
    public bool Equals(string? other) => Equals((object?)other);
    public bool Equals(Uncased other) => Equals(other.ToString());

    public static bool Equals(string? a, string? b) => StringComparer.OrdinalIgnoreCase.Equals(a, b);

    public static bool operator ==(Uncased a, Uncased b) => a.Equals(b);

    public static bool operator !=(Uncased a, Uncased b) => !a.Equals(b);

    public int CompareTo(object? obj)
    {
        // When the argument is null, the comparer ranks the stored text after it and returns a
        // positive value.
        return obj switch
        {
            Uncased un => CompareTo(un),
            _ => StringComparer.OrdinalIgnoreCase.Compare(_inner, obj)
        };
    }

    public int CompareTo(string? other) => CompareTo((object?)other);
    public int CompareTo(Uncased other) => CompareTo(other.ToString());

    System.Collections.IEnumerator System.Collections.IEnumerable.GetEnumerator() => _inner.GetEnumerator();

    public override string ToString() => _inner;

    public override int GetHashCode() => StringComparer.OrdinalIgnoreCase.GetHashCode(_inner);
}
