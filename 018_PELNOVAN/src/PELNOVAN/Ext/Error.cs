/*
 * Abstract root for the error records: subclasses supply Format, and ToString, equality and
 * copying build on it.
 */
using System.CodeDom.Compiler;
using System.IO;
using System.Text;

namespace PELNOVAN.Ext;

public abstract record Error : IEquatable<Error>
{
    public abstract void Format(TextWriter writer);
    /// <summary>
    /// Format must end with a line break, since ToString removes the last
    /// Environment.NewLine.Length characters. Sealing stops derived records from generating their
    /// own ToString.
    /// </summary>
    public sealed override string ToString()
    {
        using var writer = new StringWriter();
        Format(writer);
        writer.GetStringBuilder().Length -= Environment.NewLine.Length;
        return writer.ToString();
    }

    /// <summary>
    /// Traverses the error tree and returns a flat list of all the causes.
    /// </summary>
    public virtual IEnumerable<Error> EnumerateCauses() => [];

    public virtual Error Copy() => this with { };

    protected virtual Type EqualityContract => typeof(Error);

    protected virtual bool PrintMembers(StringBuilder builder) => false;

    public override int GetHashCode() => EqualityComparer<Type>.Default.GetHashCode(EqualityContract);

    /// <summary>
    /// With no members here, two errors of the same exact type are equal at this level.
    /// </summary>
    public virtual bool Equals(Error? other) =>
        ReferenceEquals(this, other) || other is not null && EqualityContract == other.EqualityContract;

    protected Error(Error original)
    {
    }

    protected Error()
    {
    }
}
