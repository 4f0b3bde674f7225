/*
 * Attaches four named values to an Error as an immutable record, extending the equality, hashing,
 * printing, copying and deconstruction of ContextError to cover the extra members. The constructor
 * passes the wrapped error to the base and stores the pairs in the order A to D. WriteKVs,
 * PrintMembers, GetHashCode, Equals, the copy constructor and Deconstruct all visit the members in
 * that same order. Values are stored as given, so a reference-typed value stays shared with
 * whoever passed it.
 */
using System.CodeDom.Compiler;
using System.IO;
using System.Text;

namespace PELNOVAN.Ext;

public record ContextError<A, B, C, D> : ContextError, IEquatable<ContextError<A, B, C, D>>
{
    public ContextError(
        Error Error,
        string KeyA, A ValueA,
        string KeyB, B ValueB,
        string KeyC, C ValueC,
        string KeyD, D ValueD)
        : base(Error)
    {
        this.KeyA = KeyA;
        this.ValueA = ValueA;
        this.KeyB = KeyB;
        this.ValueB = ValueB;
        this.KeyC = KeyC;
        this.ValueC = ValueC;
        this.KeyD = KeyD;
        this.ValueD = ValueD;
    }

    public string KeyA { get; init; }
    public A ValueA { get; init; }
    public string KeyB { get; init; }
    public B ValueB { get; init; }
    public string KeyC { get; init; }
    public C ValueC { get; init; }
    public string KeyD { get; init; }
    public D ValueD { get; init; }

    /// <summary>
    /// Error.Equals and Error.GetHashCode read this contract, so an instance never equals one with
    /// other type arguments or a different number of pairs.
    /// </summary>
    protected override Type EqualityContract => typeof(ContextError<A, B, C, D>);

    /// <summary>
    /// Writes the four pairs one after another through the inherited WriteKV helper, A first and D
    /// last.
    /// </summary>
    public override void WriteKVs(TextWriter writer)
    {
        WriteKV(writer, KeyA, ValueA);
        WriteKV(writer, KeyB, ValueB);
        WriteKV(writer, KeyC, ValueC);
        WriteKV(writer, KeyD, ValueD);
    }

    protected override bool PrintMembers(StringBuilder builder)
    {
        // The separator goes in only when the base already wrote members. Returning true below
        // tells any further override to add its own separator.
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
        builder.Append(", KeyD = ");
        builder.Append(KeyD);
        builder.Append(", ValueD = ");
        builder.Append(ValueD);

        return true;
    }

    /// <summary>
    /// Folds the base hash and each member hash in order: each step multiplies by -1521134295 and
    /// adds the next hash. With a base hash of 0 and a KeyA hash of 5, the first step gives 5,
    /// which is multiplied again before ValueA's hash is added. Swapping two values therefore
    /// changes the result.
    /// </summary>
    public override int GetHashCode() =>
        (((((((base.GetHashCode() * -1521134295
            + EqualityComparer<string>.Default.GetHashCode(KeyA)) * -1521134295
            + EqualityComparer<A>.Default.GetHashCode(ValueA)) * -1521134295
            + EqualityComparer<string>.Default.GetHashCode(KeyB)) * -1521134295
            + EqualityComparer<B>.Default.GetHashCode(ValueB)) * -1521134295
            + EqualityComparer<string>.Default.GetHashCode(KeyC)) * -1521134295
            + EqualityComparer<C>.Default.GetHashCode(ValueC)) * -1521134295
            + EqualityComparer<string>.Default.GetHashCode(KeyD)) * -1521134295
            + EqualityComparer<D>.Default.GetHashCode(ValueD);

    /// <summary>
    /// &amp;&amp; binds tighter than ||, so a same-reference match returns true at once, and the
    /// member comparisons run only after base.Equals(other) is true.
    /// </summary>
    public virtual bool Equals(ContextError<A, B, C, D>? other) =>
        ReferenceEquals(this, other)
     || base.Equals(other)
     && EqualityComparer<string>.Default.Equals(KeyA, other.KeyA)
     && EqualityComparer<A>.Default.Equals(ValueA, other.ValueA)
     && EqualityComparer<string>.Default.Equals(KeyB, other.KeyB)
     && EqualityComparer<B>.Default.Equals(ValueB, other.ValueB)
     && EqualityComparer<string>.Default.Equals(KeyC, other.KeyC)
     && EqualityComparer<C>.Default.Equals(ValueC, other.ValueC)
     && EqualityComparer<string>.Default.Equals(KeyD, other.KeyD)
     && EqualityComparer<D>.Default.Equals(ValueD, other.ValueD);

    /// <summary>
    /// Copy copies every member through the protected copy constructor.
    /// </summary>
    public override Error Copy() => new ContextError<A, B, C, D>(this);

    /// <summary>
    /// Runs the base copy first and then assigns each pair, so the copy shares reference-typed
    /// values with the original.
    /// </summary>
    protected ContextError(ContextError<A, B, C, D> original)
        : base(original)
    {
        KeyA = original.KeyA;
        ValueA = original.ValueA;
        KeyB = original.KeyB;
        ValueB = original.ValueB;
        KeyC = original.KeyC;
        ValueC = original.ValueC;
        KeyD = original.KeyD;
        ValueD = original.ValueD;
    }

    /// <summary>
    /// The out parameters follow the constructor's order, so positional deconstruction lines up
    /// with construction.
    /// </summary>
    public void Deconstruct(
        out Error Error,
        out string KeyA, out A ValueA,
        out string KeyB, out B ValueB,
        out string KeyC, out C ValueC,
        out string KeyD, out D ValueD)
    {
        Error = this.Error;
        KeyA = this.KeyA;
        ValueA = this.ValueA;
        KeyB = this.KeyB;
        ValueB = this.ValueB;
        KeyC = this.KeyC;
        ValueC = this.ValueC;
        KeyD = this.KeyD;
        ValueD = this.ValueD;
    }
}
