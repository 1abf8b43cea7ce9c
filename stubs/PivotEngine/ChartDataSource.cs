// Stand-in for the pivot engine's chart data source (DevExpress.XtraPivotGrid): one chart row a
// pivot cell, its series from the column field value, its argument from the row field value and
// its value from the cell.
using System.Collections;
using System.Collections.Generic;
using System.Drawing;
using DevExpress.XtraPivotGrid.Data;

namespace DevExpress.XtraPivotGrid {
    public enum PivotChartItemType { RowItem, ColumnItem, CellItem }

    public enum PivotChartItemDataMember { Series, Argument, Value }

    public abstract class PivotChartDataSourceBase {
        protected PivotChartDataSourceBase(PivotGridData data) { Data = data; }
        public PivotGridData Data { get; private set; }
        protected abstract PivotChartDataSourceRowBase CreateDataSourceRow(Point point);
        /// <summary>One row for each cell, row by row, through CreateDataSourceRow.</summary>
        public IList<PivotChartDataSourceRowBase> GenerateRows() {
            List<PivotChartDataSourceRowBase> rows = new List<PivotChartDataSourceRowBase>();
            for(int row = 0; row < Data.VisualItems.RowCount; row++)
                for(int column = 0; column < Data.VisualItems.ColumnCount; column++)
                    rows.Add(CreateDataSourceRow(new Point(column, row)));
            return rows;
        }
    }

    public class PivotChartDataSourceRowBase {
        public PivotChartDataSourceRowBase(PivotChartDataSourceBase ds) { DataSource = ds; }
        public PivotChartDataSourceRowBase(PivotChartDataSourceBase ds, Point cell) : this(ds) {
            PivotVisualItemsBase items = ds.Data.VisualItems;
            PivotFieldValueItem column = items.GetFieldValue(true, cell.X), row = items.GetFieldValue(false, cell.Y);
            Series = column == null ? null : column.Value;
            Argument = row == null ? null : row.Value;
            Value = items.GetCellValue(cell.X, cell.Y);
        }
        public PivotChartDataSourceBase DataSource { get; private set; }
        public object Series { get; set; }
        public object Argument { get; set; }
        public object Value { get; set; }
    }

    /// <summary>A typed view of a list of rows: the list itself is read and written.</summary>
    public class PivotChartDataSourceRowBaseListWrapper<T> : IList<T> where T : PivotChartDataSourceRowBase {
        readonly IList<PivotChartDataSourceRowBase> rows;
        public PivotChartDataSourceRowBaseListWrapper(IList<PivotChartDataSourceRowBase> rows) { this.rows = rows; }
        public T this[int index] { get { return (T)rows[index]; } set { rows[index] = value; } }
        public int Count { get { return rows.Count; } }
        public bool IsReadOnly { get { return rows.IsReadOnly; } }
        public void Add(T item) { rows.Add(item); }
        public void Clear() { rows.Clear(); }
        public bool Contains(T item) { return rows.Contains(item); }
        public void CopyTo(T[] array, int arrayIndex) { foreach(T item in this) array[arrayIndex++] = item; }
        public IEnumerator<T> GetEnumerator() { foreach(PivotChartDataSourceRowBase row in rows) yield return (T)row; }
        IEnumerator IEnumerable.GetEnumerator() { return GetEnumerator(); }
        public int IndexOf(T item) { return rows.IndexOf(item); }
        public void Insert(int index, T item) { rows.Insert(index, item); }
        public bool Remove(T item) { return rows.Remove(item); }
        public void RemoveAt(int index) { rows.RemoveAt(index); }
    }
}
