/*
 * Arguments for setting the width of one pivot grid column, identified by its field value item;
 * the handler can read cell values down the column, for row indexes bounded by RowCount, and
 * overwrite ColumnWidth.
 */
using DevExpress.XtraPivotGrid.Data;
namespace DevExpress.XtraReports.UI.PivotGrid
{
    public class PivotCustomColumnWidthEventArgs : PivotFieldValueEventArgs
    {
        int width;
        public PivotCustomColumnWidthEventArgs(PivotFieldValueItem item, int width) : base(item) { this.width = width; }
        public int ColumnWidth { get { return width; } set { width = value; } }
        public int ColumnIndex { get { return MinIndex; } }
        public int RowCount { get { return Item.Data.VisualItems.RowCount; } }
        public object GetColumnCellValue(int rowIndex)
        {
            return GetCellValue(ColumnIndex, rowIndex);
        }
    }
}
