using System.Drawing;
using DevExpress.XtraPrinting;

namespace DevExpress.XtraReports.UI {
    /// <summary>
    /// Base of the report controls. Sizes are kept in the control's own Dpi (report units of 1/100
    /// inch by default) and put on a brick in document units when the control is printed.
    /// </summary>
    public class XRControl {
        float dpi = 100f;
        SizeF size;
        BorderSide borders;
        BorderDashStyle borderDashStyle;
        TextAlignment textAlignment;
        PaddingInfo padding;
        StringTrimming textTrimming;
        float angle;
        protected XRControlScripts fEventScripts;

        public XRControl() {
            size = new SizeF(DefaultWidth, DefaultHeight);
            fEventScripts = CreateScripts();
        }
        public float Dpi { get { return dpi; } }
        public SizeF SizeF { get { return size; } set { size = value; } }
        protected internal virtual int DefaultWidth { get { return 100; } }
        protected internal virtual int DefaultHeight { get { return 25; } }
        public virtual BorderSide Borders { get { return borders; } set { borders = value; } }
        public virtual BorderDashStyle BorderDashStyle { get { return borderDashStyle; } set { borderDashStyle = value; } }
        public virtual TextAlignment TextAlignment { get { return textAlignment; } set { textAlignment = value; } }
        public virtual PaddingInfo Padding { get { return padding; } set { padding = value; } }
        public virtual StringTrimming TextTrimming { get { return textTrimming; } set { textTrimming = value; } }
        public virtual float Angle { get { return angle; } set { angle = value; } }

        protected virtual XRControlScripts CreateScripts() {
            return new XRControlScripts(this);
        }
        /// <summary>Converts the control's own size to the new Dpi and takes it.</summary>
        protected internal virtual void SyncDpi(float dpi) {
            size = GraphicsUnitConverter.Convert(size, this.dpi, dpi);
            this.dpi = dpi;
        }
        protected virtual VisualBrick CreateBrick(VisualBrick[] childrenBricks) {
            return new VisualBrick();
        }
        protected virtual void PutStateToBrick(VisualBrick brick, PrintingSystemBase ps) {
            brick.Width = GraphicsUnitConverter.Convert(size.Width, dpi, GraphicsDpi.Document);
            brick.Height = GraphicsUnitConverter.Convert(size.Height, dpi, GraphicsDpi.Document);
        }
        protected virtual void GetStateFromBrick(VisualBrick brick) {
            size = GraphicsUnitConverter.Convert(new SizeF(brick.Width, brick.Height), GraphicsDpi.Document, dpi);
        }
        /// <summary>Prints the control: its brick, with the control's state put on it.</summary>
        internal VisualBrick PrintToBrick(PrintingSystemBase ps) {
            VisualBrick brick = CreateBrick(new VisualBrick[0]);
            PutStateToBrick(brick, ps);
            return brick;
        }
        /// <summary>Takes the state that a brick carries back into the control.</summary>
        internal void TakeStateFromBrick(VisualBrick brick) {
            GetStateFromBrick(brick);
        }

        public class XRControlStyles {
            protected readonly XRControl control;
            public XRControlStyles(XRControl control) {
                this.control = control;
            }
            public virtual XRControlStyle EvenStyle { get; set; }
            public virtual XRControlStyle OddStyle { get; set; }
            public virtual XRControlStyle Style { get; set; }
        }
    }
}
