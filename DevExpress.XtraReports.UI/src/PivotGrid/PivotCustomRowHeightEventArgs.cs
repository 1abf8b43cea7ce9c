/*
 * Arguments for setting the height of one pivot grid row; the handler can read values across the
 * row, for column indexes bounded by ColumnCount, and overwrite RowHeight.
 */
using DevExpress.XtraPivotGrid.Data;
namespace DevExpress.XtraReports.UI.PivotGrid
{
    public class PivotCustomRowHeightEventArgs : PivotFieldValueEventArgs
    {
        int height;
        public PivotCustomRowHeightEventArgs(PivotFieldValueItem item, int height) : base(item) { this.height = height; }
        public int RowHeight { get { return height; } set { height = value; } }
        public int RowIndex { get { return MinIndex; } }
        public int ColumnCount { get { return Item.Data.VisualItems.ColumnCount; } }
        public object GetRowCellValue(int columnIndex)
        {
            // Column index comes first and row index second, the same order GetColumnCellValue
            // uses.
            return GetCellValue(columnIndex, RowIndex);
        }
    }
}
