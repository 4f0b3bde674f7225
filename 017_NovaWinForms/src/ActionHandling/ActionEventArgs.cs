/*
 * Defines the event data for actions and a manager that runs them. TryExecuteAction first raises
 * an executing notification. It then calls Execute only when CanExecute returns true, and passes
 * any exception to the handler given to the constructor. Last, it raises a finished notification
 * that carries the outcome. Each notification goes to the caller's override if one is given, and
 * otherwise to a virtual hook. Reading the static Instance before it is assigned throws.
 */
using System;
using System.Windows.Forms;
using PELNOVAN.Tools.Extensions;

namespace Nova.WinForms.ActionHandling
{
	public class ActionEventArgs : EventArgs
	{
		public ActionEventArgs(IActionDefinition action, Control owner)
		{
			owner.Check4ArgumentNull(nameof(owner));
			action.Check4ArgumentNull(nameof(action));

			Action = action;
			Owner = owner;
		}

		public IActionDefinition Action { get; }
		public Control Owner { get; }
	}

	public class ActionExecutingEventArgs : ActionEventArgs
	{
		public ActionExecutingEventArgs(IActionDefinition action, Control owner)
			: base(action, owner) { }
	}

	public class ActionExecutionManager
	{
		private readonly Action<Exception> _exceptionHandler;
		private static ActionExecutionManager _instance;

		public ActionExecutionManager(Action<Exception> exceptionHandler)
		{
			_exceptionHandler = exceptionHandler;
		}

		public static ActionExecutionManager Instance
		{
			// Reading the property before any assignment throws ArgumentNullException. Assigning
			// null makes later reads throw again.
			get => _instance ?? throw new ArgumentNullException(nameof(_instance), "No ActionExecutionManager set.");
			set => _instance = value;
		}

		public void TryExecuteAction(
			IActionDefinition actionDefinition,
			Control owner,
			Action<ActionExecutingEventArgs> onActionExecutingOverride = null,
			Action<ActionFinishedEventArgs> onActionExecutedOverride = null)
		{
			actionDefinition.Check4ArgumentNull(nameof(actionDefinition));

			// This fires before CanExecute is checked, so it fires even when the action is then
			// skipped.
			RaiseOverrideOrDefaultAction(onActionExecutingOverride, OnActionExecuting, new ActionExecutingEventArgs(actionDefinition, owner));

			// The result stays FailedCanExecute when CanExecute returns false, because Execute is
			// never reached.
			var actionExecutionResult = ActionExecutionResult.FailedCanExecute;

			if (actionDefinition.CanExecute())
			{
				try
				{
					Cursor.Current = Cursors.WaitCursor;
					actionDefinition.Execute();
					actionExecutionResult = ActionExecutionResult.Success;
				}
				catch (Exception exception)
				{
					// The exception goes to the handler and is not rethrown, so the finished
					// notification below still fires.
					_exceptionHandler(exception);
					actionExecutionResult = ActionExecutionResult.FailedException;
				}
			}

			var eventArgs = new ActionFinishedEventArgs(actionDefinition, owner, actionExecutionResult);

			RaiseOverrideOrDefaultAction(onActionExecutedOverride, OnActionExecuted, eventArgs);
		}

		/// <summary>
		/// A given override replaces the virtual hook instead of running beside it, so exactly one
		/// of the two is called.
		/// </summary>
		private void RaiseOverrideOrDefaultAction<TEventArgs>(Action<TEventArgs> overrideAction, Action<TEventArgs> defaultAction, TEventArgs eventArgs)
		{
			if (overrideAction != null)
			{
				overrideAction(eventArgs);
			}
			else
			{
				defaultAction(eventArgs);
			}
		}

		/// <summary>
		/// These hooks are empty by default. A subclass overrides them to react whenever a call
		/// passes no override.
		/// </summary>
		protected virtual void OnActionExecuting(ActionExecutingEventArgs e) { }
		protected virtual void OnActionExecuted(ActionFinishedEventArgs e) { }
	}

	public class ActionFinishedEventArgs : ActionEventArgs
	{
		public ActionFinishedEventArgs(IActionDefinition action, Control owner, ActionExecutionResult result, Exception exception = null)
			: base(action, owner)
		{
			Result = result;
			Exception = exception;
		}

		public ActionExecutionResult Result { get; }
		public Exception Exception { get; }
	}

	public class CanExecuteChangedEventArgs : EventArgs
	{
		/// <summary>
		/// Lets a plain string, such as a caller's name, be passed wherever these args are
		/// expected.
		/// </summary>
		public static implicit operator CanExecuteChangedEventArgs(string callerName) => new CanExecuteChangedEventArgs(callerName);

		public CanExecuteChangedEventArgs(string callerName)
		{
			callerName.Check4ArgumentNull(nameof(callerName));

			CallerName = callerName;
		}

		public string CallerName { get; }
	}

	/// <summary>
	/// The outcome that TryExecuteAction reports through ActionFinishedEventArgs.Result.
	/// </summary>
	public enum ActionExecutionResult
	{
		Success,
		FailedCanExecute,
		FailedException
	}
}
