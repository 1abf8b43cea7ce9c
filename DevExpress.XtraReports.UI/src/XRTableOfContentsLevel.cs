/*
 * Describes one table-of-contents level with an optional indent and a leader character. When no
 * indent has been assigned, GetIndent derives one from the nesting depth and the current Dpi. An
 * assigned indent is used as-is and is the only indent rescaled when Dpi changes.
 */
using System;
using System.ComponentModel;
using System.Text;
using DevExpress.XtraPrinting;
using DevExpress.XtraPrinting.Native;
using DevExpress.XtraReports.Serialization;
using DevExpress.Utils.Serializing;
using DevExpress.XtraReports.Localization;

namespace DevExpress.XtraReports.UI {
    [XRDisplayName("XRTableOfContentsLevel")]
	public class XRTableOfContentsLevel : XRTableOfContentsLevelBase {
		const char defaultLeaderSymbol = '.';
		const float defaultIndent = 0;
		char leaderSymbol;
        float? indent = null;
        
        [
        DefaultValue(0f),
        XtraSerializableProperty,
        SRCategory(ReportStringId.CatBehavior),
        Description("XRTableOfContentsLevelIndent"),
        DesignerSerializationVisibility(DesignerSerializationVisibility.Visible)
        ]
        public float Indent { 
            get {
                // An unset indent reads as 0 here, even though GetIndent substitutes a depth-based
                // value.
                if(!indent.HasValue)
                    return defaultIndent;
                return indent.Value;
            } 
            set {
                if(value < 0)
                    throw new ArgumentException("Indent");
                // Assigning any value, 0 included, makes the indent explicit, so GetIndent stops
                // scaling with depth.
                indent = value;
            }
        }
        internal float GetIndent(int depth) {
            // With no indent set, 60 units at 100 dpi are converted to Dpi and multiplied by
            // depth: at Dpi 100 and depth 2 this gives 120.
            return (indent == null) ? GraphicsUnitConverter.Convert(60f, 100f, Dpi) * depth : indent.Value;
        }

        [
		XtraSerializableProperty,
		SRCategory(ReportStringId.CatAppearance),
		Description("XRTableOfContentsLevelLeaderSymbol"),
		DefaultValue(defaultLeaderSymbol),
		DesignerSerializationVisibility(DesignerSerializationVisibility.Visible)
		]
		public char LeaderSymbol {
			get { return leaderSymbol; }
			set {
				// Control characters are refused, so the leader is always a printable symbol.
				if(Char.IsControl(value)) 
					throw new ArgumentException(ReportLocalizer.GetString(ReportStringId.Msg_InvalidLeaderSymbolForXrTocLevel));
				leaderSymbol = value;
			}
		}

        public XRTableOfContentsLevel() {
			LeaderSymbol = defaultLeaderSymbol;
		}
        internal override void SyncDpi(float fromDpi, float toDpi) {
            if(indent.HasValue)
                Indent = GraphicsUnitConverter.Convert(Indent, fromDpi, toDpi);
            base.SyncDpi(fromDpi, toDpi);
        }
    }
}
