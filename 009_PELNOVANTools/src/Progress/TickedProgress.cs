/*
 * Turns a fixed number of discrete ticks into a fraction from 0 to 1; each Tick reports
 * CurrentTicks / TotalTicks, so 3 of 4 ticks reports 0.75. With zero total ticks, 1 is reported at
 * once in the constructor, and any Tick beyond the total throws.
 */
using System;
using PELNOVAN.Tools.Extensions;

namespace PELNOVAN.Tools.Progress
{
    public class TickedProgress : ITickedProgress
    {
        private readonly IProgress<double> _progress;

        public TickedProgress(int totalTicks, IProgress<double> progress)
        {
            progress.Check4ArgumentNull();
            if (totalTicks < 0) throw new ArgumentException("totalTicks cannot be < 0");
            if (totalTicks == 0) progress.Report(1);
            this.TotalTicks = totalTicks;
            this.CurrentTicks = 0;
            this._progress = progress;
        }

        public int TotalTicks { get; }
        public int CurrentTicks { get; private set; }

        public void Tick()
        {
            // With TotalTicks 0 this throws on the very first Tick.
            if (this.CurrentTicks >= this.TotalTicks)
                throw new InvalidOperationException("Maximum number of ticks reached");
            this.CurrentTicks++;
            // The double cast avoids integer division, which would report 0 until the last tick.
            this._progress.Report((double)this.CurrentTicks / this.TotalTicks);
        }
    }
}
