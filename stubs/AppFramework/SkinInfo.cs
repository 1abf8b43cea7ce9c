// Stand-in for the application framework library's skin information (csLib.Windows.SkinInfo).
// The UAT icon is a blank, opaque, one-colour placeholder shipped beside this file.
using System.Drawing;

namespace csLib.Windows {
    public static class SkinInfo {
        public static Icon UatIcon {
            get { return new Icon(typeof(SkinInfo).Assembly.GetManifestResourceStream("csLib.Windows.UatIcon.ico")); }
        }
    }
}
