using System;
using System.Linq;
using PELNOVAN.Tools.Collections.ChangeTrackingList;
using Xunit;

namespace NORROVIO.Tests.PELNOVANTools
{
    public class ChangeTrackingListTests
    {
        private sealed class Item : ICloneable
        {
            public Item(string name) => Name = name;
            public string Name { get; }
            public object Clone() => new Item(Name + "'");
        }

        private static string Log(ChangeTrackingList<Item> list) =>
            string.Join(" ", list.Changes.Select(c => (c.Action == ChangeAction.Added ? "+" : "-") + c.Item.Name));

        [Fact]
        public void RecordsAddsRemovesReplacesAndClear()
        {
            Item a = new("a"), b = new("b"), c = new("c");
            var list = new ChangeTrackingList<Item>(new[] { a });
            Assert.False(list.HasChanges);

            list.Add(b);
            list[0] = c;
            list.Remove(b);
            list.BeginInit();
            list.Add(a);
            list.EndInit();
            list.Clear();
            Assert.Equal("+b -a +c -b -c -a", Log(list));
            list.ClearChanges();
            Assert.False(list.HasChanges);
        }

        [Fact]
        public void CloneCopiesItemsAndHistoryKeepingSharedReferences()
        {
            Item a = new("a"), b = new("b");
            var list = new ChangeTrackingList<Item> { a, b, a };
            list.Remove(b);

            var clone = list.Clone();
            Assert.Equal(new[] { "a'", "a'" }, clone.Select(i => i.Name));
            Assert.Same(clone[0], clone[1]);
            Assert.Equal("+a' +b' +a' -b'", Log(clone));
            Assert.Same(clone[0], clone.Changes[0].Item);

            Assert.Throws<InvalidOperationException>(() => new ChangeTrackingList<object> { new object() }.Clone());
        }
    }
}
