// Stand-in for the pivot engine's option sets (DevExpress.XtraPivotGrid): print, view and chart
// data source options that the pivot control derives from.
using System;
using DevExpress.XtraPivotGrid.Data;
using DevExpress.XtraPrinting;

namespace DevExpress.XtraPivotGrid {
    public class PivotGridPageSettings { }

    public class PivotGridOptionsPrint {
        public PivotGridOptionsPrint(EventHandler optionsChanged) { }
        public virtual PivotGridPageSettings PageSettings { get; } = new PivotGridPageSettings();
        public virtual bool UsePrintAppearance { get; set; }
        public virtual VerticalContentSplitting VerticalContentSplitting { get; set; }
    }

    public class PivotGridOptionsViewBase {
        readonly EventHandler optionsChanged;
        public PivotGridOptionsViewBase(EventHandler optionsChanged) { this.optionsChanged = optionsChanged; }
        /// <summary>Calls the handler that the options were made with.</summary>
        protected void OnOptionsChanged() {
            if(optionsChanged != null)
                optionsChanged(this, EventArgs.Empty);
        }
        public bool DrawFocusedCellRect { get; set; } = true;
        public int HeaderHeightOffset { get; set; }
        public int HeaderWidthOffset { get; set; }
    }

    public class PivotGridOptionsChartDataSource {
        public PivotGridOptionsChartDataSource(PivotGridData data) { }
        protected bool SelectionOnlyInternal { get; set; } = true;
        public virtual bool SelectionOnly { get { return SelectionOnlyInternal; } set { SelectionOnlyInternal = value; } }
        public virtual int UpdateDelay { get; set; } = 300;
    }
}
