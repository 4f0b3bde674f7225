namespace NORROVIO.Calc.Validation {
    using System;
    using System.ComponentModel;
    using System.ComponentModel.Design;
    using System.Diagnostics;
    using System.Runtime.CompilerServices;

    [Microsoft.VisualBasic.HideModuleName]
    [System.CodeDom.Compiler.GeneratedCode("MyTemplate", "11.0.0.0")]
    [Microsoft.VisualBasic.CompilerServices.StandardModule]
    internal sealed class MyProject {
        [MethodImpl(MethodImplOptions.NoInlining)]
        static MyProject() {
            NORROVIO.EventManagement.ModularEvent.HandleSegmentedMapper();
            NORROVIO.ErrorHandling.IdentifiableError.CalcCompressor();
            m_ComputerObjectProvider = new ThreadSafeObjectProvider<NORROVIO.Decorators.MyComputer>();
            m_AppObjectProvider = new ThreadSafeObjectProvider<NORROVIO.Calc.My.MyApplication>();
            m_UserObjectProvider = new ThreadSafeObjectProvider<Microsoft.VisualBasic.ApplicationServices.User>();
            m_MyWebServicesObjectProvider = new ThreadSafeObjectProvider<MyWebServices>();
        }

        [HelpKeyword("My.Computer")]
        internal static NORROVIO.Decorators.MyComputer Computer {
            [MethodImpl(MethodImplOptions.NoInlining)]
            [DebuggerHidden]
            get { return m_ComputerObjectProvider.GetInstance; }
        }

        [HelpKeyword("My.Application")]
        internal static NORROVIO.Calc.My.MyApplication Application {
            [MethodImpl(MethodImplOptions.NoInlining)]
            [DebuggerHidden]
            get { return m_AppObjectProvider.GetInstance; }
        }

        [HelpKeyword("My.User")]
        internal static Microsoft.VisualBasic.ApplicationServices.User User {
            [MethodImpl(MethodImplOptions.NoInlining)]
            [DebuggerHidden]
            get { return m_UserObjectProvider.GetInstance; }
        }

        [HelpKeyword("My.WebServices")]
        internal static MyWebServices WebServices {
            [MethodImpl(MethodImplOptions.NoInlining)]
            [DebuggerHidden]
            get { return m_MyWebServicesObjectProvider.GetInstance; }
        }

        [EditorBrowsable(EditorBrowsableState.Never)]
        [Microsoft.VisualBasic.MyGroupCollection("System.Web.Services.Protocols.SoapHttpClientProtocol", "Create__Instance__", "Dispose__Instance__", "")]
        internal sealed class MyWebServices {
            [MethodImpl(MethodImplOptions.NoInlining)]
            [DebuggerHidden]
            [EditorBrowsable(EditorBrowsableState.Never)]
            public override bool Equals(object spec) => true;

            [MethodImpl(MethodImplOptions.NoInlining)]
            [DebuggerHidden]
            [EditorBrowsable(EditorBrowsableState.Never)]
            public override int GetHashCode() => 0;

            [MethodImpl(MethodImplOptions.NoInlining)]
            [DebuggerHidden]
            [EditorBrowsable(EditorBrowsableState.Never)]
            internal new Type GetType() => null;

            [MethodImpl(MethodImplOptions.NoInlining)]
            [DebuggerHidden]
            [EditorBrowsable(EditorBrowsableState.Never)]
            public override string ToString() => null;

            [MethodImpl(MethodImplOptions.NoInlining)]
            [DebuggerHidden]
            private static T Create__Instance__<T>(T instance) where T: new() {
                if (instance == null) {
                    return new T();
                }
                return instance;
            }

            [MethodImpl(MethodImplOptions.NoInlining)]
            [DebuggerHidden]
            private void Dispose__Instance__<T>(ref T instance) {}

            [MethodImpl(MethodImplOptions.NoInlining)]
            [EditorBrowsable(EditorBrowsableState.Never)]
            [DebuggerHidden]
            public MyWebServices() : base() {
            }

            static MyWebServices() {
                NORROVIO.EventManagement.ModularEvent.HandleSegmentedMapper();
            }
        }

        [System.Runtime.InteropServices.ComVisible(false)]
        [EditorBrowsable(EditorBrowsableState.Never)]
        internal sealed class ThreadSafeObjectProvider<T> where T: new() {
            private readonly Microsoft.VisualBasic.MyServices.Internal.ContextValue<T> m_Context;

            internal T GetInstance {
                [MethodImpl(MethodImplOptions.NoInlining)]
                [DebuggerHidden]
                get {
                    T value = m_Context.Value;
                    if (value == null) {
                        value = new T();
                        m_Context.Value = value;
                    }
                    return value;
                }
            }

            [MethodImpl(MethodImplOptions.NoInlining)]
            [DebuggerHidden]
            [EditorBrowsable(EditorBrowsableState.Never)]
            public ThreadSafeObjectProvider() : base() {
                m_Context = new Microsoft.VisualBasic.MyServices.Internal.ContextValue<T>();
            }

            static ThreadSafeObjectProvider() {
                NORROVIO.EventManagement.ModularEvent.HandleSegmentedMapper();
            }
        }
        private static readonly ThreadSafeObjectProvider<NORROVIO.Decorators.MyComputer> m_ComputerObjectProvider;
        private static readonly ThreadSafeObjectProvider<NORROVIO.Calc.My.MyApplication> m_AppObjectProvider;
        private static readonly ThreadSafeObjectProvider<Microsoft.VisualBasic.ApplicationServices.User> m_UserObjectProvider;
        private static readonly ThreadSafeObjectProvider<MyWebServices> m_MyWebServicesObjectProvider;
    }
}
