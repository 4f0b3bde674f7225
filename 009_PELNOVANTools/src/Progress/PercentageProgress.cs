/*
 * Converts a fraction into an integer percentage by multiplying by 100 and truncating toward zero,
 * so 0.256 becomes 25.
 */
using System;
using PELNOVAN.Tools.Extensions;

namespace PELNOVAN.Tools.Progress
{
    public class PercentageProgress : IProgress<double>
    {
        private readonly IProgress<int> _progress;

        public PercentageProgress(IProgress<int> progress)
        {
            progress.Check4ArgumentNull();

            this._progress = progress;
        }

        public void Report(double value)
        {
            this._progress.Report((int)(value * 100));
        }
    }
}
