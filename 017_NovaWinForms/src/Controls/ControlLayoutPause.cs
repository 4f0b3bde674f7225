using System;
using System.Windows.Forms;
using PELNOVAN.Tools.Extensions;

namespace Nova.WinForms.Controls
{
	/// <summary>
	/// This class us used to temporarily pause the display layouting of controls.<br/>
	/// While this class is active, the control will not redraw itself.<br/>
	/// It is recommended to use this class with a using statement.
	/// </summary>
	public class ControlLayoutPause : IDisposable
	{
		/// <summary>
		/// LockWindowUpdate lets only one window be locked at a time in the whole system.
		/// </summary>
		[System.Runtime.InteropServices.DllImport("user32.dll", EntryPoint = "LockWindowUpdate")]
		private static extern bool LockWindowUpdate(IntPtr handle);

		/// <summary>
		/// Truthy, if a ControlLayoutPause class has locked the control.
		/// </summary>
		public static bool IsPauseActive { get; private set; }

		/// <summary>
		/// Starts the process to temporarily stop the layouting.
		/// </summary>
		/// <param name="control">The control, whose repaint is to be paused.</param>
		/// <returns>The instance handling the temporary layout suppression.</returns>
		public static ControlLayoutPause Start(Control control)
		{
			control.Check4ArgumentNull(nameof(control));
			// Returns null when locking fails, e.g. another window is already locked; a using
			// statement accepts null.
			return LockWindowUpdate(control.Handle)
				? new ControlLayoutPause()
				: null;
		}

		/// <summary>
		/// The private Constructor makes sure that the only way to activate the ControlLayoutPause is via the <see cref="Start"/> method.
		/// </summary>
		private ControlLayoutPause()
		{
			// Static flag: it is shared by all instances, not tied to one control.
			IsPauseActive = true;
		}

		/// <summary>
		/// Enables the repainting of the control.
		/// </summary>
		public void Dispose()
		{
			// Passing zero unlocks whichever window is locked, not necessarily this control.
			LockWindowUpdate(IntPtr.Zero);
			IsPauseActive = false;
		}
	}
}
