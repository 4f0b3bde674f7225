Imports System.Windows.Forms
Imports C1.Win.C1TrueDBGrid
Imports Nova.UI
Imports ChangeMonitorExtender = Nova.UI.Extender.ChangeMonitor.ChangeMonitorExtender
Imports IChangeMonitorControl = Nova.UI.Extender.ChangeMonitor.IChangeMonitorControl
Imports Nova.UI.Extensions

Namespace NovaUI

    Public Class ControlTests

        <Fact>
        Public Sub SortItemsGoBetweenDataViewAndGrid()
            Dim table As New Data.DataTable
            table.Columns.Add("Nr", GetType(Integer))
            table.Columns.Add("Name")
            Dim view = table.DefaultView
            view.Sort = "[Nr] DESC, [Name]"
            Dim items = view.GetSortItems()
            Assert.Equal({"[Nr]", "[Name]"}, items.Keys)
            Assert.Equal(SortDirEnum.Descending, items("[NR]"))
            Assert.Equal(SortDirEnum.Ascending, items("[Name]"))

            items("[Name]") = SortDirEnum.None
            view.SetSortItems(items)
            Assert.Equal("[Nr] DESC", view.Sort)
            items("[Nr]") = CType(7, SortDirEnum)
            Assert.Throws(Of NotSupportedException)(Sub() view.SetSortItems(items))
        End Sub

        <Fact>
        Public Sub SortItemsKeepAColumnNameHoldingDesc()
            Dim table As New Data.DataTable
            table.Columns.Add("DESCRIPTION")
            Dim view = table.DefaultView
            view.Sort = "[DESCRIPTION]"
            Assert.Equal(SortDirEnum.Ascending, view.GetSortItems()("[DESCRIPTION]"))
        End Sub

        <Fact>
        Public Sub DateTextBoxTakesADateAndRejectsANonDate()
            Dim culture = Threading.Thread.CurrentThread.CurrentCulture
            Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("de-DE")
            Try
                Using box As New DateTextBox
                    Assert.Equal("00/00/0000", box.Mask)
                    box.Text = "24122024"
                    Assert.Equal(New Date?(New Date(2024, 12, 24)), box.Value)
                    box.Text = "31022024"
                    Assert.Null(box.Value)
                End Using
            Finally
                Threading.Thread.CurrentThread.CurrentCulture = culture
            End Try
        End Sub

        <Fact>
        Public Sub ChangeMonitorReportsTheChangedControl()
            Using monitor As New ChangeMonitorExtender, box As New TextBox, check As New CheckBox
                Dim changed As New List(Of Control)
                AddHandler monitor.Changed, Sub(sender, e) changed.Add(e.Control)
                monitor.SetObserve(box, True)
                monitor.SetObserve(check, True)
                box.Text = "x"
                check.Checked = True
                Assert.Equal(New Control() {box, check}, changed)
                monitor.SetObserve(box, False)
                box.Text = "y"
                Assert.Equal(2, changed.Count)
            End Using
        End Sub

        <Fact>
        Public Sub SharedMonitorControlReportsToTheMonitorOfTheControl()
            Using first As New ChangeMonitorExtender, second As New ChangeMonitorExtender, a As New ValueBox, b As New ValueBox
                Dim reports As New List(Of String)
                AddHandler first.Changed, Sub(sender, e) reports.Add("first:" & If(e.Control Is a, "a", "b"))
                AddHandler second.Changed, Sub(sender, e) reports.Add("second:" & If(e.Control Is a, "a", "b"))
                first.SetObserve(a, True)
                second.SetObserve(b, True)
                a.Change()
                b.Change()
                Assert.Equal({"first:a", "second:b"}, reports)
            End Using
        End Sub

        <Fact>
        Public Sub InsertColumnAtMinusOneAppends()
            Using grid As New C1TrueDBGrid
                Dim table As New Data.DataTable
                table.Columns.Add("A")
                table.Columns.Add("B")
                grid.SetDataBinding(table, "", False)
                Dim added = grid.InsertColumn(-1, "C", "C", GetType(String))
                Assert.Equal(2, grid.Splits(0).DisplayColumns.IndexOf(added))
            End Using
        End Sub

        ''' <summary>Names its own change event through one shared monitor control, as 002's value controls do.</summary>
        Private Class ValueBox
            Inherits Panel
            Implements IChangeMonitorControl

            Private Shared ReadOnly MonitorControl As New ValueBoxMonitorControl
            Public Event ValueChanged As EventHandler

            Public Sub Change()
                RaiseEvent ValueChanged(Me, EventArgs.Empty)
            End Sub

            Public ReadOnly Property ChangeMonitorControl As Global.Nova.UI.Extender.ChangeMonitor.Control Implements IChangeMonitorControl.ChangeMonitorControl
                Get
                    Return MonitorControl
                End Get
            End Property

            Private Class ValueBoxMonitorControl
                Inherits Global.Nova.UI.Extender.ChangeMonitor.Control

                Public Overrides Sub Init()
                    mType = GetType(ValueBox)
                    mEventMapping.Add(mType.GetEvent("ValueChanged"), New EventHandler(AddressOf OnValueChanged))
                End Sub

                Private Sub OnValueChanged(sender As Object, e As EventArgs)
                    ChangeMonitor.SetChangeState(DirectCast(sender, Control))
                End Sub
            End Class
        End Class

    End Class

End Namespace
