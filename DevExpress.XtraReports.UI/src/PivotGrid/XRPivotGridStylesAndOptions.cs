/*
 * Style and option classes for the report pivot grid. XRPivotGridStyles stores nothing itself:
 * each pivot-specific style property reads and writes a matching Core property on the owning
 * XRPivotGrid, while the inherited even, odd and general styles are hidden and always read as
 * null. The three options classes derive from the shared pivot grid options and pin or hide
 * inherited members, either by returning the base value and ignoring assignments or by returning a
 * constant. FilterSeparatorBarPadding is the only new state, and it calls OnOptionsChanged when
 * its value changes.
 */
using System;
using System.ComponentModel;
using System.Drawing.Design;
using DevExpress.PivotGrid.QueryMode.Sorting;
using DevExpress.Utils.Serializing;
using DevExpress.XtraPivotGrid;
using DevExpress.XtraPivotGrid.Data;
using DevExpress.XtraReports.Design;
namespace DevExpress.XtraReports.UI.PivotGrid
{
    /// <summary>
    /// Built around the owning XRPivotGrid; every style lives on that grid, so two instances
    /// created for the same grid always show the same values.
    /// </summary>
    public class XRPivotGridStyles : XRControl.XRControlStyles
    {
        /// <summary>
        /// Casts the base control on every access, so a control of any other type would throw
        /// InvalidCastException the first time a style is read or set.
        /// </summary>
        private XRPivotGrid PivotGrid {
            get { return (XRPivotGrid)control; }
        }
        /// <summary>
        /// The inherited even, odd and general styles are hidden from the property grid and from
        /// code completion; reads always return null and assignments are dropped.
        /// </summary>
        [ Browsable(false), EditorBrowsable(EditorBrowsableState.Never) ]
        public override XRControlStyle EvenStyle {
            get { return null; }
            set { }
        }
        [ Browsable(false), EditorBrowsable(EditorBrowsableState.Never) ]
        public override XRControlStyle OddStyle {
            get { return null; }
            set { }
        }
        [ Browsable(false), EditorBrowsable(EditorBrowsableState.Never) ]
        public override XRControlStyle Style {
            get { return null; }
            set { }
        }
        /// <summary>
        /// Each pivot style is edited in the designer through the style converter and the editor
        /// named here. DesignerSerializationVisibility.Hidden keeps the designer from writing the
        /// style out from this object, and RefreshProperties.All makes the property grid reload
        /// every property after a change.
        /// </summary>
        [ DefaultValue(null), TypeConverter(typeof(XRControlStyleConverter)), Editor("DevExpress.XtraReports.Design.XRControlStyleEditor,DevExpress.XtraReports.v16.2.Extensions, Version=16.2.8.0, Culture=neutral, PublicKeyToken=b88d1754d700e49a", typeof(UITypeEditor)),
        DXDisplayName(typeof(ResFinder), "DevExpress.XtraReports.UI.PivotGrid.XRPivotGridStyles.CellStyle"),
        DevExpressXtraReportsLocalizedDescription("XRPivotGridStylesCellStyle"),
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), RefreshProperties(RefreshProperties.All)]
        public virtual XRControlStyle CellStyle {
            // Reads and writes go straight to the grid, so this object holds no copy, and a value
            // set on the grid is seen here as well.
            get { return PivotGrid.CellStyleCore; }
            set { PivotGrid.CellStyleCore = value; }
        }
        [ DefaultValue(null), TypeConverter(typeof(XRControlStyleConverter)), Editor("DevExpress.XtraReports.Design.XRControlStyleEditor,DevExpress.XtraReports.v16.2.Extensions, Version=16.2.8.0, Culture=neutral, PublicKeyToken=b88d1754d700e49a", typeof(UITypeEditor)),
        DXDisplayName(typeof(ResFinder), "DevExpress.XtraReports.UI.PivotGrid.XRPivotGridStyles.CustomTotalCellStyle"),
        DevExpressXtraReportsLocalizedDescription("XRPivotGridStylesCustomTotalCellStyle"),
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), RefreshProperties(RefreshProperties.All)]
        public virtual XRControlStyle CustomTotalCellStyle {
            get { return PivotGrid.CustomTotalCellStyleCore; }
            set { PivotGrid.CustomTotalCellStyleCore = value; }
        }
        [ DefaultValue(null), TypeConverter(typeof(XRControlStyleConverter)), Editor("DevExpress.XtraReports.Design.XRControlStyleEditor,DevExpress.XtraReports.v16.2.Extensions, Version=16.2.8.0, Culture=neutral, PublicKeyToken=b88d1754d700e49a", typeof(UITypeEditor)),
        DXDisplayName(typeof(ResFinder), "DevExpress.XtraReports.UI.PivotGrid.XRPivotGridStyles.FieldHeaderStyle"),
        DevExpressXtraReportsLocalizedDescription("XRPivotGridStylesFieldHeaderStyle"),
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), RefreshProperties(RefreshProperties.All)]
        public virtual XRControlStyle FieldHeaderStyle {
            get { return PivotGrid.FieldHeaderStyleCore; }
            set { PivotGrid.FieldHeaderStyleCore = value; }
        }
        [ DefaultValue(null), TypeConverter(typeof(XRControlStyleConverter)), Editor("DevExpress.XtraReports.Design.XRControlStyleEditor,DevExpress.XtraReports.v16.2.Extensions, Version=16.2.8.0, Culture=neutral, PublicKeyToken=b88d1754d700e49a", typeof(UITypeEditor)),
        DXDisplayName(typeof(ResFinder), "DevExpress.XtraReports.UI.PivotGrid.XRPivotGridStyles.FieldValueStyle"),
        DevExpressXtraReportsLocalizedDescription("XRPivotGridStylesFieldValueStyle"),
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), RefreshProperties(RefreshProperties.All)]
        public virtual XRControlStyle FieldValueStyle {
            get { return PivotGrid.FieldValueStyleCore; }
            set { PivotGrid.FieldValueStyleCore = value; }
        }
        [ DefaultValue(null), TypeConverter(typeof(XRControlStyleConverter)), Editor("DevExpress.XtraReports.Design.XRControlStyleEditor,DevExpress.XtraReports.v16.2.Extensions, Version=16.2.8.0, Culture=neutral, PublicKeyToken=b88d1754d700e49a", typeof(UITypeEditor)),
        DXDisplayName(typeof(ResFinder), "DevExpress.XtraReports.UI.PivotGrid.XRPivotGridStyles.FieldValueGrandTotalStyle"),
        DevExpressXtraReportsLocalizedDescription("XRPivotGridStylesFieldValueGrandTotalStyle"),
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), RefreshProperties(RefreshProperties.All)]
        public virtual XRControlStyle FieldValueGrandTotalStyle {
            get { return PivotGrid.FieldValueGrandTotalStyleCore; }
            set { PivotGrid.FieldValueGrandTotalStyleCore = value; }
        }
        [ DefaultValue(null), TypeConverter(typeof(XRControlStyleConverter)), Editor("DevExpress.XtraReports.Design.XRControlStyleEditor,DevExpress.XtraReports.v16.2.Extensions, Version=16.2.8.0, Culture=neutral, PublicKeyToken=b88d1754d700e49a", typeof(UITypeEditor)),
        DXDisplayName(typeof(ResFinder), "DevExpress.XtraReports.UI.PivotGrid.XRPivotGridStyles.FieldValueTotalStyle"),
        DevExpressXtraReportsLocalizedDescription("XRPivotGridStylesFieldValueTotalStyle"),
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), RefreshProperties(RefreshProperties.All)]
        public virtual XRControlStyle FieldValueTotalStyle {
            get { return PivotGrid.FieldValueTotalStyleCore; }
            set { PivotGrid.FieldValueTotalStyleCore = value; }
        }
        [ DefaultValue(null), TypeConverter(typeof(XRControlStyleConverter)), Editor("DevExpress.XtraReports.Design.XRControlStyleEditor,DevExpress.XtraReports.v16.2.Extensions, Version=16.2.8.0, Culture=neutral, PublicKeyToken=b88d1754d700e49a", typeof(UITypeEditor)),
        DXDisplayName(typeof(ResFinder), "DevExpress.XtraReports.UI.PivotGrid.XRPivotGridStyles.FilterSeparatorStyle"),
        DevExpressXtraReportsLocalizedDescription("XRPivotGridStylesFilterSeparatorStyle"),
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), RefreshProperties(RefreshProperties.All)]
        public virtual XRControlStyle FilterSeparatorStyle {
            get { return PivotGrid.FilterSeparatorStyleCore; }
            set { PivotGrid.FilterSeparatorStyleCore = value; }
        }
        [DefaultValue(null), TypeConverter(typeof(XRControlStyleConverter)), Editor("DevExpress.XtraReports.Design.XRControlStyleEditor,DevExpress.XtraReports.v16.2.Extensions, Version=16.2.8.0, Culture=neutral, PublicKeyToken=b88d1754d700e49a", typeof(UITypeEditor)),
        DXDisplayName(typeof(ResFinder), "DevExpress.XtraReports.UI.PivotGrid.XRPivotGridStyles.GrandTotalCellStyle"),
        DevExpressXtraReportsLocalizedDescription("XRPivotGridStylesGrandTotalCellStyle"),
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), RefreshProperties(RefreshProperties.All)]
        public virtual XRControlStyle GrandTotalCellStyle {
            get { return PivotGrid.GrandTotalCellStyleCore; }
            set { PivotGrid.GrandTotalCellStyleCore = value; }
        }
        [DefaultValue(null), TypeConverter(typeof(XRControlStyleConverter)), Editor("DevExpress.XtraReports.Design.XRControlStyleEditor,DevExpress.XtraReports.v16.2.Extensions, Version=16.2.8.0, Culture=neutral, PublicKeyToken=b88d1754d700e49a", typeof(UITypeEditor)),
        DXDisplayName(typeof(ResFinder), "DevExpress.XtraReports.UI.PivotGrid.XRPivotGridStyles.HeaderGroupLineStyle"),
        DevExpressXtraReportsLocalizedDescription("XRPivotGridStylesHeaderGroupLineStyle"),
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), RefreshProperties(RefreshProperties.All)]
        public virtual XRControlStyle HeaderGroupLineStyle {
            get { return PivotGrid.HeaderGroupLineStyleCore; }
            set { PivotGrid.HeaderGroupLineStyleCore = value; }
        }
        [ DefaultValue(null), TypeConverter(typeof(XRControlStyleConverter)), Editor("DevExpress.XtraReports.Design.XRControlStyleEditor,DevExpress.XtraReports.v16.2.Extensions, Version=16.2.8.0, Culture=neutral, PublicKeyToken=b88d1754d700e49a", typeof(UITypeEditor)),
        DXDisplayName(typeof(ResFinder), "DevExpress.XtraReports.UI.PivotGrid.XRPivotGridStyles.LinesStyle"),
        DevExpressXtraReportsLocalizedDescription("XRPivotGridStylesLinesStyle"),
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), RefreshProperties(RefreshProperties.All)]
        public virtual XRControlStyle LinesStyle {
            get { return PivotGrid.LinesStyleCore; }
            set { PivotGrid.LinesStyleCore = value; }
        }
        [ DefaultValue(null), TypeConverter(typeof(XRControlStyleConverter)), Editor("DevExpress.XtraReports.Design.XRControlStyleEditor,DevExpress.XtraReports.v16.2.Extensions, Version=16.2.8.0, Culture=neutral, PublicKeyToken=b88d1754d700e49a", typeof(UITypeEditor)),
        DXDisplayName(typeof(ResFinder), "DevExpress.XtraReports.UI.PivotGrid.XRPivotGridStyles.TotalCellStyle"),
        DevExpressXtraReportsLocalizedDescription("XRPivotGridStylesTotalCellStyle"),
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), RefreshProperties(RefreshProperties.All)]
        public virtual XRControlStyle TotalCellStyle {
            get { return PivotGrid.TotalCellStyleCore; }
            set { PivotGrid.TotalCellStyleCore = value; }
        }
        /// <summary>
        /// The grid passed in becomes the control that every style property forwards to.
        /// </summary>
        public XRPivotGridStyles(XRPivotGrid control) : base(control) { }
    }
    /// <summary>
    /// Print options for the report pivot grid; the options-changed handler goes to the base, and
    /// three inherited members are hidden from designers and serialization.
    /// </summary>
    public class XRPivotGridOptionsPrint : PivotGridOptionsPrint
    {
        public XRPivotGridOptionsPrint(EventHandler optionsChanged) : base(optionsChanged) { }
        /// <summary>
        /// Returns the base page settings unchanged; the override only adds the hiding attributes.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), EditorBrowsable(EditorBrowsableState.Never), Browsable(false)]
        public override PivotGridPageSettings PageSettings { get { return base.PageSettings; } }
        /// <summary>
        /// UsePrintAppearance always reads true, whatever the base stores, and assignments are
        /// dropped, so it cannot be switched off through this property.
        /// </summary>
        [ EditorBrowsable(EditorBrowsableState.Never), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), Browsable(false)]
        public override bool UsePrintAppearance { get { return true; } set { } }
        /// <summary>
        /// Reads the base value but ignores assignments, so VerticalContentSplitting cannot be
        /// changed through this property, even through a base-typed reference, since it is an
        /// override.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), EditorBrowsable(EditorBrowsableState.Never), Browsable(false)]
        public override DevExpress.XtraPrinting.VerticalContentSplitting VerticalContentSplitting {
            get { return base.VerticalContentSplitting; }
            set { }
        }
    }
    /// <summary>
    /// View options for the report pivot grid; they add FilterSeparatorBarPadding and mask three
    /// inherited view settings so that writes to them are ignored.
    /// </summary>
    public class XRPivotGridOptionsView : PivotGridOptionsViewBase
    {
        /// <summary>
        /// Starts at 1, and no range check is made, so zero or negative values are stored as given.
        /// </summary>
        int filterSeparatorBarPadding = 1;
        public XRPivotGridOptionsView(EventHandler optionsChanged) : base(optionsChanged) { }
        /// <summary>
        /// Hidden from both the designer serializer and the XtraSerializableProperty-based
        /// serializer, so neither one writes the value out.
        /// </summary>
        [ DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), Browsable(false),
        XtraSerializableProperty(DevExpress.Utils.Serializing.XtraSerializationVisibility.Hidden)]
        public int FilterSeparatorBarPadding {
            get { return filterSeparatorBarPadding; }
            set {
                // Calls OnOptionsChanged only on an actual change; assigning the current value,
                // for example 1 to a fresh instance, does nothing.
                if(filterSeparatorBarPadding != value){
                    filterSeparatorBarPadding = value;
                    OnOptionsChanged();
                }
            }
        }
        /// <summary>
        /// Declared without override, so these three members hide the base ones: reads return the
        /// base value and writes through this type are discarded, but code holding a
        /// PivotGridOptionsViewBase reference does not go through these setters.
        /// </summary>
        [ DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), EditorBrowsable(EditorBrowsableState.Never), Browsable(false)]
        public bool DrawFocusedCellRect { get { return base.DrawFocusedCellRect; } set {} }
        [ DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), EditorBrowsable(EditorBrowsableState.Never), Browsable(false)]
        public int HeaderHeightOffset { get { return base.HeaderHeightOffset; } set { } }
        [ DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), EditorBrowsable(EditorBrowsableState.Never), Browsable(false)]
        public int HeaderWidthOffset { get { return base.HeaderWidthOffset; } set { } }
    }
    /// <summary>
    /// Chart data source options for the report pivot grid; SelectionOnly and UpdateDelay keep
    /// their base values and are hidden from designers and serialization.
    /// </summary>
    public class XRPivotGridOptionsChartDataSource : PivotGridOptionsChartDataSource
    {
        /// <summary>
        /// Clears SelectionOnlyInternal on construction; because the SelectionOnly setter below
        /// ignores writes, it cannot be turned back on through that property.
        /// </summary>
        public XRPivotGridOptionsChartDataSource(PivotGridData data) : base(data) { SelectionOnlyInternal = false; }
        [ DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), EditorBrowsable(EditorBrowsableState.Never), Browsable(false), XtraSerializableProperty(Utils.Serializing.XtraSerializationVisibility.Hidden)]
        public override bool SelectionOnly { get { return base.SelectionOnly; } set { } }
        /// <summary>
        /// UpdateDelay keeps the base value, and assignments are dropped, even through a base-typed
        /// reference, since it is an override.
        /// </summary>
        [ DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), XtraSerializableProperty(Utils.Serializing.XtraSerializationVisibility.Hidden), EditorBrowsable(EditorBrowsableState.Never), Browsable(false)]
        public override int UpdateDelay { get { return base.UpdateDelay; } set { } }
    }
}
