/*
 * Binds the generic custom group interval arguments to XRPivotGridField, forwarding the field and
 * the value to group.
 */
using DevExpress.XtraPivotGrid;
using DevExpress.XtraPivotGrid.Printing;
namespace DevExpress.XtraReports.UI.PivotGrid
{
    public class PivotCustomGroupIntervalEventArgs : PivotCustomGroupIntervalEventArgsBase<XRPivotGridField>
    {
        public PivotCustomGroupIntervalEventArgs(XRPivotGridField field, object value) : base(field, value) { }
    }
}
