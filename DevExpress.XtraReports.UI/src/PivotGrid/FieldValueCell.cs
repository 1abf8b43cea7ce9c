/*
 * Closes the generic field value cell over XRPivotGridField, wrapping one PivotFieldValueItem
 * through the base constructor.
 */
using DevExpress.XtraPivotGrid;
using DevExpress.XtraPivotGrid.Data;
namespace DevExpress.XtraReports.UI.PivotGrid
{
    public class FieldValueCell : FieldValueCellBase<XRPivotGridField>
    {
        public FieldValueCell(PivotFieldValueItem item) : base(item) { }
    }
}
