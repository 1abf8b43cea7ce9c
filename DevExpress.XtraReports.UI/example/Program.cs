// Plays the report engine's part for the report-control library: prints, measures and reads back
// a character comb, sets scripts, loads a table of contents, and feeds the pivot control's styles,
// options and events from a small pivot table. Prints what comes back.
using System;
using System.Collections.Generic;
using DevExpress.XtraPivotGrid;
using DevExpress.XtraPivotGrid.Data;
using DevExpress.XtraPrinting;
using DevExpress.XtraReports.UI;
using DevExpress.XtraReports.UI.PivotGrid;

static class Program {
    static void Main() {
        Console.WriteLine("== Character comb");
        // The spacing of 2 is in the comb's starting Dpi of 100, and any SyncDpi that changes the
        // Dpi rescales it along with the cells.
        XRCharacterComb comb = new XRCharacterComb { Text = "REPORT CONTROLS", CellHorizontalSpacing = 2 };
        // The first pass keeps Dpi 100, so nothing is rescaled; the second pass doubles the cells,
        // the spacing and the control size before printing.
        foreach(float dpi in new[] { 100f, 200f }) {
            comb.SyncDpi(dpi);
            // PrintToBrick makes the brick through the comb's CreateBrick and then puts the comb's
            // state on it in document units; the cast throws if another brick type comes back.
            CharacterCombBrick brick = (CharacterCombBrick)comb.PrintToBrick(new PrintingSystemBase());
            Console.WriteLine("Dpi {0}: cell {1}x{2}, size {3}; brick '{4}' width {5}, cell {6}x{7}; measured {8}",
                dpi, comb.CellWidth, comb.CellHeight, comb.SizeF, brick.Text, brick.Width, brick.CellWidth, brick.CellHeight, comb.MeasureBrickSize(brick));
            // A new comb stays at Dpi 100, and the brick holds document units whatever Dpi printed
            // it, so both passes read back matching numbers.
            XRCharacterComb readBack = new XRCharacterComb();
            readBack.TakeStateFromBrick(brick);
            Console.WriteLine("Read back at Dpi 100: cell {0}x{1}, spacing {2}, size {3}", readBack.CellWidth, readBack.CellHeight, readBack.CellHorizontalSpacing, readBack.SizeF);
        }

        Console.WriteLine("== Scripts");
        // IsDefault is true while every EventScript property is empty, so a new comb prints no.
        Console.WriteLine("Comb scripts saved: {0}", comb.Scripts.IsDefault() ? "no" : "yes");
        comb.Scripts.OnSummaryCalculated = "comb_SummaryCalculated";
        // GetProcName finds the property whose EventScript attribute names SummaryCalculated and
        // returns its value.
        Console.WriteLine("After a summary script: saved {0}, SummaryCalculated -> {1}", comb.Scripts.IsDefault() ? "no" : "yes", comb.Scripts.GetProcName("SummaryCalculated"));
        // Table scripts drop a text-changed script, so ContainEvent prints False.
        XRTableScripts tableScripts = new XRTableScripts(new XRControl()) { OnTextChanged = "table_TextChanged" };
        Console.WriteLine("Table text-changed script attached: {0}", tableScripts.ContainEvent("TextChanged"));

        Console.WriteLine("== Table of contents");
        XRTableOfContents toc = new XRTableOfContents();
        toc.SyncDpi(300f);
        toc.Levels.Add(new XRTableOfContentsLevel());
        Console.WriteLine("One level: level Dpi {0}, height {1}; contents height {2}", toc.Levels[0].Dpi, toc.Levels[0].Height, toc.SizeF.Height);
        // ReportIsLoading is raised only around the second Add, so the next line shows how a level
        // added during loading differs from the first one.
        toc.ReportIsLoading = true;
        toc.Levels.Add(new XRTableOfContentsLevel { Indent = 10 });
        toc.ReportIsLoading = false;
        Console.WriteLine("Second level added while loading: level Dpi {0}, height {1}, indent {2}; contents height {3}", toc.Levels[1].Dpi, toc.Levels[1].Height, toc.Levels[1].GetIndent(1), toc.SizeF.Height);
        // Height's setter raises HeightChanged only for a new value, and UpdateBandHeight sets the
        // contents' height to the sum of the level heights.
        toc.Levels[1].Height = 40;
        Console.WriteLine("Second level grown to 40: contents height {0}; first level indent at depth 2: {1}", toc.SizeF.Height, toc.Levels[0].GetIndent(2));

        Console.WriteLine("== Designer options");
        DesignerOptions options = new DesignerOptions();
        // All three options start on, so this prints False, and switching one off makes it True.
        Console.WriteLine("Saved: {0}", options.ShouldSerialize());
        options.ShowExportWarnings = false;
        Console.WriteLine("Export warnings off, saved: {0}", options.ShouldSerialize());

        Console.WriteLine("== Pivot styles and options");
        XRPivotGrid pivot = new XRPivotGrid();
        // CellStyle is stored on the pivot itself and reads back as MiddleRight through
        // CellStyleCore; the general Style slot drops what it gets, so it prints none.
        XRPivotGridStyles styles = new XRPivotGridStyles(pivot) { CellStyle = new XRControlStyle { TextAlignment = TextAlignment.MiddleRight }, Style = new XRControlStyle() };
        Console.WriteLine("Cell style on the pivot: {0}; general style: {1}", pivot.CellStyleCore.TextAlignment, styles.Style == null ? "none" : "set");
        XRPivotGridOptionsView view = new XRPivotGridOptionsView((sender, e) => Console.WriteLine("View options changed"));
        // Padding 4 differs from the starting value and raises one change; the equal repeat raises
        // nothing, so the message prints once.
        view.FilterSeparatorBarPadding = 4;
        view.FilterSeparatorBarPadding = 4;
        // Both print options hold fixed values and ignore these assignments, so the line prints
        // True and Exact.
        XRPivotGridOptionsPrint print = new XRPivotGridOptionsPrint(null) { UsePrintAppearance = false, VerticalContentSplitting = VerticalContentSplitting.Smart };
        Console.WriteLine("Print appearance {0}, splitting {1}", print.UsePrintAppearance, print.VerticalContentSplitting);

        Console.WriteLine("== Pivot chart data and field values");
        // SetCellValue takes column, row and value, which gives 2025/North 10, 2026/North 12,
        // 2025/South 7 and 2026/South 9.
        PivotGridData data = new PivotGridData(2, 2);
        PivotFieldValueItem year2025 = data.VisualItems.AddFieldValue(true, 0, 0, 2025), year2026 = data.VisualItems.AddFieldValue(true, 1, 1, 2026);
        PivotFieldValueItem north = data.VisualItems.AddFieldValue(false, 0, 0, "North");
        data.VisualItems.AddFieldValue(false, 1, 1, "South");
        data.VisualItems.SetCellValue(0, 0, 10); data.VisualItems.SetCellValue(1, 0, 12);
        data.VisualItems.SetCellValue(0, 1, 7); data.VisualItems.SetCellValue(1, 1, 9);
        XRPivotChartDataSource chart = new XRPivotChartDataSource(data);
        // GenerateRows gives one row per cell, four here, with the column value as the series and
        // the row value as the argument.
        PivotCustomChartDataSourceRowsEventArgs rowsArgs = new PivotCustomChartDataSourceRowsEventArgs(chart, chart.GenerateRows());
        // CreateRow only builds a row bound to the chart source and does not add it, so it is
        // added here; 38 is 10 + 12 + 7 + 9, and five rows print.
        rowsArgs.Rows.Add(rowsArgs.CreateRow("Total", "All", 38));
        foreach(PivotChartDataSourceRow row in rowsArgs.Rows)
            Console.WriteLine("Chart row: {0} / {1} = {2}", row.Series, row.Argument, row.Value);
        // A cell item keeps only its cell info, whose value stays 9 while Value becomes 90.
        PivotCustomChartDataSourceDataEventArgs cellData = new PivotCustomChartDataSourceDataEventArgs(PivotChartItemType.CellItem, PivotChartItemDataMember.Value, null, data.VisualItems.GetCellItem(1, 1), 9) { Value = 90 };
        PivotCustomChartDataSourceDataEventArgs rowData = new PivotCustomChartDataSourceDataEventArgs(PivotChartItemType.RowItem, PivotChartItemDataMember.Argument, north, null, "North");
        Console.WriteLine("Cell item: cell value {0}, replaced by {1}; row item: field value spans from {2}", cellData.CellInfo.Value, cellData.Value, rowData.FieldValueInfo.MinIndex);
        // Column 2026 has index 1, so its cells read 12 and 9, and its width prints 120.
        PivotCustomColumnWidthEventArgs width = new PivotCustomColumnWidthEventArgs(year2026, 80) { ColumnWidth = 120 };
        // North is row 0 of a two-column grid, so its cells read 10 and 12.
        PivotCustomRowHeightEventArgs height = new PivotCustomRowHeightEventArgs(north, 20);
        Console.WriteLine("Column {0}: width {1}, cells {2} and {3}; row {4}: height {5}, {6} columns, cells {7} and {8}",
            width.ColumnIndex, width.ColumnWidth, width.GetColumnCellValue(0), width.GetColumnCellValue(1),
            height.RowIndex, height.RowHeight, height.ColumnCount, height.GetRowCellValue(0), height.GetRowCellValue(1));
        PivotCustomFieldValueCellsEventArgs cells = new PivotCustomFieldValueCellsEventArgs(data.VisualItems);
        // No field value sits at row 5, so GetCell returns null and the line prints none.
        Console.WriteLine("Field value cell of column 0: {0}; of row 5: {1}", cells.GetCell(true, 0).Item.Value, cells.GetCell(false, 5) == null ? "none" : "a cell");
    }
}
