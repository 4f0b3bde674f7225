using System;
using System.Collections.Generic;
using PELNOVAN.Tools.GlobalDelegate;
using Xunit;

namespace NORROVIO.Tests.PELNOVANTools
{
    public class GlobalDelegateTests
    {
        public class BaseArgs : GlobalDelegateArgs { public int N; }
        public class DerivedArgs : BaseArgs { }

        [Fact]
        public void ListenersOfBaseArgsHearDerivedEventsAndCanUnregister()
        {
            var hub = GlobalDelegate.Instance;
            var heard = new List<string>();
            Action<BaseArgs> onBase = a => heard.Add("base" + a.N);
            Action<DerivedArgs> onDerived = a => heard.Add("derived" + a.N);
            hub.Register(onBase, a => a.N > 0);
            Assert.True(hub.TryRegister(onDerived));
            Assert.Equal(2, hub.GetRegisteredListenersCount<DerivedArgs>());
            Assert.Equal(1, hub.GetRegisteredListenersCount<DerivedArgs>(false));

            hub.Execute(new DerivedArgs { N = 1 });
            hub.Execute(new BaseArgs { N = 2 });
            hub.Execute(new DerivedArgs { N = 0 });
            heard.Sort();
            Assert.Equal(new[] { "base1", "base2", "derived0", "derived1" }, heard);

            hub.Unregister(onBase);
            Assert.Equal(0, hub.GetRegisteredListenersCount<BaseArgs>());
            Assert.False(hub.TryUnregister(onBase));
            hub.Clear<DerivedArgs>();
            hub.Execute(new DerivedArgs { N = 3 });
            Assert.Equal(4, heard.Count);
            Assert.Throws<ArgumentNullException>(() => hub.Execute<BaseArgs>(null!));
        }
    }
}
