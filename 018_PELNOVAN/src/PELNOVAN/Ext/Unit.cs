namespace PELNOVAN.Ext;

/// <summary>
/// Similar to a <c>void</c> like State Monad from Functional Programming, the Unit type allows you to handle void type returns via generics.
/// This is most commonly seen in Rust via <c>()</c> being an empty tuple, or in Haskell as <c>((),m)</c>. 
/// </summary>
public readonly struct Unit : IEquatable<Unit>, IComparable<Unit>
{
	/// <summary>
	/// All Unit values are equal, so every one must return the same hash.
	/// </summary>
	public override int  GetHashCode() => 0;
	public override string ToString() => "()";

	public override bool        Equals(object? obj) => obj is Unit;
	/// <summary>
	/// Unit has no fields, so any two values compare as equal.
	/// </summary>
	public          bool        Equals(Unit     other) => true;
	public          int         CompareTo(Unit  other) => 0;
	public static bool operator ==(Unit a, Unit __) => true;
	
	public static bool operator !=(Unit a, Unit __) => false;
	/// <summary>
	/// The ordering operators agree with CompareTo returning 0: no value is strictly less or
	/// greater than another.
	/// </summary>
	public static bool operator >(Unit  a, Unit __) => false;
	public static bool operator >=(Unit a, Unit __) => true;
	public static bool operator <(Unit  a, Unit __) => false;
	public static bool operator <=(Unit a, Unit __) => true;
}
