/*
 * Applies a named visual skin to a fixed Windows Forms layout by loading image files from a
 * per-skin folder and setting them on controls found by name, along with colours, sizes and
 * progress-bar styling. The constructor turns the skin enum into its folder name and caches the
 * status-label and DC images. ChangeSkin then walks the form's control tree by name, one container
 * level at a time, using the lookup helpers at the end of the class. Every path is built as
 * AppPath + "skins/" + skin name + "/" + file, so AppPath and SkinName must stay set between
 * calls. Standard mostly clears images and uses black text, while every other skin value loads
 * images and uses light text.
 */
using System;
using System.Windows.Forms;
using System.Drawing;

namespace Skinning
{
    /// <summary>
    /// Loads one skin's images from "&lt;AppPath&gt;skins/&lt;skin name&gt;/" and applies them,
    /// with colours and sizes, to named controls on the main disk-information form.
    /// </summary>
    public class SkinManager
    {
        private string _AppPath;

        public string AppPath
        {
            get { return _AppPath; }
            set { _AppPath = value; }
        }

        /// <summary>
        /// Filled only by the constructor from SkinName. ChangeSkin recomputes the folder name from
        /// SkinName each time, so setting SkinName later leaves this value behind.
        /// </summary>
        private string _SkinNameStr;

        public string SkinNameStr
        {
            get { return _SkinNameStr; }
            set { _SkinNameStr = value; }
        }

        /// <summary>
        /// ChangeSkin gives None no special handling: any value other than Standard takes the
        /// image-loading branches, so None reads from a "skins/None/" folder.
        /// </summary>
        private skn_e_SkinName _SkinName = skn_e_SkinName.None;

        public skn_e_SkinName SkinName
        {
            get { return _SkinName; }
            set { _SkinName = value; }
        }

        /// <summary>
        /// Holds TSSL_On.gif for the current skin. ChangeSkin reloads it but does not assign it to
        /// any control itself.
        /// </summary>
        private Image _TSSL_BackgroundAnimatedImage;

        public Image TSSL_BackgroundAnimatedImage
        {
            get { return _TSSL_BackgroundAnimatedImage; }
            set { _TSSL_BackgroundAnimatedImage = value; }
        }

        private Image _TSSL_BackgroundNonAnimatedImage;

        public Image TSSL_BackgroundNonAnimatedImage
        {
            get { return _TSSL_BackgroundNonAnimatedImage; }
            set { _TSSL_BackgroundNonAnimatedImage = value; }
        }

        /// <summary>
        /// Loaded from DC.png, or from DC.gif if the PNG cannot be loaded. Only the constructor
        /// here assigns it, so ChangeSkin does not refresh it for a new skin.
        /// </summary>
        public Image DC_BackgroundImage=null;

        /// <summary>
        /// AppPath is joined straight onto "skins/", so it must end with a path separator. For
        /// example, "C:\App\" gives "C:\App\skins/Dark/TSSL.gif". A missing TSSL image
        /// throws out of the constructor.
        /// </summary>
        public SkinManager(string TheAppPathStr, skn_e_SkinName TheSkin)
        {
            AppPath = TheAppPathStr;
            SkinName = TheSkin;
            // Turns the enum value into its member name, which is also the folder name; for
            // example, Dark gives "Dark".
            SkinNameStr = System.Enum.GetName(typeof(skn_e_SkinName), SkinName);
            // Neither TSSL load is guarded, so a missing file aborts construction before DC is
            // tried.
            TSSL_BackgroundAnimatedImage = Image.FromFile(AppPath + @"skins/" + SkinNameStr + @"/TSSL_On.gif");
            TSSL_BackgroundNonAnimatedImage = Image.FromFile(AppPath + @"skins/" + SkinNameStr + @"/TSSL.gif");

            // Any exception from the PNG load, not just a missing file, switches to the GIF. If
            // the GIF also fails, that second exception leaves the constructor.
            try
            {
                DC_BackgroundImage = Image.FromFile(AppPath + @"skins/" + SkinNameStr + @"/DC.png");
            }
            catch (Exception ex)
            {
                DC_BackgroundImage = Image.FromFile(AppPath + @"skins/" + SkinNameStr + @"/DC.gif");
            }
        }

        /// <summary>
        /// This leaves AppPath and all images null and SkinName at None (no skin). ChangeSkin would
        /// then build paths starting with "skins/".
        /// </summary>
        public SkinManager()
        {
        }

        /// <summary>
        /// Applies SkinName in a fixed order: the enum-listed panels first, then the status strip
        /// with its label and progress bar, then the nested panels under Pnl_DriveList_Bar and
        /// Pnl_Main. Each lookup searches only direct children, so the container path must match
        /// the form's layout. An unguarded Image.FromFile throws on a missing file, which stops the
        /// method part way and leaves the controls before it already changed.
        /// </summary>
        public void ChangeSkin(Form form)
        {
            StatusStrip SS;
            ToolStripProgressBar TSPB;
            Panel Pnl_DriveList_Bar, Pnl_Main, Pnl_Center_Bottom, Pnl_Detail, Panel3, Panel4,
                Panel5, Panel6, Panel7, Pnl_Chart_Labels, Pnl_Info_Right_Row1, Pnl_Info_Right_Row2;

            // Walks every name in skn_e_controls_Panel (two names, so i is 0 then 1) and treats
            // each as a panel placed directly on the form. For Dark and Pnl_BottomCnt it tries
            // "skins/Dark/Pnl_BottomCnt.png", then the .gif, and clears the image if both fail.
            // These panels therefore need no file for any skin, as long as the panel itself is
            // found.
            for (byte i = 0; i <= System.Enum.GetNames(typeof(skn_e_controls_Panel)).Length-1; i++)
            {
                try
                {
                    ((Panel)GetControlByName(System.Enum.GetNames(typeof(skn_e_controls_Panel))[i], form)).BackgroundImage
                        = Image.FromFile((AppPath + @"skins/" + System.Enum.GetName(typeof(skn_e_SkinName), SkinName) + @"/" + System.Enum.GetNames(typeof(skn_e_controls_Panel))[i] + ".png"));
                }
                catch (Exception ex)
                {
                    try
                    {
                        ((Panel)GetControlByName(System.Enum.GetNames(typeof(skn_e_controls_Panel))[i], form)).BackgroundImage
                        = Image.FromFile((AppPath + @"skins/" + System.Enum.GetName(typeof(skn_e_SkinName), SkinName) + @"/" + System.Enum.GetNames(typeof(skn_e_controls_Panel))[i] + ".gif"));
                    }
                    catch (Exception ex2)
                    {
                        ((Panel)GetControlByName(System.Enum.GetNames(typeof(skn_e_controls_Panel))[i], form)).BackgroundImage
                       = null;
                    }
                }
            }
          
                // SSLog must be a direct child of the form. Standard clears its background; every
                // other skin needs SSLog.png, with no fallback.
                SS = ((StatusStrip)(GetControlByName("SSLog", form)));
                if ((SkinName) != skn_e_SkinName.Standard)
                {
                    SS.BackgroundImage = System.Drawing.Image.FromFile(AppPath + "skins/" + System.Enum.GetName(typeof(skn_e_SkinName), SkinName) + @"/SSLog.png");
                }
                else { SS.BackgroundImage = null; }

            // The label is looked up by item name on the strip. If it is missing, the helper
            // returns null and this assignment throws.
            GetToolStripStatusLabelByName("TSSL", SS).BackgroundImage = (SkinName != skn_e_SkinName.Standard) ? System.Drawing.Image.FromFile(AppPath + "skins/" + System.Enum.GetName(typeof(skn_e_SkinName), SkinName) + "/TSSL.gif") : null;

            // These are reloaded on every skin change, so the cached status-label images follow
            // the newly selected skin. The TSSL_On.gif and TSSL.gif files must exist even for
            // Standard.
            TSSL_BackgroundAnimatedImage = Image.FromFile(AppPath + @"skins/" + System.Enum.GetName(typeof(skn_e_SkinName), SkinName)+ @"/TSSL_On.gif");
            TSSL_BackgroundNonAnimatedImage = Image.FromFile(AppPath + @"skins/" + System.Enum.GetName(typeof(skn_e_SkinName), SkinName) + @"/TSSL.gif");

            // Black suits Standard's cleared background, and AntiqueWhite suits the image-backed
            // skins.
            GetToolStripStatusLabelByName("TSSL", SS).ForeColor = (SkinName == skn_e_SkinName.Standard) ? System.Drawing.Color.Black : System.Drawing.Color.AntiqueWhite;
            TSPB = GetToolStripProgressBarByName("StatusProgressBar", SS);
                // Only Standard and Dark restyle the progress bar; other skins leave it as a
                // previous call left it.
                switch (SkinName)
                {
                    case skn_e_SkinName.Standard:
                        // Null names restore the default visual style, under which the bar colour
                        // messages are generally not drawn.
                        SetWindowTheme(TSPB.ProgressBar.Handle, null, null);
                        // Information.RGB packs red into the low byte, so RGB(19, 50, 16) is
                        // 0x103213, the COLORREF the message expects. 0x409 sets the bar colour
                        // and 0x2001 sets the background.
                        SendMessage(TSPB.ProgressBar.Handle, PBM_SETBARCOLOR, 0, Microsoft.VisualBasic.Information.RGB(19, 50, 16));
                        SendMessage(TSPB.ProgressBar.Handle, PBM_SETBKCOLOR, 0, Microsoft.VisualBasic.Information.RGB(61, 42, 24));
                        break;
                    case skn_e_SkinName.Dark:
                        // Empty names turn visual styles off for this bar, so the classic control
                        // honours the colours set next.
                        SetWindowTheme(TSPB.ProgressBar.Handle, "", "");
                        SendMessage(TSPB.ProgressBar.Handle, PBM_SETBARCOLOR, 0, Microsoft.VisualBasic.Information.RGB(19, 50, 16));
                        SendMessage(TSPB.ProgressBar.Handle, PBM_SETBKCOLOR, 0, Microsoft.VisualBasic.Information.RGB(61, 42, 24));
                        break;
                    default:
                        break;
                }

                // These two labels sit inside Pnl_DriveList_Bar, not on the form, so they are
                // found through that panel.
                Pnl_DriveList_Bar = ((Panel)(GetControlByName("Pnl_DriveList_Bar", form)));
                ((Label)(GetControlByNameFromControl("LBL_DisplayInfoOfSelected", Pnl_DriveList_Bar))).ForeColor = (SkinName == skn_e_SkinName.Standard) ? Color.Black : Color.AntiqueWhite;
                ((Label)(GetControlByNameFromControl("Lbl_SelectAll", Pnl_DriveList_Bar))).ForeColor = (SkinName == skn_e_SkinName.Standard) ? Color.Black : Color.AntiqueWhite;

                // Builds two container chains. One runs from Pnl_Main through Pnl_Center_Center
                // and Panel_CC_Margin_Left to Panel_CC_Margin_Left_Bottom; the other runs from
                // Pnl_Main through Pnl_Center_Bottom to its left margin. A wrong name yields null,
                // and the first use of that variable then throws.
                Pnl_Main = ((Panel)(GetControlByName("Pnl_Main", form)));
                Pnl_Center_Bottom = ((Panel)(GetControlByNameFromControl("Pnl_Center_Bottom", Pnl_Main)));
                Panel Pnl_Center_Center = ((Panel)(GetControlByNameFromControl("Pnl_Center_Center", Pnl_Main)));
                Panel Panel_CC_Margin_Left = ((Panel)(GetControlByNameFromControl("Panel_CC_Margin_Left", Pnl_Center_Center)));
                Panel Pnl_Center_Bottom_Margin_Left = ((Panel)(GetControlByNameFromControl("Pnl_Center_Bottom_Margin_Left", Pnl_Center_Bottom)));
                Panel Panel_CC_Margin_Left_Bottom = ((Panel)(GetControlByNameFromControl("Panel_CC_Margin_Left_Bottom", Panel_CC_Margin_Left)));

                // Standard shrinks the bottom strip to 18 pixels with no images, while other skins
                // make it 46 to fit Pnl_Center_Bottom.png. The left margin is 25 wide either way.
                if (SkinName == skn_e_SkinName.Standard)
                {
                    Pnl_Center_Bottom.BackgroundImage = null;
                    Pnl_Center_Bottom.Height = 18;

                    Pnl_Center_Bottom_Margin_Left.BackgroundImage = null;
                    Panel_CC_Margin_Left.Width = 25;

                    // Tile has no visible effect while the image is null, and the next skin change
                    // sets the layout again in either branch.
                    Panel_CC_Margin_Left.BackgroundImageLayout = ImageLayout.Tile;
                    Panel_CC_Margin_Left.BackgroundImage = null;

                    Panel_CC_Margin_Left_Bottom.BackgroundImage = null;
                }
                else 
                {
                    Pnl_Center_Bottom.BackgroundImage = Image.FromFile(AppPath + @"skins/" + System.Enum.GetName(typeof(skn_e_SkinName), SkinName)+ @"/Pnl_Center_Bottom.png");
                    Pnl_Center_Bottom.Height = 46;

                    Pnl_Center_Bottom_Margin_Left.BackgroundImage = Image.FromFile(AppPath + @"skins/" + System.Enum.GetName(typeof(skn_e_SkinName), SkinName)+ @"/Pnl_Center_Bottom_Margin_Left.png");
                    Panel_CC_Margin_Left.Width = 25;

                    Panel_CC_Margin_Left.BackgroundImageLayout = ImageLayout.Stretch;
                    Panel_CC_Margin_Left.BackgroundImage = Image.FromFile(AppPath + @"skins/" + System.Enum.GetName(typeof(skn_e_SkinName), SkinName)+ @"/Panel_CC_Margin_Left.png");

                    Panel_CC_Margin_Left_Bottom.BackgroundImage = Image.FromFile(AppPath + @"skins/" + System.Enum.GetName(typeof(skn_e_SkinName), SkinName)+ @"/Panel_CC_Margin_Left_Bottom.png");
                }
                
                //FOR ALL:
                 Pnl_Center_Bottom.BackgroundImageLayout = ImageLayout.Stretch;

                // Pnl_Detail and its children are looked up under Pnl_Main. Btn_DisplayInfo's
                // image is loaded for every skin, Standard included, with no fallback.
                Pnl_Detail = ((Panel)(GetControlByNameFromControl("Pnl_Detail", Pnl_Main)));
                Panel3 = ((Panel)(GetControlByNameFromControl("Panel3", Pnl_Detail)));

                    ((Button)(GetControlByNameFromControl("Btn_DisplayInfo", Panel3))).BackgroundImage
                        = Image.FromFile(AppPath + @"skins/" + System.Enum.GetName(typeof(skn_e_SkinName), SkinName)+ @"/Btn_DisplayInfo.png");

                    ((Button)(GetControlByNameFromControl("Btn_DisplayInfo", Panel3))).ForeColor
                        = Color.Gray;

                // Panel4, Panel5 and Panel6 load images for every skin, Standard included. Each
                // skin folder must therefore contain these files, or Image.FromFile throws and the
                // rest of the method is skipped.
                Panel4 = ((Panel)(GetControlByNameFromControl("Panel4", Pnl_Detail)));
                    Panel4.BackgroundImage = Image.FromFile(AppPath + @"skins/" + System.Enum.GetName(typeof(skn_e_SkinName), SkinName)+ @"/Panel4.png");

                Panel5 = ((Panel)(GetControlByNameFromControl("Panel5", Pnl_Detail)));
                    Panel5.BackgroundImage = Image.FromFile(AppPath + @"skins/" + System.Enum.GetName(typeof(skn_e_SkinName), SkinName)+ @"/Panel5.png");

                Panel6 = ((Panel)(GetControlByNameFromControl("Panel6", Pnl_Detail)));
                Panel7 = ((Panel)(GetControlByNameFromControl("Panel7", Pnl_Detail)));

                Pnl_Chart_Labels = ((Panel)(GetControlByNameFromControl("Pnl_Chart_Labels", Panel7)));
                    Pnl_Info_Right_Row1 = ((Panel)(GetControlByNameFromControl("Pnl_Info_Right_Row1", Pnl_Chart_Labels)));
                        Pnl_Info_Right_Row2 = ((Panel)(GetControlByNameFromControl("Pnl_Info_Right_Row2", Pnl_Chart_Labels)));
                        // Standard clears the margin panel, both info rows and Panel7, and uses
                        // black row labels. Other skins load an image for each and use WhiteSmoke
                        // labels.
                        if (SkinName == skn_e_SkinName.Standard)
                        {
                            ((Panel)(GetControlByNameFromControl("Pnl_Margin_Below_Btn_DisplayInfo", Panel3))).BackgroundImage
                                = null;
                
                            Pnl_Info_Right_Row1.BackgroundImage
                                = null;
                                Pnl_Info_Right_Row2.BackgroundImage
                                    = null;

                            ((Label)(GetControlByNameFromControl("Lbl_Info_Right_Row1_Label1", Pnl_Info_Right_Row1))).ForeColor
                                = Color.Black;
                                ((Label)(GetControlByNameFromControl("Lbl_Info_Right_Row1_Label2", Pnl_Info_Right_Row1))).ForeColor
                                    = Color.Black;

                            ((Label)(GetControlByNameFromControl("Lbl_Info_Right_Row2_Label1", Pnl_Info_Right_Row2))).ForeColor
                                = Color.Black;
                                ((Label)(GetControlByNameFromControl("Lbl_Info_Right_Row2_Label2", Pnl_Info_Right_Row2))).ForeColor
                                    = Color.Black;
                        
                            // Panel7's layout is not touched here, so it keeps Stretch from an
                            // earlier non-Standard call.
                            Panel7.BackgroundImage = null;
                        }
                        else 
                        {
                            ((Panel)(GetControlByNameFromControl("Pnl_Margin_Below_Btn_DisplayInfo", Panel3))).BackgroundImage
                                = Image.FromFile(AppPath + @"skins/" + System.Enum.GetName(typeof(skn_e_SkinName), SkinName)+ @"/Pnl_Margin_Below_Btn_DisplayInfo.png");

                            Pnl_Info_Right_Row1.BackgroundImage
                                = Image.FromFile(AppPath + @"skins/" + System.Enum.GetName(typeof(skn_e_SkinName), SkinName)+ @"/Pnl_Info_Right_Row1.png");
                                Pnl_Info_Right_Row2.BackgroundImage
                                    = Image.FromFile(AppPath + @"skins/" + System.Enum.GetName(typeof(skn_e_SkinName), SkinName)+ @"/Pnl_Info_Right_Row2.png");

                            ((Label)(GetControlByNameFromControl("Lbl_Info_Right_Row1_Label1", Pnl_Info_Right_Row1))).ForeColor = Color.WhiteSmoke;
                            ((Label)(GetControlByNameFromControl("Lbl_Info_Right_Row1_Label2", Pnl_Info_Right_Row1))).ForeColor = Color.WhiteSmoke;
                            
                            ((Label)(GetControlByNameFromControl("Lbl_Info_Right_Row2_Label1", Pnl_Info_Right_Row2))).ForeColor = Color.WhiteSmoke;
                            ((Label)(GetControlByNameFromControl("Lbl_Info_Right_Row2_Label2", Pnl_Info_Right_Row2))).ForeColor = Color.WhiteSmoke;

                            Panel7.BackgroundImage = Image.FromFile(AppPath + @"skins/" + System.Enum.GetName(typeof(skn_e_SkinName), SkinName)+ @"/Panel7.png");
                            Panel7.BackgroundImageLayout = ImageLayout.Stretch;

                        }

                // Panel6 is loaded last, after the Standard branch, so a missing file anywhere
                // above leaves it showing the previous skin's image.
                Panel6.BackgroundImage = Image.FromFile(AppPath + @"skins/" + System.Enum.GetName(typeof(skn_e_SkinName), SkinName)+ @"/Panel6.png");
        }

        #region " API "

        private const int PBM_SETBARCOLOR = 0x409;
        private const int PBM_SETBKCOLOR = 0x2001;

        /// <summary>
        /// SetLastError lets callers read the Win32 error through Marshal.GetLastWin32Error. The
        /// return value is the message result, which ChangeSkin ignores.
        /// </summary>
        [System.Runtime.InteropServices.DllImport("user32.dll", SetLastError = true, CharSet = System.Runtime.InteropServices.CharSet.Auto)]
        public static extern int SendMessage(IntPtr hWnd, int msg, int wParam, int lParam);

        [System.Runtime.InteropServices.DllImport("uxtheme.dll", CharSet = System.Runtime.InteropServices.CharSet.Unicode)]
        private static extern int SetWindowTheme(IntPtr hWnd, string pszSubAppName, string pszSubIdList);

        #endregion

        /// <summary>
        /// dba_CustomSkin has the same value as Standard, so it takes every Standard branch in
        /// ChangeSkin.
        /// </summary>
        public enum skn_e_SkinName { Standard, Dark, Light, None, White16_10, dba_CustomSkin = Standard }
        /// <summary>
        /// The member names double as control names and image file names in ChangeSkin's first
        /// loop. Adding a member adds a panel that must exist directly on the form.
        /// </summary>
        enum skn_e_controls_Panel { Pnl_BottomCnt, Pnl_DriveList_Bar }
        enum skn_e_controls_Label { LBL_DisplayInfoOfSelected }

        /// <summary>
        /// Searches only the form's direct children with a case-sensitive exact name match and
        /// returns the first hit, or null. Nested controls need GetControlByNameFromControl
        /// instead.
        /// </summary>
        public static Control GetControlByName(string ControlName, Form form)
        {
            Control FuncOut = null;
            foreach (Control C in form.Controls)
            {
                if (C.Name == ControlName)
                {
                    FuncOut = C;
                    break;
                }
            }

            return FuncOut;
        }

        /// <summary>
        /// Returns null when no item has the name, when SS is null, or when the named item is not a
        /// status label, since the cast exception is swallowed.
        /// </summary>
        public ToolStripStatusLabel GetToolStripStatusLabelByName(string ControlName, StatusStrip SS)
        {
            ToolStripStatusLabel FuncOut = null;
            try
            {
                foreach (ToolStripItem C in SS.Items)
                {
                    if (C.Name == ControlName)
                    {
                        FuncOut = (ToolStripStatusLabel)C;
                        break;
                    }
                }
            }
            catch (Exception ex)
            {
            }

            return FuncOut;
        }

        /// <summary>
        /// Works like the status-label lookup: a missing name, a null strip or a named item that is
        /// not a progress bar all give null.
        /// </summary>
        public ToolStripProgressBar GetToolStripProgressBarByName(string ControlName, StatusStrip SS)
        {
            ToolStripProgressBar FuncOut = null;
            try
            {
                foreach (ToolStripItem C in SS.Items)
                {
                    if (C.Name == ControlName)
                    {
                        FuncOut = (ToolStripProgressBar)C;
                        break;
                    }
                }
            }
            catch (Exception ex)
            {
            }

            return FuncOut;
        }

        public Label GetLabelByName(string ControlName, Panel Pnl)
        {
            Label FuncOut = null;
            try
            {
                // The foreach casts every child to Label, so a non-Label child met before the
                // match throws. The catch swallows it and null is returned.
                foreach (Label C in Pnl.Controls)
                {
                    if (C.Name == ControlName)
                    {
                        FuncOut = C;
                        break;
                    }
                }
            }
            catch (Exception ex)
            {
            }

            return FuncOut;
        }

        /// <summary>
        /// Uses the same first-match, direct-children search as GetControlByName but accepts any
        /// container, which ChangeSkin chains level by level. There is no catch, so a null
        /// container throws here.
        /// </summary>
        public static Control GetControlByNameFromControl(string ControlName, Control CON)
        {
            Control FuncOut = null;
            foreach (Control C in CON.Controls)
            {
                if (C.Name == ControlName)
                {
                    FuncOut = C;
                    break;
                }
            }

            return FuncOut;
        }
    }
}
