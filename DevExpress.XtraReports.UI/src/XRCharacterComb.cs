/*
 * Defines a report control, derived from the label, that prints its text with each character in
 * its own cell. It adds cell width, height, spacing and a sizing mode to the inherited text
 * settings. The setters reject non-positive cell sizes and negative spacing, and SyncDpi rescales
 * the stored lengths when the control's DPI changes. At print time CreateBrick makes a
 * CharacterCombBrick, PutStateToBrick copies the cell settings into it in document units,
 * GetStateFromBrick reads them back into the control's DPI, and MeasureBrickSize measures the text
 * through the brick's cell layout. Padding, trimming and angle are hidden and fixed.
 */
using System.ComponentModel;
using DevExpress.Utils;
using DevExpress.Utils.Serializing;
using System.Drawing.Design;
using System.Drawing.Drawing2D;
using DevExpress.XtraReports.Native;
using DevExpress.XtraReports.Localization;
using DevExpress.XtraReports.UserDesigner;
using DevExpress.XtraReports.Design;
using DevExpress.XtraPrinting;
using DevExpress.XtraPrinting.Native.CharacterComb;
using DevExpress.Utils.Design;
using System;
using DevExpress.XtraReports.Visitor;
using System.Drawing;
namespace DevExpress.XtraReports.UI {
    [DXDisplayName(typeof(ResFinder), "PropertyNamesRes", "DevExpress.XtraReports.UI.XRCharacterComb", "Character Comb")]
    [XRDesigner("DevExpress.XtraReports.Design.XRCharacterCombDesigner," + AssemblyInfo.SRAssemblyExtensions)]
    [ToolboxItem(true)]
    [ToolboxTabName(AssemblyInfo.DXTabReporting), XRToolboxSubcategory(0, 6)]
    [Description("Displays text in a report so that each character is printed in an individual cell.")]
    [DefaultProperty("Text"), DefaultBindableProperty("Text")]
    [Designer("DevExpress.XtraReports.Design._XRCharacterCombDesigner," + AssemblyInfo.SRAssemblyReportDesign)]
    [ToolboxBitmap(typeof(ResFinder), "Bitmaps256.XRCharacterComb.bmp")]
    [ToolboxBitmap24("DevExpress.XtraReports.Images.Toolbox24x24.XRCharacterComb.png," +
        AssemblyInfo.SRAssemblyExtensions)]
    [ToolboxBitmap32("DevExpress.XtraReports.Images.Toolbox32x32.XRCharacterComb.png," +
        AssemblyInfo.SRAssemblyExtensions)]
    [ToolboxSvgImage("DevExpress.XtraReports.SvgImages.Controls.XRCharacterComb.svg," +
        AssemblyInfo.SRAssemblyExtensions)]
    public class XRCharacterComb : XRLabel
    {
        /// <summary>
        /// The default cell is 25 by 25 in the control's own units, with no gap between cells.
        /// These constants also feed the DefaultValue attributes, so values equal to them are
        /// treated as unchanged.
        /// </summary>
        const float DefaultCellHeight = 25f;
        const float DefaultCellWidth = 25f;
        const float DefaultCellHorizontalSpacing = 0F;
        const float DefaultCellVerticalSpacing = 0F;
        const SizeMode DefaultCellSizeMode = SizeMode.AutoSize;
        float cellWidth = DefaultCellWidth, cellHeight = DefaultCellHeight;
        /// <summary>
        /// The spacing fields keep the implicit 0, which equals the DefaultCellHorizontalSpacing
        /// and DefaultCellVerticalSpacing constants.
        /// </summary>
        float cellHorizontalSpacing;
        float cellVerticalSpacing;
        SizeMode cellSizeMode = DefaultCellSizeMode;
        
        [DefaultValue(DefaultCellWidth)]
        [TypeConverter(typeof(CellWidthConverter))]
        [SRCategory(ReportStringId.CatLayout)]
        [XtraSerializableProperty()]
        [LocalizableAttribute(true)]
        [DevExpressXtraReportsLocalizedDescription("XRCharacterCombCellWidth")]
        [DXDisplayName(typeof(ResFinder), "DevExpress.XtraReports.UI.XRCharacterComb.CellWidth")]
        [Category("Layout")]
        public float CellWidth {
            get { return cellWidth; }
            set {
                // Validation runs before the assignment, so a rejected value leaves the previous
                // width in place.
                ValidateCellSizeValue(value, "CellWidth");
                cellWidth = value;
            }
        }
        [LocalizableAttribute(true)]
        [XtraSerializableProperty()]
        [DevExpressXtraReportsLocalizedDescription("XRCharacterCombCellHeight")]
        [DXDisplayName(typeof(ResFinder), "DevExpress.XtraReports.UI.XRCharacterComb.CellHeight")]
        [Category("Layout")]
        [TypeConverter(typeof(CellHeightConverter))]
        [DefaultValue(DefaultCellHeight)]
        [SRCategory(ReportStringId.CatLayout)]
        public float CellHeight {
            get { return cellHeight; }
            set {
                ValidateCellSizeValue(value, "CellHeight");
                cellHeight = value;
            }
        }
        [LocalizableAttribute(true)]
        [XtraSerializableProperty()]
        [DevExpressXtraReportsLocalizedDescription("XRCharacterCombCellHorizontalSpacing")]
        [DXDisplayName(typeof(ResFinder), "DevExpress.XtraReports.UI.XRCharacterComb.CellHorizontalSpacing")]
        [Category("Layout")]
        [DefaultValue(DefaultCellHorizontalSpacing)]
        [SRCategory(ReportStringId.CatLayout)]
        public float CellHorizontalSpacing {
            get { return cellHorizontalSpacing; }
            set {
                // Spacing may be zero, unlike the cell sizes; only negative values throw.
                ValidateCellSpacingValue(value, "CellHorizontalSpacing");
                cellHorizontalSpacing = value;
            }
        }
        [LocalizableAttribute(true)]
        [XtraSerializableProperty()]
        [DevExpressXtraReportsLocalizedDescription("XRCharacterCombCellVerticalSpacing")]
        [DXDisplayName(typeof(ResFinder), "DevExpress.XtraReports.UI.XRCharacterComb.CellVerticalSpacing")]
        [Category("Layout")]
        [DefaultValue(DefaultCellVerticalSpacing)]
        [SRCategory(ReportStringId.CatLayout)]
        public float CellVerticalSpacing {
            get { return cellVerticalSpacing; }
            set {
                ValidateCellSpacingValue(value, "CellVerticalSpacing");
                cellVerticalSpacing = value;
            }
        }
        /// <summary>
        /// RefreshProperties.All makes a property grid re-query every property after the mode
        /// changes; the setter itself does no validation.
        /// </summary>
        [LocalizableAttribute(true)]
        [RefreshProperties(RefreshProperties.All)]
        [DefaultValue(DefaultCellSizeMode)]
        [XtraSerializableProperty()]
        [DXDisplayName(typeof(ResFinder), "DevExpress.XtraReports.UI.XRCharacterComb.CellSizeMode")]
        [DevExpressXtraReportsLocalizedDescription("XRCharacterCombCellSizeMode")]
        [Category("Layout")]
        [SRCategory(ReportStringId.CatLayout)]
        [NotifyParentProperty(true)]
        public SizeMode CellSizeMode {
            get { return cellSizeMode; }
            set { cellSizeMode = value; }
        }

        /// <summary>
        /// Only the type converter is replaced here; storage and behavior stay with the base
        /// property.
        /// </summary>
        [TypeConverter(typeof(SimpleBorderDashStyleValuesConverter))]
        public override BorderDashStyle BorderDashStyle {
            get { return base.BorderDashStyle; }
            set { base.BorderDashStyle = value; }
        }

        [SRCategory(ReportStringId.CatBehavior)]
        [XtraSerializableProperty(XtraSerializationVisibility.Content)]
        [DevExpressXtraReportsLocalizedDescription("XRCharacterCombScripts")]
        [DXDisplayName(typeof(ResFinder), "DevExpress.XtraReports.UI.XRCharacterComb.Scripts")]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
        public XRCharacterCombScripts Scripts {
            // The cast relies on fEventScripts holding an XRCharacterCombScripts, the type that
            // CreateScripts returns for this control.
            get {
                return (XRCharacterCombScripts)this.fEventScripts;
            }
        }
        protected override XRControlScripts CreateScripts() {
            return new XRCharacterCombScripts(this);
        }

        /// <summary>
        /// DefaultValue(BorderSide.All) matches what the constructor sets, so a comb with borders
        /// on all sides counts as unchanged and is not serialized.
        /// </summary>
        [DefaultValue(BorderSide.All)]
        public override BorderSide Borders {
            get { return base.Borders; }
            set { base.Borders = value; }
        }
        [EditorAttribute("DevExpress.XtraReports.Design.SimpleTextAlignmentEditor," + AssemblyInfo.SRAssemblyUtilsUI, typeof(UITypeEditor))]
        public override TextAlignment TextAlignment {
            get { return base.TextAlignment; }
            set { base.TextAlignment = value; }
        }
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), EditorBrowsable(EditorBrowsableState.Never)]
        [XtraSerializableProperty(XtraSerializationVisibility.Hidden), DXHelpExclude(true), Browsable(false)]
        public override PaddingInfo Padding {
            get { return PaddingInfo.Empty; }
            set { }
        }
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), EditorBrowsable(EditorBrowsableState.Never)]
        [XtraSerializableProperty(XtraSerializationVisibility.Hidden), DXHelpExclude(true), Browsable(false)]
        public override System.Drawing.StringTrimming TextTrimming {
            // Trimming is fixed at None in the same way.
            get { return System.Drawing.StringTrimming.None; }
            set { }
        }
        [XtraSerializableProperty(XtraSerializationVisibility.Hidden), DXHelpExclude(true), Browsable(false)]
        [EditorBrowsable(EditorBrowsableState.Never), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public override float Angle {
            // Rotation is likewise fixed at 0 and ignores sets.
            get { return 0F; }
            set { }
        }
        internal override bool UseNewAutoWidthBehavior { get { return true; } }
        public XRCharacterComb() {
            this.Borders = BorderSide.All;
        }


        /// <summary>
        /// The component model finds this method by its ShouldSerialize naming convention, so
        /// Scripts is written only when its scripts differ from the default.
        /// </summary>
        private bool ShouldSerializeScripts() {
            return !this.fEventScripts.IsDefault();
        }
        /// <summary>
        /// Cell width and height must be strictly positive. For example, 0 or -1 throws
        /// ArgumentOutOfRangeException named after the property, while 0.5 passes.
        /// </summary>
        void ValidateCellSizeValue(float value, string propName) {
            if(value <= 0)
                throw new ArgumentOutOfRangeException(propName);
        }
        /// <summary>
        /// Spacing accepts zero and above, so -1 throws and 0 passes.
        /// </summary>
        void ValidateCellSpacingValue(float value, string propName) {
            if(value < 0)
                throw new ArgumentOutOfRangeException(propName);
        }
        /// <summary>
        /// The size of a newly created comb comes from the shared DefaultSizes.CharacterComb entry.
        /// </summary>
        protected internal override int DefaultWidth {
            get { return DefaultSizes.CharacterComb.Width; }
        }
        protected internal override int DefaultHeight {
            get { return DefaultSizes.CharacterComb.Height; }
        }
        /// <summary>
        /// When the DPI differs, the four cell lengths are converted from the current Dpi to the
        /// new one before the base call. The fields are written directly, so the setter checks are
        /// not rerun. The size mode is not a length and stays as is.
        /// </summary>
        protected internal override void SyncDpi(float dpi) {
            if(dpi != Dpi) {
                cellWidth = GraphicsUnitConverter.Convert(cellWidth, Dpi, dpi);
                cellHeight = GraphicsUnitConverter.Convert(cellHeight, Dpi, dpi);
                cellHorizontalSpacing = GraphicsUnitConverter.Convert(cellHorizontalSpacing, Dpi, dpi);
                cellVerticalSpacing = GraphicsUnitConverter.Convert(cellVerticalSpacing, Dpi, dpi);
            }
            base.SyncDpi(dpi);
        }
        /// <summary>
        /// The children bricks are ignored, and each comb prints as one CharacterCombBrick; the
        /// casts in the methods below depend on that.
        /// </summary>
        protected override VisualBrick CreateBrick(VisualBrick[] childrenBricks) {
            return new CharacterCombBrick(this);
        }
        protected override void PutStateToBrick(VisualBrick brick, PrintingSystemBase ps) {
            // Base state and text properties are applied first. Then the cell settings, converted
            // from the control's Dpi to document units, are copied onto the brick.
            base.PutStateToBrick(brick, ps);
            SetTextProperties(brick);
            CharacterCombBrick cb = (CharacterCombBrick)brick;
            cb.CellWidth = GraphicsUnitConverter.Convert(CellWidth, this.Dpi, GraphicsDpi.Document);
            cb.CellHeight = GraphicsUnitConverter.Convert(CellHeight, Dpi, GraphicsDpi.Document);
            cb.CellHorizontalSpacing = GraphicsUnitConverter.Convert(CellHorizontalSpacing, Dpi, GraphicsDpi.Document);
            cb.CellVerticalSpacing = GraphicsUnitConverter.Convert(CellVerticalSpacing, Dpi, GraphicsDpi.Document);
            cb.CellSizeMode = this.CellSizeMode;
        }
        protected override void GetStateFromBrick(VisualBrick brick) {
            // Reverses PutStateToBrick: lengths come back from document units into the control's
            // Dpi through the public setters. As a result, a non-positive cell size or negative
            // spacing on the brick throws.
            base.GetStateFromBrick(brick);
            CharacterCombBrick cb = (CharacterCombBrick)brick;
            this.CellWidth = GraphicsUnitConverter.Convert(cb.CellWidth, GraphicsDpi.Document, this.Dpi);
            this.CellHeight = GraphicsUnitConverter.Convert(cb.CellHeight, GraphicsDpi.Document, this.Dpi);
            this.CellHorizontalSpacing = GraphicsUnitConverter.Convert(cb.CellHorizontalSpacing, 
                GraphicsDpi.Document, this.Dpi);
            this.CellVerticalSpacing = GraphicsUnitConverter.Convert(cb.CellVerticalSpacing, GraphicsDpi.Document, 
                this.Dpi);
            this.CellSizeMode = cb.CellSizeMode;
        }
        protected internal override SizeF MeasureBrickSize(VisualBrick brick) {
            // The brick's cell info drives the helper that lays the text out within the brick's
            // width. The resulting size is in document units and is converted back to the
            // control's Dpi before it is returned.
            CharacterCombInfo info = ((CharacterCombBrick)brick).GetCellInfo();
            SizeF result = new CharacterCombHelper(info).GetTextSize(brick.Text, brick.Width);
            return GraphicsUnitConverter.Convert(result, GraphicsDpi.Document, Dpi);
        }
    }
}
