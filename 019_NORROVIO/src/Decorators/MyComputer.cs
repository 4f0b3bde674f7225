namespace NORROVIO.Decorators {
    using System.ComponentModel;
    using System.Runtime.CompilerServices;

    [System.CodeDom.Compiler.GeneratedCode("MyTemplate", "11.0.0.0")]
    [EditorBrowsable(EditorBrowsableState.Never)]
    internal class MyComputer : Microsoft.VisualBasic.Devices.Computer {
        [MethodImpl(MethodImplOptions.NoInlining)]
        [EditorBrowsable(EditorBrowsableState.Never)]
        [System.Diagnostics.DebuggerHidden]
        public MyComputer() : base() {
        }

        static MyComputer() {
            NORROVIO.EventManagement.ModularEvent.HandleSegmentedMapper();
        }
    }
}
