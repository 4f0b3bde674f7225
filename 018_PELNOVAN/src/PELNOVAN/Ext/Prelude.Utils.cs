/*
 * Disposables that run an action, or dispose each non-null item in order, on Dispose.
 */
using System.Runtime.CompilerServices;

namespace PELNOVAN.Ext;

sealed class Finalizer(Action action) : IDisposable
{
	public void Dispose() => action();
}

sealed class MultipleDisposable(IDisposable?[] disposables) : IDisposable
{
	public void Dispose()
	{
		foreach (var d in disposables)
			d?.Dispose();
	}
}
