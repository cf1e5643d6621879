/*
 * Tests SkinManager against throwaway skin folders of blank 2x2 bitmaps and a hand-built form
 * whose control names and nesting match the lookups in ChangeSkin. Each test creates a fresh
 * folder under the temp path and constructs the manager, which loads the status-label and DC
 * images. Most tests then run ChangeSkin on a new form. The assertions check which panels received
 * images, the bottom-strip height and the text colours for Standard versus Dark, plus the DC
 * .png-to-.gif fallback and the exception for a missing skin folder.
 */
using System;
using System.Drawing;
using System.IO;
using System.Windows.Forms;
using Skinning;
using Xunit;

public class SkinManagerTests
{
    /// <summary>
    /// Standard needs only the three constructor images plus the files ChangeSkin loads for every
    /// skin: Btn_DisplayInfo, Panel4, Panel5 and Panel6.
    /// </summary>
    static readonly string[] StandardFiles = { "TSSL_On.gif", "TSSL.gif", "DC.png", "Btn_DisplayInfo.png", "Panel4.png", "Panel5.png", "Panel6.png" };

    // A skins/<skin> folder of blank images under a new application folder.
    static string MakeSkin(string skin, params string[] files)
    {
        // The trailing separator is required because SkinManager appends "skins/" directly to
        // AppPath. The GUID keeps each test's folder separate.
        string app = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N")) + Path.DirectorySeparatorChar;
        Directory.CreateDirectory(app + "skins/" + skin);
        foreach (string file in files)
            using (var bmp = new Bitmap(2, 2))
                bmp.Save(app + "skins/" + skin + "/" + file);
        return app;
    }

    static T Add<T>(Control parent, string name) where T : Control, new()
    {
        var c = new T { Name = name };
        parent.Controls.Add(c);
        return c;
    }

    // The controls ChangeSkin looks up, named and nested as on the main form.
    static Form SkinnableForm()
    {
        var f = new Form();
        var ss = Add<StatusStrip>(f, "SSLog");
        ss.Items.Add(new ToolStripProgressBar { Name = "StatusProgressBar" });
        ss.Items.Add(new ToolStripStatusLabel { Name = "TSSL" });
        Add<Panel>(f, "Pnl_BottomCnt");
        var bar = Add<Panel>(f, "Pnl_DriveList_Bar");
        Add<Label>(bar, "LBL_DisplayInfoOfSelected");
        Add<Label>(bar, "Lbl_SelectAll");
        var main = Add<Panel>(f, "Pnl_Main");
        Add<Panel>(Add<Panel>(main, "Pnl_Center_Bottom"), "Pnl_Center_Bottom_Margin_Left");
        Add<Panel>(Add<Panel>(Add<Panel>(main, "Pnl_Center_Center"), "Panel_CC_Margin_Left"), "Panel_CC_Margin_Left_Bottom");
        var detail = Add<Panel>(main, "Pnl_Detail");
        var p3 = Add<Panel>(detail, "Panel3");
        Add<Button>(p3, "Btn_DisplayInfo");
        Add<Panel>(p3, "Pnl_Margin_Below_Btn_DisplayInfo");
        Add<Panel>(detail, "Panel4");
        Add<Panel>(detail, "Panel5");
        Add<Panel>(detail, "Panel6");
        var labels = Add<Panel>(Add<Panel>(detail, "Panel7"), "Pnl_Chart_Labels");
        foreach (string row in new[] { "Row1", "Row2" })
        {
            var r = Add<Panel>(labels, "Pnl_Info_Right_" + row);
            Add<Label>(r, "Lbl_Info_Right_" + row + "_Label1");
            Add<Label>(r, "Lbl_Info_Right_" + row + "_Label2");
        }
        return f;
    }

    /// <summary>
    /// Unlike the manager's lookups, this searches every nesting level. Indexing [0] throws if the
    /// name is absent.
    /// </summary>
    static Control Find(Control parent, string name) => parent.Controls.Find(name, true)[0];

    [Fact]
    public void StandardSkinLoadsFolderAndSkinsForm()
    {
        var skin = new SkinManager(MakeSkin("Standard", StandardFiles), SkinManager.skn_e_SkinName.Standard);
        Assert.NotNull(skin.TSSL_BackgroundAnimatedImage);
        Assert.NotNull(skin.DC_BackgroundImage);
        using (var f = SkinnableForm())
        {
            skin.ChangeSkin(f);
            Assert.NotNull(Find(f, "Panel6").BackgroundImage);
            // Standard has neither Pnl_BottomCnt.png nor Pnl_BottomCnt.gif, so both loads fail and
            // the loop clears the image.
            Assert.Null(Find(f, "Pnl_BottomCnt").BackgroundImage);
            Assert.Equal(18, Find(f, "Pnl_Center_Bottom").Height);
            Assert.Equal(Color.Black, Find(f, "Lbl_SelectAll").ForeColor);
        }
    }

    [Fact]
    public void DarkSkinUsesItsArtworkAndLightText()
    {
        // Dark takes the image branches, so it also needs SSLog.png and every per-panel .png.
        string app = MakeSkin("Dark", "TSSL_On.gif", "TSSL.gif", "DC.png", "Btn_DisplayInfo.png", "Panel4.png", "Panel5.png", "Panel6.png",
            "Panel7.png", "Pnl_BottomCnt.gif", "Pnl_Center_Bottom.png", "Pnl_Center_Bottom_Margin_Left.png", "Panel_CC_Margin_Left.png",
            "Panel_CC_Margin_Left_Bottom.png", "Pnl_Margin_Below_Btn_DisplayInfo.png", "Pnl_Info_Right_Row1.png", "Pnl_Info_Right_Row2.png", "SSLog.png");
        using (var f = SkinnableForm())
        {
            new SkinManager(app, SkinManager.skn_e_SkinName.Dark).ChangeSkin(f);
            Assert.NotNull(Find(f, "SSLog").BackgroundImage);
            // Only Pnl_BottomCnt.gif exists, so the .png attempt fails and the .gif fallback
            // supplies the image.
            Assert.NotNull(Find(f, "Pnl_BottomCnt").BackgroundImage);
            Assert.Equal(46, Find(f, "Pnl_Center_Bottom").Height);
            Assert.Equal(Color.WhiteSmoke, Find(f, "Lbl_Info_Right_Row2_Label2").ForeColor);
            Assert.Equal(Color.AntiqueWhite, Find(f, "LBL_DisplayInfoOfSelected").ForeColor);
        }
    }

    [Fact]
    public void DcFallsBackToGifAndMissingStatusImageThrows()
    {
        // There is no DC.png here, so the constructor catches that failure and loads DC.gif
        // instead.
        string app = MakeSkin("Standard", "TSSL_On.gif", "TSSL.gif", "DC.gif");
        Assert.NotNull(new SkinManager(app, SkinManager.skn_e_SkinName.Standard).DC_BackgroundImage);
        // This folder holds no Dark skin, so the first TSSL_On.gif load throws out of the
        // constructor.
        Assert.Throws<FileNotFoundException>(() => new SkinManager(app, SkinManager.skn_e_SkinName.Dark));
    }
}
