#pragma warning disable 1591

namespace DevExpress.XtraReports.UI {
    using System.ComponentModel;
    using DevExpress.XtraReports.Localization;
    using DevExpress.Utils.Serializing;
    using DevExpress.XtraReports.Extensions;

    [DXDisplayName(typeof(ResFinder), "DevExpress.XtraReports.UI.XtraReport.DesignerOptions")]
    [DevExpressXtraReportsLocalizedDescription("XtraReportDesignerOptions")]
    public class DesignerOptions {
        /// <summary>
        /// All three flags start true, matching the DefaultValue(true) on their properties, so an
        /// untouched instance is exactly the default state.
        /// </summary>
        bool showDesignerHints = true;
        bool showExportWarnings = true;
        bool showPrintingWarnings = true;
        /// <summary>
        /// Returns true as soon as any flag has been turned off, e.g. setting only
        /// ShowExportWarnings to false gives true; with all three still true it returns false.
        /// </summary>
        internal bool ShouldSerialize() {
            return !this.showDesignerHints
                || !this.showExportWarnings
                || !this.showPrintingWarnings;
        }
        /// <summary>
        /// NotifyParentProperty(true), repeated on each property, makes a property grid refresh the
        /// parent options entry when this value changes.
        /// </summary>
        [XtraSerializableProperty]
        [SRCategory(ReportStringId.CatDesign)]
        [DefaultValue(true)]
        [DXDisplayName(typeof(ResFinder), "DevExpress.XtraReports.UI.XtraReport.ShowPrintingWarnings")]
        [TypeConverter(typeof(DevExpress.Utils.Design.BooleanTypeConverter))]
        [DevExpressXtraReportsLocalizedDescription("DesignerOptionsShowPrintingWarnings")]
        [NotifyParentProperty(true)]
        public bool ShowPrintingWarnings {
            get { return showPrintingWarnings; }
            set { showPrintingWarnings = value; }
        }

        [XtraSerializableProperty]
        [SRCategory(ReportStringId.CatDesign)]
        [DefaultValue(true)]
        [DXDisplayName(typeof(ResFinder), "DevExpress.XtraReports.UI.XtraReport.ShowExportWarnings")]
        [TypeConverter(typeof(DevExpress.Utils.Design.BooleanTypeConverter))]
        [DevExpressXtraReportsLocalizedDescription("DesignerOptionsShowExportWarnings")]
        [NotifyParentProperty(true)]
        public bool ShowExportWarnings {
            get { return showExportWarnings; }
            set { showExportWarnings = value; }
        }

        [XtraSerializableProperty]
        [SRCategory(ReportStringId.CatDesign)]
        [DefaultValue(true)]
        [DXDisplayName(typeof(ResFinder), "DevExpress.XtraReports.UI.XtraReport.ShowDesignerHints")]
        [TypeConverter(typeof(DevExpress.Utils.Design.BooleanTypeConverter))]
        [DevExpressXtraReportsLocalizedDescription("DesignerOptionsShowDesignerHints")]
        [NotifyParentProperty(true)]
        public bool ShowDesignerHints {
            get { return showDesignerHints; }
            set { showDesignerHints = value; }
        }
    }
}

#pragma warning restore 1591
