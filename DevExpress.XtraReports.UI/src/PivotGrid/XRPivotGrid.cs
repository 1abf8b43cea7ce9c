using System;
using DevExpress.XtraPivotGrid.Data;

namespace DevExpress.XtraReports.UI.PivotGrid {
    /// <summary>A pivot grid in a report. Its styles are kept here and shown through XRPivotGridStyles.</summary>
    public class XRPivotGrid : XRControl {
        internal XRControlStyle CellStyleCore { get; set; }
        internal XRControlStyle CustomTotalCellStyleCore { get; set; }
        internal XRControlStyle FieldHeaderStyleCore { get; set; }
        internal XRControlStyle FieldValueStyleCore { get; set; }
        internal XRControlStyle FieldValueGrandTotalStyleCore { get; set; }
        internal XRControlStyle FieldValueTotalStyleCore { get; set; }
        internal XRControlStyle FilterSeparatorStyleCore { get; set; }
        internal XRControlStyle GrandTotalCellStyleCore { get; set; }
        internal XRControlStyle HeaderGroupLineStyleCore { get; set; }
        internal XRControlStyle LinesStyleCore { get; set; }
        internal XRControlStyle TotalCellStyleCore { get; set; }
    }

    /// <summary>A field of a report pivot grid: the field type of its event arguments.</summary>
    public class XRPivotGridField { }

    /// <summary>Arguments that describe a pivot data cell.</summary>
    public class PivotCellValueEventArgs : EventArgs {
        readonly PivotGridCellItem item;
        public PivotCellValueEventArgs(PivotGridCellItem item) {
            this.item = item;
        }
        public object Value { get { return item.Value; } }
    }
}
