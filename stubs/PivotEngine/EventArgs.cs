// Stand-in for the pivot engine's generic event arguments (DevExpress.XtraPivotGrid), typed to a
// field class by each pivot control: they keep what they are given and read cells from the pivot.
using System;
using DevExpress.PivotGrid.QueryMode.Sorting;
using DevExpress.XtraPivotGrid.Data;

namespace DevExpress.XtraPivotGrid {
    public class PivotFieldValueEventArgsBase<T> : EventArgs {
        public PivotFieldValueEventArgsBase(PivotFieldValueItem item) { Item = item; }
        public PivotFieldValueEventArgsBase(T field) { Field = field; }
        public PivotFieldValueItem Item { get; private set; }
        public T Field { get; private set; }
        /// <summary>The first index that the field value spans.</summary>
        public int MinIndex { get { return Item.MinIndex; } }
        public object GetCellValue(int columnIndex, int rowIndex) {
            return Item.Data.VisualItems.GetCellValue(columnIndex, rowIndex);
        }
    }

    public class FieldValueCellBase<T> {
        public FieldValueCellBase(PivotFieldValueItem item) { Item = item; }
        public PivotFieldValueItem Item { get; private set; }
    }

    public abstract class PivotCustomFieldValueCellsEventArgsBase<TField, TCell> : EventArgs {
        readonly PivotVisualItemsBase items;
        protected PivotCustomFieldValueCellsEventArgsBase(PivotVisualItemsBase items) { this.items = items; }
        protected abstract TCell GetCellCore(PivotFieldValueItem item);
        /// <summary>The cell of the column or row field value that spans the index.</summary>
        public TCell GetCell(bool isColumn, int index) {
            return GetCellCore(items.GetFieldValue(isColumn, index));
        }
    }

    public class CustomFieldDataEventArgsBase<T> : EventArgs {
        public CustomFieldDataEventArgsBase(PivotGridData data, T field, int listSourceRow, object value) {
            Data = data;
            Field = field;
            ListSourceRowIndex = listSourceRow;
            Value = value;
        }
        public PivotGridData Data { get; private set; }
        public T Field { get; private set; }
        public int ListSourceRowIndex { get; private set; }
        public object Value { get; set; }
    }

    public class PivotCustomGroupIntervalEventArgsBase<T> : EventArgs {
        public PivotCustomGroupIntervalEventArgsBase(T field, object value) {
            Field = field;
            Value = value;
        }
        public T Field { get; private set; }
        public object Value { get; set; }
    }

    public class PivotGridCustomFieldSortEventArgsBase<T> : EventArgs {
        public PivotGridCustomFieldSortEventArgsBase(PivotGridData data, T field) {
            Data = data;
            Field = field;
        }
        public PivotGridData Data { get; private set; }
        public T Field { get; private set; }
    }

    public class CustomServerModeSortEventArgsBase<T> : EventArgs {
        public CustomServerModeSortEventArgsBase(T field) { Field = field; }
        public T Field { get; private set; }
        public IQueryMemberProvider Value0 { get; private set; }
        public IQueryMemberProvider Value1 { get; private set; }
        public ICustomSortHelper SortHelper { get; private set; }
        public void SetArgs(IQueryMemberProvider value0, IQueryMemberProvider value1, ICustomSortHelper helper) {
            Value0 = value0;
            Value1 = value1;
            SortHelper = helper;
        }
    }
}
