/*
 * Evaluates the filter expression against one row at a time by rewriting it for Evaluator<bool>.
 * Evaluate resets state and turns each row column that appears in the expression into a variable
 * Column0, Column1 and so on. It swaps the column names in the text for those variables and
 * rewrites LIKE, IN and IS [NOT] NULL terms into calls to DataSetOperatorFacade. LIKE and IN
 * literals are passed as variables Argument0, Argument1 and so on. An unsuccessful evaluation
 * counts as false.
 */
using System;
using System.Collections.Generic;
using System.Globalization;
using System.Linq;
using Nova.Evaluate.Expressions;

namespace Nova.WinForms.DataSet
{
	public class FilterEvaluator : DataSetExpressionEvaluator
	{
		/// <summary>
		/// Reused for every row; Reset clears it between calls.
		/// </summary>
		private readonly Evaluator<bool> _evaluator;

		/// <summary>
		/// Maps each column name found in the expression to its variable name for the current row.
		/// </summary>
		private readonly Dictionary<string, string> _columnVariableNames;

		/// <summary>
		/// Index of the next Argument variable; Reset sets it back to 0.
		/// </summary>
		private int _argumentVariableCounter;

		public FilterEvaluator()
		{
			_evaluator = new Evaluator<bool>();
			_evaluator.Imports.AddType(typeof(DataSetOperatorFacade));
			_evaluator.Options.ParseCulture = CultureInfo.InvariantCulture;
			_columnVariableNames = new Dictionary<string, string>();
		}

		/// <summary>
		/// The order matters. Column variables must be named before their values are added and
		/// before the text is rewritten. The LIKE and IN rewrite then works on text that already
		/// holds variable names instead of column names. The input is enumerated only once, through
		/// ToArray.
		/// </summary>
		public bool Evaluate(IEnumerable<(string, object)> rowValues)
		{
			Reset();
			var rowValuesArray = rowValues.ToArray();
			AddColumnVariables(rowValuesArray.Select(v => v.Item1));
			AddColumnVariableValues(rowValuesArray);
			string expression = GetReplacedExpression();
			_evaluator.Expression = ProcessExpression(expression);
			var evaluationResult = _evaluator.Evaluate();
			return evaluationResult.IsSuccessful && evaluationResult.Result;
		}

		/// <returns>The expression with all columns replaced by variables.</returns>
		private string GetReplacedExpression()
		{
			// Longer names go first, so a name contained in another, such as "Id" in "OrderId",
			// cannot split the longer one. Each name is replaced first in its bracketed form and
			// then bare.
			return _columnVariableNames.OrderByDescending(kvp => kvp.Key.Length).Aggregate(Expression, (current, columnName) =>
			current
				.Replace($"{ColumnEscapePrefix}{columnName.Key}{ColumnEscapeSuffix}", columnName.Value)
				.Replace(columnName.Key, columnName.Value));
		}

		/// <summary>
		/// Each term is rewritten inside its OR group of AND terms, and the pieces are rejoined
		/// with the same keywords, so only the terms themselves change.
		/// </summary>
		private string ProcessExpression(string expression)
		{
			var splitOnAnd = expression.Split(new[] { " OR " }, StringSplitOptions.RemoveEmptyEntries)
				.Select(orParts => orParts.Split(new[] { " AND " }, StringSplitOptions.RemoveEmptyEntries));
			return string.Join(" OR ", splitOnAnd.Select(andParts =>
				string.Join(" AND ", andParts.Select(ProcessInnerExpression))));
		}

		/// <summary>
		/// The checks are not exclusive, so a term could pass through more than one rewrite.
		/// Single-quoted literals left in a term, as in a plain "Column0 = 'x'", reach the
		/// evaluator in double quotes.
		/// </summary>
		private string ProcessInnerExpression(string expression)
		{
			if (expression.Contains(" LIKE "))
			{
				expression = TransformLikeOperator(expression);
			}
			if (expression.Contains(" IN "))
			{
				expression = TransformInOperator(expression);
			}
			if (expression.Contains(" IS NULL"))
			{
				expression = TransformIsNullOperator(expression);
			}
			if (expression.Contains(" IS NOT NULL"))
			{
				expression = ConditionalNegation(TransformIsNullOperator(expression.Replace(" IS NOT NULL", " IS NULL")), true);
			}

			return expression.Trim().Replace('\'', '\"');
		}

		/// <summary>
		/// The index counts only matching columns: for a row with columns A, B and C and an
		/// expression using A and C, the variables are Column0 and Column1. The test is a plain
		/// substring search, and a repeated name that appears in the expression makes
		/// Dictionary.Add throw.
		/// </summary>
		private void AddColumnVariables(IEnumerable<string> columnNames)
		{
			int columnIndex = 0;
			foreach (string columnName in columnNames)
			{
				if (Expression.Contains(columnName))
				{
					string variableName = GetColumnVariableName(columnIndex);
					_columnVariableNames.Add(columnName, variableName);
					++columnIndex;
				}
			}
		}

		/// <summary>
		/// Guids are passed as strings, and null values as DBNull.Value, which is what
		/// IsNullOperator tests for.
		/// </summary>
		private void AddColumnVariableValues(IEnumerable<(string, object)> rowValues)
		{
			foreach ((string columnName, object value) in rowValues)
			{
				if (_columnVariableNames.ContainsKey(columnName))
				{
					object variableValue = value is Guid guid ? guid.ToString() : value;
					_evaluator.Variables.Add(_columnVariableNames[columnName], variableValue ?? DBNull.Value);
				}
			}
		}

		/// <summary>
		/// Example: "Column0 NOT LIKE '%ab%'" becomes "NOT
		/// LikeOperator(Column0&lt;separator&gt;Argument0)", with Argument0 holding "'%ab%'"
		/// including its quotes, which the facade strips. The separator comes from the evaluator's
		/// parser options.
		/// </summary>
		private string TransformLikeOperator(string expression)
		{
			var split = expression.Split(new[] { " LIKE " }, StringSplitOptions.RemoveEmptyEntries);
			if (split.Length != 2)
			{
				throw new NotSupportedException($"Unknown LIKE expression: [{expression}].");
			}
			string source = split[0].Trim();
			var negate = HandleNegation(ref source);
			source = GetUnescapedColumn(source);
			string argument = split[1].Trim();
			argument = AddArgumentVariable(argument);
			string transformed = $"{nameof(DataSetOperatorFacade.LikeOperator)}({source}{_evaluator.ParserOptions.FunctionArgumentSeparator}{argument})";
			return ConditionalNegation(transformed, negate);
		}

		/// <summary>
		/// The argument is wrapped in parentheses if needed and stored as a single variable. The
		/// facade takes the collection first and the column second.
		/// </summary>
		private string TransformInOperator(string expression)
		{
			var split = expression.Split(new[] { " IN " }, StringSplitOptions.RemoveEmptyEntries);
			if (split.Length != 2)
			{
				throw new NotSupportedException($"Unknown IN expression: [{expression}].");
			}
			string source = split[0].Trim();
			var negate = HandleNegation(ref source);
			source = GetUnescapedColumn(source);
			string argument = split[1].Trim();
			argument = GetEscapedCollection(argument);
			argument = AddArgumentVariable(argument);
			string transformed = $"{nameof(DataSetOperatorFacade.CollectionContainsOperator)}({argument}{_evaluator.ParserOptions.FunctionArgumentSeparator}{source})";
			return ConditionalNegation(transformed, negate);
		}

		/// <summary>
		/// For example, "Column0 IS NULL" becomes "IsNullOperator(Column0)"; a term that starts
		/// with "NOT " is wrapped in a negation.
		/// </summary>
		private string TransformIsNullOperator(string expression)
		{
			bool negate = expression.Trim().StartsWith("NOT ");
			expression = expression
				.Replace("IS NULL", "")
				.Replace("(", "")
				.Replace(")", "")
				.Trim();
			expression = GetUnescapedColumn(expression);
			expression = $"{nameof(DataSetOperatorFacade.IsNullOperator)}({expression})";

			return ConditionalNegation(expression, negate);
		}

		/// <summary>
		/// Literals are stored as variables, so their text is not parsed as part of the expression;
		/// the names are unique within one evaluation.
		/// </summary>
		private string AddArgumentVariable(string argument)
		{
			string variableName = $"Argument{_argumentVariableCounter}";
			_argumentVariableCounter++;
			_evaluator.Variables.Add(variableName, argument);
			return variableName;
		}

		/// <summary>
		/// Clears per-row state and repeats the constructor's evaluator setup after
		/// _evaluator.Reset(). CollectionFilterEvaluator overrides this method.
		/// </summary>
		protected virtual void Reset()
		{
			_evaluator.Reset();
			_evaluator.Imports.AddType(typeof(DataSetOperatorFacade));
			_evaluator.Options.ParseCulture = CultureInfo.InvariantCulture;
			_columnVariableNames.Clear();
			_argumentVariableCounter = 0;
		}

		// Needs to be a type because of the Evaluator API :( 
		public class DataSetOperatorFacade
		{
			/// <summary>
			/// Case-insensitive, invariant comparison used by LikeOperator.
			/// </summary>
			private static StringComparison _stringComparison = StringComparison.InvariantCultureIgnoreCase;

			/// <summary>
			/// A non-string source, DBNull included, is compared with Equals against the raw
			/// argument text. An empty source or pattern gives false. Otherwise quotes are removed,
			/// and a '%' at either end chooses contains, ends-with or starts-with; without one, the
			/// whole text must be equal.
			/// </summary>
			public static bool LikeOperator(object source, string argument)
			{
				if (!(source is string sourceAsString))
				{
					return source.Equals(argument);
				}

				if (string.IsNullOrEmpty(sourceAsString) ||
					string.IsNullOrEmpty(argument))
				{
					return false;
				}

				argument = argument.Replace("'", "");
				bool wildcardLeft = argument.StartsWith("%");
				bool wildcardRight = argument.EndsWith("%");
				argument = argument.Replace("%", "");

				if (wildcardLeft)
				{
					return wildcardRight
						? sourceAsString.IndexOf(argument, _stringComparison) > -1
						: sourceAsString.EndsWith(argument, _stringComparison);
				}

				return wildcardRight
					? sourceAsString.StartsWith(argument, _stringComparison)
					: sourceAsString.Equals(argument, _stringComparison);
			}

			/// <summary>
			/// Items are split on commas with parentheses, quotes and surrounding spaces removed,
			/// then compared case-insensitively with the argument's ToString; for example, "('A',
			/// 'b')" contains "B".
			/// </summary>
			public static bool CollectionContainsOperator(string collection, object argument)
			{
				return collection
					.Replace("(", "").Replace(")", "").Replace("'", "")
					.Split(new[] { CollectionItemSeperator }, StringSplitOptions.RemoveEmptyEntries)
					.Select(p => p.Trim())
					.Contains(argument.ToString(), StringComparer.InvariantCultureIgnoreCase);
			}

			/// <summary>
			/// True only for DBNull.Value, which AddColumnVariableValues substitutes for null row
			/// values.
			/// </summary>
			public static bool IsNullOperator(object argument)
			{
				return argument == DBNull.Value;
			}
		}
	}
}
