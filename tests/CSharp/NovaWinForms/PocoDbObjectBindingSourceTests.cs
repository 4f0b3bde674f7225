using System;
using System.ComponentModel;
using System.Data;
using System.Data.SqlClient;
using System.Linq;
using Nova.DBObject;
using Nova.Utility;
using Nova.WinForms.BindingSource;
using Xunit;

namespace NORROVIO.Tests.NovaWinForms
{
    public class PocoDbObjectBindingSourceTests
    {
        /// <summary>A DBObject whose rows come from an in-memory table instead of a database.</summary>
        [DBMapping("Motors", "MotorId")]
        public class Motor : Nova.DBObject.DBObject
        {
            public static readonly DataTable Rows = NewTable();

            public Motor(DBObjectArgs args) : base(args) { }

            public string Name { get => GetStringValue("Name"); set => SetStringValue("Name", value); }
            public double? Power { get => GetNullableValue<double>("Power"); set => SetNullableValue("Power", value); }

            protected override DataTable GetTable(bool pNewRecord)
            {
                var table = Rows.Clone();
                if (!pNewRecord)
                    foreach (var row in Rows.Select("MotorId = " + ID)) table.ImportRow(row);
                new System.Data.DataSet().Tables.Add(table);
                return table;
            }

            private static DataTable NewTable()
            {
                var table = new DataTable("Motors");
                table.Columns.Add("MotorId", typeof(int));
                table.Columns.Add("Name", typeof(string));
                table.Columns.Add("Power", typeof(double));
                table.Rows.Add(1, "Motor A", 1.5);
                table.Rows.Add(2, "Motor B", 3.0);
                table.Rows.Add(3, "Getriebe", DBNull.Value);
                return table;
            }
        }

        public class MotorPoco
        {
            public int MotorId { get; set; }
            public string Name { get; set; }
            public double? Power { get; set; }
            public string Remark { get; set; }
        }

        private static readonly DataFactory Factory = new DataFactory(new SqlConnection());

        private static PocoDbObjectListBindingSource<MotorPoco, Motor> NewSource(out DBObjectList<Motor> list)
        {
            list = new DBObjectList<Motor>();
            foreach (var id in new[] { 1, 2, 3 })
                list.Add(new Motor(new DBObjectArgs(Factory)) { ID = id });
            return new PocoDbObjectListBindingSource<MotorPoco, Motor> { DataFactory = Factory, DataSource = list };
        }

        [Fact]
        public void DbObjectsAreMappedToPocosAndBack()
        {
            var source = NewSource(out var list);

            var second = source.Cast<MotorPoco>().ElementAt(1);
            Assert.Equal((2, "Motor B", (double?)3.0), (second.MotorId, second.Name, second.Power));
            Assert.Null(source.Cast<MotorPoco>().Last().Power);

            second.Power = 4;
            var added = (MotorPoco)source.AddNew();
            Assert.Equal(-1, added.MotorId);
            added.Name = "Neu";
            source.SetDbObjectsFromPocoObjects();

            Assert.Equal(4, list[2].Power);
            Assert.Equal(4, list.Count);
            Assert.True(list.Last().IsNewRow);
            Assert.Equal("Neu", list.Last().Name);

            added.Name = "Neu 2";
            source.SetDbObjectsFromPocoObjects();

            Assert.Equal(4, list.Count);
            Assert.Equal("Neu 2", list.Last().Name);
        }

        [Fact]
        public void FilterAndSortWorkOnThePocoProperties()
        {
            var source = NewSource(out _);
            var hidden = source.Cast<MotorPoco>().Last();
            source.Position = -1;

            source.Filter = "[Name] LIKE 'Motor%'";
            source.Sort = "[Power] DESC";

            Assert.Equal(new[] { "Motor B", "Motor A" }, source.Cast<MotorPoco>().Select(p => p.Name));
            Assert.Throws<InvalidOperationException>(() => source.CurrentPoco = hidden);
        }

        [Fact]
        public void ARecordNotShownIsNotTakenWhileNothingIsSelected()
        {
            var source = NewSource(out _);
            source.PreserveCurrentOnFilter = false;
            source.Filter = "[Name] LIKE 'Kupplung%'";

            Assert.False(source.UpdatePocoObject(new Motor(new DBObjectArgs(Factory)) { ID = 1 }));
        }

        [Fact]
        public void ClearTellsTheBoundControlsToReset()
        {
            var source = NewSource(out _);
            var changes = new System.Collections.Generic.List<ListChangedType>();
            source.ListChanged += (s, e) => changes.Add(e.ListChangedType);

            source.Clear();

            Assert.Equal(ListChangedType.Reset, Assert.Single(changes));
        }

        [Fact]
        public void OnlyPocosOfItsTypeAreAccepted()
        {
            var source = NewSource(out _);

            Assert.Throws<ArgumentException>(() => source.Add("Motor"));
        }

        [Fact]
        public void ACancelledDeletionKeepsTheItem()
        {
            var first = new MotorPoco { MotorId = 1 };
            var source = new PocoDbObjectBindingSource<MotorPoco, Motor> { DataSource = new[] { first }.ToList(), DeleteOnRemove = true };
            source.DeletingCurrentObject += (s, e) => e.Cancel = true;

            Assert.False(source.Remove(first));
            Assert.Equal(1, source.Count);
        }

        [Fact]
        public void WithoutAnyDataFactoryNoDbObjectCanBeMade()
        {
            var source = new PocoDbObjectBindingSource<MotorPoco, Motor> { DataSource = new[] { new MotorPoco { MotorId = 1 } }.ToList() };
            source.Position = 0;

            Assert.Throws<InvalidOperationException>(() => source.GetCurrentDbObject());
        }
    }
}
