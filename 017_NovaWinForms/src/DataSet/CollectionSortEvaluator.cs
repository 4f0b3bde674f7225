/*
 * Sorts an in-memory sequence of TObject by a sort expression such as "[Name] DESC, Id". The base
 * class parses the expression into (property, ascending) pairs. Sort chains them, with OrderBy for
 * the first key and ThenBy for the rest, reading each key through GetPropertyValue.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Reflection;
using PELNOVAN.Tools.Extensions;

namespace Nova.WinForms.DataSet
{
	public class CollectionSortEvaluator<TObject> : SortEvaluator
	{
		private Func<TObject, string, object> _getPropertyValue;

		public CollectionSortEvaluator()
		{
			// The lambda reads Properties only when it is called, so assigning PropertiesLazy
			// afterwards is still in time. Names missing from the cache fall back to a lookup on
			// the item's runtime type.
			GetPropertyValue = (TObject obj, string prop) =>
				ReflectPropertyValue(obj, prop, Properties);
			PropertiesLazy = new Lazy<Dictionary<string, PropertyInfo>>(GetProperties<TObject>);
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

		/// <summary>
		/// A null or empty Expression throws at once; otherwise the keys are read only when the
		/// result is enumerated.
		/// </summary>
		public IOrderedEnumerable<TObject> Sort(IEnumerable<TObject> source)
		{
			if (string.IsNullOrEmpty(Expression))
			{
				throw new InvalidOperationException("No Expression is set.");
			}

			var parts = ParseExpression(Expression).ToArray();
			IOrderedEnumerable<TObject> output = null;
			for (var i = 0; i < parts.Length; i++)
			{
				var part = parts[i];
				if (i == 0)
				{
					output = part.Item2
						? source.OrderBy(tObject => GetPropertyValue(tObject, part.Item1))
						: source.OrderByDescending(tObject => GetPropertyValue(tObject, part.Item1));
				}
				else
				{
					output = part.Item2
						? output.ThenBy(tObject => GetPropertyValue(tObject, part.Item1))
						: output.ThenByDescending(tObject => GetPropertyValue(tObject, part.Item1));
				}
			}

			return output;
		}
	}
}
