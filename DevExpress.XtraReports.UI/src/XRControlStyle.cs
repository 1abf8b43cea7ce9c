using DevExpress.XtraPrinting;

namespace DevExpress.XtraReports.UI {
    /// <summary>A style: a value that is set here overrides the control's own.</summary>
    public class XRControlStyle {
        TextAlignment? textAlignment;
        public TextAlignment TextAlignment {
            get { return textAlignment ?? TextAlignment.TopLeft; }
            set { textAlignment = value; }
        }
        public bool IsSetTextAlignment { get { return textAlignment.HasValue; } }
        public void ResetTextAlignment() {
            textAlignment = null;
        }
    }
}
