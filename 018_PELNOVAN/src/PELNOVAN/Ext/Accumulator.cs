/*
 * Growable array buffer: Add appends and grows storage when full, and Take hands back an array
 * trimmed to Length and leaves the buffer empty.
 */
using System;

namespace PELNOVAN.Ext;

public struct Accumulator<T>
{
    T[] _inner;

    public Accumulator()
    {
        Length = 0;
        _inner = [];
    }

    public int Length { readonly get; private set; }

    public readonly int Capacity => _inner?.Length ?? 0;

    public T[] Take()
    {
        if (Capacity != Length) Array.Resize(ref _inner, Length);
        var t = _inner ?? Array.Empty<T>();
        _inner = [];
        Length = 0;
        return t;
    }

    public void Add(T item)
    {
        EnsureCapacity(Length + 1);
        _inner[Length] = item;
        Length++;
    }

    /// <summary>
    /// Growth example: the first Add on an empty buffer allocates 4 slots, and the fifth Add asks
    /// for 5 and resizes to max(5, 4*2) = 8.
    /// </summary>
    void EnsureCapacity(int requested)
    {
        if (requested is 0)
            return;

        if (Capacity is 0)
        {
            _inner = new T[Math.Max(requested, 4)];
        }
        else if (Capacity < requested)
        {
            Array.Resize(ref _inner, Math.Max(requested, Capacity * 2));
        }
    }
}
