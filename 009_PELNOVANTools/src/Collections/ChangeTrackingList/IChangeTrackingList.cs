using System.Collections.Generic;
using System.Collections.Specialized;

namespace PELNOVAN.Tools.Collections.ChangeTrackingList
{
	/// <summary>
	/// A list that records the items added to and removed from it until the changes are cleared.
	/// </summary>
	public interface IChangeTrackingList<T> : IList<T>, INotifyCollectionChanged, IChangeTrackingListInitSupport
	{
		bool HasChanges { get; }
		IReadOnlyList<Change<T>> Changes { get; }
		void ClearChanges();
	}
}
