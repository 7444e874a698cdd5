/*
 * Runs a .NET regular expression from one of two pattern boxes against a multi-line input box and
 * lists every match in a shared list box. The input and both patterns can be saved to a small XML
 * file and opened again; a snapshot of the three texts, taken at each save, open and close, lets
 * fileClose ask before unsaved edits are dropped. Menu and context-menu entries insert pattern
 * snippets at the caret of whichever pattern box has focus, and they are enabled only while one of
 * the two boxes has focus. Window size, location and splitter position are restored on Load and
 * written back on resize and on closing.
 */
using System;
using System.Collections.Generic;
using System.Text;
using System.Drawing;
using System.Windows.Forms;
using System.Xml;
using System.IO;
using System.Text.RegularExpressions;
using System.Diagnostics;
using Telsano.Setting;
using Telsano.IO;
using Telsano.Utility;

namespace RegexChk
{
	/// <summary>
	/// Main window; every piece of state used by the handlers below lives in the private fields of
	/// this one form instance.
	/// </summary>
	public class FormMain : System.Windows.Forms.Form
	{
        #region 内部変数の定義

        /// <summary>
        /// Window title; save and open append two spaces and the bare file name to it.
        /// </summary>
        private const string APP_TITLE = "Regular Expression Checker";
        /// <summary>
        /// Context menu shared by both pattern boxes; Load fills it with clones of the snippet
        /// submenus, and the Enter and Leave handlers of either box toggle these same items.
        /// </summary>
        private ContextMenuStrip _cmRegex = new ContextMenuStrip();
        /// <summary>
        /// Path of the file the contents belong to; an empty string means none, which makes Save
        /// fall through to Save As.
        /// </summary>
        private string _currentFileName = "";
        /// <summary>
        /// Input text as last saved, opened or cleared by fileClose; compared with textSrc to
        /// detect unsaved edits.
        /// </summary>
        private string _originalSrc = "";
        /// <summary>
        /// Pattern 1 text as last saved, opened or cleared by fileClose.
        /// </summary>
        private string _originalRegex1 = "";
        /// <summary>
        /// Pattern 2 text as last saved, opened or cleared by fileClose.
        /// </summary>
        private string _originalRegex2 = "";
        /// <summary>
        /// Stays false until Load has restored the saved size and location, so that Resize events
        /// raised before that point do not overwrite the stored settings with the designer size.
        /// </summary>
        private bool _permitSave;

        #endregion

        #region Windows フォーム デザイナで生成されたコード 

        /// <summary>
        /// Releases the designer container when disposing explicitly, then lets the base form
        /// release its own handles.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            if (disposing)
            {
                if (components != null)
                {
                    components.Dispose();
                }
            }
            base.Dispose(disposing);
        }

        #endregion

        #region Designer Method

        /// <summary>
        /// デザイナ サポートに必要なメソッドです。このメソッドの内容を
        /// コード エディタで変更しないでください。
        /// </summary>
        private void InitializeComponent()
        {
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(FormMain));
            this.menuStrip1 = new System.Windows.Forms.MenuStrip();
            this.menuFile = new Telsano.Utility.AwClonableToolStripMenuItem();
            this.menuFileOpen = new Telsano.Utility.AwClonableToolStripMenuItem();
            this.menuFileSave = new Telsano.Utility.AwClonableToolStripMenuItem();
            this.menuFileSaveAs = new Telsano.Utility.AwClonableToolStripMenuItem();
            this.menuFileClose = new Telsano.Utility.AwClonableToolStripMenuItem();
            this.menuFileLine1 = new System.Windows.Forms.ToolStripSeparator();
            this.menuFileExit = new Telsano.Utility.AwClonableToolStripMenuItem();
            this.menuTool = new Telsano.Utility.AwClonableToolStripMenuItem();
            this.menuToolClearIn = new Telsano.Utility.AwClonableToolStripMenuItem();
            this.menuToolClearRegex = new Telsano.Utility.AwClonableToolStripMenuItem();
            this.menuToolClearOut = new Telsano.Utility.AwClonableToolStripMenuItem();
            this.menuToolClearAll = new Telsano.Utility.AwClonableToolStripMenuItem();
            this.menuToolLine1 = new System.Windows.Forms.ToolStripSeparator();
            this.menuToolEntry = new Telsano.Utility.AwClonableToolStripMenuItem();
            this.menuToolEntryAny = new Telsano.Utility.AwClonableToolStripMenuItem();
            this.menuToolEntryCharSet = new Telsano.Utility.AwClonableToolStripMenuItem();
            this.menuToolEntryCharSet01 = new Telsano.Utility.AwClonableToolStripMenuItem();
            this.menuToolEntryCharSet02 = new Telsano.Utility.AwClonableToolStripMenuItem();
            this.menuToolEntryCharSet03 = new Telsano.Utility.AwClonableToolStripMenuItem();
            this.menuToolEntryCharSet04 = new Telsano.Utility.AwClonableToolStripMenuItem();
            this.menuToolEntryCharSet05 = new Telsano.Utility.AwClonableToolStripMenuItem();
            this.menuToolEntryCharSet06 = new Telsano.Utility.AwClonableToolStripMenuItem();
            this.menuToolEntryCharSet07 = new Telsano.Utility.AwClonableToolStripMenuItem();
            this.menuToolEntryCharSet08 = new Telsano.Utility.AwClonableToolStripMenuItem();
            this.menuToolEntryCharSetLine1 = new System.Windows.Forms.ToolStripSeparator();
            this.menuToolEntryCharSet09 = new Telsano.Utility.AwClonableToolStripMenuItem();
            this.menuToolEntryCharSet10 = new Telsano.Utility.AwClonableToolStripMenuItem();
            this.menuToolEntryCharSet11 = new Telsano.Utility.AwClonableToolStripMenuItem();
            this.menuToolEntryCharSet12 = new Telsano.Utility.AwClonableToolStripMenuItem();
            this.menuToolEntryCharSet13 = new Telsano.Utility.AwClonableToolStripMenuItem();
            this.menuToolEntryCharSet14 = new Telsano.Utility.AwClonableToolStripMenuItem();
            this.menuToolEntryCharSet15 = new Telsano.Utility.AwClonableToolStripMenuItem();
            this.menuToolEntryCharSet16 = new Telsano.Utility.AwClonableToolStripMenuItem();
            this.menuToolEntryCharSetLine2 = new System.Windows.Forms.ToolStripSeparator();
            this.menuToolEntryCharSet17 = new Telsano.Utility.AwClonableToolStripMenuItem();
            this.menuToolEntryCharSet18 = new Telsano.Utility.AwClonableToolStripMenuItem();
            this.menuToolEntryCharSet19 = new Telsano.Utility.AwClonableToolStripMenuItem();
            this.menuToolEntryRepeat = new Telsano.Utility.AwClonableToolStripMenuItem();
            this.menuToolEntryRepeat01 = new Telsano.Utility.AwClonableToolStripMenuItem();
            this.menuToolEntryRepeat02 = new Telsano.Utility.AwClonableToolStripMenuItem();
            this.menuToolEntryRepeat03 = new Telsano.Utility.AwClonableToolStripMenuItem();
            this.menuToolEntryRepeat04 = new Telsano.Utility.AwClonableToolStripMenuItem();
            this.menuToolEntryRepeat05 = new Telsano.Utility.AwClonableToolStripMenuItem();
            this.menuToolEntryRepeat06 = new Telsano.Utility.AwClonableToolStripMenuItem();
            this.menuToolEntryRepeatLine1 = new System.Windows.Forms.ToolStripSeparator();
            this.menuToolEntryRepeat07 = new Telsano.Utility.AwClonableToolStripMenuItem();
            this.menuToolEntryRepeat08 = new Telsano.Utility.AwClonableToolStripMenuItem();
            this.menuToolEntryRepeat09 = new Telsano.Utility.AwClonableToolStripMenuItem();
            this.menuToolEntryRepeat10 = new Telsano.Utility.AwClonableToolStripMenuItem();
            this.menuToolEntryRepeat11 = new Telsano.Utility.AwClonableToolStripMenuItem();
            this.menuToolEntryOther = new Telsano.Utility.AwClonableToolStripMenuItem();
            this.menuToolEntryOther01 = new Telsano.Utility.AwClonableToolStripMenuItem();
            this.menuToolEntryOther02 = new Telsano.Utility.AwClonableToolStripMenuItem();
            this.menuHelp = new Telsano.Utility.AwClonableToolStripMenuItem();
            this.menuHelpReadme = new Telsano.Utility.AwClonableToolStripMenuItem();
            this.menuHelpWebsite = new Telsano.Utility.AwClonableToolStripMenuItem();
            this.menuHelpAbout = new Telsano.Utility.AwClonableToolStripMenuItem();
            this.splitContainer1 = new System.Windows.Forms.SplitContainer();
            this.textSrc = new System.Windows.Forms.TextBox();
            this.label2 = new System.Windows.Forms.Label();
            this.label3 = new System.Windows.Forms.Label();
            this.buttonRegex2 = new System.Windows.Forms.Button();
            this.label5 = new System.Windows.Forms.Label();
            this.textRegex1 = new System.Windows.Forms.TextBox();
            this.label4 = new System.Windows.Forms.Label();
            this.buttonRegex1 = new System.Windows.Forms.Button();
            this.listMatch = new System.Windows.Forms.ListBox();
            this.textRegex2 = new System.Windows.Forms.TextBox();
            this.menuStrip1.SuspendLayout();
            this.splitContainer1.Panel1.SuspendLayout();
            this.splitContainer1.Panel2.SuspendLayout();
            this.splitContainer1.SuspendLayout();
            this.SuspendLayout();
            // 
            // menuStrip1
            // 
            this.menuStrip1.Items.AddRange(new System.Windows.Forms.ToolStripItem[] {
            this.menuFile,
            this.menuTool,
            this.menuHelp});
            this.menuStrip1.Location = new System.Drawing.Point(0, 0);
            this.menuStrip1.Name = "menuStrip1";
            this.menuStrip1.Size = new System.Drawing.Size(742, 24);
            this.menuStrip1.TabIndex = 0;
            this.menuStrip1.Text = "menuStrip1";
            // 
            // menuFile
            // 
            this.menuFile.DropDownItems.AddRange(new System.Windows.Forms.ToolStripItem[] {
            this.menuFileOpen,
            this.menuFileSave,
            this.menuFileSaveAs,
            this.menuFileClose,
            this.menuFileLine1,
            this.menuFileExit});
            this.menuFile.Name = "menuFile";
            this.menuFile.Size = new System.Drawing.Size(211, 20);
            this.menuFile.Text = "&File";
            // 
            // menuFileOpen
            // 
            this.menuFileOpen.Name = "menuFileOpen";
            this.menuFileOpen.Size = new System.Drawing.Size(340, 22);
            this.menuFileOpen.Text = "&Open";
            this.menuFileOpen.Click += new System.EventHandler(this.menuFileOpen_Click);
            // 
            // menuFileSave
            // 
            this.menuFileSave.Name = "menuFileSave";
            this.menuFileSave.Size = new System.Drawing.Size(340, 22);
            this.menuFileSave.Text = "&Save";
            this.menuFileSave.Click += new System.EventHandler(this.menuFileSave_Click);
            // 
            // menuFileSaveAs
            // 
            this.menuFileSaveAs.Name = "menuFileSaveAs";
            this.menuFileSaveAs.Size = new System.Drawing.Size(340, 22);
            this.menuFileSaveAs.Text = "Save &As";
            this.menuFileSaveAs.Click += new System.EventHandler(this.menuFileSaveAs_Click);
            // 
            // menuFileClose
            // 
            this.menuFileClose.Name = "menuFileClose";
            this.menuFileClose.Size = new System.Drawing.Size(340, 22);
            this.menuFileClose.Text = "&Close";
            this.menuFileClose.Click += new System.EventHandler(this.menuFileClose_Click);
            // 
            // menuFileLine1
            // 
            this.menuFileLine1.Name = "menuFileLine1";
            this.menuFileLine1.Size = new System.Drawing.Size(337, 6);
            // 
            // menuFileExit
            // 
            this.menuFileExit.Name = "menuFileExit";
            this.menuFileExit.Size = new System.Drawing.Size(340, 22);
            this.menuFileExit.Text = "E&xit";
            this.menuFileExit.Click += new System.EventHandler(this.menuFileExit_Click);
            // 
            // menuTool
            // 
            this.menuTool.DropDownItems.AddRange(new System.Windows.Forms.ToolStripItem[] {
            this.menuToolClearIn,
            this.menuToolClearRegex,
            this.menuToolClearOut,
            this.menuToolClearAll,
            this.menuToolLine1,
            this.menuToolEntry});
            this.menuTool.Name = "menuTool";
            this.menuTool.Size = new System.Drawing.Size(215, 20);
            this.menuTool.Text = "&Tools";
            // 
            // menuToolClearIn
            // 
            this.menuToolClearIn.Name = "menuToolClearIn";
            this.menuToolClearIn.Size = new System.Drawing.Size(502, 22);
            this.menuToolClearIn.Text = "Clear &Input Section";
            this.menuToolClearIn.Click += new System.EventHandler(this.menuToolClearIn_Click);
            // 
            // menuToolClearRegex
            // 
            this.menuToolClearRegex.Name = "menuToolClearRegex";
            this.menuToolClearRegex.Size = new System.Drawing.Size(502, 22);
            this.menuToolClearRegex.Text = "Clear &Regular Expressions";
            this.menuToolClearRegex.Click += new System.EventHandler(this.menuToolClearRegex_Click);
            // 
            // menuToolClearOut
            // 
            this.menuToolClearOut.Name = "menuToolClearOut";
            this.menuToolClearOut.Size = new System.Drawing.Size(502, 22);
            this.menuToolClearOut.Text = "Clear &Output Section";
            this.menuToolClearOut.Click += new System.EventHandler(this.menuToolClearOut_Click);
            // 
            // menuToolClearAll
            // 
            this.menuToolClearAll.Name = "menuToolClearAll";
            this.menuToolClearAll.Size = new System.Drawing.Size(502, 22);
            this.menuToolClearAll.Text = "Clear &All";
            this.menuToolClearAll.Click += new System.EventHandler(this.menuToolClearAll_Click);
            // 
            // menuToolLine1
            // 
            this.menuToolLine1.Name = "menuToolLine1";
            this.menuToolLine1.Size = new System.Drawing.Size(499, 6);
            // 
            // menuToolEntry
            // 
            this.menuToolEntry.DropDownItems.AddRange(new System.Windows.Forms.ToolStripItem[] {
            this.menuToolEntryAny,
            this.menuToolEntryCharSet,
            this.menuToolEntryRepeat,
            this.menuToolEntryOther});
            this.menuToolEntry.Name = "menuToolEntry";
            this.menuToolEntry.Size = new System.Drawing.Size(502, 22);
            this.menuToolEntry.Text = "Input &Support of Regular Expression";
            // 
            // menuToolEntryAny
            // 
            this.menuToolEntryAny.Name = "menuToolEntryAny";
            this.menuToolEntryAny.Size = new System.Drawing.Size(362, 22);
            this.menuToolEntryAny.Text = "&Any Characters";
            this.menuToolEntryAny.Click += new System.EventHandler(this.menuToolEntryAny_Click);
            // 
            // menuToolEntryCharSet
            // 
            this.menuToolEntryCharSet.DropDownItems.AddRange(new System.Windows.Forms.ToolStripItem[] {
            this.menuToolEntryCharSet01,
            this.menuToolEntryCharSet02,
            this.menuToolEntryCharSet03,
            this.menuToolEntryCharSet04,
            this.menuToolEntryCharSet05,
            this.menuToolEntryCharSet06,
            this.menuToolEntryCharSet07,
            this.menuToolEntryCharSet08,
            this.menuToolEntryCharSetLine1,
            this.menuToolEntryCharSet09,
            this.menuToolEntryCharSet10,
            this.menuToolEntryCharSet11,
            this.menuToolEntryCharSet12,
            this.menuToolEntryCharSet13,
            this.menuToolEntryCharSet14,
            this.menuToolEntryCharSet15,
            this.menuToolEntryCharSet16,
            this.menuToolEntryCharSetLine2,
            this.menuToolEntryCharSet17,
            this.menuToolEntryCharSet18,
            this.menuToolEntryCharSet19});
            this.menuToolEntryCharSet.Name = "menuToolEntryCharSet";
            this.menuToolEntryCharSet.Size = new System.Drawing.Size(362, 22);
            this.menuToolEntryCharSet.Text = "&Character Set";
            // 
            // menuToolEntryCharSet01
            // 
            this.menuToolEntryCharSet01.Name = "menuToolEntryCharSet01";
            this.menuToolEntryCharSet01.Size = new System.Drawing.Size(748, 22);
            this.menuToolEntryCharSet01.Text = ".  ---  One Character (Except LF)";
            this.menuToolEntryCharSet01.Click += new System.EventHandler(this.menuToolEntryCharSet01_Click);
            // 
            // menuToolEntryCharSet02
            // 
            this.menuToolEntryCharSet02.Name = "menuToolEntryCharSet02";
            this.menuToolEntryCharSet02.Size = new System.Drawing.Size(748, 22);
            this.menuToolEntryCharSet02.Text = "?  ---  Zero or One Character";
            this.menuToolEntryCharSet02.Click += new System.EventHandler(this.menuToolEntryCharSet02_Click);
            // 
            // menuToolEntryCharSet03
            // 
            this.menuToolEntryCharSet03.Name = "menuToolEntryCharSet03";
            this.menuToolEntryCharSet03.Size = new System.Drawing.Size(748, 22);
            this.menuToolEntryCharSet03.Text = "\\w  ---  Alphanumeric Character or Underscore";
            this.menuToolEntryCharSet03.Click += new System.EventHandler(this.menuToolEntryCharSet03_Click);
            // 
            // menuToolEntryCharSet04
            // 
            this.menuToolEntryCharSet04.Name = "menuToolEntryCharSet04";
            this.menuToolEntryCharSet04.Size = new System.Drawing.Size(748, 22);
            this.menuToolEntryCharSet04.Text = "\\W  ---  Non Alphanumeric Character";
            this.menuToolEntryCharSet04.Click += new System.EventHandler(this.menuToolEntryCharSet04_Click);
            // 
            // menuToolEntryCharSet05
            // 
            this.menuToolEntryCharSet05.Name = "menuToolEntryCharSet05";
            this.menuToolEntryCharSet05.Size = new System.Drawing.Size(748, 22);
            this.menuToolEntryCharSet05.Text = "\\d  ---  Digit Character";
            this.menuToolEntryCharSet05.Click += new System.EventHandler(this.menuToolEntryCharSet05_Click);
            // 
            // menuToolEntryCharSet06
            // 
            this.menuToolEntryCharSet06.Name = "menuToolEntryCharSet06";
            this.menuToolEntryCharSet06.Size = new System.Drawing.Size(748, 22);
            this.menuToolEntryCharSet06.Text = "\\D  ---  Non Digit Character";
            this.menuToolEntryCharSet06.Click += new System.EventHandler(this.menuToolEntryCharSet06_Click);
            // 
            // menuToolEntryCharSet07
            // 
            this.menuToolEntryCharSet07.Name = "menuToolEntryCharSet07";
            this.menuToolEntryCharSet07.Size = new System.Drawing.Size(748, 22);
            this.menuToolEntryCharSet07.Text = "\\s  ---  Space Character";
            this.menuToolEntryCharSet07.Click += new System.EventHandler(this.menuToolEntryCharSet07_Click);
            // 
            // menuToolEntryCharSet08
            // 
            this.menuToolEntryCharSet08.Name = "menuToolEntryCharSet08";
            this.menuToolEntryCharSet08.Size = new System.Drawing.Size(748, 22);
            this.menuToolEntryCharSet08.Text = "\\S  ---  Non Space Character";
            this.menuToolEntryCharSet08.Click += new System.EventHandler(this.menuToolEntryCharSet08_Click);
            // 
            // menuToolEntryCharSetLine1
            // 
            this.menuToolEntryCharSetLine1.Name = "menuToolEntryCharSetLine1";
            this.menuToolEntryCharSetLine1.Size = new System.Drawing.Size(745, 6);
            // 
            // menuToolEntryCharSet09
            // 
            this.menuToolEntryCharSet09.Name = "menuToolEntryCharSet09";
            this.menuToolEntryCharSet09.Size = new System.Drawing.Size(748, 22);
            this.menuToolEntryCharSet09.Text = "^ABC  ---  Beginning Is ABC";
            this.menuToolEntryCharSet09.Click += new System.EventHandler(this.menuToolEntryCharSet09_Click);
            // 
            // menuToolEntryCharSet10
            // 
            this.menuToolEntryCharSet10.Name = "menuToolEntryCharSet10";
            this.menuToolEntryCharSet10.Size = new System.Drawing.Size(748, 22);
            this.menuToolEntryCharSet10.Text = "XYZ$  ---  End Is XYZ";
            this.menuToolEntryCharSet10.Click += new System.EventHandler(this.menuToolEntryCharSet10_Click);
            // 
            // menuToolEntryCharSet11
            // 
            this.menuToolEntryCharSet11.Name = "menuToolEntryCharSet11";
            this.menuToolEntryCharSet11.Size = new System.Drawing.Size(748, 22);
            this.menuToolEntryCharSet11.Text = "[ABC]  ---  One of A, B, C";
            this.menuToolEntryCharSet11.Click += new System.EventHandler(this.menuToolEntryCharSet11_Click);
            // 
            // menuToolEntryCharSet12
            // 
            this.menuToolEntryCharSet12.Name = "menuToolEntryCharSet12";
            this.menuToolEntryCharSet12.Size = new System.Drawing.Size(748, 22);
            this.menuToolEntryCharSet12.Text = "[A-Z]  ---  One of A-Z";
            this.menuToolEntryCharSet12.Click += new System.EventHandler(this.menuToolEntryCharSet12_Click);
            // 
            // menuToolEntryCharSet13
            // 
            this.menuToolEntryCharSet13.Name = "menuToolEntryCharSet13";
            this.menuToolEntryCharSet13.Size = new System.Drawing.Size(748, 22);
            this.menuToolEntryCharSet13.Text = "[0-9A-Za-z]  ---  One of 0-9, A-Z, a-z";
            this.menuToolEntryCharSet13.Click += new System.EventHandler(this.menuToolEntryCharSet13_Click);
            // 
            // menuToolEntryCharSet14
            // 
            this.menuToolEntryCharSet14.Name = "menuToolEntryCharSet14";
            this.menuToolEntryCharSet14.Size = new System.Drawing.Size(748, 22);
            this.menuToolEntryCharSet14.Text = "[\\x20-\\x7e]   ---  One of Character Code 0x20-0x7e";
            this.menuToolEntryCharSet14.Click += new System.EventHandler(this.menuToolEntryCharSet14_Click);
            // 
            // menuToolEntryCharSet15
            // 
            this.menuToolEntryCharSet15.Name = "menuToolEntryCharSet15";
            this.menuToolEntryCharSet15.Size = new System.Drawing.Size(748, 22);
            this.menuToolEntryCharSet15.Text = "[^ABC]   ---  Except A, B, C";
            this.menuToolEntryCharSet15.Click += new System.EventHandler(this.menuToolEntryCharSet15_Click);
            // 
            // menuToolEntryCharSet16
            // 
            this.menuToolEntryCharSet16.Name = "menuToolEntryCharSet16";
            this.menuToolEntryCharSet16.Size = new System.Drawing.Size(748, 22);
            this.menuToolEntryCharSet16.Text = "[^A-Z]   ---  Except A-Z";
            this.menuToolEntryCharSet16.Click += new System.EventHandler(this.menuToolEntryCharSet16_Click);
            // 
            // menuToolEntryCharSetLine2
            // 
            this.menuToolEntryCharSetLine2.Name = "menuToolEntryCharSetLine2";
            this.menuToolEntryCharSetLine2.Size = new System.Drawing.Size(745, 6);
            // 
            // menuToolEntryCharSet17
            // 
            this.menuToolEntryCharSet17.Name = "menuToolEntryCharSet17";
            this.menuToolEntryCharSet17.Size = new System.Drawing.Size(748, 22);
            this.menuToolEntryCharSet17.Text = "\\t  ---  Tab";
            this.menuToolEntryCharSet17.Click += new System.EventHandler(this.menuToolEntryCharSet17_Click);
            // 
            // menuToolEntryCharSet18
            // 
            this.menuToolEntryCharSet18.Name = "menuToolEntryCharSet18";
            this.menuToolEntryCharSet18.Size = new System.Drawing.Size(748, 22);
            this.menuToolEntryCharSet18.Text = "\\r  ---  CR";
            this.menuToolEntryCharSet18.Click += new System.EventHandler(this.menuToolEntryCharSet18_Click);
            // 
            // menuToolEntryCharSet19
            // 
            this.menuToolEntryCharSet19.Name = "menuToolEntryCharSet19";
            this.menuToolEntryCharSet19.Size = new System.Drawing.Size(748, 22);
            this.menuToolEntryCharSet19.Text = "\\n  ---  LF";
            this.menuToolEntryCharSet19.Click += new System.EventHandler(this.menuToolEntryCharSet19_Click);
            // 
            // menuToolEntryRepeat
            // 
            this.menuToolEntryRepeat.DropDownItems.AddRange(new System.Windows.Forms.ToolStripItem[] {
            this.menuToolEntryRepeat01,
            this.menuToolEntryRepeat02,
            this.menuToolEntryRepeat03,
            this.menuToolEntryRepeat04,
            this.menuToolEntryRepeat05,
            this.menuToolEntryRepeat06,
            this.menuToolEntryRepeatLine1,
            this.menuToolEntryRepeat07,
            this.menuToolEntryRepeat08,
            this.menuToolEntryRepeat09,
            this.menuToolEntryRepeat10,
            this.menuToolEntryRepeat11});
            this.menuToolEntryRepeat.Name = "menuToolEntryRepeat";
            this.menuToolEntryRepeat.Size = new System.Drawing.Size(362, 22);
            this.menuToolEntryRepeat.Text = "&Repeat";
            // 
            // menuToolEntryRepeat01
            // 
            this.menuToolEntryRepeat01.Name = "menuToolEntryRepeat01";
            this.menuToolEntryRepeat01.Size = new System.Drawing.Size(631, 22);
            this.menuToolEntryRepeat01.Text = "*  ---  More Than Zero Times";
            this.menuToolEntryRepeat01.Click += new System.EventHandler(this.menuToolEntryRepeat01_Click);
            // 
            // menuToolEntryRepeat02
            // 
            this.menuToolEntryRepeat02.Name = "menuToolEntryRepeat02";
            this.menuToolEntryRepeat02.Size = new System.Drawing.Size(631, 22);
            this.menuToolEntryRepeat02.Text = "+  ---  More Than One Time";
            this.menuToolEntryRepeat02.Click += new System.EventHandler(this.menuToolEntryRepeat02_Click);
            // 
            // menuToolEntryRepeat03
            // 
            this.menuToolEntryRepeat03.Name = "menuToolEntryRepeat03";
            this.menuToolEntryRepeat03.Size = new System.Drawing.Size(631, 22);
            this.menuToolEntryRepeat03.Text = "?  ---  Zero Times or One Time";
            this.menuToolEntryRepeat03.Click += new System.EventHandler(this.menuToolEntryRepeat03_Click);
            // 
            // menuToolEntryRepeat04
            // 
            this.menuToolEntryRepeat04.Name = "menuToolEntryRepeat04";
            this.menuToolEntryRepeat04.Size = new System.Drawing.Size(631, 22);
            this.menuToolEntryRepeat04.Text = "{n}  ---  n Times";
            this.menuToolEntryRepeat04.Click += new System.EventHandler(this.menuToolEntryRepeat04_Click);
            // 
            // menuToolEntryRepeat05
            // 
            this.menuToolEntryRepeat05.Name = "menuToolEntryRepeat05";
            this.menuToolEntryRepeat05.Size = new System.Drawing.Size(631, 22);
            this.menuToolEntryRepeat05.Text = "{n,}  ---  More Than n Times";
            this.menuToolEntryRepeat05.Click += new System.EventHandler(this.menuToolEntryRepeat05_Click);
            // 
            // menuToolEntryRepeat06
            // 
            this.menuToolEntryRepeat06.Name = "menuToolEntryRepeat06";
            this.menuToolEntryRepeat06.Size = new System.Drawing.Size(631, 22);
            this.menuToolEntryRepeat06.Text = "{n,m}  ---  From n to m Times";
            this.menuToolEntryRepeat06.Click += new System.EventHandler(this.menuToolEntryRepeat06_Click);
            // 
            // menuToolEntryRepeatLine1
            // 
            this.menuToolEntryRepeatLine1.Name = "menuToolEntryRepeatLine1";
            this.menuToolEntryRepeatLine1.Size = new System.Drawing.Size(628, 6);
            // 
            // menuToolEntryRepeat07
            // 
            this.menuToolEntryRepeat07.Name = "menuToolEntryRepeat07";
            this.menuToolEntryRepeat07.Size = new System.Drawing.Size(631, 22);
            this.menuToolEntryRepeat07.Text = "*?  ---  More Than Zero Times (Minimal)";
            this.menuToolEntryRepeat07.Click += new System.EventHandler(this.menuToolEntryRepeat07_Click);
            // 
            // menuToolEntryRepeat08
            // 
            this.menuToolEntryRepeat08.Name = "menuToolEntryRepeat08";
            this.menuToolEntryRepeat08.Size = new System.Drawing.Size(631, 22);
            this.menuToolEntryRepeat08.Text = "+?  ---  More Than One Time (Minimal)";
            this.menuToolEntryRepeat08.Click += new System.EventHandler(this.menuToolEntryRepeat08_Click);
            // 
            // menuToolEntryRepeat09
            // 
            this.menuToolEntryRepeat09.Name = "menuToolEntryRepeat09";
            this.menuToolEntryRepeat09.Size = new System.Drawing.Size(631, 22);
            this.menuToolEntryRepeat09.Text = "??  ---  Zero Times or One Time (Minimal)";
            this.menuToolEntryRepeat09.Click += new System.EventHandler(this.menuToolEntryRepeat09_Click);
            // 
            // menuToolEntryRepeat10
            // 
            this.menuToolEntryRepeat10.Name = "menuToolEntryRepeat10";
            this.menuToolEntryRepeat10.Size = new System.Drawing.Size(631, 22);
            this.menuToolEntryRepeat10.Text = "{n,}?  ---  More Than n Times (Minimal)";
            this.menuToolEntryRepeat10.Click += new System.EventHandler(this.menuToolEntryRepeat10_Click);
            // 
            // menuToolEntryRepeat11
            // 
            this.menuToolEntryRepeat11.Name = "menuToolEntryRepeat11";
            this.menuToolEntryRepeat11.Size = new System.Drawing.Size(631, 22);
            this.menuToolEntryRepeat11.Text = "{n,m}?  ---  From n to m Times (Minimal)";
            this.menuToolEntryRepeat11.Click += new System.EventHandler(this.menuToolEntryRepeat11_Click);
            // 
            // menuToolEntryOther
            // 
            this.menuToolEntryOther.DropDownItems.AddRange(new System.Windows.Forms.ToolStripItem[] {
            this.menuToolEntryOther01,
            this.menuToolEntryOther02});
            this.menuToolEntryOther.Name = "menuToolEntryOther";
            this.menuToolEntryOther.Size = new System.Drawing.Size(362, 22);
            this.menuToolEntryOther.Text = "&Others";
            // 
            // menuToolEntryOther01
            // 
            this.menuToolEntryOther01.Name = "menuToolEntryOther01";
            this.menuToolEntryOther01.Size = new System.Drawing.Size(649, 22);
            this.menuToolEntryOther01.Text = "|  ---  OR";
            this.menuToolEntryOther01.Click += new System.EventHandler(this.menuToolEntryOther01_Click);
            // 
            // menuToolEntryOther02
            // 
            this.menuToolEntryOther02.Name = "menuToolEntryOther02";
            this.menuToolEntryOther02.Size = new System.Drawing.Size(649, 22);
            this.menuToolEntryOther02.Text = "(?i)  ---  Do Not Distinguish Uppercase and Lowercase";
            this.menuToolEntryOther02.Click += new System.EventHandler(this.menuToolEntryOther02_Click);
            // 
            // menuHelp
            // 
            this.menuHelp.DropDownItems.AddRange(new System.Windows.Forms.ToolStripItem[] {
            this.menuHelpReadme,
            this.menuHelpWebsite,
            this.menuHelpAbout});
            this.menuHelp.Name = "menuHelp";
            this.menuHelp.Size = new System.Drawing.Size(211, 20);
            this.menuHelp.Text = "&Help";
            // 
            // menuHelpReadme
            // 
            this.menuHelpReadme.Name = "menuHelpReadme";
            this.menuHelpReadme.Size = new System.Drawing.Size(321, 22);
            this.menuHelpReadme.Text = "&Readme";
            this.menuHelpReadme.Click += new System.EventHandler(this.menuHelpReadme_Click);
            // 
            // menuHelpWebsite
            // 
            this.menuHelpWebsite.Name = "menuHelpWebsite";
            this.menuHelpWebsite.Size = new System.Drawing.Size(321, 22);
            this.menuHelpWebsite.Text = "A&sterworld";
            this.menuHelpWebsite.Click += new System.EventHandler(this.menuHelpWebsite_Click);
            // 
            // menuHelpAbout
            // 
            this.menuHelpAbout.Name = "menuHelpAbout";
            this.menuHelpAbout.Size = new System.Drawing.Size(321, 22);
            this.menuHelpAbout.Text = "&About";
            this.menuHelpAbout.Click += new System.EventHandler(this.menuHelpAbout_Click);
            // 
            // splitContainer1
            // 
            this.splitContainer1.Dock = System.Windows.Forms.DockStyle.Fill;
            this.splitContainer1.Location = new System.Drawing.Point(0, 24);
            this.splitContainer1.Name = "splitContainer1";
            this.splitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal;
            // 
            // splitContainer1.Panel1
            // 
            this.splitContainer1.Panel1.Controls.Add(this.textSrc);
            this.splitContainer1.Panel1.Controls.Add(this.label2);
            this.splitContainer1.Panel1MinSize = 100;
            // 
            // splitContainer1.Panel2
            // 
            this.splitContainer1.Panel2.Controls.Add(this.label3);
            this.splitContainer1.Panel2.Controls.Add(this.buttonRegex2);
            this.splitContainer1.Panel2.Controls.Add(this.label5);
            this.splitContainer1.Panel2.Controls.Add(this.textRegex1);
            this.splitContainer1.Panel2.Controls.Add(this.label4);
            this.splitContainer1.Panel2.Controls.Add(this.buttonRegex1);
            this.splitContainer1.Panel2.Controls.Add(this.listMatch);
            this.splitContainer1.Panel2.Controls.Add(this.textRegex2);
            this.splitContainer1.Panel2MinSize = 150;
            this.splitContainer1.Size = new System.Drawing.Size(742, 507);
            this.splitContainer1.SplitterDistance = 224;
            this.splitContainer1.SplitterWidth = 3;
            this.splitContainer1.TabIndex = 1;
            // 
            // textSrc
            // 
            this.textSrc.AcceptsReturn = true;
            this.textSrc.AcceptsTab = true;
            this.textSrc.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom)
                        | System.Windows.Forms.AnchorStyles.Left)
                        | System.Windows.Forms.AnchorStyles.Right)));
            this.textSrc.Location = new System.Drawing.Point(116, 10);
            this.textSrc.Multiline = true;
            this.textSrc.Name = "textSrc";
            this.textSrc.ScrollBars = System.Windows.Forms.ScrollBars.Both;
            this.textSrc.Size = new System.Drawing.Size(614, 210);
            this.textSrc.TabIndex = 1;
            this.textSrc.WordWrap = false;
            // 
            // label2
            // 
            this.label2.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom)
                        | System.Windows.Forms.AnchorStyles.Left)));
            this.label2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D;
            this.label2.Location = new System.Drawing.Point(10, 10);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(100, 210);
            this.label2.TabIndex = 0;
            this.label2.Text = "Input";
            this.label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            // 
            // label3
            // 
            this.label3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D;
            this.label3.Location = new System.Drawing.Point(11, 5);
            this.label3.Name = "label3";
            this.label3.Size = new System.Drawing.Size(100, 19);
            this.label3.TabIndex = 0;
            this.label3.Text = "Expression 1";
            this.label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            // 
            // buttonRegex2
            // 
            this.buttonRegex2.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.buttonRegex2.FlatStyle = System.Windows.Forms.FlatStyle.System;
            this.buttonRegex2.Location = new System.Drawing.Point(661, 29);
            this.buttonRegex2.Name = "buttonRegex2";
            this.buttonRegex2.Size = new System.Drawing.Size(70, 21);
            this.buttonRegex2.TabIndex = 5;
            this.buttonRegex2.Text = "Execute";
            this.buttonRegex2.Click += new System.EventHandler(this.buttonRegex2_Click);
            // 
            // label5
            // 
            this.label5.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom)
                        | System.Windows.Forms.AnchorStyles.Left)));
            this.label5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D;
            this.label5.Location = new System.Drawing.Point(11, 60);
            this.label5.Name = "label5";
            this.label5.Size = new System.Drawing.Size(100, 210);
            this.label5.TabIndex = 6;
            this.label5.Text = "Output";
            this.label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            // 
            // textRegex1
            // 
            this.textRegex1.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left)
                        | System.Windows.Forms.AnchorStyles.Right)));
            this.textRegex1.Location = new System.Drawing.Point(117, 5);
            this.textRegex1.Name = "textRegex1";
            this.textRegex1.Size = new System.Drawing.Size(537, 19);
            this.textRegex1.TabIndex = 1;
            this.textRegex1.KeyDown += new System.Windows.Forms.KeyEventHandler(this.textRegex1_KeyDown);
            this.textRegex1.Leave += new System.EventHandler(this.textRegex1_Leave);
            this.textRegex1.Enter += new System.EventHandler(this.textRegex1_Enter);
            // 
            // label4
            // 
            this.label4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D;
            this.label4.Location = new System.Drawing.Point(11, 30);
            this.label4.Name = "label4";
            this.label4.Size = new System.Drawing.Size(100, 19);
            this.label4.TabIndex = 3;
            this.label4.Text = "Expression 2";
            this.label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            // 
            // buttonRegex1
            // 
            this.buttonRegex1.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.buttonRegex1.FlatStyle = System.Windows.Forms.FlatStyle.System;
            this.buttonRegex1.Location = new System.Drawing.Point(661, 4);
            this.buttonRegex1.Name = "buttonRegex1";
            this.buttonRegex1.Size = new System.Drawing.Size(70, 21);
            this.buttonRegex1.TabIndex = 2;
            this.buttonRegex1.Text = "Execute";
            this.buttonRegex1.Click += new System.EventHandler(this.buttonRegex1_Click);
            // 
            // listMatch
            // 
            this.listMatch.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom)
                        | System.Windows.Forms.AnchorStyles.Left)
                        | System.Windows.Forms.AnchorStyles.Right)));
            this.listMatch.IntegralHeight = false;
            this.listMatch.ItemHeight = 12;
            this.listMatch.Location = new System.Drawing.Point(117, 60);
            this.listMatch.Name = "listMatch";
            this.listMatch.ScrollAlwaysVisible = true;
            this.listMatch.Size = new System.Drawing.Size(614, 210);
            this.listMatch.TabIndex = 7;
            // 
            // textRegex2
            // 
            this.textRegex2.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left)
                        | System.Windows.Forms.AnchorStyles.Right)));
            this.textRegex2.Location = new System.Drawing.Point(117, 30);
            this.textRegex2.Name = "textRegex2";
            this.textRegex2.Size = new System.Drawing.Size(537, 19);
            this.textRegex2.TabIndex = 4;
            this.textRegex2.KeyDown += new System.Windows.Forms.KeyEventHandler(this.textRegex2_KeyDown);
            this.textRegex2.Leave += new System.EventHandler(this.textRegex2_Leave);
            this.textRegex2.Enter += new System.EventHandler(this.textRegex2_Enter);
            // 
            // FormMain
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.ClientSize = new System.Drawing.Size(742, 531);
            this.Controls.Add(this.splitContainer1);
            this.Controls.Add(this.menuStrip1);
            this.Icon = ((System.Drawing.Icon)(resources.GetObject("$this.Icon")));
            this.MainMenuStrip = this.menuStrip1;
            this.Name = "FormMain";
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
            this.Text = APP_TITLE;
            this.FormClosing += new System.Windows.Forms.FormClosingEventHandler(this.FormMain_FormClosing);
            this.Load += new System.EventHandler(this.FormMain_Load);
            this.Resize += new System.EventHandler(this.FormMain_Resize);
            this.menuStrip1.ResumeLayout(false);
            this.menuStrip1.PerformLayout();
            this.splitContainer1.Panel1.ResumeLayout(false);
            this.splitContainer1.Panel1.PerformLayout();
            this.splitContainer1.Panel2.ResumeLayout(false);
            this.splitContainer1.Panel2.PerformLayout();
            this.splitContainer1.ResumeLayout(false);
            this.ResumeLayout(false);
            this.PerformLayout();

        }

        /// <summary>
        /// Designer component container; Dispose releases it only when it is not null.
        /// </summary>
        private System.ComponentModel.IContainer components;

        private MenuStrip menuStrip1;
        private AwClonableToolStripMenuItem menuFile;
        private AwClonableToolStripMenuItem menuFileExit;
        private AwClonableToolStripMenuItem menuHelp;
        private AwClonableToolStripMenuItem menuHelpReadme;
        private AwClonableToolStripMenuItem menuHelpWebsite;
        private AwClonableToolStripMenuItem menuHelpAbout;
        private SplitContainer splitContainer1;
        /// <summary>
        /// Multi-line input text that both patterns are matched against; Tab and Return are
        /// accepted as text and lines do not wrap.
        /// </summary>
        private TextBox textSrc;
        private Label label2;
        private Label label3;
        private Button buttonRegex2;
        private Label label5;
        /// <summary>
        /// Single-line pattern box 1; Return runs it, and focus here enables the snippet menus.
        /// </summary>
        private TextBox textRegex1;
        private Label label4;
        private Button buttonRegex1;
        /// <summary>
        /// Output list shared by both patterns, one entry per match value, replaced on each run.
        /// </summary>
        private ListBox listMatch;
        /// <summary>
        /// Single-line pattern box 2; Return runs it, and focus here enables the snippet menus.
        /// </summary>
        private TextBox textRegex2;
        private AwClonableToolStripMenuItem menuFileOpen;
        private AwClonableToolStripMenuItem menuFileSave;
        private AwClonableToolStripMenuItem menuFileSaveAs;
        /// <summary>
        /// Enabled after a save or an open attempt and disabled by fileClose.
        /// </summary>
        private AwClonableToolStripMenuItem menuFileClose;
        private ToolStripSeparator menuFileLine1;
        private AwClonableToolStripMenuItem menuTool;
        private AwClonableToolStripMenuItem menuToolClearIn;
        private AwClonableToolStripMenuItem menuToolClearRegex;
        private AwClonableToolStripMenuItem menuToolClearOut;
        private AwClonableToolStripMenuItem menuToolClearAll;
        private ToolStripSeparator menuToolLine1;
        /// <summary>
        /// Parent of the four snippet submenus; Load clones its direct items into _cmRegex, and it
        /// is enabled only while a pattern box has focus.
        /// </summary>
        private AwClonableToolStripMenuItem menuToolEntry;
        private AwClonableToolStripMenuItem menuToolEntryAny;
        private AwClonableToolStripMenuItem menuToolEntryCharSet;
        private AwClonableToolStripMenuItem menuToolEntryRepeat;
        private AwClonableToolStripMenuItem menuToolEntryOther;
        private AwClonableToolStripMenuItem menuToolEntryRepeat01;
        private AwClonableToolStripMenuItem menuToolEntryRepeat02;
        private AwClonableToolStripMenuItem menuToolEntryRepeat03;
        private AwClonableToolStripMenuItem menuToolEntryRepeat04;
        private AwClonableToolStripMenuItem menuToolEntryRepeat05;
        private AwClonableToolStripMenuItem menuToolEntryRepeat06;
        private AwClonableToolStripMenuItem menuToolEntryRepeat07;
        private AwClonableToolStripMenuItem menuToolEntryRepeat08;
        private AwClonableToolStripMenuItem menuToolEntryRepeat09;
        private AwClonableToolStripMenuItem menuToolEntryRepeat10;
        private AwClonableToolStripMenuItem menuToolEntryRepeat11;
        private ToolStripSeparator menuToolEntryRepeatLine1;
        private AwClonableToolStripMenuItem menuToolEntryOther01;
        private AwClonableToolStripMenuItem menuToolEntryOther02;
        private AwClonableToolStripMenuItem menuToolEntryCharSet01;
        private AwClonableToolStripMenuItem menuToolEntryCharSet02;
        private AwClonableToolStripMenuItem menuToolEntryCharSet03;
        private AwClonableToolStripMenuItem menuToolEntryCharSet04;
        private AwClonableToolStripMenuItem menuToolEntryCharSet05;
        private AwClonableToolStripMenuItem menuToolEntryCharSet06;
        private AwClonableToolStripMenuItem menuToolEntryCharSet07;
        private AwClonableToolStripMenuItem menuToolEntryCharSet08;
        private AwClonableToolStripMenuItem menuToolEntryCharSet09;
        private AwClonableToolStripMenuItem menuToolEntryCharSet10;
        private AwClonableToolStripMenuItem menuToolEntryCharSet11;
        private AwClonableToolStripMenuItem menuToolEntryCharSet12;
        private AwClonableToolStripMenuItem menuToolEntryCharSet13;
        private AwClonableToolStripMenuItem menuToolEntryCharSet14;
        private AwClonableToolStripMenuItem menuToolEntryCharSet15;
        private AwClonableToolStripMenuItem menuToolEntryCharSet16;
        private AwClonableToolStripMenuItem menuToolEntryCharSet17;
        private AwClonableToolStripMenuItem menuToolEntryCharSet18;
        private AwClonableToolStripMenuItem menuToolEntryCharSet19;
        private ToolStripSeparator menuToolEntryCharSetLine1;
        private ToolStripSeparator menuToolEntryCharSetLine2;

        #endregion

        #region 初期化

        /// <summary>
        /// Builds the controls only; saved window settings are applied later in FormMain_Load.
        /// </summary>
        public FormMain()
        {
            //
            // Windows フォーム デザイナ サポートに必要です。
            //
            InitializeComponent();
        }

        #endregion

        #region insertText //入力

        /// <summary>
        /// テキストを指定位置に挿入することにより、正規表現に追加します。
        /// </summary>
        /// <param name="text">挿入するテキストを指定します。</param>
        private void insertText(string text)
        {
            // Target pattern box, chosen from whichever of the two has keyboard focus.
            TextBox tb;

            // Relies on a menu click leaving focus in the pattern box; when neither box is
            // focused, nothing is inserted and the user is told.
            if (textRegex1.Focused)
            {
                tb = textRegex1;
            }
            else if (textRegex2.Focused)
            {
                tb = textRegex2;
            }
            else
            {
                string message = "The input position of the regular expression is unknown.    ";
                MessageBox.Show(
                      message
                    , "Confirmation"
                    , MessageBoxButtons.OK
                    , MessageBoxIcon.Asterisk
                    );
                return;
            }

            // Only the selection start is used, so a selection is not replaced: with "abcd" and
            // "bc" selected (start 1), inserting "\d" gives "a\dbcd".
            int pos = tb.SelectionStart;

            // Assigning Text resets the caret, so the position is captured first and restored on
            // the next line.
            tb.Text = tb.Text.Insert(pos, text);
            // Puts the caret just after the inserted snippet: inserting "[A-Z]" at position 2
            // leaves the caret at 7, ready for the next entry.
            tb.SelectionStart = pos + text.Length;
        }

        #endregion

        #region save //入力内容のファイル保存

        /// <summary>
        /// 入力内容をファイルに保存します。
        /// </summary>
        /// <param name="fileName">保存するファイル名を指定します。</param>
        private void save(string fileName)
        {
            // An empty name writes nothing and leaves the file name, snapshots and title
            // unchanged.
            if (fileName != "")
            {
                Cursor.Current = Cursors.WaitCursor;

                // The two branches differ only in the FileMode used to open the stream.
                if (System.IO.File.Exists(fileName))
                {
                    System.IO.FileStream fsi;

                    try
                    {
                        // FileMode.Create truncates the existing file, so old content is replaced
                        // rather than appended to.
                        fsi = new System.IO.FileStream(
                              fileName
                            , System.IO.FileMode.Create
                            , System.IO.FileAccess.Write
                            );
                    }
                    catch
                    {
                        // When the stream cannot be opened, the method returns here without
                        // touching the recorded file name or snapshots, so the edits still count
                        // as unsaved.
                        string message = "Cannot save to this file.    ";
                        MessageBox.Show(
                              message
                            , "Confirmation"
                            , MessageBoxButtons.OK
                            , MessageBoxIcon.Asterisk
                            );
                        return;
                    }

                    // Encoding.Unicode writes UTF-16 with a byte-order mark, and
                    // WriteStartDocument declares that encoding in the XML header.
                    XmlTextWriter xtwo = new XmlTextWriter(fsi, Encoding.Unicode);
                    xtwo.Formatting = Formatting.Indented;

                    xtwo.WriteStartDocument();
                    // Layout is a root Value element holding ProductName, DataVersion, Src, Regex1
                    // and Regex2; menuFileOpen looks up these same element names.
                    xtwo.WriteStartElement("Value");

                    // menuFileOpen rejects a file unless both of these values equal the running
                    // application's own values.
                    xtwo.WriteElementString("ProductName", Application.ProductName);
                    xtwo.WriteElementString("DataVersion", AppValue.DataVersion);

                    // WriteElementString escapes characters such as < and &, so pattern text with
                    // markup characters reads back unchanged.
                    xtwo.WriteElementString("Src", textSrc.Text);
                    xtwo.WriteElementString("Regex1", textRegex1.Text);
                    xtwo.WriteElementString("Regex2", textRegex2.Text);

                    xtwo.WriteEndElement();

                    xtwo.Close();
                    fsi.Close();
                }
                else
                {
                    System.IO.FileStream fsi;

                    try
                    {
                        // FileMode.CreateNew fails if a file of that name appeared since the
                        // Exists check, and that failure is reported like any other.
                        fsi = new System.IO.FileStream(
                              fileName
                            , System.IO.FileMode.CreateNew
                            , System.IO.FileAccess.Write
                            );
                    }
                    catch
                    {
                        string message = "Cannot save to this file.    ";
                        MessageBox.Show(
                              message
                            , "Confirmation"
                            , MessageBoxButtons.OK
                            , MessageBoxIcon.Asterisk
                            );
                        return;
                    }

                    XmlTextWriter xtwo = new XmlTextWriter(fsi, Encoding.Unicode);
                    xtwo.Formatting = Formatting.Indented;

                    xtwo.WriteStartDocument();
                    xtwo.WriteStartElement("Value");

                    xtwo.WriteElementString("ProductName", Application.ProductName);
                    xtwo.WriteElementString("DataVersion", AppValue.DataVersion);

                    xtwo.WriteElementString("Src", textSrc.Text);
                    xtwo.WriteElementString("Regex1", textRegex1.Text);
                    xtwo.WriteElementString("Regex2", textRegex2.Text);

                    xtwo.WriteEndElement();

                    xtwo.Close();
                    fsi.Close();
                }

                // Reached only after a complete write; the saved file becomes the target of later
                // plain Save commands.
                _currentFileName = fileName;
                menuFileClose.Enabled = true;

                // Snapshots the texts just written, so fileClose sees no unsaved edits until the
                // user types again.
                _originalSrc = textSrc.Text;
                _originalRegex1 = textRegex1.Text;
                _originalRegex2 = textRegex2.Text;

                this.Text = APP_TITLE + "  " + System.IO.Path.GetFileName(_currentFileName);

                Cursor.Current = Cursors.Default;
            }
        }

        #endregion

        #region fileClose

        /// <summary>
        /// 閉じる前にデータを消去することにより、リセットします。
        /// </summary>
        private bool fileClose()
        {
            // Any one of the three texts differing from its snapshot counts as an unsaved edit;
            // the match list is not compared.
            bool isUnchanged = true;
            
            if (_originalSrc != textSrc.Text)
            {
                isUnchanged = false;
            }
            
            if (_originalRegex1 != textRegex1.Text)
            {
                isUnchanged = false;
            }
            
            if (_originalRegex2 != textRegex2.Text)
            {
                isUnchanged = false;
            }
            
            if (!isUnchanged)
            {
                string message = "Do you permit canceling the edited contents?    ";
                
                // Cancel is the default button, so pressing Enter on the prompt keeps the edits.
                if (MessageBox.Show(
                      message
                    , "Confirmation"
                    , MessageBoxButtons.OKCancel
                    , MessageBoxIcon.Asterisk
                    , MessageBoxDefaultButton.Button2
                    )
                    == DialogResult.Cancel
                    )
                {
                    // Nothing is cleared on refusal, and callers treat false as "stop".
                    return false;
                }
            }

            // Clears the input, both patterns and the match list; the handler ignores its
            // arguments, so nulls are fine.
            menuToolClearAll_Click(null, null);
            
            _currentFileName = "";
            menuFileClose.Enabled = false;
            
            // Snapshots are set to the now-empty boxes, so an immediate second call finds nothing
            // changed; Exit relies on this when the Close it triggers runs FormClosing, which
            // calls fileClose again without prompting twice.
            _originalSrc = "";
            _originalRegex1 = "";
            _originalRegex2 = "";
            
            this.Text = APP_TITLE;
            
            return true;
        }

        #endregion

        #region Event Handler

        #region FormMain_Load

        private void FormMain_Load(object sender, EventArgs e)
        {
            // Leaves the context menu holding nothing but the clones added below.
            _cmRegex.Items.Clear();

            // The foreach cast requires every direct item of menuToolEntry to be an
            // AwClonableToolStripMenuItem; a separator added there would throw
            // InvalidCastException during Load.
            foreach (AwClonableToolStripMenuItem item in menuToolEntry.DropDownItems)
            {
                _cmRegex.Items.Add((ToolStripItem)item.Clone());
            }

            // All clones start disabled, because neither pattern box has focus yet.
            foreach (AwClonableToolStripMenuItem item in _cmRegex.Items)
            {
                item.Enabled = false;
            }

            // Both boxes reference the one menu instance, so enabling it from either box enables
            // it for both.
            textRegex1.ContextMenuStrip = _cmRegex;
            textRegex2.ContextMenuStrip = _cmRegex;
            // Mono's TextBox has a menu of its own that hides ContextMenuStrip until it is removed.
            textRegex1.ContextMenu = null;
            textRegex2.ContextMenu = null;

            #region フォームの位置・サイズ

            // Applies the stored window size and location before _permitSave is set, so the Resize
            // events raised here are not saved.
            AwFormSetting formSetting = new AwFormSetting();

            formSetting.RestoreSize(this);
            formSetting.RestoreLocation(this);

            //サイズ変更を通知するイベントよりも、設定を読み込むイベントが後であるので、
            //変更前のサイズを取得してしまうので、これを回避する方法で書いています。
            _permitSave = true;

            #endregion //フォームの位置・サイズ

            #region Splitter

            // The section name is the form Name and the key is SplitterDistance, matching what
            // FormMain_FormClosing writes.
            AwIni ini = new AwIni();

            try
            {
                // With no stored value the empty default makes Int32.Parse throw; that and any
                // failure when assigning are swallowed, leaving the designer distance of 224.
                this.splitContainer1.SplitterDistance = Int32.Parse(
                      ini.GetValue(this.Name, "SplitterDistance", "")
                    );
            }
            catch
            {
            }

            #endregion //Splitter
        }

        #endregion //FormMain_Load

        #region FormMain_FormClosing

        private void FormMain_FormClosing(object sender, FormClosingEventArgs e)
        {
            // A refusal at the unsaved-edits prompt cancels closing, but execution continues, so
            // window and splitter settings are still written below.
            if (!fileClose())
            {
                e.Cancel = true;
            }

            // Settings are written on every close attempt, whether or not it was cancelled above.
            AwFormSetting formSetting = new AwFormSetting();

            formSetting.SaveSize(this);
            formSetting.SaveLocation(this);

            AwIni ini = new AwIni();
            ini.WriteValue(
                  this.Name
                , "SplitterDistance"
                , splitContainer1.SplitterDistance.ToString()
                );
        }

        #endregion //FormMain_FormClosing

        #region FormMain_Resize

        private void FormMain_Resize(object sender, EventArgs e)
        {
            // Limits are applied only in the normal state, so minimized and maximized sizes are
            // left alone; a window dragged to 300 pixels wide snaps back to 400.
            if (WindowState == FormWindowState.Normal)
            {
                if (this.Width < 400)
                {
                    this.Width = 400;
                }

                if (this.Height < 400)
                {
                    this.Height = 400;
                }

                // Keeps the lower panel (patterns and output) at no less than its 150-pixel
                // minimum.
                if (splitContainer1.Panel2.Height < splitContainer1.Panel2MinSize)
                {
                    splitContainer1.Panel2.Height = splitContainer1.Panel2MinSize;
                }
            }

            // Saves on every resize once loading has finished, in any window state.
            if (_permitSave)
            {
                AwFormSetting formSetting = new AwFormSetting();

                formSetting.SaveSize(this);
                formSetting.SaveLocation(this);
            }
        }

        #endregion //FormMain_Resize

        #region menuFileOpen_Click

        /// <summary>
        /// [ファイル] [開く] を選択したときに行う処理が記述されています。
        /// </summary>
        private void menuFileOpen_Click(object sender, EventArgs e)
        {
            bool err = false;
            bool flagProductName = false;
            bool flagDataVer = false;
            string value;

            // Filter lists XML files first, with an All files fallback.
            string fileName = AwFileDialog.GetOpenFileName(
                  "Open"
                , ""
                , "XML files (*.xml)|*.xml|All files (*.*)|*.*"
                );

            // Repaints the form where the dialog was before a possibly slow load.
            this.Update();

            // An empty name from the dialog leaves everything as it was.
            if (fileName != "")
            {
                // As with Close, unsaved edits are dropped only after the user permits it.
                if (!fileClose())
                {
                    return;
                }

                Cursor.Current = Cursors.WaitCursor;

                // Boxes are emptied first, so an element missing from the file leaves its box
                // empty instead of keeping old text.
                textSrc.Clear();
                textRegex1.Clear();
                textRegex2.Clear();
                listMatch.Items.Clear();

                // Starts as null so the catch block can tell whether the stream was ever opened.
                System.IO.FileStream fsi = null;
                XmlTextReader xtri;

                try
                {
                    fsi = new System.IO.FileStream(
                          fileName
                        , System.IO.FileMode.Open
                        , System.IO.FileAccess.Read
                        );

                    xtri = new XmlTextReader(fsi);
                    // A file that contains a DOCTYPE throws here, and the catch below marks it as
                    // invalid.
                    xtri.DtdProcessing = DtdProcessing.Prohibit;
                    // With no resolver, the reader does not fetch any external resource named in
                    // the file.
                    xtri.XmlResolver = null;

                    while (xtri.Read())
                    {
                        // Dispatches on node name; other nodes and names fall through, and a
                        // repeated element overwrites the box filled by the earlier one.
                        switch (xtri.Name)
                        {
                            case "ProductName":
                                // ReadString returns the element's text content; a product name
                                // other than this application's marks the file as wrong.
                                value = xtri.ReadString();
                                if (value == Application.ProductName)
                                {
                                    flagProductName = true;
                                }
                                else
                                {
                                    err = true;
                                }
                                break;
                            case "DataVersion":
                                // Files written under another data version are rejected the same
                                // way.
                                value = xtri.ReadString();
                                if (value == AppValue.DataVersion)
                                {
                                    flagDataVer = true;
                                }
                                else
                                {
                                    err = true;
                                }
                                break;
                            case "Src":
                                // Content boxes are filled in document order even if the header
                                // checks fail later, so rejected files can still leave text
                                // behind.
                                textSrc.Text = xtri.ReadString();
                                break;
                            case "Regex1":
                                textRegex1.Text = xtri.ReadString();
                                break;
                            case "Regex2":
                                textRegex2.Text = xtri.ReadString();
                                break;
                        }
                    }

                    xtri.Close();
                    fsi.Close();
                }
                catch
                {
                    // Any exception while opening or reading marks the file as invalid; text
                    // loaded before the failure stays in the boxes.
                    err = true;
                    // A reader that throws partway leaves the file open until it is closed here.
                    if (fsi != null)
                    {
                        fsi.Close();
                    }
                }

                // Accepted only if nothing failed and both header elements were present and
                // matched; a file with no ProductName element fails even without an error.
                if ((!err) && (flagProductName) && (flagDataVer))
                {
                   _currentFileName = fileName;
                }
                else
                {
                    string message = "Type of data is not right.    ";
                    MessageBox.Show(
                          message
                        , "Confirmation"
                        , MessageBoxButtons.OK
                        , MessageBoxIcon.Asterisk
                        );
                    // A rejected file is not adopted, so a later Save asks for a new name rather
                    // than writing over it.
                    _currentFileName = "";
                }

                // The snapshot is taken in both cases, so whatever was loaded counts as unchanged.
                _originalSrc = textSrc.Text;
                _originalRegex1 = textRegex1.Text;
                _originalRegex2 = textRegex2.Text;

                // On rejection the file name is empty, leaving only the title and two trailing
                // spaces.
                this.Text = APP_TITLE + "  " + System.IO.Path.GetFileName(_currentFileName);
                // Close is enabled after every open attempt that passed the unsaved-edits prompt,
                // including rejected ones.
                menuFileClose.Enabled = true;

                Cursor.Current = Cursors.Default;
            }
        }

        #endregion

        #region menuFileSave_Click

        /// <summary>
        /// [ファイル] [保存] を選択したときに行う処理が記述されています。
        /// </summary>
        private void menuFileSave_Click(object sender, EventArgs e)
        {
            if (_currentFileName != "")
            {
                // Writes straight to the file name recorded by the last successful save or
                // accepted open.
                save(_currentFileName);
            }
            else
            {
                // Nothing recorded yet, so the user is asked for a name; the null arguments are
                // not used.
                menuFileSaveAs_Click(null, null);
            }
        }

        #endregion

        #region menuFileSaveAs_Click

        /// <summary>
        /// [ファイル] [名前を付けて保存] を選択したときに行う処理が記述されています。
        /// </summary>
        private void menuFileSaveAs_Click(object sender, EventArgs e)
        {
            string fileName = AwFileDialog.GetSaveFileName(
                  "Save"
                , ""
                , ""
                , "XML files (*.xml)|*.xml|All files (*.*)|*.*"
                );

            // Repaints before writing; if the dialog returned an empty name, save does nothing.
            this.Update();

            save(fileName);
        }

        #endregion

        #region menuFileClose_Click

        /// <summary>
        /// [ファイル] [閉じる] を選択したときに行う処理が記述されています。
        /// </summary>
        private void menuFileClose_Click(object sender, EventArgs e)
        {
            // The result is ignored here; a refusal just leaves everything as it is.
            fileClose();
        }

        #endregion

        #region menuFileExit_Click

        /// <summary>
        /// [ファイル] [終了] を選択したときに行う処理が記述されています。
        /// </summary>
        private void menuFileExit_Click(object sender, EventArgs e)
        {
            // Close raises FormClosing, which calls fileClose again; that second call finds
            // nothing changed and does not prompt.
            if (fileClose())
            {
                Close();
            }
        }

        #endregion

        #region menuToolClearIn_Click

        /// <summary>
        /// [ツール] [入力区画消去] を選択したときに行う処理が記述されています。
        /// </summary>
        private void menuToolClearIn_Click(object sender, EventArgs e)
        {
            // Snapshots are not touched, so clearing a box that held saved text counts as an
            // unsaved edit.
            textSrc.Clear();
        }

        #endregion

        #region menuToolClearRegex_Click

        /// <summary>
        /// [ツール] [正規表現消去] を選択したときに行う処理が記述されています。
        /// </summary>
        private void menuToolClearRegex_Click(object sender, EventArgs e)
        {
            // Clears both patterns but leaves the match list from the last run.
            textRegex1.Clear();
            textRegex2.Clear();
        }

        #endregion

        #region menuToolClearOut_Click

        /// <summary>
        /// [ツール] [出力区画消去] を選択したときに行う処理が記述されています。
        /// </summary>
        private void menuToolClearOut_Click(object sender, EventArgs e)
        {
            listMatch.Items.Clear();
        }

        #endregion

        #region menuToolClearAll_Click

        /// <summary>
        /// [ツール] [全消去] を選択したときに行う処理が記述されています。
        /// </summary>
        private void menuToolClearAll_Click(object sender, EventArgs e)
        {
            // Same clearing that fileClose uses; this handler alone does not reset the snapshots
            // or the file name.
            textSrc.Clear();
            textRegex1.Clear();
            textRegex2.Clear();
            listMatch.Items.Clear();
        }

        #endregion

        #region 正規表現入力支援

        #region menuToolEntryAny_Click

        /// <summary>
        /// [ツール] [正規表現入力支援] [任意の文字列] を選択したときに行う処理が記述されています。
        /// </summary>
        private void menuToolEntryAny_Click(object sender, EventArgs e)
        {
            // Asks for literal text in a separate dialog; nothing is inserted if it is cancelled.
            FormDlgEntryAny fdlg = new FormDlgEntryAny();

            if (fdlg.ShowDialog() == DialogResult.OK)
            {
                string text = fdlg.EntryText;
                // The entered text goes through AwRegex.ConvertToEscapedRegexText, and only its
                // result reaches the pattern box.
                text = AwRegex.ConvertToEscapedRegexText(text);
                insertText(text);
            }
        }

        #endregion

        #region menuToolEntryCharSet01_Click

        /// <summary>
        /// [ツール] [正規表現入力支援] [文字セット] [．] を選択したときに行う処理が記述されています。
        /// </summary>
        private void menuToolEntryCharSet01_Click(object sender, EventArgs e)
        {
            // Inserts a single dot; without RegexOptions.Singleline it matches any character
            // except a line feed.
            insertText(@".");
        }

        #endregion

        #region menuToolEntryCharSet02_Click

        /// <summary>
        /// [ツール] [正規表現入力支援] [文字セット] [？] を選択したときに行う処理が記述されています。
        /// </summary>
        private void menuToolEntryCharSet02_Click(object sender, EventArgs e)
        {
            // Same snippet as the Repeat "?" entry; it acts on whatever precedes it in the
            // pattern.
            insertText(@"?");
        }

        #endregion

        #region menuToolEntryCharSet03_Click

        /// <summary>
        /// [ツール] [正規表現入力支援] [文字セット] [\w] を選択したときに行う処理が記述されています。
        /// </summary>
        private void menuToolEntryCharSet03_Click(object sender, EventArgs e)
        {
            // Verbatim string, so the two characters backslash and w are inserted and the regex
            // engine reads them as the word-character class.
            insertText(@"\w");
        }

        #endregion

        #region menuToolEntryCharSet04_Click

        /// <summary>
        /// [ツール] [正規表現入力支援] [文字セット] [\W] を選択したときに行う処理が記述されています。
        /// </summary>
        private void menuToolEntryCharSet04_Click(object sender, EventArgs e)
        {
            insertText(@"\W");
        }

        #endregion

        #region menuToolEntryCharSet05_Click

        /// <summary>
        /// [ツール] [正規表現入力支援] [文字セット] [\d] を選択したときに行う処理が記述されています。
        /// </summary>
        private void menuToolEntryCharSet05_Click(object sender, EventArgs e)
        {
            insertText(@"\d");
        }

        #endregion

        #region menuToolEntryCharSet06_Click

        /// <summary>
        /// [ツール] [正規表現入力支援] [文字セット] [\D] を選択したときに行う処理が記述されています。
        /// </summary>
        private void menuToolEntryCharSet06_Click(object sender, EventArgs e)
        {
            insertText(@"\D");
        }

        #endregion

        #region menuToolEntryCharSet07_Click

        /// <summary>
        /// [ツール] [正規表現入力支援] [文字セット] [\s] を選択したときに行う処理が記述されています。
        /// </summary>
        private void menuToolEntryCharSet07_Click(object sender, EventArgs e)
        {
            // In .NET, \s matches whitespace including spaces, tabs, CR and LF, so it can match
            // across line breaks in the input.
            insertText(@"\s");
        }

        #endregion

        #region menuToolEntryCharSet08_Click

        /// <summary>
        /// [ツール] [正規表現入力支援] [文字セット] [\S] を選択したときに行う処理が記述されています。
        /// </summary>
        private void menuToolEntryCharSet08_Click(object sender, EventArgs e)
        {
            insertText(@"\S");
        }

        #endregion

        #region menuToolEntryCharSet09_Click

        /// <summary>
        /// [ツール] [正規表現入力支援] [文字セット] [^ABC] を選択したときに行う処理が記述されています。
        /// </summary>
        private void menuToolEntryCharSet09_Click(object sender, EventArgs e)
        {
            // ^ anchors to the start of the whole input, since no Multiline option is set when the
            // pattern runs; the letters ABC are inserted as shown in the menu text.
            insertText(@"^ABC");
        }

        #endregion

        #region menuToolEntryCharSet10_Click

        /// <summary>
        /// [ツール] [正規表現入力支援] [文字セット] [XYZ$] を選択したときに行う処理が記述されています。
        /// </summary>
        private void menuToolEntryCharSet10_Click(object sender, EventArgs e)
        {
            // Plain string without @ because it has no backslashes; $ matches at the end of the
            // input or just before a final line feed.
            insertText("XYZ$");
        }

        #endregion

        #region menuToolEntryCharSet11_Click

        /// <summary>
        /// [ツール] [正規表現入力支援] [文字セット] [[ABC]] を選択したときに行う処理が記述されています。
        /// </summary>
        private void menuToolEntryCharSet11_Click(object sender, EventArgs e)
        {
            insertText(@"[ABC]");
        }

        #endregion

        #region menuToolEntryCharSet12_Click

        /// <summary>
        /// [ツール] [正規表現入力支援] [文字セット] [[A-Z]] を選択したときに行う処理が記述されています。
        /// </summary>
        private void menuToolEntryCharSet12_Click(object sender, EventArgs e)
        {
            insertText(@"[A-Z]");
        }

        #endregion

        #region menuToolEntryCharSet13_Click

        /// <summary>
        /// [ツール] [正規表現入力支援] [文字セット] [[0-9A-Za-z]] を選択したときに行う処理が記述されています。
        /// </summary>
        private void menuToolEntryCharSet13_Click(object sender, EventArgs e)
        {
            insertText(@"[0-9A-Za-z]");
        }

        #endregion

        #region menuToolEntryCharSet14_Click

        /// <summary>
        /// [ツール] [正規表現入力支援] [文字セット] [[\x20-\x7e]] を選択したときに行う処理が記述されています。
        /// </summary>
        private void menuToolEntryCharSet14_Click(object sender, EventArgs e)
        {
            // Range from space (0x20) to tilde (0x7e), written with \x hex escapes; a tab or line
            // break falls outside it.
            insertText(@"[\x20-\x7e]");
        }

        #endregion

        #region menuToolEntryCharSet15_Click

        /// <summary>
        /// [ツール] [正規表現入力支援] [文字セット] [[^ABC]] を選択したときに行う処理が記述されています。
        /// </summary>
        private void menuToolEntryCharSet15_Click(object sender, EventArgs e)
        {
            // The leading ^ inside brackets negates the set, so line breaks in the input also
            // match.
            insertText(@"[^ABC]");
        }

        #endregion

        #region menuToolEntryCharSet16_Click

        /// <summary>
        /// [ツール] [正規表現入力支援] [文字セット] [[^A-Z]] を選択したときに行う処理が記述されています。
        /// </summary>
        private void menuToolEntryCharSet16_Click(object sender, EventArgs e)
        {
            insertText(@"[^A-Z]");
        }

        #endregion

        #region menuToolEntryCharSet17_Click

        /// <summary>
        /// [ツール] [正規表現入力支援] [文字セット] [\t] を選択したときに行う処理が記述されています。
        /// </summary>
        private void menuToolEntryCharSet17_Click(object sender, EventArgs e)
        {
            // Inserts backslash and t as two characters, not a tab; the regex engine turns the
            // escape into a tab when the pattern runs.
            insertText(@"\t");
        }

        #endregion

        #region menuToolEntryCharSet18_Click

        /// <summary>
        /// [ツール] [正規表現入力支援] [文字セット] [\r] を選択したときに行う処理が記述されています。
        /// </summary>
        private void menuToolEntryCharSet18_Click(object sender, EventArgs e)
        {
            // Input typed into the multi-line box usually has CR LF line ends, so \r\n matches a
            // line break there.
            insertText(@"\r");
        }

        #endregion

        #region menuToolEntryCharSet19_Click

        /// <summary>
        /// [ツール] [正規表現入力支援] [文字セット] [\n] を選択したときに行う処理が記述されています。
        /// </summary>
        private void menuToolEntryCharSet19_Click(object sender, EventArgs e)
        {
            insertText(@"\n");
        }

        #endregion

        #region menuToolEntryRepeat01_Click

        /// <summary>
        /// [ツール] [正規表現入力支援] [繰り返し] [＊] を選択したときに行う処理が記述されています。
        /// </summary>
        private void menuToolEntryRepeat01_Click(object sender, EventArgs e)
        {
            // Quantifiers apply to the preceding item; inserted at the start of an empty pattern
            // they make Regex throw, and the run shows an empty list.
            insertText(@"*");
        }

        #endregion

        #region menuToolEntryRepeat02_Click

        /// <summary>
        /// [ツール] [正規表現入力支援] [繰り返し] [＋] を選択したときに行う処理が記述されています。
        /// </summary>
        private void menuToolEntryRepeat02_Click(object sender, EventArgs e)
        {
            insertText(@"+");
        }

        #endregion

        #region menuToolEntryRepeat03_Click

        /// <summary>
        /// [ツール] [正規表現入力支援] [繰り返し] [？] を選択したときに行う処理が記述されています。
        /// </summary>
        private void menuToolEntryRepeat03_Click(object sender, EventArgs e)
        {
            insertText(@"?");
        }

        #endregion

        #region menuToolEntryRepeat04_Click

        /// <summary>
        /// [ツール] [正規表現入力支援] [繰り返し] [｛ｎ｝] を選択したときに行う処理が記述されています。
        /// </summary>
        private void menuToolEntryRepeat04_Click(object sender, EventArgs e)
        {
            // The letter n is inserted as written; until it is replaced by digits, .NET treats the
            // braces as literal text, so "a{n}" matches the characters a{n} instead of repeating
            // a.
            insertText(@"{n}");
        }

        #endregion

        #region menuToolEntryRepeat05_Click

        /// <summary>
        /// [ツール] [正規表現入力支援] [繰り返し] [｛ｎ，｝] を選択したときに行う処理が記述されています。
        /// </summary>
        private void menuToolEntryRepeat05_Click(object sender, EventArgs e)
        {
            insertText(@"{n,}");
        }

        #endregion

        #region menuToolEntryRepeat06_Click

        /// <summary>
        /// [ツール] [正規表現入力支援] [繰り返し] [｛ｎ，ｍ｝] を選択したときに行う処理が記述されています。
        /// </summary>
        private void menuToolEntryRepeat06_Click(object sender, EventArgs e)
        {
            // Both n and m must be replaced by numbers with n not above m before this acts as a
            // counted repeat.
            insertText(@"{n,m}");
        }

        #endregion

        #region menuToolEntryRepeat07_Click

        /// <summary>
        /// [ツール] [正規表現入力支援] [繰り返し] [＊？] を選択したときに行う処理が記述されています。
        /// </summary>
        private void menuToolEntryRepeat07_Click(object sender, EventArgs e)
        {
            // Lazy form: against "<a><b>", "<.*?>" finds "<a>" and "<b>" separately, while "<.*>"
            // finds the one match "<a><b>".
            insertText(@"*?");
        }

        #endregion

        #region menuToolEntryRepeat08_Click

        /// <summary>
        /// [ツール] [正規表現入力支援] [繰り返し] [＋？] を選択したときに行う処理が記述されています。
        /// </summary>
        private void menuToolEntryRepeat08_Click(object sender, EventArgs e)
        {
            insertText(@"+?");
        }

        #endregion

        #region menuToolEntryRepeat09_Click

        /// <summary>
        /// [ツール] [正規表現入力支援] [繰り返し] [？？] を選択したときに行う処理が記述されています。
        /// </summary>
        private void menuToolEntryRepeat09_Click(object sender, EventArgs e)
        {
            insertText(@"??");
        }

        #endregion

        #region menuToolEntryRepeat10_Click

        /// <summary>
        /// [ツール] [正規表現入力支援] [繰り返し] [｛ｎ，｝？] を選択したときに行う処理が記述されています。
        /// </summary>
        private void menuToolEntryRepeat10_Click(object sender, EventArgs e)
        {
            insertText(@"{n,}?");
        }

        #endregion

        #region menuToolEntryRepeat11_Click

        /// <summary>
        /// [ツール] [正規表現入力支援] [繰り返し] [｛ｎ，ｍ｝？] を選択したときに行う処理が記述されています。
        /// </summary>
        private void menuToolEntryRepeat11_Click(object sender, EventArgs e)
        {
            insertText(@"{n,m}?");
        }

        #endregion

        #region menuToolEntryOther01_Click

        /// <summary>
        /// [ツール] [正規表現入力支援] [その他] [｜] を選択したときに行う処理が記述されています。
        /// </summary>
        private void menuToolEntryOther01_Click(object sender, EventArgs e)
        {
            // Alternation binds loosest, so "ab|cd" means "ab" or "cd", not "a(b|c)d".
            insertText(@"|");
        }

        #endregion

        #region menuToolEntryOther02_Click

        /// <summary>
        /// [ツール] [正規表現入力支援] [その他] [大文字と小文字を区別しない] を選択したときに行う処理が記述されています。
        /// </summary>
        private void menuToolEntryOther02_Click(object sender, EventArgs e)
        {
            // Inline option that turns on case-insensitive matching from that point of the
            // pattern, since the run creates the Regex without options.
            insertText(@"(?i)");
        }

        #endregion

        #endregion

        #region [ヘルプ] [Readme]

        /// <summary>
        /// [ヘルプ] [Readme] を選択したときに行う処理が記述されています。
        /// </summary>
        private void menuHelpReadme_Click(object sender, System.EventArgs e)
        {
            try
            {
                // Opens the readme next to the executable with whatever program the system
                // associates with the file; a missing file or failed launch shows the message
                // below.
                Process.Start(Application.StartupPath + "\\Readme_En.txt");
            }
            catch
            {
                string message = "Readme file is not found.    ";
                MessageBox.Show(
                      message
                    , "Confirmation"
                    , MessageBoxButtons.OK
                    , MessageBoxIcon.Asterisk
                    );
            }
        }

        #endregion

        #region [ヘルプ] [Website]

        /// <summary>
        /// [ヘルプ] [Website] を選択したときに行う処理が記述されています。
        /// </summary>
        private void menuHelpWebsite_Click(object sender, System.EventArgs e)
        {
            try
            {
                // Opens the website in the default browser; any launch failure is silently
                // ignored.
                Process.Start("http://www.telsano.com/en/");
            }
            catch
            {
            }
        }

        #endregion

        #region [ヘルプ] [バージョン情報]

        /// <summary>
        /// [ヘルプ] [バージョン情報] を選択したときに行う処理が記述されています。
        /// </summary>
        private void menuHelpAbout_Click(object sender, System.EventArgs e)
        {
            FormDlgAbout fdlg = new FormDlgAbout();
            // Modal, with this form as owner, so the main window is blocked until the dialog
            // closes.
            fdlg.ShowDialog(this);
        }

        #endregion

        #region textRegex1_Enter

        /// <summary>
        /// フォーカスを得たときの動作が記述されています。
        /// </summary>
        private void textRegex1_Enter(object sender, EventArgs e)
        {
            // Enables the menu-bar snippet menu and every item of the shared context menu while
            // this box has focus.
            menuToolEntry.Enabled = true;

            foreach (AwClonableToolStripMenuItem item in textRegex1.ContextMenuStrip.Items)
            {
                item.Enabled = true;
            }
        }

        #endregion

        #region textRegex1_Leave

        /// <summary>
        /// フォーカスを失ったときの動作が記述されています。
        /// </summary>
        private void textRegex1_Leave(object sender, EventArgs e)
        {
            // Leave of the old box fires before Enter of the new one, so moving from box 1 to box
            // 2 disables and then re-enables the same items.
            menuToolEntry.Enabled = false;

            foreach (AwClonableToolStripMenuItem item in textRegex1.ContextMenuStrip.Items)
            {
                item.Enabled = false;
            }
        }

        #endregion

        #region textRegex1_KeyDown

        /// <summary>
        /// キーが押されたときの動作が記述されています。
        /// </summary>
        private void textRegex1_KeyDown(object sender, KeyEventArgs e)
        {
            // Return runs pattern 1 just like its Execute button; the key is not suppressed.
            if (e.KeyCode == Keys.Return)
            {
                buttonRegex1_Click(null, null);
            }
        }

        #endregion

        #region textRegex2_Enter

        /// <summary>
        /// フォーカスを得たときの動作が記述されています。
        /// </summary>
        private void textRegex2_Enter(object sender, EventArgs e)
        {
            // Enables the same shared items as textRegex1_Enter, since both boxes use _cmRegex.
            menuToolEntry.Enabled = true;

            foreach (AwClonableToolStripMenuItem item in textRegex2.ContextMenuStrip.Items)
            {
                item.Enabled = true;
            }
        }

        #endregion

        #region textRegex2_Leave

        /// <summary>
        /// フォーカスを失ったときの動作が記述されています。
        /// </summary>
        private void textRegex2_Leave(object sender, EventArgs e)
        {
            // Disables the snippet menus, so neither they nor insertText's focus check can act
            // while no pattern box is focused.
            menuToolEntry.Enabled = false;

            foreach (AwClonableToolStripMenuItem item in textRegex2.ContextMenuStrip.Items)
            {
                item.Enabled = false;
            }
        }

        #endregion

        #region textRegex2_KeyDown

        /// <summary>
        /// キーが押されたときの動作が記述されています。
        /// </summary>
        private void textRegex2_KeyDown(object sender, KeyEventArgs e)
        {
            // Return runs pattern 2; the null arguments are not used by the handler.
            if (e.KeyCode == Keys.Return)
            {
                buttonRegex2_Click(null, null);
            }
        }

        #endregion

        #region buttonRegex1_Click

        /// <summary>
        /// [実行] を選択したときに行う処理が記述されています。
        /// </summary>
        private void buttonRegex1_Click(object sender, EventArgs e)
        {
            string strPattern;

            try
            {
                strPattern = textRegex1.Text;
                // No RegexOptions are passed, so case-insensitivity or other modes must come from
                // inline options such as (?i) in the pattern; an invalid pattern throws here.
                Regex rgx = new Regex(strPattern);

                // Matches are taken against the whole input at once, so a match can span lines.
                MatchCollection mc = rgx.Matches(textSrc.Text);
                // Clearing after the pattern is built means a valid run always replaces the
                // previous results, including those from pattern 2.
                listMatch.Items.Clear();

                for (int i = 0; i < mc.Count; i++)
                {
                    // Zero-length matches appear as empty entries: "a*" against "ba" gives three
                    // entries, "", "a" and "".
                    listMatch.Items.Add(mc[i].Value);
                }
            }
            catch
            {
                // An invalid pattern or a failure while matching leaves the list empty, which
                // looks the same as a run with no matches.
                listMatch.Items.Clear();
            }
        }

        #endregion

        #region buttonRegex2_Click

        /// <summary>
        /// [実行] を選択したときに行う処理が記述されています。
        /// </summary>
        private void buttonRegex2_Click(object sender, EventArgs e)
        {
            string strPattern;

            try
            {
                strPattern = textRegex2.Text;
                // Same steps as buttonRegex1_Click but with pattern 2; both write into the one
                // listMatch.
                Regex rgx = new Regex(strPattern);

                MatchCollection mc = rgx.Matches(textSrc.Text);
                listMatch.Items.Clear();

                for (int i = 0; i < mc.Count; i++)
                {
                    listMatch.Items.Add(mc[i].Value);
                }
            }
            catch
            {
                // Clears the output for any failure, so the results of pattern 1 are removed too.
                listMatch.Items.Clear();
            }
        }

        #endregion

        #endregion
	}
}
