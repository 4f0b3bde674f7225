/*
 * Defines the empty abstract base class that every GlobalDelegate args type must derive from.
 */
namespace PELNOVAN.Tools.GlobalDelegate
{
    public abstract class GlobalDelegateArgs
    {
    }
}
