using System.Globalization;

namespace PELNOVAN.Ext;

public static class ParsersExtensions
{
	/// <summary>
	/// Converts a <see cref="string"/> to a <c>byte[]</c> where the return is <c>Some</c> if conversion succeeds,
	/// or <c>None</c> if the operation fails. 
	/// </summary>
	public static Option<byte[]> Hex(this PELNOVAN.Ext.Parsers a, string? str)
	{
		// An odd length cannot split into byte pairs, so it is rejected before any parsing.
		if (str is null || str.Length % 2 != 0)
			return Prelude.None;

		// ToArray runs inside the try, so a FormatException from any pair is caught here and not
		// later by the caller.
		try
		{
			// Each pair of characters is read as one hex byte; for example "0aFF" becomes { 0x0A,
			// 0xFF }, and upper and lower case are both accepted.
			return Enumerable.Range(0, str.Length / 2)
			                 .Select(i => Convert.ToByte(str.Substring(i * 2, 2), 16))
			                 .ToArray()
			                 .Pipe(Prelude.Some);
		}
		catch (FormatException)
		{
			// Only FormatException is caught; any other exception from Convert.ToByte is not
			// turned into None.
			return Prelude.None;
		}
	}

	/// <summary>
	/// Converts a <see cref="string"/> to a <see cref="Guid"/> where the return is <c>Some</c> if conversion succeeds,
	/// or <c>None</c> if the operation fails. 
	/// </summary>
	public static Option<Guid> Guid(this PELNOVAN.Ext.Parsers a, string str) => System.Guid.TryParse(str, out var value) ? Prelude.Some(value) : Prelude.None;

	/// <summary>
	/// Converts a <see cref="string"/> to a <see cref="Enum"/> where the return is <c>Some</c> if conversion succeeds,
	/// or <c>None</c> if the operation fails.
	///  Note that the parameter <br/>
	///  <c><![CDATA[ where T : struct, System.Enum ]]></c>
	///  should be omitted when calling Enum()
	///  <br/><br/>
	/// This works the same way as if <see cref="Enum.Parse(System.Type,string)"/> was called within a try/catch block.
	/// </summary>
	public static Option<T> Enum<T>(this PELNOVAN.Ext.Parsers a, string str) where T : struct, System.Enum =>
		System.Enum.TryParse(str, out T value) ? Prelude.Some(value) : Prelude.None;

	/// <summary>
	/// Converts a <see cref="string"/> to a <see cref="bool"/> where the return is <c>Some</c> if conversion succeeds,
	/// or <c>None</c> if the operation fails. 
	/// </summary>
	public static Option<bool> Bool(this PELNOVAN.Ext.Parsers a, string str) => System.Boolean.TryParse(str, out var value) ? Prelude.Some(value) : Prelude.None;

	/// <summary>
	/// Converts a <see cref="string"/> to a <see cref="sbyte"/> where the return is <c>Some</c> if conversion succeeds,
	/// or <c>None</c> if the operation fails.
	/// </summary>
	public static Option<sbyte> I8(this PELNOVAN.Ext.Parsers a, string str) => sbyte.TryParse(str, out var value) ? Prelude.Some(value) : Prelude.None;

	/// <summary>
	/// Converts a <see cref="string"/> to a <see cref="byte"/> where the return is <c>Some</c> if conversion succeeds,
	/// or <c>None</c> if the operation fails.
	/// </summary>
	public static Option<byte> U8(this PELNOVAN.Ext.Parsers a, string str) => byte.TryParse(str, out var value) ? Prelude.Some(value) : Prelude.None;

	/// <summary>
	/// Converts a <see cref="string"/> to a <see cref="short"/> where the return is <c>Some</c> if conversion succeeds,
	/// or <c>None</c> if the operation fails.
	/// </summary>
	public static Option<short> I16(this PELNOVAN.Ext.Parsers a, string str) => short.TryParse(str, out var value) ? Prelude.Some(value) : Prelude.None;

	/// <summary>
	/// Converts a <see cref="string"/> to a <see cref="ushort"/> where the return is <c>Some</c> if conversion succeeds,
	/// or <c>None</c> if the operation fails.
	/// </summary>
	public static Option<ushort> U16(this PELNOVAN.Ext.Parsers a, string str) => ushort.TryParse(str, out var value) ? Prelude.Some(value) : Prelude.None;

	/// <summary>
	/// Converts a <see cref="string"/> to a <see cref="int"/> where the return is <c>Some</c> if conversion succeeds,
	/// or <c>None</c> if the operation fails.
	/// </summary>
	public static Option<int> I32(this PELNOVAN.Ext.Parsers a, string str) => int.TryParse(str, out var value) ? Prelude.Some(value) : Prelude.None;

	/// <summary>
	/// Converts a <see cref="string"/> to a <see cref="uint"/> where the return is <c>Some</c> if conversion succeeds,
	/// or <c>None</c> if the operation fails.
	/// </summary>
	public static Option<uint> U32(this PELNOVAN.Ext.Parsers a, string str) => uint.TryParse(str, out var value) ? Prelude.Some(value) : Prelude.None;

	/// <summary>
	/// Converts a <see cref="string"/> to a <see cref="long"/> where the return is <c>Some</c> if conversion succeeds,
	/// or <c>None</c> if the operation fails.
	/// </summary>
	public static Option<long> I64(this PELNOVAN.Ext.Parsers a, string str) => long.TryParse(str, out var value) ? Prelude.Some(value) : Prelude.None;

	/// <summary>
	/// Converts a <see cref="string"/> to a <see cref="ulong"/> where the return is <c>Some</c> if conversion succeeds,
	/// or <c>None</c> if the operation fails.
	/// </summary>
	public static Option<ulong> U64(this PELNOVAN.Ext.Parsers a, string str) => ulong.TryParse(str, out var value) ? Prelude.Some(value) : Prelude.None;

	/// <summary>
	/// Converts a <see cref="string"/> to a <see cref="float"/> where the return is <c>Some</c> if conversion succeeds,
	/// or <c>None</c> if the operation fails.
	/// </summary>
	public static Option<float> F32(this PELNOVAN.Ext.Parsers a, string str)
		=> float.TryParse(str, NumberStyles.Float | NumberStyles.AllowThousands, CultureInfo.InvariantCulture, out var value) ? Prelude.Some(value) : Prelude.None;

	/// <summary>
	/// Converts a <see cref="string"/> to a <see cref="double"/> where the return is <c>Some</c> if conversion succeeds,
	/// or <c>None</c> if the operation fails.
	/// </summary>
	public static Option<double> F64(this PELNOVAN.Ext.Parsers a, string str)
		=> double.TryParse(str, NumberStyles.Float | NumberStyles.AllowThousands, CultureInfo.InvariantCulture, out var value) ? Prelude.Some(value) : Prelude.None;

	/// <summary>
	/// Converts a <see cref="string"/> to a <see cref="decimal"/> where the return is <c>Some</c> if conversion succeeds,
	/// or <c>None</c> if the operation fails.
	/// </summary>
	public static Option<decimal> Dec(this PELNOVAN.Ext.Parsers a, string str)
		=> decimal.TryParse(str, NumberStyles.Float | NumberStyles.AllowThousands, CultureInfo.InvariantCulture, out var value) ? Prelude.Some(value) : Prelude.None;
}
