/*
 * Filters progress reports by comparing the last forwarded value with the new one; without a
 * comparer every report passes.
 */
using System;

namespace PELNOVAN.Tools.Progress
{
    public class ConditionalProgress<T> : MemoryProgress<T>
    {
        private readonly Func<T, T, bool> _compareFunction;

        public ConditionalProgress(IProgress<T> progress, Func<T, T, bool> compareFunction = null)
            : base(progress) => this._compareFunction = compareFunction ?? ((currentValue, newValue) => true);

        public override void Report(T value)
        {
            // Rejected values are not saved, so each new value is compared with the last forwarded
            // one; before any report that is default(T), e.g. 0.
            if (this._compareFunction.Invoke(this.GetProgress(), value)) base.Report(value);
        }
    }

    public static class ConditionalProgress
    {
        /// <summary>
        /// Passes only rises of at least the tolerance; the 0.999999999 factor lets a step of
        /// exactly the tolerance survive float error, e.g. 0.50 to 0.51 at 0.01 passes.
        /// </summary>
        public static Func<double, double, bool> GetDoubleComparer(double tolerance = 0) =>
            (currentValue, newValue) => newValue - currentValue >= tolerance * 0.999999999;
    }
}
