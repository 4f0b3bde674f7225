/*
 * Progress reporter that can also be asked for its current progress value.
 */
using System;

namespace PELNOVAN.Tools.Progress
{
	public interface IMemoryProgress<T> : IProgress<T>
	{
		T GetProgress();
	}
}
