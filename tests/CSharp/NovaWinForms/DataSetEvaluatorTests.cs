using System;
using System.Linq;
using Nova.WinForms.DataSet;
using Xunit;

namespace NORROVIO.Tests.NovaWinForms
{
    public class DataSetEvaluatorTests
    {
        public class Item
        {
            public string Name { get; set; }
            public double Power { get; set; }
            public int Group { get; set; }
            public DateTime Built { get; set; }
        }

        private static readonly Item[] Items =
        {
            new Item { Name = "Getriebe A", Power = 1.5, Group = 2, Built = new DateTime(2023, 5, 1) },
            new Item { Name = "Motor B", Power = 3, Group = 1, Built = new DateTime(2024, 2, 1) },
            new Item { Name = "Motor C", Power = 0.75, Group = 2, Built = new DateTime(2024, 7, 1) },
            new Item { Name = null, Power = 2, Group = 1, Built = new DateTime(2022, 1, 1) },
        };

        [Theory]
        [InlineData("[Name] LIKE 'motor%' AND [Power] >= 1", "Motor B")]
        [InlineData("[Name] LIKE '%a' OR [Power] < 1", "Getriebe A|Motor C")]
        [InlineData("[Group] IN (2, 3) AND [Name] NOT LIKE '%C'", "Getriebe A")]
        [InlineData("[Name] IS NULL", "")]
        [InlineData("[Name] NOT IS NULL AND [Power] <> 3", "Getriebe A|Motor C")]
        [InlineData("[Name] IS NOT NULL AND [Power] < 2", "Getriebe A|Motor C")]
        [InlineData("[Built] >= '2024-01-01'", "Motor B|Motor C")]
        [InlineData("[Built] = '2023-05-01'", "Getriebe A")]
        [InlineData("", "Getriebe A|Motor B|Motor C|")]
        public void CollectionFilterKeepsTheMatchingItems(string expression, string expected)
        {
            var filter = new CollectionFilterEvaluator<Item> { Expression = expression };

            Assert.Equal(expected, string.Join("|", filter.Filter(Items).Select(i => i.Name)));
        }

        [Fact]
        public void CollectionFilterRejectsAChainedComparison()
        {
            var filter = new CollectionFilterEvaluator<Item>();

            Assert.Throws<NotSupportedException>(() => filter.Expression = "[Power] > 1 < 3");
        }

        [Fact]
        public void CollectionSortOrdersByEveryKeyInTurn()
        {
            var sort = new CollectionSortEvaluator<Item> { Expression = "[Group], [Power] DESC" };

            Assert.Equal(new double[] { 3, 2, 1.5, 0.75 }, sort.Sort(Items).Select(i => i.Power));
            Assert.Throws<InvalidOperationException>(() => new CollectionSortEvaluator<Item>().Sort(Items));
        }

        [Theory]
        [InlineData("[Name] LIKE '%motor%' AND [Power] > 2", "Elektromotor", 2.5, true)]
        [InlineData("[Name] LIKE '%motor%' AND [Power] > 2", "Elektromotor", 1.5, false)]
        [InlineData("[Name] IN ('Getriebe', 'Motor') OR [Power] = 0", "motor", 1.0, true)]
        [InlineData("[Name] IS NULL", null, 1.0, true)]
        [InlineData("[Name] IS NOT NULL", "Motor", 1.0, true)]
        [InlineData("[Unknown] > 1", "Motor", 1.0, false)]
        public void FilterEvaluatesARowThroughTheExpressionEngine(string expression, string name, double power, bool expected)
        {
            var filter = new FilterEvaluator { Expression = expression };

            Assert.Equal(expected, filter.Evaluate(new (string, object)[] { ("Name", name), ("Power", power) }));
        }
    }
}
