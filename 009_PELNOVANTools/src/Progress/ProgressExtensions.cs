/*
 * Provides fluent factory methods that wrap an IProgress in this namespace's adapters: tick
 * counting, integer-percentage conversion, conditional filtering and throttling, plus a shortcut
 * that reports completion.
 */
using System;

namespace PELNOVAN.Tools.Progress
{
    public static class ProgressExtensions
    {
        public static ITickedProgress AsTicked(this IProgress<double> progress, int totalTicks) =>
            new TickedProgress(totalTicks, progress);

        public static IProgress<double> AsFactorProgress(this IProgress<int> progress)
        {
            return new PercentageProgress(progress);
        }

        public static IProgress<double> AsConditionalProgress(this IProgress<double> progress, Func<double, double, bool> compareFunction = null)
        {
            return new ConditionalProgress<double>(progress, compareFunction);
        }

        public static ThrottledProgress<T> AsThrottled<T>(this IProgress<T> progress, int maxUpdateRate) =>
            new(progress, maxUpdateRate);

        /// <summary>
        /// For IProgress&lt;double&gt; receivers, overload resolution prefers this non-generic
        /// overload. It passes 1 as the final value, so a report of exactly 1.0 always gets through
        /// the throttle.
        /// </summary>
        public static ThrottledProgressStruct<double> AsThrottled(this IProgress<double> progress, int maxUpdateRate) =>
            new( progress, maxUpdateRate, 1);

        /// <summary>
        /// Reports 1.0, the final value of the double throttle, so completion is not dropped.
        /// </summary>
        public static void Complete(this IProgress<double> progress)
        {
            progress.Report(1.0);
        }
    }
}
