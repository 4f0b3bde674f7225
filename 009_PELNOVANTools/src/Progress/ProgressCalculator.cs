/*
 * Combines several weighted sub-steps into one overall progress. Each AddStep returns a
 * MemoryProgress that stores its own fraction; the Step sink behind it ignores the value and
 * triggers CalculateProgress. CalculateProgress then reports the weighted mean of all stored
 * fractions to the compound progress, and because MemoryProgress stores before forwarding, the new
 * fraction is already included.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using PELNOVAN.Tools.Extensions;

namespace PELNOVAN.Tools.Progress
{
    public class ProgressCalculator
        {
            private readonly List<(IMemoryProgress<double> progress, double weight)> _progresses;
            private readonly IProgress<double> _compoundProgress;

            public ProgressCalculator(IProgress<double> compoundProgress)
            {
                compoundProgress.Check4ArgumentNull();

                this._compoundProgress = compoundProgress;
                this._progresses = new List<(IMemoryProgress<double>progress, double weight)>();
            }

            public IProgress<double> AddStep(double weight)
            {
                var memoryProgress = new MemoryProgress<double>(new Step(this.CalculateProgress));

                this._progresses.Add((memoryProgress, weight));
                return memoryProgress;
            }

            private void CalculateProgress()
            {
                var sum = this._progresses.Sum(t => t.weight);
                // Example: weights 1 and 3 with fractions 1.0 and 0.5 give (1*1 + 0.5*3)/4 =
                // 0.625. Steps not yet reported count as 0, and if all weights are 0 the division
                // yields NaN.
                var result = this._progresses.Sum(t => t.progress.GetProgress() * t.weight) / sum;
                this._compoundProgress.Report(result);
            }

            private class Step : IProgress<double>
            {
                private readonly Action _action;

                public Step(Action action)
                {
                    this._action = action;
                }

                /// <summary>
                /// The value is ignored because the owning MemoryProgress has already stored it;
                /// this call only triggers recalculation.
                /// </summary>
                public void Report(double value)
                {
                    this._action.Invoke();
                }
            }
        }
}
