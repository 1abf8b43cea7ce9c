/*
 * Closes the generic field value arguments over XRPivotGridField; they can be built either from a
 * visual field value item or from a field alone.
 */
using DevExpress.XtraPivotGrid;
using DevExpress.XtraPivotGrid.Data;
using DevExpress.XtraPivotGrid.Printing;
namespace DevExpress.XtraReports.UI.PivotGrid
{
    public class PivotFieldValueEventArgs : PivotFieldValueEventArgsBase<XRPivotGridField>
    {
        public PivotFieldValueEventArgs(PivotFieldValueItem item) : base(item) { }
        public PivotFieldValueEventArgs(XRPivotGridField field) : base(field) { }
    }
}
