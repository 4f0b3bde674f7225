using System;
using System.Windows.Forms;
using Nova.WinForms.ActionHandling;
using Nova.WinForms.Extensions;
using Xunit;

namespace NORROVIO.Tests.NovaWinForms
{
    public class ActionExecutionManagerTests
    {
        [Fact]
        public void ControlRunsItsActionThroughTheManagerAndTheHandlerGetsItsException()
        {
            Exception handled = null;
            ActionExecutionManager.Instance = new ActionExecutionManager(e => handled = e);
            var ran = false;
            using var control = new Control();

            control.TryExecuteAction("Run", () => ran = true);
            Assert.True(ran);
            Assert.Null(handled);

            var failure = new InvalidOperationException("kaputt");
            control.TryExecuteAction("Fail", () => throw failure);
            Assert.Same(failure, handled);
        }

        [Fact]
        public void TheFinishedNotificationTellsTheOutcome()
        {
            var manager = new ActionExecutionManager(_ => { });
            var executed = false;
            ActionExecutionResult? result = null;
            using var control = new Control();

            manager.TryExecuteAction(new ActionDefinition("No", () => executed = true, () => false), control, null, e => result = e.Result);
            Assert.False(executed);
            Assert.Equal(ActionExecutionResult.FailedCanExecute, result);

            manager.TryExecuteAction(new ActionDefinition("Throws", () => throw new Exception(), () => true), control, null, e => result = e.Result);
            Assert.Equal(ActionExecutionResult.FailedException, result);
        }

        [Fact]
        public void WithoutAManagerTheControlCannotRunAnAction()
        {
            ActionExecutionManager.Instance = null;
            using var control = new Control();

            Assert.Throws<ArgumentNullException>(() => control.TryExecuteAction("Run", () => { }));
        }
    }
}
