/*
 * Filters an in-memory sequence of TObject using the same textual filter syntax as the data-table
 * evaluator, but without the expression engine. Setting Expression parses it once into a
 * predicate. The text is split into OR groups of AND terms, and each term becomes a delegate for
 * LIKE, IN, IS NULL, IS NOT NULL or a relational operator. Filter applies that predicate with
 * Where. Property values are read through GetPropertyValue, by default a lookup on the public
 * properties of TObject, and both sides of each comparison pass through numeric and type alignment
 * before they are compared.
 */
using System;
using System.Collections.Generic;
using System.Globalization;
using System.Linq;
using System.Reflection;
using PELNOVAN.Tools.Extensions;

namespace Nova.WinForms.DataSet
{
	public class CollectionFilterEvaluator<TObject> : FilterEvaluator
	{
		/// <summary>
		/// Backing field for GetPropertyValue; the setter rejects null, so from the constructor on
		/// it always holds a delegate.
		/// </summary>
		private Func<TObject, string, object> _getPropertyValue;

		private readonly Dictionary<string, Func<object, object, bool>> _sequentialRelationalOperators;

		public CollectionFilterEvaluator()
		{
			PropertiesLazy = new Lazy<Dictionary<string, PropertyInfo>>(GetProperties<TObject>);
			// Operators keep their surrounding spaces, so ' = ' cannot match inside ' == ', ' <= '
			// or ' >= '; the first key in this table that the term contains decides which
			// comparison is used.
			_sequentialRelationalOperators = new Dictionary<string, Func<object, object, bool>>
			{
				{ " <> ", (a, b) => !AreEqual(a, b) },
				{ " != ", (a, b) => !AreEqual(a, b) },
				{ " <= ", (a, b) => Compare(a, b, true, false) },
				{ " >= ", (a, b) => Compare(a, b, false, false) },
				{ " == ", AreEqual },
				{ " = ", AreEqual },
				{ " < ", (a, b) => Compare(a, b, true, true) },
				{ " > ", (a, b) => Compare(a, b, false, true) },
			};
			// The parsed delegates call GetPropertyValue only while Filter is enumerated, so
			// replacing the accessor later also affects predicates that were built earlier.
			GetPropertyValue = DefaultGetPropertyValue;
			// No expression is set yet, so Expression reads as "" and Reset installs a predicate
			// that lets every item through.
			Reset();
		}

		public Func<TObject, string, object> GetPropertyValue
		{
			get => _getPropertyValue;
			set
			{
				value.Check4ArgumentNull(nameof(GetPropertyValue));
				_getPropertyValue = value;
			}
		}

		private Func<TObject, bool> Predicate { get; set; }

		/// <summary>
		/// Assigning re-parses at once, so a malformed term throws NotSupportedException here
		/// rather than during filtering.
		/// </summary>
		public override string Expression
		{
			get => base.Expression ?? "";
			set
			{
				base.Expression = value;
				Reset();
			}
		}

		/// <summary>
		/// Sealed override of FilterEvaluator's reset; for this class, resetting only means
		/// rebuilding Predicate from the current Expression.
		/// </summary>
		protected sealed override void Reset()
		{
			Predicate = EvaluateExpression();
		}

		/// <summary>
		/// Where receives the Predicate delegate that is current at this call. Items and property
		/// values are read only when the result is enumerated, but a later Expression change does
		/// not alter this result.
		/// </summary>
		public IEnumerable<TObject> Filter(IEnumerable<TObject> source)
		{
			return source.Where(Predicate);
		}

		/// <summary>
		/// Example: "[A] = 1 AND [B] = 2 OR [C] = 3" gives two groups, and an item passes if both A
		/// and B match, or if C matches. A group whose split leaves no terms is dropped; if no
		/// group remains, no item passes.
		/// </summary>
		private Func<TObject, bool> EvaluateExpression()
		{
			if (string.IsNullOrWhiteSpace(Expression))
			{
				return dbo => true;
			}

			var orFunctions = new List<Func<TObject, bool>>();
			foreach (var orSplit in SplitExpressionByOrAndAnd())
			{
				var filterFunctions = orSplit.Select(GetFilter).ToArray();
				if (filterFunctions.Any())
				{
					orFunctions.Add(dbo => filterFunctions.All(filterExpression => filterExpression(dbo)));
				}
			}

			return dbo => orFunctions.Any(orFunction => orFunction(dbo));
		}

		private IEnumerable<string[]> SplitExpressionByOrAndAnd()
		{
			return Expression
				.Split(new[] { " OR " }, StringSplitOptions.RemoveEmptyEntries)
				.Select(orParts => orParts.Split(new[] { " AND " }, StringSplitOptions.RemoveEmptyEntries));
		}

		/// <summary>
		/// Returns the unescaped column, the right-hand text as it stands, and whether the column
		/// side carried " NOT". For example, "[Name] NOT LIKE 'a%'" yields ("Name", "'a%'", true).
		/// A term that does not split into exactly two non-empty parts throws.
		/// </summary>
		private (string, string, bool) SplitExpressionOnOperator(string expression, string operation)
		{
			var parts = expression.Split(new[] { operation }, StringSplitOptions.RemoveEmptyEntries);
			if (parts.Length != 2)
			{
				throw new NotSupportedException($"Unknown [{operation}] expression: [{expression}].");
			}

			string column = parts[0].Trim();
			bool negate = HandleNegation(ref column);
			column = GetUnescapedColumnName(column);

			return (column, parts[1], negate);
		}

		private Func<TObject, bool> HandleNegation(Func<TObject, bool> func, bool negate)
		{
			return negate ? dbo => !func(dbo) : func;
		}

		/// <summary>
		/// A leading '(' and trailing ')' are stripped from each term, so a parenthesised term is
		/// parsed like its contents. ' IS NOT NULL' does not contain ' IS NULL', so it reaches its
		/// own branch and reuses the IS NULL delegate, inverted.
		/// </summary>
		private Func<TObject, bool> GetFilter(string expression)
		{
			expression = expression
				.TrimStart('(')
				.TrimEnd(')');

			if (expression.Contains(" LIKE "))
			{
				return GetLikeOperator(expression);
			}

			if (expression.Contains(" IN "))
			{
				return GetContainsOperator(expression);
			}

			if (expression.Contains(" IS NULL"))
			{
				return GetIsNullOperator(expression);
			}

			if (expression.Contains(" IS NOT NULL"))
			{
				return HandleNegation(GetIsNullOperator(expression.Replace(" IS NOT NULL", " IS NULL")), true);
			}

			return TransformRelationalOperator(expression);
		}

		/// <summary>
		/// Quotes are removed from the pattern, and an empty pattern matches nothing. A '%' at the
		/// start or end selects contains, ends-with or starts-with; otherwise the whole text must
		/// equal the pattern. Case is ignored, and a null value never matches. Example: "[Code]
		/// LIKE '%ab'" keeps "xAB".
		/// </summary>
		private Func<TObject, bool> GetLikeOperator(string expression)
		{
			var parts = SplitExpressionOnOperator(expression, " LIKE ");
			string argument = parts.Item2.Replace("'", "").Trim();

			if (string.IsNullOrEmpty(argument))
			{
				return dbo => false;
			}

			var (wildcardLeft, wildcardRight) = HandleWildcards(ref argument);

			Func<TObject, bool> op =
				wildcardLeft ?
				(wildcardRight ?
					dbo => GetItemStringValue(parts.Item1, dbo)?
						.IndexOf(argument, StringComparison.InvariantCultureIgnoreCase) > -1 :
					dbo => GetItemStringValue(parts.Item1, dbo)?
						.EndsWith(argument, StringComparison.InvariantCultureIgnoreCase) ?? false) :
				(wildcardRight ?
					dbo => GetItemStringValue(parts.Item1, dbo)?
						.StartsWith(argument, StringComparison.InvariantCultureIgnoreCase) ?? false :
					dbo => GetItemStringValue(parts.Item1, dbo)?
						.Equals(argument, StringComparison.InvariantCultureIgnoreCase) ?? false);

			return HandleNegation(op, parts.Item3);
		}

		/// <summary>
		/// The list is parsed once. "[Id] IN (1, 2)" becomes {1.0, 2.0}, and an item with Id 2
		/// matches because its value is also turned into the double 2.0 before Contains applies
		/// default equality.
		/// </summary>
		private Func<TObject, bool> GetContainsOperator(string expression)
		{
			var parts = SplitExpressionOnOperator(expression, " IN ");
			var collection = GetCollection(parts.Item2).ToArray();
			return HandleNegation(
				dbo => collection.Contains(GetItemValue(parts.Item1, dbo)),
				parts.Item3);
		}

		/// <summary>
		/// Both null and DBNull.Value count as null. With the default accessor, a name that is not
		/// a property of TObject also reads as null.
		/// </summary>
		private Func<TObject, bool> GetIsNullOperator(string expression)
		{
			bool negate = HandleNegation(ref expression);
			expression = expression
			.Replace("IS NULL", "")
			.Replace("(", "")
			.Replace(")", "")
			.Trim();
			expression = GetUnescapedColumnName(expression);
			return negate ?
				dbo =>
				{
					object item = GetItemValue(expression, dbo);
					return item != null && !item.Equals(DBNull.Value);
				} :
				dbo =>
				{
					object item = GetItemValue(expression, dbo);
					return item == null || item.Equals(DBNull.Value);
				};
		}

		/// <summary>
		/// Splitting on every operator key must leave exactly a column and a value. "[Qty] &gt;= 5"
		/// gives the column "Qty" and the double 5.0, and the delegate compares each item's value
		/// against it.
		/// </summary>
		private Func<TObject, bool> TransformRelationalOperator(string expression)
		{
			var parts = expression.Split(_sequentialRelationalOperators.Keys.ToArray(), StringSplitOptions.RemoveEmptyEntries);
			if (parts.Length != 2)
			{
				throw new NotSupportedException($"Unknown arithmetic operation: [{expression}].");
			}
			string col = GetUnescapedColumnName(parts[0]);
			var val = GetCompareObjectValue(parts[1]);

			foreach (var op in _sequentialRelationalOperators)
			{
				if (expression.Contains(op.Key))
				{
					return dbo => op.Value(GetItemValue(col, dbo), val);
				}
			}

			throw new NotSupportedException($"Unknown arithmetic operation: [{expression}].");
		}

		private string GetUnescapedColumnName(string column)
		{
			return column.Replace(ColumnEscapePrefix, "").Replace(ColumnEscapeSuffix, "").Trim();
		}

		private string GetUnescapedValue(string value)
		{
			return value.Replace("'", "").Trim();
		}

		/// <summary>
		/// smaller picks the direction and sharp makes the comparison strict: ' &lt;= ' passes
		/// (true, false) and succeeds when CompareTo returns 0 or less. If either side is null or
		/// not IComparable, every relational operator gives false.
		/// </summary>
		private bool Compare(object a, object b, bool smaller, bool sharp)
		{
			if (!(a is IComparable) ||
				!(b is IComparable))
			{
				return false;
			}

			// Values of different runtime types are aligned first, falling back to their invariant
			// text, so CompareTo always gets matching types.
			AlignValues(ref a, ref b);
			int comparison = ((IComparable)a).CompareTo(b);

			if (smaller)
			{
				return sharp ?
					comparison < 0 :
					comparison <= 0;
			}

			return sharp ?
				comparison > 0 :
				comparison >= 0;
		}

		/// <summary>
		/// This is the static object.Equals after alignment, so a quoted "true" equals a bool true
		/// property, and a null property value never equals a parsed literal.
		/// </summary>
		private bool AreEqual(object a, object b)
		{
			AlignValues(ref a, ref b);
			return Equals(a, b);
		}

		/// <summary>
		/// Only the right-hand side is parsed: a DateTime or bool item facing quoted text has that
		/// text converted with the invariant culture or bool.TryParse. Any type mismatch left over
		/// falls back to strings; a text property "abc" against 5.0 is compared as "abc" with "5".
		/// </summary>
		private void AlignValues(ref object a, ref object b)
		{
			if (a is DateTime && b is string date &&
				DateTime.TryParse(date, CultureInfo.InvariantCulture, DateTimeStyles.None, out DateTime dateValue))
			{
				b = dateValue;
			}
			else if (a is bool && b is string flag && bool.TryParse(flag, out bool boolValue))
			{
				b = boolValue;
			}

			if (a != null && b != null && a.GetType() != b.GetType())
			{
				a = TransformToString(a);
				b = TransformToString(b);
			}
		}

		/// <summary>
		/// A value whose invariant text parses as a double becomes that double, so ints, decimals
		/// and numeric strings compare as numbers. For example, the int 7 and the string "007" both
		/// become 7.0. Null and non-numeric values pass through unchanged.
		/// </summary>
		private object TransformObjectValue(object value)
		{
			return double.TryParse(
				TransformToString(value), NumberStyles.Any,
				CultureInfo.InvariantCulture, out double dValue) ?
				dValue :
				value;
		}

		/// <summary>
		/// Applies the same conversion to literals from the expression, so "5" and an item value of
		/// 5 meet as doubles.
		/// </summary>
		private object TransformStringValue(string value)
		{
			return double.TryParse(
				value, NumberStyles.Any,
				CultureInfo.InvariantCulture, out double dValue) ?
				dValue :
				value;
		}

		private string GetItemStringValue(string propertyName, TObject source)
		{
			return TransformToString(GetItemValue(propertyName, source));
		}

		/// <summary>
		/// IFormattable values are written with the invariant culture, so decimals use '.' and
		/// match the invariant double parse; null stays null.
		/// </summary>
		private string TransformToString(object val)
		{
			return val is IFormattable formattable
				? formattable.ToString("", CultureInfo.InvariantCulture)
				: val?.ToString();
		}

		private object GetItemValue(string propertyName, TObject source)
		{
			return TransformObjectValue(GetPropertyValue(source, propertyName));
		}

		/// <summary>
		/// Looks up the cached public instance properties of TObject by exact name; an unknown name
		/// gives null instead of throwing.
		/// </summary>
		private object DefaultGetPropertyValue(TObject source, string propertyName)
		{
			return Properties.TryGetValue(propertyName, out var property)
				? property.GetValue(source)
				: null;
		}

		private object GetCompareObjectValue(string source)
		{
			return TransformStringValue(GetUnescapedValue(source));
		}

		/// <summary>
		/// Parentheses are removed and items are split on CollectionItemSeperator, so "('a', 'b')"
		/// yields "a" and "b"; numeric items become doubles.
		/// </summary>
		private IEnumerable<object> GetCollection(string expression)
		{
			return expression.Replace("(", "").Replace(")", "").Split(new[] { CollectionItemSeperator }, StringSplitOptions.RemoveEmptyEntries)
				.Select(p => GetCompareObjectValue(p.Trim()));
		}

		/// <summary>
		/// Only a leading or trailing '%' sets a flag, but every '%' is removed, so "a%b" matches
		/// only the text "ab".
		/// </summary>
		private static (bool, bool) HandleWildcards(ref string expression)
		{
			bool wildcardLeft = expression.StartsWith("%");
			bool wildcardRight = expression.EndsWith("%");
			expression = expression.Replace("%", "");
			return (wildcardLeft, wildcardRight);
		}
	}
}
