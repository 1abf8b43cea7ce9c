/*
 * Supplies pivot grid data to charts, creating a PivotChartDataSourceRow whenever the base data
 * source asks for a row at a cell point. PivotChartDataSourceRow can also be built without a cell,
 * which is what CreateRow in the rows event does.
 */
using DevExpress.XtraPivotGrid;
using DevExpress.XtraPivotGrid.Data;
namespace DevExpress.XtraReports.UI.PivotGrid
{
    public class XRPivotChartDataSource : PivotChartDataSourceBase
    {
        public XRPivotChartDataSource(PivotGridData data) : base(data) { }
        protected override PivotChartDataSourceRowBase CreateDataSourceRow(System.Drawing.Point point)
        {
            return new PivotChartDataSourceRow(this, point);
        }
    }
    public class PivotChartDataSourceRow : PivotChartDataSourceRowBase
    {
        public PivotChartDataSourceRow(PivotChartDataSourceBase ds) : base(ds) { }
        public PivotChartDataSourceRow(PivotChartDataSourceBase ds, System.Drawing.Point cell) : base(ds, cell) { }
    }
}
