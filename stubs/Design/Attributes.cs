// Stand-ins for the shared library's design-time attributes, serialization attributes, boolean
// converter and assembly-name constants (DevExpress, DevExpress.Utils and the namespaces below
// it): plain attributes that keep what they are given, for the designer and serializers.
using System;
using System.ComponentModel;

namespace DevExpress {
    public static class AssemblyInfo {
        public const string DXTabReporting = "Reporting";
        public const string SRAssemblyExtensions = "Reports.Extensions";
        public const string SRAssemblyReportDesign = "Reports.Design";
        public const string SRAssemblyReportsExtensions = "Reports.Extensions";
        public const string SRAssemblyUtilsUI = "Utils.UI";
    }

    /// <summary>A display name: the default one where it is given, else the resource name.</summary>
    public class DXDisplayNameAttribute : DisplayNameAttribute {
        public DXDisplayNameAttribute(Type resourceFinder, string resourceName) : base(resourceName) { }
        public DXDisplayNameAttribute(Type resourceFinder, string resourceFile, string resourceName, string defaultDisplayName) : base(defaultDisplayName) { }
    }
}

namespace DevExpress.Utils {
    public class DXHelpExcludeAttribute : Attribute {
        public DXHelpExcludeAttribute(bool exclude) { Exclude = exclude; }
        public bool Exclude { get; private set; }
    }

    public class ToolboxTabNameAttribute : Attribute {
        public ToolboxTabNameAttribute(string tabName) { TabName = tabName; }
        public string TabName { get; private set; }
    }

    public class DefaultBindablePropertyAttribute : Attribute {
        public DefaultBindablePropertyAttribute(string name) { Name = name; }
        public string Name { get; private set; }
    }

    public class ToolboxBitmap24Attribute : Attribute {
        public ToolboxBitmap24Attribute(string imageName) { ImageName = imageName; }
        public string ImageName { get; private set; }
    }

    public class ToolboxBitmap32Attribute : Attribute {
        public ToolboxBitmap32Attribute(string imageName) { ImageName = imageName; }
        public string ImageName { get; private set; }
    }

    public class ToolboxSvgImageAttribute : Attribute {
        public ToolboxSvgImageAttribute(string imageName) { ImageName = imageName; }
        public string ImageName { get; private set; }
    }
}

namespace DevExpress.Utils.Serializing {
    public enum XtraSerializationVisibility { Hidden, Visible, Content }

    public class XtraSerializablePropertyAttribute : Attribute {
        public XtraSerializablePropertyAttribute() : this(XtraSerializationVisibility.Visible) { }
        public XtraSerializablePropertyAttribute(XtraSerializationVisibility visibility) { Visibility = visibility; }
        public XtraSerializationVisibility Visibility { get; private set; }
    }
}

namespace DevExpress.Utils.Design {
    public class BooleanTypeConverter : BooleanConverter { }
}
