// Stand-ins for the shared library's design-time attributes, serialization attributes, boolean
// converter and assembly-name constants (DevExpress, DevExpress.Utils and the namespaces below
// it): plain markers for the designer and serializers, which are not part of this project.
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
        public DXHelpExcludeAttribute(bool exclude) { }
    }

    public class ToolboxTabNameAttribute : Attribute {
        public ToolboxTabNameAttribute(string tabName) { }
    }

    public class DefaultBindablePropertyAttribute : Attribute {
        public DefaultBindablePropertyAttribute(string name) { }
    }

    public class ToolboxBitmap24Attribute : Attribute {
        public ToolboxBitmap24Attribute(string imageName) { }
    }

    public class ToolboxBitmap32Attribute : Attribute {
        public ToolboxBitmap32Attribute(string imageName) { }
    }

    public class ToolboxSvgImageAttribute : Attribute {
        public ToolboxSvgImageAttribute(string imageName) { }
    }
}

namespace DevExpress.Utils.Serializing {
    public enum XtraSerializationVisibility { Hidden, Visible, Content }

    public class XtraSerializablePropertyAttribute : Attribute {
        public XtraSerializablePropertyAttribute() { }
        public XtraSerializablePropertyAttribute(XtraSerializationVisibility visibility) { }
    }
}

namespace DevExpress.Utils.Design {
    public class BooleanTypeConverter : BooleanConverter { }
}
