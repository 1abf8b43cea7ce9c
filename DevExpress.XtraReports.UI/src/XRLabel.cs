using System.Drawing;
using DevExpress.XtraPrinting;

namespace DevExpress.XtraReports.UI {
    /// <summary>A control that prints its text.</summary>
    public class XRLabel : XRControl {
        public string Text { get; set; }
        protected void SetTextProperties(VisualBrick brick) {
            brick.Text = Text;
        }
        internal virtual bool UseNewAutoWidthBehavior { get { return false; } }
        /// <summary>The size of the printed brick, in the control's Dpi.</summary>
        protected internal virtual SizeF MeasureBrickSize(VisualBrick brick) {
            return GraphicsUnitConverter.Convert(new SizeF(brick.Width, brick.Height), GraphicsDpi.Document, Dpi);
        }
    }
}
