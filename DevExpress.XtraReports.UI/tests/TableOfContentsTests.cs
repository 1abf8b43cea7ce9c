using System;
using System.ComponentModel;
using DevExpress.XtraPrinting;
using DevExpress.XtraReports.Localization;
using DevExpress.XtraReports.UI;
using Xunit;

public class TableOfContentsTests {
    [Fact]
    public void LevelIndentLeaderSymbolAndDpi() {
        XRTableOfContentsLevel level = new XRTableOfContentsLevel();
        Assert.Equal(0f, level.Indent);
        Assert.Equal(120f, level.GetIndent(2));
        Assert.Equal('.', level.LeaderSymbol);
        Assert.Equal(ReportLocalizer.GetString(ReportStringId.Msg_InvalidLeaderSymbolForXrTocLevel),
            Assert.Throws<ArgumentException>(() => level.LeaderSymbol = '\t').Message);
        Assert.Throws<ArgumentException>(() => level.Indent = -1);
        level.SyncDpi(100, 300);
        Assert.Equal(360f, level.GetIndent(2));
        level.Indent = 0;
        Assert.Equal(0f, level.GetIndent(3));
        level.Indent = 30;
        level.SyncDpi(300, 100);
        Assert.Equal(10f, level.Indent);
        Assert.Equal(10f, level.GetIndent(5));
    }

    [Fact]
    public void AddedLevelsAreConvertedAndFollowedUntilRemovedExceptWhileLoading() {
        XRTableOfContents toc = new XRTableOfContents();
        toc.SyncDpi(300);
        XRTableOfContentsLevel first = new XRTableOfContentsLevel { Height = 20, Indent = 10 };
        toc.Levels.Add(first);
        Assert.Same(toc, first.Parent);
        Assert.Equal(300f, first.Dpi);
        Assert.Equal(30f, first.Indent);
        Assert.Equal(60f, toc.SizeF.Height);
        first.Height = 50;
        Assert.Equal(50f, toc.SizeF.Height);

        toc.ReportIsLoading = true;
        XRTableOfContentsLevel loaded = new XRTableOfContentsLevel { Height = 20 };
        toc.Levels.Add(loaded);
        Assert.Same(toc, loaded.Parent);
        Assert.Equal(100f, loaded.Dpi);
        Assert.Equal(50f, toc.SizeF.Height);
        toc.ReportIsLoading = false;
        loaded.Height = 25;
        Assert.Equal(75f, toc.SizeF.Height);

        toc.Levels.Remove(first);
        toc.SizeF = new System.Drawing.SizeF(100, 1);
        first.Height = 80;
        Assert.Equal(1f, toc.SizeF.Height);
    }

    [Fact]
    public void TitleSavesTextOffItsDefaultAndKeepsAlignmentInItsStyle() {
        XRTableOfContentsTitle title = new XRTableOfContentsTitle();
        PropertyDescriptorCollection properties = TypeDescriptor.GetProperties(title);
        title.Text = "";
        Assert.False(properties["Text"].ShouldSerializeValue(title));
        title.Text = "Contents";
        Assert.True(properties["Text"].ShouldSerializeValue(title));

        Assert.False(properties["TextAlignment"].ShouldSerializeValue(title));
        title.TextAlignment = TextAlignment.MiddleCenter;
        Assert.Equal(TextAlignment.MiddleCenter, title.Style.TextAlignment);
        Assert.True(properties["TextAlignment"].ShouldSerializeValue(title));
        properties["TextAlignment"].ResetValue(title);
        Assert.False(title.Style.IsSetTextAlignment);
        Assert.Equal(TextAlignment.TopLeft, title.TextAlignment);
    }
}
