using System;
using System.Collections.Generic;
using System.Linq;
using PELNOVAN.Ext;
using Xunit;
using static PELNOVAN.Ext.Prelude;

namespace NORROVIO.Tests.PELNOVAN
{
    public class OptionResultOutcomeTests
    {
        [Fact]
        public void OptionMapsFiltersAndUnwraps()
        {
            Assert.Equal(3, Some(2).Filter(x => x > 1).Map(x => x + 1).Unwrap());
            Assert.Equal("None", Some(1).Filter(x => x > 1).ToString());
            Assert.Equal(7, NoneOf<int>().UnwrapOr(7));
            var dict = new Dictionary<string, int> { ["a"] = 1 };
            Assert.Equal("Some(1)", dict.Get("a").ToString());
            Assert.True(dict.Get("b").IsNone());
            Assert.True(dict.Get(null!).IsNone());
        }

        [Fact]
        public void OptionNoneRefusesUnwrap()
        {
            Assert.Throws<InvalidOperationException>(() => NoneOf<int>().Unwrap());
            var ex = Assert.Throws<InvalidOperationException>(() => NoneOf<int>().Expect("motor"));
            Assert.Equal("expectation violated: motor", ex.Message);
        }

        [Fact]
        public void ResultChainsAndStopsAtTheFirstErr()
        {
            Result<int, string> Check(int x) => x > 5 ? Err<int, string>("too big") : Ok<int, string>(x);
            Assert.Equal("Ok(4)", Ok<int, string>(2).Map(x => x * 2).AndThen(Check).ToString());
            Assert.Equal("Err(too big)", Ok<int, string>(3).Map(x => x * 2).AndThen(Check).ToString());
            Assert.Equal(-1, Err<int, string>("x").Map(x => x * 2).UnwrapOr(-1));
        }

        [Fact]
        public void ResultErrorPaths()
        {
            var caught = Result.Catch(() => int.Parse("x"));
            Assert.True(caught.TryErr(out var fe));
            Assert.Same(fe, Assert.Throws<FormatException>(() => caught.Unwrap()));

            var plain = Assert.Throws<InvalidOperationException>(() => Err<int, string>("lost").Unwrap());
            Assert.Equal("lost", plain.Data["ErrValue"]);

            var error = new StringError("no motor", None);
            var ex = Assert.Throws<InvalidOperationException>(() => Err<int, Error>(error).Expect("loading"));
            Assert.Equal("expectation violated: loading: no motor", ex.Message);
        }

        [Fact]
        public void DuplicateKeysBecomeErrors()
        {
            var keys = new[] { 1, 2, 1, 1 };
            Assert.True(keys.ToDictionaryResult(k => k).TryErr(out var err));
            Assert.Equal(new DuplicateKeyError<int, int>(1, 1, "keys"), err);

            var (dict, errs) = keys.ToDictionaryOutcome(k => k);
            Assert.Equal(2, dict.Count);
            Assert.Equal(2, errs.Count);
        }

        [Fact]
        public void DefaultAccumulatorTakesWhatIsAdded()
        {
            var items = new Accumulator<int>[1];
            items[0].Add(5);
            Assert.Equal(new[] { 5 }, items[0].Take());
            Assert.Empty(default(Accumulator<int>).Take());
        }

        [Fact]
        public void OutcomeCollectsErrorsOfAllSteps()
        {
            var outcome = Fail(1, new[] { "a" }).AndThen(x => Fail(x + 1, new[] { "b", "c" }));
            Assert.Equal("Fail(2, [a, b, c])", outcome.ToString());
            Assert.True(Fail(1, new string[0]).IsOk());

            var parts = new[] { Ok<int, string>(1), Err<int, string>("x"), Ok<int, string>(2) }.PartitionResults();
            Assert.Equal(new[] { 1, 2 }, parts.Ok());
            Assert.Equal(new[] { "x" }, parts.Errs());
        }
    }

    public class ErrorTests
    {
        [Fact]
        public void ContextErrorsCompareByValueAndPrintTheirPairs()
        {
            Error cause = new StringError("boom", None);
            Error a = new ContextError<int, string, int>(cause, "a", 1, "b", "x", "c", 2);
            Error same = new ContextError<int, string, int>(new StringError("boom", None), "a", 1, "b", "x", "c", 2);
            Assert.True(a == same);
            Assert.Equal(a.GetHashCode(), same.GetHashCode());
            Assert.NotEqual(a, new ContextError<int, string, int>(cause, "a", 1, "b", "y", "c", 2));
            Assert.NotEqual(a, new ContextError<long, string, int>(cause, "a", 1, "b", "x", "c", 2));
            Assert.NotEqual(a, cause.Context(1, "x", 2, 3));
            Assert.Equal("context: a=1; b=x; c=2;" + Environment.NewLine + "for: boom", a.ToString());
            Assert.Equal(new[] { cause }, a.EnumerateCauses());

            var copy = a.Copy();
            Assert.NotSame(a, copy);
            Assert.Equal(a, copy);
            Assert.Equal(cause, cause.Copy());
        }

        [Fact]
        public void StringErrorPrintsItsCauseChain()
        {
            var e = new StringError("outer", Some<Error>(new HttpError("api/x", System.Net.HttpStatusCode.NotFound, None)));
            Assert.Equal("outer" + Environment.NewLine + "caused by: HTTP Error NotFound accessing 'api/x'", e.ToString());
        }
    }

    public class GlobalReportingTests
    {
        [Fact]
        public void ReportGoesToScopeThenHookElseThrows()
        {
            var keys = new[] { 1, 1 };
            var collected = GlobalReporting.Collect(() => keys.ToDictionaryOutcome(k => k).Report("duplicates")).Errs();
            var handled = Assert.IsType<HandledErrorException>(Assert.Single(collected));
            Assert.Equal("duplicates" + Environment.NewLine + " - keys contained duplicate element '1' with key '1'", handled.Message);

            var seen = new List<HandledException>();
            using (GlobalReporting.Register(seen.Add))
                GlobalReporting.Report(new StringError("hooked", None));
            Assert.Equal("hooked", Assert.Single(seen).Message);

            var thrown = Assert.Throws<HandledErrorException>(() => GlobalReporting.Report(new StringError("loose", None)));
            Assert.Equal("loose", thrown.Message);
        }

        [Fact]
        public void NestedCollectLeavesTheOuterScopeCollecting()
        {
            var outer = GlobalReporting.Collect(() =>
            {
                var inner = GlobalReporting.Collect(() => GlobalReporting.Report(new StringError("inner", None)));
                Assert.Equal("inner", Assert.Single(inner).Message);
                GlobalReporting.Report(new StringError("outer", None));
            });
            Assert.Equal("outer", Assert.Single(outer).Message);
        }
    }
}
