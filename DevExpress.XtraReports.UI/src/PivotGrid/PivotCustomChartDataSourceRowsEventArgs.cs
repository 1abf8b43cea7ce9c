/*
 * Exposes the rows of a pivot chart data source to a handler and lets it build new rows tied to
 * that same data source. The constructor is internal, so only this assembly creates these
 * arguments.
 */
using System;
using System.Collections.Generic;
using DevExpress.XtraPivotGrid;
namespace DevExpress.XtraReports.UI.PivotGrid
{
    public class PivotCustomChartDataSourceRowsEventArgs : EventArgs
    {
        readonly PivotChartDataSourceBase ds;
        readonly IList<PivotChartDataSourceRow> rows;
        internal PivotCustomChartDataSourceRowsEventArgs(PivotChartDataSourceBase ds, IList<PivotChartDataSourceRowBase> rows )
        {
            this.ds = ds;
            this.rows = new PivotChartDataSourceRowBaseListWrapper<PivotChartDataSourceRow>(rows);
        }
        public IList<PivotChartDataSourceRow> Rows { get { return rows; } }
        /// <summary>
        /// The new row is only returned; adding it to Rows is left to the caller.
        /// </summary>
        public PivotChartDataSourceRow CreateRow(object series, object argument, object value)
        {
            return new PivotChartDataSourceRow(ds) { Series = series, Argument = argument, Value = value };
        }
    }
}
