/*
 * Holds the title entry of a table of contents: its text and the text alignment kept in its Style.
 * The ShouldSerialize and Reset methods follow the component-model naming pattern. Designers and
 * serializers use them to write only values that differ from the defaults.
 */
using System;
using System.ComponentModel;
using System.Drawing.Design;
using System.Linq;
using DevExpress.Utils.Serializing;
using DevExpress.XtraPrinting;
using DevExpress.XtraReports.Localization;

namespace DevExpress.XtraReports.UI {
    [XRDisplayName("XRTableOfContentsTitle")]
    public class XRTableOfContentsTitle : XRTableOfContentsLevelBase {
        [
        SRCategory(ReportStringId.CatAppearance),
        DefaultValue(""),
        XtraSerializableProperty,
        Description("XRTableOfContentsTitleText"),
        DesignerSerializationVisibility(DesignerSerializationVisibility.Visible)
        ]
        public string Text { get; set; }

        bool ShouldSerializeText() {
            try {
                // Reads the DefaultValue attribute through TypeDescriptor and persists Text only
                // when it differs from that default; a missing attribute or any exception means
                // the text is not persisted.
                DefaultValueAttribute defaultAttr = TypeDescriptor.GetProperties(this)["Text"].Attributes[typeof(DefaultValueAttribute)] as DefaultValueAttribute;
                return defaultAttr != null && !object.Equals(defaultAttr.Value, Text);
            } catch { return false; }
        }

        [
        SRCategory(ReportStringId.CatAppearance),
        XtraSerializableProperty, Localizable(true),
        Description("XRTableOfContentsTitleTextAlignment"),
        RefreshProperties(RefreshProperties.All),
        Editor("DevExpress.XtraReports.Design.TextAlignmentEditor,DevExpress.Utils.v16.2.UI, Version=16.2.8.0, Culture=neutral, PublicKeyToken=b88d1754d700e49a", typeof(UITypeEditor))
        ]
        public TextAlignment TextAlignment
        {
            get { return Style.TextAlignment; }
            set { Style.TextAlignment = value; }
        }

        bool ShouldSerializeTextAlignment() {
            // Alignment is persisted only when the style sets it explicitly, not when it is
            // inherited.
            return Style.IsSetTextAlignment;
        }

        /// <summary>
        /// Clearing the explicit alignment lets the style fall back to its inherited value.
        /// </summary>
        void ResetTextAlignment() {
            Style.ResetTextAlignment();
        }
    }
}
