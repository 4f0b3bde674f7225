/*
 * Drops reports that arrive less than MaxUpdateRate milliseconds after the last forwarded one,
 * measured with DateTime.Now. The first report always passes because LastUpdate starts at
 * DateTime.MinValue, and the struct variant clears the timestamp for its final value so a closing
 * report is never swallowed.
 */
using System;

namespace PELNOVAN.Tools.Progress
{
    public class ThrottledProgress<T> : IProgress<T>
    {
        public ThrottledProgress(IProgress<T> progress, int maxUpdateRate)
        {
            this.Progress = progress;
            this.MaxUpdateRate = maxUpdateRate;
        }

        protected IProgress<T> Progress { get; }
        protected int MaxUpdateRate { get; }
        protected DateTime LastUpdate { get; set; }

        public virtual void Report(T value)
        {
            // Example: with a rate of 100, reports at 0 ms and 120 ms pass while one at 60 ms is
            // dropped; a rate of 0 or less lets everything through.
            if ((DateTime.Now - this.LastUpdate).TotalMilliseconds < this.MaxUpdateRate) return;
            this.LastUpdate = DateTime.Now;
            this.Progress.Report(value);
        }
    }

    public class ThrottledProgressStruct<T> : ThrottledProgress<T>
        where T : struct
    {
        private readonly T? _finalValue;

        public ThrottledProgressStruct(IProgress<T> progress, int maxUpdateRate, T? finalValue = default)
            : base(progress, maxUpdateRate)
        {
            this._finalValue = finalValue;
        }

        public override void Report(T value)
        {
            // When the final value is null, this comparison is always false and no report is
            // forced through.
            if (new T?(value).Equals(this._finalValue)) this.LastUpdate = DateTime.MinValue;
            base.Report(value);
        }
    }
}
