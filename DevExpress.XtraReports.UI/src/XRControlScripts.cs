/*
 * Holds the script procedure names attached to a report control's events, one scripts object per
 * owning control passed to the constructor. XRControlScripts extends XRControlEvents with a check
 * for whether an event has a script. The table, line, gauge, sparkline, shape, picturebox and
 * panel variants override the text-changed entry with a getter that returns an empty string and a
 * setter that discards its value. They also mark that entry hidden from browsing, the designer and
 * serialization. The label variant adds four summary script strings, and the character-comb
 * variant inherits them unchanged.
 */
using System;
using System.ComponentModel;
using System.ComponentModel.Design;
using System.Drawing.Design;
using System.Security.Permissions;
using DevExpress.Data;
using DevExpress.Data.ExpressionEditor;
using System.ComponentModel.Design.Serialization;
using DevExpress.Printing.Utils.Serializing;
using DevExpress.Utils;
using DevExpress.Utils.CodeDom;
using DevExpress.Utils.Serializing.Helpers;
using DevExpress.XtraReports.Native;
using DevExpress.XtraReports.Native.Data;
using DevExpress.XtraReports.Native.Parameters;
using DevExpress.XtraReports.Parameters;
using DevExpress.XtraReports.Serialization;
using DevExpress.XtraReports.UI.PivotGrid;
using DevExpress.XtraReports.Services;
using DevExpress.XtraPrinting.Native;
using DevExpress.XtraReports.Native.Underlines;
using DevExpress.XtraPrinting.HtmlExport;
using DevExpress.Utils.Serializing;
using DevExpress.XtraPrinting.Native.Descriptions;
using DevExpress.XtraReports.Native.Text;
using DevExpress.XtraReports.UI;

namespace DevExpress.XtraReports.UI {
	[
	DXDisplayNameAttribute(typeof(ResFinder), "DevExpress.XtraReports.UI.XRControlScripts"),
	TypeConverter(typeof(LocalizableObjectConverter))
	]
	public class XRControlScripts : XRControlEvents {
		public XRControlScripts(XRControl control) : base(control) { }
		/// <summary>
		/// Returns true only when GetProcName yields a non-null, non-empty name for eventName, so
		/// an empty string counts the same as no script.
		/// </summary>
		internal bool ContainEvent(string eventName) {
			return !String.IsNullOrEmpty(GetProcName(eventName));
		}
	}
	public class XRTableScripts : XRControlScripts {
		public XRTableScripts(XRControl control) : base(control) { }
		/// <summary>
		/// The getter returns the inherited htmlItemCreated field and the setter ignores its value,
		/// so this property cannot change what is stored. The attributes keep it out of the
		/// property grid, designer code and Xtra serialization.
		/// </summary>
		[
		EditorBrowsable(EditorBrowsableState.Never),
		DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden),
		Browsable(false), DXHelpExclude(true),
		XtraSerializableProperty(XtraSerializationVisibility.Hidden)
		]
		public override string OnHtmlItemCreated { get { return htmlItemCreated; } set { } }
		/// <summary>
		/// Tables expose no text-changed script: reads always give an empty string and writes,
		/// including null, are dropped silently.
		/// </summary>
		[
		DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden),
		EditorBrowsable(EditorBrowsableState.Never),
		DXHelpExclude(true),
		Browsable(false),
		XtraSerializableProperty(XtraSerializationVisibility.Hidden)
		]
		public override string OnTextChanged { get { return string.Empty; } set { } }
	}
	[DXDisplayNameAttribute(typeof(ResFinder), "DevExpress.XtraReports.UI.XRLineScripts")]
	public class XRLineScripts : XRControlScripts {
		/// <summary>
		/// Same hiding pattern as the table variant: a constant empty getter, a no-op setter, and
		/// attributes that keep the property out of browsing and serialization.
		/// </summary>
		[
		EditorBrowsable(EditorBrowsableState.Never),
		Browsable(false), DXHelpExclude(true),
		DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden),
		XtraSerializableProperty(XtraSerializationVisibility.Hidden)
		]
		public override string OnTextChanged { get { return string.Empty; } set { } }
		public XRLineScripts(XRControl control) : base(control) { }
	}
	[DXDisplayNameAttribute(typeof(ResFinder), "DevExpress.XtraReports.UI.XRGaugeScripts")
	]
	public class XRGaugeScripts : XRControlScripts {
		/// <summary>
		/// Gauges get no text-changed script; any assigned value is discarded.
		/// </summary>
		[
		DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden),
		EditorBrowsable(EditorBrowsableState.Never),
		Browsable(false), DXHelpExclude(true),
		XtraSerializableProperty(XtraSerializationVisibility.Hidden)
		]
		public override string OnTextChanged { get { return string.Empty; } set { } }
		public XRGaugeScripts(XRControl control)
			: base(control) {
		}
	}
	[DXDisplayNameAttribute(typeof(ResFinder), "DevExpress.XtraReports.UI.XRSparklineScripts")
	]
	public class XRSparklineScripts : XRControlScripts {
		/// <summary>
		/// Sparklines get no text-changed script; reads always return an empty string.
		/// </summary>
		[
		EditorBrowsable(EditorBrowsableState.Never),
		DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden),
		Browsable(false), DXHelpExclude(true),
		XtraSerializableProperty(XtraSerializationVisibility.Hidden)
		]
		public override string OnTextChanged { get { return string.Empty; } set { } }
		public XRSparklineScripts(XRControl control)
			: base(control) {
		}
	}
	[DXDisplayNameAttribute(typeof(ResFinder), "DevExpress.XtraReports.UI.XRShapeScripts")
	]
	public class XRShapeScripts : XRControlScripts {
		/// <summary>
		/// Shapes get no text-changed script; because the setter is empty, loading a saved value
		/// leaves nothing behind.
		/// </summary>
		[
		EditorBrowsable(EditorBrowsableState.Never),
		DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden),
		Browsable(false), DXHelpExclude(true),
		XtraSerializableProperty(XtraSerializationVisibility.Hidden)
		]
		public override string OnTextChanged { get { return string.Empty; } set { } }
		public XRShapeScripts(XRControl control)
			: base(control) {
		}
	}
	[DXDisplayNameAttribute(typeof(ResFinder), "DevExpress.XtraReports.UI.XRPictureboxScripts")
	]
	public class XRPictureboxScripts : XRControlScripts {
		/// <summary>
		/// Pictureboxes get no text-changed script; the setter ignores its value.
		/// </summary>
		[
		EditorBrowsable(EditorBrowsableState.Never),
		DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden),
		Browsable(false), DXHelpExclude(true),
		XtraSerializableProperty(XtraSerializationVisibility.Hidden)
		]
		public override string OnTextChanged { get { return string.Empty; } set { } }
		public XRPictureboxScripts(XRControl control) : base(control) { }
	}
	[DXDisplayNameAttribute(typeof(ResFinder), "DevExpress.XtraReports.UI.XRPanelScripts")
	]
	public class XRPanelScripts : XRControlScripts {
		/// <summary>
		/// Panels get no text-changed script; it is hidden from the designer and from
		/// serialization.
		/// </summary>
		[
		EditorBrowsable(EditorBrowsableState.Never),
		DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden),
		Browsable(false), DXHelpExclude(true),
		XtraSerializableProperty(XtraSerializationVisibility.Hidden)
		]
		public override string OnTextChanged { get { return string.Empty; } set { } }
		public XRPanelScripts(XRControl control) : base(control) { }
	}
	[DXDisplayNameAttribute(typeof(ResFinder), "DevExpress.XtraReports.UI.XRLabelScripts"),
	DevExpressXtraReportsLocalizedDescription("UIXRLabelScripts"),
	]
	public class XRLabelScripts : XRControlScripts {
		/// <summary>
		/// The backing fields start as string.Empty to match DefaultValue(""), so an untouched
		/// summary script counts as the default value.
		/// </summary>
		string summaryCalculated = string.Empty;
		string summaryGetResult = string.Empty;
		string summaryReset = string.Empty;
		string summaryRowChanged = string.Empty;
		public XRLabelScripts(XRControl control) : base(control) { }
		/// <summary>
		/// Plain stored string with no validation, so null or any text is kept as given.
		/// EventScript links it to XRLabel's SummaryCalculated event. The editor is named by an
		/// assembly-qualified string, so this type needs no compile-time reference to the design
		/// assembly.
		/// </summary>
		[
		Editor("DevExpress.XtraReports.Design.ScriptEditor," + AssemblyInfo.SRAssemblyReportsExtensions, typeof(UITypeEditor)),
		DefaultValue(""), Browsable(true),
		EventScript(typeof(XRLabel), "SummaryCalculated"), DXDisplayName(typeof(ResFinder), "DevExpress.XtraReports.UI.XRLabelScripts.OnSummaryCalculated"),
		NotifyParentProperty(true), EditorBrowsable(EditorBrowsableState.Always),
		XtraSerializableProperty(),
		DevExpressXtraReportsLocalizedDescription("XRLabelScriptsOnSummaryCalculated")
		]
		public string OnSummaryCalculated { get { return summaryCalculated; } set { summaryCalculated = value; } }
		/// <summary>
		/// Stores the script name for XRLabel's SummaryGetResult event. Unlike the hidden
		/// overrides, it is browsable and serialized whenever it differs from the empty default.
		/// </summary>
		[
		Editor("DevExpress.XtraReports.Design.ScriptEditor," + AssemblyInfo.SRAssemblyReportsExtensions, typeof(UITypeEditor)),
		DefaultValue(""), Browsable(true),
		DXDisplayName(typeof(ResFinder), "DevExpress.XtraReports.UI.XRLabelScripts.OnSummaryGetResult"),
		EventScript(typeof(XRLabel), "SummaryGetResult"),
		NotifyParentProperty(true), EditorBrowsable(EditorBrowsableState.Always),
		XtraSerializableProperty(),
		DevExpressXtraReportsLocalizedDescription("XRLabelScriptsOnSummaryGetResult")
		]
		public string OnSummaryGetResult { get { return summaryGetResult; } set { summaryGetResult = value; } }
		/// <summary>
		/// Stores the script name for XRLabel's SummaryReset event. NotifyParentProperty(true)
		/// reports a change here as a change to the owning scripts property.
		/// </summary>
		[
		Editor("DevExpress.XtraReports.Design.ScriptEditor," + AssemblyInfo.SRAssemblyReportsExtensions, typeof(UITypeEditor)),
		DefaultValue(""), Browsable(true),
		EventScript(typeof(XRLabel), "SummaryReset"), DXDisplayName(typeof(ResFinder), "DevExpress.XtraReports.UI.XRLabelScripts.OnSummaryReset"),
		NotifyParentProperty(true), EditorBrowsable(EditorBrowsableState.Always),
		XtraSerializableProperty(),
		DevExpressXtraReportsLocalizedDescription("XRLabelScriptsOnSummaryReset")
		]
		public string OnSummaryReset { get { return summaryReset; } set { summaryReset = value; } }
		/// <summary>
		/// Stores the script name for XRLabel's SummaryRowChanged event, following the same plain
		/// get/set pattern as the other three summary scripts.
		/// </summary>
		[
		Editor("DevExpress.XtraReports.Design.ScriptEditor," + AssemblyInfo.SRAssemblyReportsExtensions, typeof(UITypeEditor)),
		DefaultValue(""), Browsable(true), EventScript(typeof(XRLabel), "SummaryRowChanged"),
		DXDisplayName(typeof(ResFinder), "DevExpress.XtraReports.UI.XRLabelScripts.OnSummaryRowChanged"),
		NotifyParentProperty(true), EditorBrowsable(EditorBrowsableState.Always),
		XtraSerializableProperty(),
		DevExpressXtraReportsLocalizedDescription("XRLabelScriptsOnSummaryRowChanged")
		]
		public string OnSummaryRowChanged { get { return summaryRowChanged; } set { summaryRowChanged = value; } }
	}
	/// <summary>
	/// The character-comb variant derives from the label variant rather than the base, so it
	/// exposes all four summary scripts and adds no members of its own.
	/// </summary>
	[DXDisplayNameAttribute(typeof(ResFinder), "DevExpress.XtraReports.UI.XRCharacterCombScripts"),
	DevExpressXtraReportsLocalizedDescription("UIXRCharacterCombScripts"),
	]
	public class XRCharacterCombScripts : XRLabelScripts {
		/// <summary>
		/// Passes the owning control straight through the label and base constructors.
		/// </summary>
		public XRCharacterCombScripts(XRControl control) : base(control) { }
	}
}
