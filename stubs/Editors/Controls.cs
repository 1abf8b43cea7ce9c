// Stand-ins for the editors library's controls (DevExpress.XtraEditors): the matching WinForms
// controls, each keeping the appearance that it is given.
using System.ComponentModel;
using System.Windows.Forms;
using DevExpress.Utils;

namespace DevExpress.XtraEditors {
    public class TileItemAppearances {
        public AppearanceObject Normal { get; } = new AppearanceObject();
    }

    public class TileControl : Panel {
        public TileItemAppearances AppearanceItem { get; } = new TileItemAppearances();
    }

    public class LabelControl : Label {
        public AppearanceObject Appearance { get; } = new AppearanceObject();
    }

    public class SimpleButton : Button {
        public AppearanceObject Appearance { get; } = new AppearanceObject();
    }

    public class PanelControl : Panel, ISupportInitialize {
        public void BeginInit() { }
        public void EndInit() { }
    }

    public class PopupContainerControl : PanelControl { }

    public class PictureEdit : PictureBox { }
}
