/*
 * Describes a collection that held two elements with the same key, keeping the element, its key
 * and a source label. Format prints one line with all three. Equality, hashing, printing, copying
 * and deconstruction cover Item, Key and SourceName in that order.
 */
using System.CodeDom.Compiler;
using System.IO;
using System.Text;

namespace PELNOVAN.Ext;

public record DuplicateKeyError<T, K> : Error, IEquatable<DuplicateKeyError<T, K>>
{
    public DuplicateKeyError(T Item, K Key, string SourceName)
    {
        this.Item = Item;
        this.Key = Key;
        this.SourceName = SourceName;
    }

    public T      Item { get; init; }
    public K      Key { get; init; }
    public string SourceName { get; init; }

    /// <summary>
    /// WriteLine ends the text with a line break, which Error.ToString trims. For source config,
    /// item 7 and key x this prints: config contained duplicate element '7' with key 'x'.
    /// </summary>
    public override void Format(TextWriter writer) =>
        writer.WriteLine("{0} contained duplicate element '{1}' with key '{2}'", SourceName, Item, Key);

    /// <summary>
    /// Error.Equals compares this contract, so errors with different T or K type arguments never
    /// compare equal.
    /// </summary>
    protected override Type EqualityContract => typeof(DuplicateKeyError<T, K>);

    protected override bool PrintMembers(StringBuilder builder)
    {
        if (base.PrintMembers(builder))
        {
            builder.Append(", ");
        }

        builder.Append("Item = ");
        builder.Append(Item);
        builder.Append(", Key = ");
        builder.Append(Key);
        builder.Append(", SourceName = ");
        builder.Append(SourceName);

        return true;
    }

    /// <summary>
    /// Three multiply-and-add steps fold Item, Key and SourceName onto the base hash, so their
    /// order matters.
    /// </summary>
    public override int GetHashCode() =>
        ((base.GetHashCode() * -1521134295
            + EqualityComparer<T>.Default.GetHashCode(Item)) * -1521134295
            + EqualityComparer<K>.Default.GetHashCode(Key)) * -1521134295
            + EqualityComparer<string>.Default.GetHashCode(SourceName);

    public virtual bool Equals(DuplicateKeyError<T, K>? other) =>
        ReferenceEquals(this, other)
     || base.Equals(other)
     && EqualityComparer<T>.Default.Equals(Item, other.Item)
     && EqualityComparer<K>.Default.Equals(Key, other.Key)
     && EqualityComparer<string>.Default.Equals(SourceName, other.SourceName);

    /// <summary>
    /// Copy copies the three members; Item and Key are assigned, not cloned.
    /// </summary>
    public override Error Copy() => new DuplicateKeyError<T, K>(this);

    protected DuplicateKeyError(DuplicateKeyError<T, K> original)
        : base(original)
    {
        Item = original.Item;
        Key = original.Key;
        SourceName = original.SourceName;
    }

    /// <summary>
    /// The out order matches the constructor, and no cause is returned because this record wraps
    /// none.
    /// </summary>
    public void Deconstruct(out T Item, out K Key, out string SourceName)
    {
        Item = this.Item;
        Key = this.Key;
        SourceName = this.SourceName;
    }
}
