/*
 * Shared base for the filter and sort evaluators. It holds the expression text and a lazily built
 * property map of the item type. It also provides static helpers for bracket escaping of column
 * names, parenthesised collections, " NOT" detection and reflection-based value lookup.
 */
using System;
using System.Collections;
using System.Collections.Generic;
using System.Linq;
using System.Reflection;
using PELNOVAN.Tools.Extensions;

namespace Nova.WinForms.DataSet
{
	public abstract class DataSetExpressionEvaluator
	{
		public const string ColumnEscapePrefix = "[";

		public const string ColumnEscapeSuffix = "]";

		public const char CollectionItemSeperator = ',';

		protected Lazy<Dictionary<string, PropertyInfo>> PropertiesLazy;

		protected DataSetExpressionEvaluator()
		{
			// Placeholder map; subclasses that use Properties replace it with one built by
			// GetProperties.
			PropertiesLazy = new Lazy<Dictionary<string, PropertyInfo>>();
		}

		protected Dictionary<string, PropertyInfo> Properties => PropertiesLazy.Value;

		/// <summary>
		/// Expression for filtering/sorting runs against the tables DataRows.
		/// Please note that escaping the ColumnName in the expression is REQUIRED, I.e.:
		/// the filter: "Artikelnummer = '123'" wont work, "[Artikelnummer] = '123'" will work.
		/// </summary>
		public virtual string Expression { get; set; }

		/// <summary>
		/// Brackets are added unless both ends already have them, so "Name" becomes "[Name]" while
		/// "[Name]" is kept.
		/// </summary>
		protected static string GetEscapedColumn(string columnName)
		{
			return columnName.StartsWith(ColumnEscapePrefix) && columnName.EndsWith(ColumnEscapeSuffix) ?
				columnName :
				$"{ColumnEscapePrefix}{columnName}{ColumnEscapeSuffix}";
		}

		/// <summary>
		/// Escaping first lets both forms through, and then one bracket is cut from each end;
		/// "[Name]" and "Name" both give "Name".
		/// </summary>
		protected static string GetUnescapedColumn(string columnName)
		{
			string column = GetEscapedColumn(columnName);
			return column.Substring(ColumnEscapePrefix.Length, column.Length - ColumnEscapePrefix.Length - ColumnEscapeSuffix.Length);
		}

		/// <summary>
		/// Adds parentheses only where they are missing, so "1,2" becomes "(1,2)".
		/// </summary>
		protected static string GetEscapedCollection(string collection)
		{
			if (!collection.StartsWith("("))
			{
				collection = "(" + collection;
			}
			if (!collection.EndsWith(")"))
			{
				collection += ")";
			}

			return collection;
		}

		/// <summary>
		/// Every " NOT" occurrence is removed and the rest is trimmed; for example, "[A] NOT"
		/// becomes "[A]" and true is returned. Because the match needs a leading space, text that
		/// begins with "NOT" is not detected.
		/// </summary>
		protected static bool HandleNegation(ref string value)
		{
			if (!value.Contains(" NOT"))
			{
				return false;
			}

			value = value.Replace(" NOT", "").Trim();
			return true;
		}

		protected static string ConditionalNegation(string expression, bool negate)
		{
			return negate
				? $"NOT {expression}"
				: expression;
		}

		protected static string GetColumnVariableName(int index)
		{
			return $"Column{index}";
		}

		/// <summary>
		/// Uses the cache when it has the name; otherwise it looks up a public property on the
		/// runtime type, and a missing property gives null.
		/// </summary>
		protected static object ReflectPropertyValue(object source, string propertyName, IDictionary<string, PropertyInfo> cache = null)
		{
			if (cache != null && cache.TryGetValue(propertyName, out var property))
			{
				return property.GetValue(source);
			}

			return source.GetType().GetProperty(propertyName)?.GetValue(source);
		}

		/// <summary>
		/// Keyed by exact, case-sensitive property name.
		/// </summary>
		protected static Dictionary<string, PropertyInfo> GetProperties<T>()
		{
			return typeof(T).GetProperties(BindingFlags.Instance | BindingFlags.Public)
				.ToDictionary(p => p.Name);
		}
	}
}
