/*
 * Carries one value bound for a pivot chart data source together with the pivot item that produced
 * it. The constructor checks the item type and wraps either the field value item (row and column
 * items) or the cell item (cell items) in the matching event-args object, leaving the other info
 * null. Value is writable, so a handler can replace the value that was passed in.
 */
using System;
using DevExpress.XtraPivotGrid;
using DevExpress.XtraPivotGrid.Data;
namespace DevExpress.XtraReports.UI.PivotGrid
{
    public class PivotCustomChartDataSourceDataEventArgs : EventArgs
    {
        PivotChartItemType itemType;
        PivotChartItemDataMember itemDataMember;
        PivotFieldValueEventArgs fieldValueInfo;
        PivotCellValueEventArgs cellInfo;
        object _value;
        public PivotCustomChartDataSourceDataEventArgs(PivotChartItemType itemType, PivotChartItemDataMember itemDataMember, PivotFieldValueItem fieldValueItem, PivotGridCellItem cellItem, object value)
        {
            this.itemType = itemType;
            this.itemDataMember = itemDataMember;
            fieldValueInfo = null;
            cellInfo = null;
            // Any item type other than the three listed leaves both FieldValueInfo and CellInfo
            // null, and then neither item argument is read.
            switch(ItemType)
            {
                case PivotChartItemType.RowItem:
                case PivotChartItemType.ColumnItem:
                    fieldValueInfo = new PivotFieldValueEventArgs(fieldValueItem);
                    cellInfo = null;
                    break;
                case PivotChartItemType.CellItem:
                    fieldValueInfo = null;
                    cellInfo = new PivotCellValueEventArgs(cellItem);
                    break;
            }
            this._value = value;
        }
        public PivotChartItemType ItemType { get { return itemType; } }
        public PivotChartItemDataMember ItemDataMember { get { return itemDataMember; } }
        public PivotFieldValueEventArgs FieldValueInfo { get { return fieldValueInfo; } }
        public PivotCellValueEventArgs CellInfo { get { return cellInfo; } }
        public object Value { get { return _value; } set { _value = value; } }
    }
}
