// Stand-in for the printing library's bricks (DevExpress.XtraPrinting): the printed form of a
// control, holding its text and its size in document units, and the printing system that they
// are made for.
namespace DevExpress.XtraPrinting {
    using DevExpress.XtraPrinting.Native.CharacterComb;

    public class PrintingSystemBase { }

    public class VisualBrick {
        public string Text { get; set; }
        public float Width { get; set; }
        public float Height { get; set; }
    }

    /// <summary>A brick that prints each character of its text in its own cell.</summary>
    public class CharacterCombBrick : VisualBrick {
        public CharacterCombBrick(object owner) { Owner = owner; }
        public object Owner { get; private set; }
        public float CellWidth { get; set; }
        public float CellHeight { get; set; }
        public float CellHorizontalSpacing { get; set; }
        public float CellVerticalSpacing { get; set; }
        public SizeMode CellSizeMode { get; set; }
        public CharacterCombInfo GetCellInfo() {
            return new CharacterCombInfo(CellWidth, CellHeight, CellHorizontalSpacing, CellVerticalSpacing);
        }
    }
}
