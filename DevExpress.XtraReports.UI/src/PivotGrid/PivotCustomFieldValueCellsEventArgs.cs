/*
 * Wraps the visual items of a pivot grid so handlers can inspect field value cells as
 * FieldValueCell objects.
 */
using DevExpress.XtraPivotGrid;
using DevExpress.XtraPivotGrid.Data;
using DevExpress.XtraPivotGrid.Printing;
namespace DevExpress.XtraReports.UI.PivotGrid
{
    public class PivotCustomFieldValueCellsEventArgs : PivotCustomFieldValueCellsEventArgsBase<XRPivotGridField, FieldValueCell>
    {
        internal PivotCustomFieldValueCellsEventArgs(PivotVisualItemsBase items) : base(items) { }
        protected override FieldValueCell GetCellCore(PivotFieldValueItem item)
        {
            // A null item maps to a null cell instead of a wrapper around null.
            if(item == null) return null;
            return new FieldValueCell(item);
        }
    }
}
