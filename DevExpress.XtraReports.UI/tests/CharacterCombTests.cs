/*
 * Checks the character comb and the designer options through their public and internal members. It
 * covers which cell values the comb refuses, which inherited properties it holds fixed, and how
 * SyncDpi rescales. It also covers how printing moves the values onto a brick in document units
 * and back, and which script holders keep or drop their scripts. Each fact builds its own objects,
 * so no state is shared between them.
 */
using System;
using System.Linq;
using System.ComponentModel;
using System.Drawing;
using DevExpress.XtraPrinting;
using DevExpress.XtraReports.UI;
using Xunit;

public class CharacterCombTests {
    /// <summary>
    /// Asks the property descriptor, as a designer serializer would, whether the value is to be
    /// saved; the descriptor decides from a DefaultValue attribute or a ShouldSerialize method.
    /// </summary>
    static bool ShouldSerialize(object component, string property) {
        return TypeDescriptor.GetProperties(component)[property].ShouldSerializeValue(component);
    }

    [Fact]
    public void DesignerOptionsStartOnAndAreSavedOnlyWhenOneIsOff() {
        DesignerOptions options = new DesignerOptions();
        Assert.True(options.ShowDesignerHints && options.ShowExportWarnings && options.ShowPrintingWarnings);
        Assert.False(options.ShouldSerialize());
        Assert.True(new DesignerOptions { ShowDesignerHints = false }.ShouldSerialize());
        Assert.True(new DesignerOptions { ShowExportWarnings = false }.ShouldSerialize());
        Assert.True(new DesignerOptions { ShowPrintingWarnings = false }.ShouldSerialize());
    }

    [Fact]
    public void CellsRefuseBadSizesAndSpacingsAndFixedPropertiesStay() {
        // Zero spacing is accepted; a size must be above zero and a spacing at or above zero, and
        // a refused value leaves the earlier one in place, as the asserts after the throws show.
        XRCharacterComb comb = new XRCharacterComb { CellWidth = 30, CellHeight = 40, CellHorizontalSpacing = 0, CellVerticalSpacing = 2, CellSizeMode = SizeMode.Custom };
        Assert.Equal("CellWidth", Assert.Throws<ArgumentOutOfRangeException>(() => comb.CellWidth = 0).ParamName);
        Assert.Equal("CellHeight", Assert.Throws<ArgumentOutOfRangeException>(() => comb.CellHeight = -1).ParamName);
        Assert.Equal("CellHorizontalSpacing", Assert.Throws<ArgumentOutOfRangeException>(() => comb.CellHorizontalSpacing = -0.5f).ParamName);
        Assert.Equal("CellVerticalSpacing", Assert.Throws<ArgumentOutOfRangeException>(() => comb.CellVerticalSpacing = -1).ParamName);
        Assert.Equal(new[] { 30f, 40f, 0f, 2f }, new[] { comb.CellWidth, comb.CellHeight, comb.CellHorizontalSpacing, comb.CellVerticalSpacing });
        Assert.Equal(SizeMode.Custom, comb.CellSizeMode);
        // A new comb starts with all borders and the 100 by 25 default size.
        Assert.Equal(BorderSide.All, comb.Borders);
        Assert.Equal(new SizeF(100, 25), comb.SizeF);
        // Padding, trimming and angle are held fixed: these assignments are ignored and the
        // defaults read back.
        comb.Padding = new PaddingInfo(5);
        comb.TextTrimming = StringTrimming.EllipsisWord;
        comb.Angle = 90;
        Assert.Equal(PaddingInfo.Empty, comb.Padding);
        Assert.Equal(StringTrimming.None, comb.TextTrimming);
        Assert.Equal(0f, comb.Angle);
    }

    [Fact]
    public void SyncDpiRescalesCellsThenTheControlOnlyOnAChange() {
        XRCharacterComb comb = new XRCharacterComb();
        comb.SyncDpi(96);
        comb.CellWidth = 25;
        comb.CellHeight = 20;
        comb.CellHorizontalSpacing = 1;
        comb.CellVerticalSpacing = 2;
        comb.SizeF = new SizeF(96, 24);
        // Going from 96 to 192 doubles every value: cells of 25 by 20 become 50 by 40, spacings of
        // 1 and 2 become 2 and 4, and the size of 96 by 24 becomes 192 by 48. The repeated call at
        // the same Dpi must change nothing, or the values would double again.
        comb.SyncDpi(192);
        comb.SyncDpi(192);
        Assert.Equal(192f, comb.Dpi);
        Assert.Equal(new[] { 50f, 40f, 2f, 4f }, new[] { comb.CellWidth, comb.CellHeight, comb.CellHorizontalSpacing, comb.CellVerticalSpacing });
        Assert.Equal(new SizeF(192, 48), comb.SizeF);
    }

    [Fact]
    public void PrintingPutsTextWidthAndCellsOnTheBrickInDocumentUnitsAndReadsThemBack() {
        XRCharacterComb comb = new XRCharacterComb { Text = "ABCDEFG", CellWidth = 20, CellHeight = 30, CellHorizontalSpacing = 5, CellVerticalSpacing = 10, CellSizeMode = SizeMode.AutoWidth };
        CharacterCombBrick brick = Assert.IsType<CharacterCombBrick>(comb.PrintToBrick(new PrintingSystemBase()));
        Assert.Same(comb, brick.Owner);
        Assert.Equal("ABCDEFG", brick.Text);
        // Document units are 300 per inch, three times Dpi 100, so width 100 and height 25 become
        // 300 and 75, and cells and spacings triple. Measured back in Dpi 100, four cells with
        // three gaps give 4 × 20 + 3 × 5 = 95, and two rows give 2 × 30 + 10 = 70.
        Assert.Equal(new[] { 300f, 75f, 60f, 90f, 15f, 30f }, new[] { brick.Width, brick.Height, brick.CellWidth, brick.CellHeight, brick.CellHorizontalSpacing, brick.CellVerticalSpacing });
        Assert.Equal(SizeMode.AutoWidth, brick.CellSizeMode);
        // 300 units hold four 60-unit cells with 15 between them: seven letters take two rows.
        Assert.Equal(new SizeF(95, 70), comb.MeasureBrickSize(brick));

        XRCharacterComb readBack = new XRCharacterComb();
        // At Dpi 200 the document values are divided by 1.5: cell 60 becomes 40, spacing 15
        // becomes 10, and 300 by 75 becomes 200 by 50.
        readBack.SyncDpi(200);
        readBack.TakeStateFromBrick(brick);
        Assert.Equal(new[] { 40f, 60f, 10f, 20f }, new[] { readBack.CellWidth, readBack.CellHeight, readBack.CellHorizontalSpacing, readBack.CellVerticalSpacing });
        Assert.Equal(SizeMode.AutoWidth, readBack.CellSizeMode);
        Assert.Equal(new SizeF(200, 50), readBack.SizeF);
        // A zero cell width on the brick reaches the same range check as the setter, so reading it
        // back throws.
        brick.CellWidth = 0;
        Assert.Throws<ArgumentOutOfRangeException>(() => readBack.TakeStateFromBrick(brick));
    }

    [Fact]
    public void ScriptsAreSavedOnceSetAndEachHolderKeepsOrDropsItsOwn() {
        XRCharacterComb comb = new XRCharacterComb();
        // The comb makes its own scripts holder, which also carries the summary events used below.
        Assert.IsType<XRCharacterCombScripts>(comb.Scripts);
        Assert.False(ShouldSerialize(comb, "Scripts"));
        comb.Scripts.OnTextChanged = "comb_TextChanged";
        Assert.True(ShouldSerialize(comb, "Scripts"));
        Assert.True(comb.Scripts.ContainEvent("TextChanged"));
        Assert.False(comb.Scripts.ContainEvent("SummaryReset"));
        comb.Scripts.OnSummaryCalculated = "a";
        comb.Scripts.OnSummaryGetResult = "b";
        comb.Scripts.OnSummaryReset = "c";
        comb.Scripts.OnSummaryRowChanged = "d";
        Assert.Equal(new[] { "a", "b", "c", "d" }, new[] { "SummaryCalculated", "SummaryGetResult", "SummaryReset", "SummaryRowChanged" }.Select(comb.Scripts.GetProcName));

        XRControl control = new XRControl();
        // Each of these holders drops a text-changed script: the value reads back empty and the
        // holder stays default.
        XRControlScripts[] dropping = { new XRTableScripts(control), new XRLineScripts(control), new XRGaugeScripts(control), new XRSparklineScripts(control),
            new XRShapeScripts(control), new XRPictureboxScripts(control), new XRPanelScripts(control) };
        foreach(XRControlScripts scripts in dropping) {
            scripts.OnTextChanged = "x_TextChanged";
            Assert.Equal(string.Empty, scripts.OnTextChanged);
            Assert.False(scripts.ContainEvent("TextChanged"));
            Assert.True(scripts.IsDefault());
        }
        // The table holder drops HtmlItemCreated as well.
        XRTableScripts table = new XRTableScripts(control) { OnHtmlItemCreated = "table_HtmlItemCreated" };
        Assert.False(table.ContainEvent("HtmlItemCreated"));
    }
}
