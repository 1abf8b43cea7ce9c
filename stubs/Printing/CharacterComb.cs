// Stand-in for the printing library's character comb layout (DevExpress.XtraPrinting.Native.
// CharacterComb): the cell geometry of a comb and the size of the grid that a text fills.
using System;
using System.Drawing;

namespace DevExpress.XtraPrinting.Native.CharacterComb {
    public class CharacterCombInfo {
        public CharacterCombInfo(float cellWidth, float cellHeight, float horizontalSpacing, float verticalSpacing) {
            CellWidth = cellWidth;
            CellHeight = cellHeight;
            HorizontalSpacing = horizontalSpacing;
            VerticalSpacing = verticalSpacing;
        }
        public float CellWidth { get; private set; }
        public float CellHeight { get; private set; }
        public float HorizontalSpacing { get; private set; }
        public float VerticalSpacing { get; private set; }
    }

    public class CharacterCombHelper {
        readonly CharacterCombInfo info;
        public CharacterCombHelper(CharacterCombInfo info) { this.info = info; }
        /// <summary>
        /// The size of the grid of cells that the text fills at the given width: as many cells to a
        /// row as fit (at least one), with the spacings between neighbouring cells.
        /// </summary>
        public SizeF GetTextSize(string text, float width) {
            int length = string.IsNullOrEmpty(text) ? 0 : text.Length;
            int perRow = Math.Max(1, (int)Math.Floor((width + info.HorizontalSpacing) / (info.CellWidth + info.HorizontalSpacing)));
            int columns = Math.Min(length, perRow);
            int rows = (length + perRow - 1) / perRow;
            return new SizeF(Span(columns, info.CellWidth, info.HorizontalSpacing), Span(rows, info.CellHeight, info.VerticalSpacing));
        }
        static float Span(int count, float cell, float spacing) {
            return count == 0 ? 0 : count * cell + (count - 1) * spacing;
        }
    }
}
