/*
 * Combines path segments with Path.Combine and resolves the result to an absolute path, with
 * relative input taken against the current directory.
 */
using System.IO;
using PELNOVAN.Tools.Extensions;

namespace PELNOVAN.Tools.IO
{
    public static class Tools
    {
        public static string GetFullCombinedPath(params string[] paths)
        {
            paths.Check4ArgumentNull();

            return Path.GetFullPath(Path.Combine(paths));
        }
    }
}
