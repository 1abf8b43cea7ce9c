/*
 * Checks the report pivot grid's style slots, option classes, chart data source and event
 * arguments against one table of two columns and two rows. Styles set through XRPivotGridStyles
 * are stored on the pivot's internal Core properties. Option classes hold some values fixed and
 * report only real changes. Chart data arguments keep only the part that fits their item type, and
 * field value arguments read the cells of the first index they span.
 */
using System;
using System.Linq;
using DevExpress.PivotGrid.QueryMode.Sorting;
using DevExpress.XtraPivotGrid;
using DevExpress.XtraPivotGrid.Data;
using DevExpress.XtraPrinting;
using DevExpress.XtraReports.UI;
using DevExpress.XtraReports.UI.PivotGrid;
using Xunit;

// Under Mono, test classes that load assemblies in parallel now and then fail to load xunit.assert or crash the test host.
[assembly: CollectionBehavior(DisableTestParallelization = true)]

public class PivotGridTests {
    /// <summary>
    /// This class only implements the two interfaces that SetArgs takes, so its separate instances
    /// can be told apart by reference.
    /// </summary>
    class Member : IQueryMemberProvider, ICustomSortHelper { }

    // Two columns (2025, 2026) and two rows (North, South) of cells.
    static PivotGridData Table() {
        // SetCellValue takes column, row and value: 2025 holds 10 for North and 7 for South, and
        // 2026 holds 12 and 9.
        PivotGridData data = new PivotGridData(2, 2);
        data.VisualItems.AddFieldValue(true, 0, 0, 2025);
        data.VisualItems.AddFieldValue(true, 1, 1, 2026);
        data.VisualItems.AddFieldValue(false, 0, 0, "North");
        data.VisualItems.AddFieldValue(false, 1, 1, "South");
        data.VisualItems.SetCellValue(0, 0, 10);
        data.VisualItems.SetCellValue(1, 0, 12);
        data.VisualItems.SetCellValue(0, 1, 7);
        data.VisualItems.SetCellValue(1, 1, 9);
        return data;
    }

    [Fact]
    public void StylesLiveOnThePivotAndTheGeneralSlotsDropWhatTheyGet() {
        XRPivotGrid pivot = new XRPivotGrid();
        XRPivotGridStyles styles = new XRPivotGridStyles(pivot);
        // Only properties declared by XRPivotGridStyles itself count here. The overridden
        // EvenStyle, OddStyle and Style have their base definition on XRControlStyles and are left
        // out, which leaves the eleven pivot slots.
        var slots = typeof(XRPivotGridStyles).GetProperties().Where(p => p.GetGetMethod().GetBaseDefinition().DeclaringType == typeof(XRPivotGridStyles)).ToList();
        Assert.Equal(11, slots.Count);
        foreach(var property in slots) {
            XRControlStyle style = new XRControlStyle();
            property.SetValue(styles, style);
            // Each slot's name plus Core names the internal pivot property that must hold the very
            // same object.
            Assert.Same(style, typeof(XRPivotGrid).GetProperty(property.Name + "Core", System.Reflection.BindingFlags.Instance | System.Reflection.BindingFlags.NonPublic).GetValue(pivot));
            Assert.Same(style, property.GetValue(styles));
        }
        // The chained assignment gives every slot the same new style, yet each one reads back null
        // because these general slots drop what they get.
        styles.EvenStyle = styles.OddStyle = styles.Style = new XRControlStyle();
        Assert.Null(styles.EvenStyle);
        Assert.Null(styles.OddStyle);
        Assert.Null(styles.Style);
    }

    [Fact]
    public void OptionsKeepTheirFixedValuesAndReportOnlyChanges() {
        XRPivotGridOptionsPrint print = new XRPivotGridOptionsPrint(null) { UsePrintAppearance = false, VerticalContentSplitting = VerticalContentSplitting.Smart };
        // Both print options keep their fixed values, true and Exact, whatever is assigned to
        // them.
        Assert.True(print.UsePrintAppearance);
        Assert.Equal(VerticalContentSplitting.Exact, print.VerticalContentSplitting);

        int changes = 0;
        XRPivotGridOptionsView view = new XRPivotGridOptionsView((sender, e) => changes++);
        // A value of 1 equals the starting padding, so no change is reported; 3 reports once, and
        // the repeat of 3 reports nothing.
        view.FilterSeparatorBarPadding = 1;
        Assert.Equal(0, changes);
        view.FilterSeparatorBarPadding = 3;
        view.FilterSeparatorBarPadding = 3;
        Assert.Equal(1, changes);
        Assert.Equal(3, view.FilterSeparatorBarPadding);

        XRPivotGridOptionsChartDataSource chart = new XRPivotGridOptionsChartDataSource(Table());
        int delay = chart.UpdateDelay;
        // SelectionOnly and UpdateDelay are fixed too, so the delay read before the change comes
        // back unchanged.
        chart.SelectionOnly = true;
        chart.UpdateDelay = delay + 100;
        Assert.False(chart.SelectionOnly);
        Assert.Equal(delay, chart.UpdateDelay);
    }

    [Fact]
    public void ChartRowsAreTypedAndDataArgsDescribeTheirItem() {
        PivotGridData data = Table();
        XRPivotChartDataSource source = new XRPivotChartDataSource(data);
        PivotCustomChartDataSourceRowsEventArgs args = new PivotCustomChartDataSourceRowsEventArgs(source, source.GenerateRows());
        // GenerateRows makes one row per cell; the last one is column 2026, row South, value 9.
        Assert.Equal(4, args.Rows.Count);
        Assert.All(args.Rows, row => Assert.IsType<PivotChartDataSourceRow>(row));
        Assert.Equal(new object[] { 2026, "South", 9 }, new[] { args.Rows[3].Series, args.Rows[3].Argument, args.Rows[3].Value });
        PivotChartDataSourceRow created = args.CreateRow("Total", "All", 38);
        Assert.Same(source, created.DataSource);
        Assert.Equal(new object[] { "Total", "All", 38 }, new[] { created.Series, created.Argument, created.Value });
        // CreateRow binds the row to the source but leaves Rows at four.
        Assert.Equal(4, args.Rows.Count);

        PivotFieldValueItem north = data.VisualItems.GetFieldValue(false, 0);
        foreach(PivotChartItemType type in new[] { PivotChartItemType.RowItem, PivotChartItemType.ColumnItem }) {
            // Row and column items keep only the field value info: the cell passed in is dropped,
            // so CellInfo is null.
            PivotCustomChartDataSourceDataEventArgs fieldArgs = new PivotCustomChartDataSourceDataEventArgs(type, PivotChartItemDataMember.Argument, north, data.VisualItems.GetCellItem(0, 0), "North");
            Assert.Same(north, fieldArgs.FieldValueInfo.Item);
            Assert.Null(fieldArgs.CellInfo);
        }
        // A cell item keeps only the cell info, here the 2026/North cell holding 12, and drops the
        // field value.
        PivotCustomChartDataSourceDataEventArgs cellArgs = new PivotCustomChartDataSourceDataEventArgs(PivotChartItemType.CellItem, PivotChartItemDataMember.Value, north, data.VisualItems.GetCellItem(1, 0), 12);
        Assert.Null(cellArgs.FieldValueInfo);
        Assert.Equal(12, cellArgs.CellInfo.Value);
        cellArgs.Value = 120;
        Assert.Equal(120, cellArgs.Value);
        Assert.Equal(PivotChartItemDataMember.Value, cellArgs.ItemDataMember);
    }

    [Fact]
    public void FieldValueArgsReadTheCellsOfTheFirstIndexTheySpan() {
        PivotGridData data = Table();
        // This adds a second column field value at index 1. Its ColumnIndex is 1 and RowCount is
        // 2, and its cells read 12 and 9, the same as the 2026 column.
        PivotFieldValueItem years = data.VisualItems.AddFieldValue(true, 1, 1, "2026 total");
        PivotCustomColumnWidthEventArgs width = new PivotCustomColumnWidthEventArgs(years, 80);
        Assert.Equal(80, width.ColumnWidth);
        width.ColumnWidth = 120;
        Assert.Equal(new object[] { 1, 120, 2, 12, 9 }, new object[] { width.ColumnIndex, width.ColumnWidth, width.RowCount, width.GetColumnCellValue(0), width.GetColumnCellValue(1) });

        // South is row 1, so across the two columns its cells read 7 and 9.
        PivotCustomRowHeightEventArgs height = new PivotCustomRowHeightEventArgs(data.VisualItems.GetFieldValue(false, 1), 20) { RowHeight = 30 };
        Assert.Equal(new object[] { 1, 30, 2, 7, 9 }, new object[] { height.RowIndex, height.RowHeight, height.ColumnCount, height.GetRowCellValue(0), height.GetRowCellValue(1) });

        PivotCustomFieldValueCellsEventArgs cells = new PivotCustomFieldValueCellsEventArgs(data.VisualItems);
        Assert.Equal(2025, cells.GetCell(true, 0).Item.Value);
        // Row 7 lies beyond the table, so GetCell finds nothing and returns null.
        Assert.Null(cells.GetCell(false, 7));
    }

    [Fact]
    public void TypedEventArgsHandTheirArgumentsToTheirBases() {
        PivotGridData data = Table();
        XRPivotGridField field = new XRPivotGridField();
        Assert.Same(field, new PivotFieldValueEventArgs(field).Field);
        // Each typed argument class passes its values to its base and exposes them unchanged.
        CustomFieldDataEventArgs fieldData = new CustomFieldDataEventArgs(data, field, 4, "v");
        Assert.Equal(new object[] { data, field, 4, "v" }, new object[] { fieldData.Data, fieldData.Field, fieldData.ListSourceRowIndex, fieldData.Value });
        PivotCustomGroupIntervalEventArgs interval = new PivotCustomGroupIntervalEventArgs(field, 2026);
        Assert.Equal(new object[] { field, 2026 }, new[] { interval.Field, interval.Value });
        PivotGridCustomFieldSortEventArgs sort = new PivotGridCustomFieldSortEventArgs(data, field);
        Assert.Equal(new object[] { data, field }, new object[] { sort.Data, sort.Field });
        Member first = new Member(), second = new Member(), helper = new Member();
        PivotGridCustomServerModeSortEventArgs serverSort = new PivotGridCustomServerModeSortEventArgs(field);
        // SetArgs fills both values and the helper in a single call, and they read back in that
        // order.
        serverSort.SetArgs(first, second, helper);
        Assert.Equal(new object[] { field, first, second, helper }, new object[] { serverSort.Field, serverSort.Value0, serverSort.Value1, serverSort.SortHelper });
    }
}
