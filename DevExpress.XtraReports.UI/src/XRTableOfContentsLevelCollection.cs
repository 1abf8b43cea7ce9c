/*
 * Keeps an owner's levels attached to it. Each inserted level gets the owner as parent, has its
 * Dpi matched to the owner's, and has its height changes forwarded until it is removed.
 */
using System.Collections.ObjectModel;

namespace DevExpress.XtraReports.UI {
    public class XRTableOfContentsLevelCollection : Collection<XRTableOfContentsLevel> {
        XRTableOfContents owner;
        public XRTableOfContentsLevelCollection(XRTableOfContents owner) {
            this.owner = owner;
        }
        protected override void InsertItem(int index, XRTableOfContentsLevel item) {
            base.InsertItem(index, item);
            item.Parent = owner;
            // While the report loads, Dpi sync and band height updates are skipped.
            if(!owner.ReportIsLoading) {
                item.SyncDpi(item.Dpi, owner.Dpi);
                owner.UpdateBandHeight();
            }
            // The handler is attached even during loading, and RemoveItem detaches it again.
            item.HeightChanged += owner.OnLevelHeightChanged;
        }
        protected override void RemoveItem(int index) {
            this[index].HeightChanged -= owner.OnLevelHeightChanged;
            base.RemoveItem(index);
        }
    }
}
