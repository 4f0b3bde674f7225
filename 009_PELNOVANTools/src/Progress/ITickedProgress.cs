/*
 * Progress counted in ticks: a total, a current count, and a call to advance it.
 */
namespace PELNOVAN.Tools.Progress
{
	public interface ITickedProgress
	{
		int TotalTicks { get; }
		int CurrentTicks { get; }
		void Tick();
	}
}
