/*
 * Binds the generic custom field sort arguments to XRPivotGridField and to the pivot data the sort
 * works on.
 */
using DevExpress.XtraPivotGrid;
using DevExpress.XtraPivotGrid.Data;
namespace DevExpress.XtraReports.UI.PivotGrid
{
    public class PivotGridCustomFieldSortEventArgs : PivotGridCustomFieldSortEventArgsBase<XRPivotGridField>
    {
        public PivotGridCustomFieldSortEventArgs(PivotGridData data, XRPivotGridField field) : base(data, field) { }
    }
}
