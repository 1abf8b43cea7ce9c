/*
 * Declares the attributes, converters, default sizes and localized strings that the report
 * controls are marked with. Most attributes only pass a name to their System.ComponentModel base,
 * and the designer and toolbox attributes discard their arguments. EventScriptAttribute keeps the
 * event name that XRControlEvents reads through reflection to pair each script property with its
 * event. SRCategoryAttribute turns a ReportStringId into category text through ReportLocalizer.
 */
using System;
using System.ComponentModel;
using System.Drawing;

namespace DevExpress.XtraReports {
    /// <summary>The type that resource and toolbox-bitmap lookups of this library start from.</summary>
    public class ResFinder { }

    public class DevExpressXtraReportsLocalizedDescriptionAttribute : DescriptionAttribute {
        public DevExpressXtraReportsLocalizedDescriptionAttribute(string name) : base(name) { }
    }

    public class XRDisplayNameAttribute : DisplayNameAttribute {
        public XRDisplayNameAttribute(string name) : base(name) { }
    }

    /// <summary>Names the designer of a control for the report designer, which is not part of this library.</summary>
    public class XRDesignerAttribute : Attribute {
        /// <summary>
        /// The designer type name is not stored, so reflection can see only that the attribute is
        /// present.
        /// </summary>
        public XRDesignerAttribute(string designerTypeName) { }
    }

    /// <summary>Places a control in the report designer's toolbox, which is not part of this library.</summary>
    public class XRToolboxSubcategoryAttribute : Attribute {
        /// <summary>
        /// Neither the subcategory nor the position is kept.
        /// </summary>
        public XRToolboxSubcategoryAttribute(int subcategory, int position) { }
    }

    /// <summary>Marks a script property with the event that the script belongs to.</summary>
    [AttributeUsage(AttributeTargets.Property, Inherited = true)]
    public class EventScriptAttribute : Attribute {
        /// <summary>
        /// The control type is not kept; only EventName is read, by XRControlEvents, when it pairs
        /// each script property with its event.
        /// </summary>
        public EventScriptAttribute(Type controlType, string eventName) { EventName = eventName; }
        public string EventName { get; private set; }
    }
}

namespace DevExpress.XtraReports.Native {
    public static class DefaultSizes {
        /// <summary>
        /// This is 100 by 25, the same as XRControl's DefaultWidth and DefaultHeight.
        /// </summary>
        public static readonly Size CharacterComb = new Size(100, 25);
    }

    public class LocalizableObjectConverter : ExpandableObjectConverter { }
}

namespace DevExpress.XtraReports.Design {
    using DevExpress.XtraReports.UI;

    public class CellWidthConverter : SingleConverter { }

    public class CellHeightConverter : SingleConverter { }

    public class SimpleBorderDashStyleValuesConverter : EnumConverter {
        public SimpleBorderDashStyleValuesConverter(Type type) : base(type) { }
    }

    public class XRControlStyleConverter : ReferenceConverter {
        public XRControlStyleConverter() : base(typeof(XRControlStyle)) { }
    }
}

namespace DevExpress.XtraReports.Localization {
    using System.Collections.Generic;

    public enum ReportStringId { CatAppearance, CatBehavior, CatDesign, CatLayout, Msg_InvalidLeaderSymbolForXrTocLevel }

    public static class ReportLocalizer {
        static readonly Dictionary<ReportStringId, string> strings = new Dictionary<ReportStringId, string> {
            { ReportStringId.CatAppearance, "Appearance" },
            { ReportStringId.CatBehavior, "Behavior" },
            { ReportStringId.CatDesign, "Design" },
            { ReportStringId.CatLayout, "Layout" },
            { ReportStringId.Msg_InvalidLeaderSymbolForXrTocLevel, "A table-of-contents level's leader symbol can't be a control character." },
        };
        /// <summary>
        /// The dictionary indexer throws KeyNotFoundException for an id with no entry, so each new
        /// ReportStringId member needs a string here.
        /// </summary>
        public static string GetString(ReportStringId id) {
            return strings[id];
        }
    }

    public class SRCategoryAttribute : CategoryAttribute {
        /// <summary>
        /// The category text is looked up once, when the attribute is constructed.
        /// </summary>
        public SRCategoryAttribute(ReportStringId id) : base(ReportLocalizer.GetString(id)) { }
    }
}
