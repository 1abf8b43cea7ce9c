/*
 * Binds the generic custom-field-data event arguments to XRPivotGridField, forwarding the pivot
 * data, field, list source row index and value unchanged to the base.
 */
using DevExpress.XtraPivotGrid;
using DevExpress.XtraPivotGrid.Data;
using DevExpress.XtraPivotGrid.Printing;
namespace DevExpress.XtraReports.UI.PivotGrid
{
    public class CustomFieldDataEventArgs : CustomFieldDataEventArgsBase<XRPivotGridField>
    {
        public CustomFieldDataEventArgs(PivotGridData data, XRPivotGridField field, int listSourceRow, object value) : base(data, field, listSourceRow, value) { }
    }
}
