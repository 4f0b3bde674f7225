/*
 * Kinds of entry a change-tracking list records for each item.
 */
namespace PELNOVAN.Tools.Collections.ChangeTrackingList
{
	public enum ChangeAction
	{
		Added,
		Removed
	}
}
