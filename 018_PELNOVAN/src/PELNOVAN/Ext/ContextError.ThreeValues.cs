/*
 * Attaches three named values to an Error as an immutable record, the three-pair counterpart of
 * the four-value form. Pairs are kept in the order A, B, C. Writing, printing, hashing, equality,
 * copying and deconstruction all follow that order, and each handles the base part first.
 */
using System.CodeDom.Compiler;
using System.IO;
using System.Text;

namespace PELNOVAN.Ext;

public record ContextError<A, B, C> : ContextError, IEquatable<ContextError<A, B, C>>
{
    public ContextError(Error Error, string KeyA, A ValueA, string KeyB, B ValueB, string KeyC, C ValueC)
        : base(Error)
    {
        this.KeyA = KeyA;
        this.ValueA = ValueA;
        this.KeyB = KeyB;
        this.ValueB = ValueB;
        this.KeyC = KeyC;
        this.ValueC = ValueC;
    }

    public string KeyA { get; init; }
    public A      ValueA { get; init; }
    public string KeyB { get; init; }
    public B      ValueB { get; init; }
    public string KeyC { get; init; }
    public C      ValueC { get; init; }

    /// <summary>
    /// Error.Equals compares this contract, so a three-pair error never equals a two- or four-pair
    /// error, even when the shared members match.
    /// </summary>
    protected override Type EqualityContract => typeof(ContextError<A, B, C>);

    /// <summary>
    /// Each pair goes through the inherited WriteKV, KeyA with ValueA first.
    /// </summary>
    public override void WriteKVs(TextWriter writer)
    {
        WriteKV(writer, KeyA, ValueA);
        WriteKV(writer, KeyB, ValueB);
        WriteKV(writer, KeyC, ValueC);
    }

    protected override bool PrintMembers(StringBuilder builder)
    {
        // A comma goes in only if the base already printed members, which keeps the output free of
        // a leading separator.
        if (base.PrintMembers(builder))
        {
            builder.Append(", ");
        }

        builder.Append("KeyA = ");
        builder.Append(KeyA);
        builder.Append(", ValueA = ");
        builder.Append(ValueA);
        builder.Append(", KeyB = ");
        builder.Append(KeyB);
        builder.Append(", ValueB = ");
        builder.Append(ValueB);
        builder.Append(", KeyC = ");
        builder.Append(KeyC);
        builder.Append(", ValueC = ");
        builder.Append(ValueC);

        return true;
    }

    /// <summary>
    /// With base hash h, the result after KeyA is h * -1521134295 + hash(KeyA). Each later member
    /// repeats the multiply-and-add, six steps in all.
    /// </summary>
    public override int GetHashCode() =>
        (((((base.GetHashCode() * -1521134295
            + EqualityComparer<string>.Default.GetHashCode(KeyA)) * -1521134295
            + EqualityComparer<A>.Default.GetHashCode(ValueA)) * -1521134295
            + EqualityComparer<string>.Default.GetHashCode(KeyB)) * -1521134295
            + EqualityComparer<B>.Default.GetHashCode(ValueB)) * -1521134295
            + EqualityComparer<string>.Default.GetHashCode(KeyC)) * -1521134295
            + EqualityComparer<C>.Default.GetHashCode(ValueC);

    /// <summary>
    /// Reference equality short-circuits. Otherwise base.Equals must hold before KeyA through
    /// ValueC are compared, each with the default comparer for its type.
    /// </summary>
    public virtual bool Equals(ContextError<A, B, C>? other) =>
        ReferenceEquals(this, other)
     || base.Equals(other)
     && EqualityComparer<string>.Default.Equals(KeyA, other.KeyA)
     && EqualityComparer<A>.Default.Equals(ValueA, other.ValueA)
     && EqualityComparer<string>.Default.Equals(KeyB, other.KeyB)
     && EqualityComparer<B>.Default.Equals(ValueB, other.ValueB)
     && EqualityComparer<string>.Default.Equals(KeyC, other.KeyC)
     && EqualityComparer<C>.Default.Equals(ValueC, other.ValueC);

    /// <summary>
    /// Copy returns a new instance copied member by member; values are assigned, so reference-typed
    /// values are shared with the source.
    /// </summary>
    public override Error Copy() => new ContextError<A, B, C>(this);

    /// <summary>
    /// Copy constructor used by Copy; the base part is copied first, then the three key/value pairs.
    /// </summary>
    protected ContextError(ContextError<A, B, C> original)
        : base(original)
    {
        KeyA = original.KeyA;
        ValueA = original.ValueA;
        KeyB = original.KeyB;
        ValueB = original.ValueB;
        KeyC = original.KeyC;
        ValueC = original.ValueC;
    }

    /// <summary>
    /// The out parameters follow the constructor's order, so var (err, k1, v1, k2, v2, k3, v3) = e
    /// lines up with the values passed at construction.
    /// </summary>
    public void Deconstruct(out Error Error, out string KeyA, out A ValueA, out string KeyB, out B ValueB,
        out string KeyC, out C ValueC)
    {
        Error = this.Error;
        KeyA = this.KeyA;
        ValueA = this.ValueA;
        KeyB = this.KeyB;
        ValueB = this.ValueB;
        KeyC = this.KeyC;
        ValueC = this.ValueC;
    }
}
