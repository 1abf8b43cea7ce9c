/*
 * Custom sort arguments for server-mode sorting in the report pivot grid, closed over
 * XRPivotGridField.
 */
using DevExpress.PivotGrid.QueryMode.Sorting;
using DevExpress.XtraPivotGrid;
using DevExpress.XtraPivotGrid.Data;
using DevExpress.XtraPivotGrid.Printing;
namespace DevExpress.XtraReports.UI.PivotGrid
{
    public class PivotGridCustomServerModeSortEventArgs : CustomServerModeSortEventArgsBase<XRPivotGridField>
    {
        public PivotGridCustomServerModeSortEventArgs(XRPivotGridField field) : base(field) { }
        /// <summary>
        /// Hides the base SetArgs behind an internal member that passes the two query member
        /// providers and the sort helper to it unchanged.
        /// </summary>
        internal new void SetArgs(IQueryMemberProvider value0, IQueryMemberProvider value1, ICustomSortHelper helper)
        {
            base.SetArgs(value0, value1, helper);
        }
    }
}
