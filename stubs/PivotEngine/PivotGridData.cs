// Stand-in for the pivot engine's data (DevExpress.XtraPivotGrid.Data): a pivot's visual table of
// cells, with the field values that head its columns and rows, which a caller fills.
using System.Collections.Generic;

namespace DevExpress.XtraPivotGrid.Data {
    public class PivotGridData {
        public PivotGridData(int columnCount, int rowCount) {
            VisualItems = new PivotVisualItemsBase(this, columnCount, rowCount);
        }
        public PivotVisualItemsBase VisualItems { get; private set; }
    }

    public class PivotVisualItemsBase {
        readonly PivotGridData data;
        readonly object[,] cells;
        readonly List<PivotFieldValueItem> fieldValues = new List<PivotFieldValueItem>();
        internal PivotVisualItemsBase(PivotGridData data, int columnCount, int rowCount) {
            this.data = data;
            cells = new object[columnCount, rowCount];
        }
        public int ColumnCount { get { return cells.GetLength(0); } }
        public int RowCount { get { return cells.GetLength(1); } }
        public object GetCellValue(int columnIndex, int rowIndex) { return cells[columnIndex, rowIndex]; }
        public void SetCellValue(int columnIndex, int rowIndex, object value) { cells[columnIndex, rowIndex] = value; }
        public PivotGridCellItem GetCellItem(int columnIndex, int rowIndex) {
            return new PivotGridCellItem(GetCellValue(columnIndex, rowIndex));
        }
        /// <summary>Adds a column or row field value that spans the indexes from min to max.</summary>
        public PivotFieldValueItem AddFieldValue(bool isColumn, int minIndex, int maxIndex, object value) {
            PivotFieldValueItem item = new PivotFieldValueItem(data, isColumn, minIndex, maxIndex, value);
            fieldValues.Add(item);
            return item;
        }
        /// <summary>The column or row field value that spans the index, or null.</summary>
        public PivotFieldValueItem GetFieldValue(bool isColumn, int index) {
            return fieldValues.Find(item => item.IsColumn == isColumn && item.MinIndex <= index && index <= item.MaxIndex);
        }
    }

    public class PivotFieldValueItem {
        internal PivotFieldValueItem(PivotGridData data, bool isColumn, int minIndex, int maxIndex, object value) {
            Data = data;
            IsColumn = isColumn;
            MinIndex = minIndex;
            MaxIndex = maxIndex;
            Value = value;
        }
        public PivotGridData Data { get; private set; }
        public bool IsColumn { get; private set; }
        public int MinIndex { get; private set; }
        public int MaxIndex { get; private set; }
        public object Value { get; private set; }
    }

    public class PivotGridCellItem {
        internal PivotGridCellItem(object value) { Value = value; }
        public object Value { get; private set; }
    }
}

namespace DevExpress.PivotGrid.QueryMode.Sorting {
    // Stand-ins for the server-mode sorting contracts: the members compared and the helper.
    public interface IQueryMemberProvider { }
    public interface ICustomSortHelper { }
}
