/*
 * Converts sort descriptions to sort text and parses that text back. Descriptions become text such
 * as "Name DESC, Id ASC". ParseExpression yields one (column, ascending) pair for each
 * comma-separated part, with brackets removed.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Linq;

namespace Nova.WinForms.DataSet
{
	public class SortEvaluator : DataSetExpressionEvaluator
	{
		/// <summary>
		/// Parts are joined with ", ", so an empty collection gives "".
		/// </summary>
		public static string GetSortExpression(ListSortDescriptionCollection sortDescriptions)
		{
			var parts = sortDescriptions
				.OfType<ListSortDescription>()
				.Select(GetSortExpression);
			return string.Join(", ", parts);
		}

		public static string GetSortExpression(ListSortDescription listSortDescription)
		{
			string expression = listSortDescription.PropertyDescriptor.Name;
			return listSortDescription.SortDirection == ListSortDirection.Descending ?
				expression + " DESC" :
				expression + " ASC";
		}

		/// <summary>
		/// Only a trailing " DESC" or " ASC" counts, and the match is case-sensitive. A part with
		/// neither suffix is ascending, so "[Name]" gives true.
		/// </summary>
		private static bool HandleIsAscending(ref string expression)
		{
			expression = expression.Trim();
			if (expression.EndsWith(" DESC"))
			{
				expression = expression.Substring(0, expression.Length - " DESC".Length).Trim();
				return false;
			}
			if (expression.EndsWith(" ASC"))
			{
				expression = expression.Substring(0, expression.Length - " ASC".Length).Trim();
			}
			return true;
		}

		/// <summary>
		/// Each comma-separated part is parsed only when the sequence is enumerated.
		/// </summary>
		protected IEnumerable<(string, bool)> ParseExpression(string expression)
		{
			foreach (string part in expression.Split(new[] { ',' }, StringSplitOptions.RemoveEmptyEntries))
			{
				yield return GetSortLogic(part);
			}
		}

		private (string, bool) GetSortLogic(string expression)
		{
			bool ascending = HandleIsAscending(ref expression);
			expression = expression.Replace(ColumnEscapePrefix, "").Replace(ColumnEscapeSuffix, "").Trim();

			return (expression, ascending);
		}
	}
}
