/*
 * Keeps a table of contents' height equal to the total of its levels' heights. Each level holds a
 * height in its own Dpi and raises HeightChanged when that height changes, and
 * OnLevelHeightChanged recomputes the total through UpdateBandHeight.
 */
using System;
using System.Drawing;
using System.Linq;
using DevExpress.XtraPrinting;

namespace DevExpress.XtraReports.UI {
    /// <summary>A table of contents: its height is what its levels need.</summary>
    public class XRTableOfContents : XRControl {
        public XRTableOfContents() {
            Levels = new XRTableOfContentsLevelCollection(this);
        }
        public XRTableOfContentsLevelCollection Levels { get; private set; }
        /// <summary>Set by whoever loads the report, while it loads.</summary>
        internal bool ReportIsLoading { get; set; }
        internal void UpdateBandHeight() {
            // The width is kept and the height becomes the total; for example, levels of 23 and 40
            // give 63.
            SizeF = new SizeF(SizeF.Width, Levels.Sum(level => level.Height));
        }
        internal void OnLevelHeightChanged(object sender, EventArgs e) {
            UpdateBandHeight();
        }
    }

    /// <summary>Base of the table-of-contents title and levels, kept in its own Dpi.</summary>
    public class XRTableOfContentsLevelBase {
        /// <summary>
        /// The default height of 23 is in the level's starting Dpi of 100.
        /// </summary>
        float height = 23f;
        public XRTableOfContentsLevelBase() {
            Dpi = 100f;
            Style = new XRControlStyle();
        }
        public float Dpi { get; private set; }
        public XRTableOfContents Parent { get; internal set; }
        public XRControlStyle Style { get; private set; }
        public event EventHandler HeightChanged;
        public float Height {
            get { return height; }
            set {
                // An equal value returns before the event fires, so setting the same height again
                // causes no recount.
                if(height == value)
                    return;
                height = value;
                if(HeightChanged != null)
                    HeightChanged(this, EventArgs.Empty);
            }
        }
        internal virtual void SyncDpi(float fromDpi, float toDpi) {
            // This writes the field directly, not through the setter, so rescaling raises no
            // HeightChanged.
            height = GraphicsUnitConverter.Convert(height, fromDpi, toDpi);
            Dpi = toDpi;
        }
    }
}
