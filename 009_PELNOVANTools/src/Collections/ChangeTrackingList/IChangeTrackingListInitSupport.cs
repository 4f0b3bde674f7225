/*
 * Pair of calls bracketing initialization, BeginInit first, then EndInit.
 */
namespace PELNOVAN.Tools.Collections.ChangeTrackingList
{
	public interface IChangeTrackingListInitSupport
	{
		void BeginInit();
		void EndInit();
	}
}
