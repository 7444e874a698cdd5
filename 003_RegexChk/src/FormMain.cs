/*
 * Runs a regular expression typed into one of two expression boxes against a multiline input text
 * and lists the value of every match. The input text and both expressions can be saved to and
 * reopened from a small XML file. Snapshots of the three texts, taken at save, open and close, are
 * compared with the current text to decide whether to ask before discarding edits.
 * Fragment-inserting menu items act on whichever expression box has focus; they are cloned into a
 * context menu shared by both boxes and enabled only while one of them has focus. Window size,
 * location and splitter position are restored on load and written back through AwFormSetting and
 * AwIni on resize, splitter move and close.
 */
using System;
using System.Drawing;
using System.ComponentModel;
using System.Windows.Forms;
using System.Xml;
using System.Text;
using System.Text.RegularExpressions;
using System.IO;
using Telsano.Utility;
using Telsano.IO;
using Telsano.Setting;

namespace RegexChk
{
	/// <summary>
	/// Main window; every handler below is wired to its control in InitializeComponent.
	/// </summary>
	public class FormMain : System.Windows.Forms.Form
	{

		private const string APP_TITLE = "Regular Expression Checker";

		/// <summary>
		/// Required designer variable.
		/// </summary>
		private System.ComponentModel.Container components = null;

		/// <summary>
		/// A single context menu is assigned to both expression boxes, so enabling or disabling its
		/// items from either box affects the same items.
		/// </summary>
		private ContextMenu _cmRegex = new ContextMenu();
		/// <summary>
		/// Path of the file last opened or saved successfully; empty means none, and then Save
		/// falls through to Save As.
		/// </summary>
		private string _currentFileName = "";
		/// <summary>
		/// The text at the last save, open or close, compared by fileClose with the current text to
		/// detect unsaved edits.
		/// </summary>
		private string _originalSrc = "";
		private string _originalRegex1 = "";
		private string _originalRegex2 = "";
		/// <summary>
		/// Stays false until FormMain_Load has restored size and location, so Resize events raised
		/// before then do not write the designer size over the stored settings.
		/// </summary>
		private bool _permitSave = false;

		private TextBox textSrc;
		private MainMenu mainMenu1;
		private MenuItem menuToolEntryRepeatLine1;
		private MenuItem menuToolEntry;
		private MenuItem menuToolEntryRepeat;
		private MenuItem menuToolEntryCharSet;
		private MenuItem menuToolEntryOther;
		private MenuItem menuToolEntryAny;
		private MenuItem menuToolEntryCharSet09;
		private MenuItem menuToolEntryCharSet10;
		private MenuItem menuToolEntryCharSet11;
		private MenuItem menuToolEntryCharSet12;
		private MenuItem menuToolEntryCharSet13;
		private MenuItem menuToolEntryCharSet15;
		private MenuItem menuToolEntryCharSet16;
		private MenuItem menuToolEntryCharSetLine1;
		private MenuItem menuToolEntryCharSet01;
		private MenuItem menuToolEntryCharSet06;
		private MenuItem menuToolEntryCharSet04;
		private MenuItem menuToolEntryCharSet05;
		private MenuItem menuToolEntryCharSet03;
		private MenuItem menuToolEntryCharSet02;
		private MenuItem menuToolEntryCharSet08;
		private MenuItem menuToolEntryCharSet07;
		private MenuItem menuToolEntryCharSetLine2;
		private MenuItem menuToolEntryCharSet17;
		private MenuItem menuToolEntryCharSet18;
		private MenuItem menuToolEntryCharSet19;
		private MenuItem menuToolEntryRepeat01;
		private MenuItem menuToolEntryRepeat02;
		private MenuItem menuToolEntryRepeat03;
		private MenuItem menuToolEntryRepeat04;
		private MenuItem menuToolEntryRepeat05;
		private MenuItem menuToolEntryRepeat06;
		private MenuItem menuToolEntryRepeat07;
		private MenuItem menuToolEntryRepeat08;
		private MenuItem menuToolEntryRepeat09;
		private MenuItem menuToolEntryRepeat10;
		private MenuItem menuToolEntryRepeat11;
		private MenuItem menuToolEntryOther01;
		private MenuItem menuToolEntryOther02;
		private Label label1;
		private Label label2;
		private MenuItem menuHelp;
		private MenuItem menuHelpReadme;
		private MenuItem menuHelpAbout;
		private MenuItem menuTool;
		private MenuItem menuFile;
		private MenuItem menuFileExit;
		private MenuItem menuFileOpen;
		private MenuItem menuFileLine1;
		private MenuItem menuFileSave;
		private MenuItem menuToolLine1;
		private MenuItem menuToolClearAll;
		private MenuItem menuToolClearIn;
		private MenuItem menuToolClearOut;
		private MenuItem menuToolClearRegex;
		private MenuItem menuFileSaveAs;
		private MenuItem menuFileClose;
		private Panel panel1;
		private Panel panel2;
		private Splitter splitter1;
		private TextBox textRegex2;
		private Label label4;
		private Button buttonRegex1;
		private ListBox listMatch;
		private Button buttonRegex2;
		private Label label3;
		private Label label5;
		private TextBox textRegex1;
		private Panel panel3;
		private MenuItem menuHelpWebsite;
		private MenuItem menuToolEntryCharSet14;

		public FormMain()
		{
			//
			// Required for Windows Form Designer support
			//
			InitializeComponent();
		}

		/// <summary>
		/// Clean up any resources being used.
		/// </summary>
		protected override void Dispose( bool disposing )
		{
			if( disposing )
			{
				if(components != null)
				{
					components.Dispose();
				}
			}
			base.Dispose( disposing );
		}

		#region Windows Form Designer generated code
		/// <summary>
		/// Required method for Designer support - do not modify
		/// the contents of this method with the code editor.
		/// </summary>
		private void InitializeComponent()
		{
			System.Resources.ResourceManager resources = new System.Resources.ResourceManager(typeof(FormMain));
			this.textSrc = new System.Windows.Forms.TextBox();
			this.mainMenu1 = new System.Windows.Forms.MainMenu();
			this.menuFile = new System.Windows.Forms.MenuItem();
			this.menuFileOpen = new System.Windows.Forms.MenuItem();
			this.menuFileSave = new System.Windows.Forms.MenuItem();
			this.menuFileSaveAs = new System.Windows.Forms.MenuItem();
			this.menuFileClose = new System.Windows.Forms.MenuItem();
			this.menuFileLine1 = new System.Windows.Forms.MenuItem();
			this.menuFileExit = new System.Windows.Forms.MenuItem();
			this.menuTool = new System.Windows.Forms.MenuItem();
			this.menuToolClearIn = new System.Windows.Forms.MenuItem();
			this.menuToolClearRegex = new System.Windows.Forms.MenuItem();
			this.menuToolClearOut = new System.Windows.Forms.MenuItem();
			this.menuToolClearAll = new System.Windows.Forms.MenuItem();
			this.menuToolLine1 = new System.Windows.Forms.MenuItem();
			this.menuToolEntry = new System.Windows.Forms.MenuItem();
			this.menuToolEntryAny = new System.Windows.Forms.MenuItem();
			this.menuToolEntryCharSet = new System.Windows.Forms.MenuItem();
			this.menuToolEntryCharSet01 = new System.Windows.Forms.MenuItem();
			this.menuToolEntryCharSet02 = new System.Windows.Forms.MenuItem();
			this.menuToolEntryCharSet03 = new System.Windows.Forms.MenuItem();
			this.menuToolEntryCharSet04 = new System.Windows.Forms.MenuItem();
			this.menuToolEntryCharSet05 = new System.Windows.Forms.MenuItem();
			this.menuToolEntryCharSet06 = new System.Windows.Forms.MenuItem();
			this.menuToolEntryCharSet07 = new System.Windows.Forms.MenuItem();
			this.menuToolEntryCharSet08 = new System.Windows.Forms.MenuItem();
			this.menuToolEntryCharSetLine1 = new System.Windows.Forms.MenuItem();
			this.menuToolEntryCharSet09 = new System.Windows.Forms.MenuItem();
			this.menuToolEntryCharSet10 = new System.Windows.Forms.MenuItem();
			this.menuToolEntryCharSet11 = new System.Windows.Forms.MenuItem();
			this.menuToolEntryCharSet12 = new System.Windows.Forms.MenuItem();
			this.menuToolEntryCharSet13 = new System.Windows.Forms.MenuItem();
			this.menuToolEntryCharSet14 = new System.Windows.Forms.MenuItem();
			this.menuToolEntryCharSet15 = new System.Windows.Forms.MenuItem();
			this.menuToolEntryCharSet16 = new System.Windows.Forms.MenuItem();
			this.menuToolEntryCharSetLine2 = new System.Windows.Forms.MenuItem();
			this.menuToolEntryCharSet17 = new System.Windows.Forms.MenuItem();
			this.menuToolEntryCharSet18 = new System.Windows.Forms.MenuItem();
			this.menuToolEntryCharSet19 = new System.Windows.Forms.MenuItem();
			this.menuToolEntryRepeat = new System.Windows.Forms.MenuItem();
			this.menuToolEntryRepeat01 = new System.Windows.Forms.MenuItem();
			this.menuToolEntryRepeat02 = new System.Windows.Forms.MenuItem();
			this.menuToolEntryRepeat03 = new System.Windows.Forms.MenuItem();
			this.menuToolEntryRepeat04 = new System.Windows.Forms.MenuItem();
			this.menuToolEntryRepeat05 = new System.Windows.Forms.MenuItem();
			this.menuToolEntryRepeat06 = new System.Windows.Forms.MenuItem();
			this.menuToolEntryRepeatLine1 = new System.Windows.Forms.MenuItem();
			this.menuToolEntryRepeat07 = new System.Windows.Forms.MenuItem();
			this.menuToolEntryRepeat08 = new System.Windows.Forms.MenuItem();
			this.menuToolEntryRepeat09 = new System.Windows.Forms.MenuItem();
			this.menuToolEntryRepeat10 = new System.Windows.Forms.MenuItem();
			this.menuToolEntryRepeat11 = new System.Windows.Forms.MenuItem();
			this.menuToolEntryOther = new System.Windows.Forms.MenuItem();
			this.menuToolEntryOther01 = new System.Windows.Forms.MenuItem();
			this.menuToolEntryOther02 = new System.Windows.Forms.MenuItem();
			this.menuHelp = new System.Windows.Forms.MenuItem();
			this.menuHelpReadme = new System.Windows.Forms.MenuItem();
			this.menuHelpWebsite = new System.Windows.Forms.MenuItem();
			this.menuHelpAbout = new System.Windows.Forms.MenuItem();
			this.label1 = new System.Windows.Forms.Label();
			this.label2 = new System.Windows.Forms.Label();
			this.panel1 = new System.Windows.Forms.Panel();
			this.panel3 = new System.Windows.Forms.Panel();
			this.label3 = new System.Windows.Forms.Label();
			this.buttonRegex2 = new System.Windows.Forms.Button();
			this.label5 = new System.Windows.Forms.Label();
			this.textRegex1 = new System.Windows.Forms.TextBox();
			this.label4 = new System.Windows.Forms.Label();
			this.buttonRegex1 = new System.Windows.Forms.Button();
			this.listMatch = new System.Windows.Forms.ListBox();
			this.textRegex2 = new System.Windows.Forms.TextBox();
			this.splitter1 = new System.Windows.Forms.Splitter();
			this.panel2 = new System.Windows.Forms.Panel();
			this.panel1.SuspendLayout();
			this.panel3.SuspendLayout();
			this.panel2.SuspendLayout();
			this.SuspendLayout();
			// 
			// textSrc
			// 
			this.textSrc.AcceptsReturn = true;
			this.textSrc.AcceptsTab = true;
			this.textSrc.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) 
				| System.Windows.Forms.AnchorStyles.Left) 
				| System.Windows.Forms.AnchorStyles.Right)));
			this.textSrc.Location = new System.Drawing.Point(111, 5);
			this.textSrc.Multiline = true;
			this.textSrc.Name = "textSrc";
			this.textSrc.ScrollBars = System.Windows.Forms.ScrollBars.Both;
			this.textSrc.Size = new System.Drawing.Size(614, 211);
			this.textSrc.TabIndex = 1;
			this.textSrc.Text = "";
			this.textSrc.WordWrap = false;
			// 
			// mainMenu1
			// 
			this.mainMenu1.MenuItems.AddRange(new System.Windows.Forms.MenuItem[] {
																					  this.menuFile,
																					  this.menuTool,
																					  this.menuHelp});
			// 
			// menuFile
			// 
			this.menuFile.Index = 0;
			this.menuFile.MenuItems.AddRange(new System.Windows.Forms.MenuItem[] {
																					 this.menuFileOpen,
																					 this.menuFileSave,
																					 this.menuFileSaveAs,
																					 this.menuFileClose,
																					 this.menuFileLine1,
																					 this.menuFileExit});
			this.menuFile.Text = "&File";
			// 
			// menuFileOpen
			// 
			this.menuFileOpen.Index = 0;
			this.menuFileOpen.Text = "&Open";
			this.menuFileOpen.Click += new System.EventHandler(this.menuFileOpen_Click);
			// 
			// menuFileSave
			// 
			this.menuFileSave.Index = 1;
			this.menuFileSave.Text = "&Save";
			this.menuFileSave.Click += new System.EventHandler(this.menuFileSave_Click);
			// 
			// menuFileSaveAs
			// 
			this.menuFileSaveAs.Index = 2;
			this.menuFileSaveAs.Text = "Save &As";
			this.menuFileSaveAs.Click += new System.EventHandler(this.menuFileSaveAs_Click);
			// 
			// menuFileClose
			// 
			this.menuFileClose.Enabled = false;
			this.menuFileClose.Index = 3;
			this.menuFileClose.Text = "&Close";
			this.menuFileClose.Click += new System.EventHandler(this.menuFileClose_Click);
			// 
			// menuFileLine1
			// 
			this.menuFileLine1.Index = 4;
			this.menuFileLine1.Text = "-";
			// 
			// menuFileExit
			// 
			this.menuFileExit.Index = 5;
			this.menuFileExit.Text = "E&xit";
			this.menuFileExit.Click += new System.EventHandler(this.menuFileExit_Click);
			// 
			// menuTool
			// 
			this.menuTool.Index = 1;
			this.menuTool.MenuItems.AddRange(new System.Windows.Forms.MenuItem[] {
																					 this.menuToolClearIn,
																					 this.menuToolClearRegex,
																					 this.menuToolClearOut,
																					 this.menuToolClearAll,
																					 this.menuToolLine1,
																					 this.menuToolEntry});
			this.menuTool.Text = "&Tools";
			// 
			// menuToolClearIn
			// 
			this.menuToolClearIn.Index = 0;
			this.menuToolClearIn.Text = "Clear &Input Section";
			this.menuToolClearIn.Click += new System.EventHandler(this.menuToolClearIn_Click);
			// 
			// menuToolClearRegex
			// 
			this.menuToolClearRegex.Index = 1;
			this.menuToolClearRegex.Text = "Clear &Regular Expressions";
			this.menuToolClearRegex.Click += new System.EventHandler(this.menuToolClearRegex_Click);
			// 
			// menuToolClearOut
			// 
			this.menuToolClearOut.Index = 2;
			this.menuToolClearOut.Text = "Clear &Output Section";
			this.menuToolClearOut.Click += new System.EventHandler(this.menuToolClearOut_Click);
			// 
			// menuToolClearAll
			// 
			this.menuToolClearAll.Index = 3;
			this.menuToolClearAll.Text = "Clear &All";
			this.menuToolClearAll.Click += new System.EventHandler(this.menuToolClearAll_Click);
			// 
			// menuToolLine1
			// 
			this.menuToolLine1.Index = 4;
			this.menuToolLine1.Text = "-";
			// 
			// menuToolEntry
			// 
			this.menuToolEntry.Enabled = false;
			this.menuToolEntry.Index = 5;
			this.menuToolEntry.MenuItems.AddRange(new System.Windows.Forms.MenuItem[] {
																						   this.menuToolEntryAny,
																						   this.menuToolEntryCharSet,
																						   this.menuToolEntryRepeat,
																						   this.menuToolEntryOther});
			this.menuToolEntry.Text = "Input &Support of Regular Expression";
			// 
			// menuToolEntryAny
			// 
			this.menuToolEntryAny.Index = 0;
			this.menuToolEntryAny.Text = "&Any Characters";
			this.menuToolEntryAny.Click += new System.EventHandler(this.menuToolEntryAny_Click);
			// 
			// menuToolEntryCharSet
			// 
			this.menuToolEntryCharSet.Index = 1;
			this.menuToolEntryCharSet.MenuItems.AddRange(new System.Windows.Forms.MenuItem[] {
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
			this.menuToolEntryCharSet.Text = "&Character Set";
			// 
			// menuToolEntryCharSet01
			// 
			this.menuToolEntryCharSet01.Index = 0;
			this.menuToolEntryCharSet01.Text = ".  ---  One Character (Except LF)";
			this.menuToolEntryCharSet01.Click += new System.EventHandler(this.menuToolEntryCharSet01_Click);
			// 
			// menuToolEntryCharSet02
			// 
			this.menuToolEntryCharSet02.Index = 1;
			this.menuToolEntryCharSet02.Text = "?  ---  Zero or One Character";
			this.menuToolEntryCharSet02.Click += new System.EventHandler(this.menuToolEntryCharSet02_Click);
			// 
			// menuToolEntryCharSet03
			// 
			this.menuToolEntryCharSet03.Index = 2;
			this.menuToolEntryCharSet03.Text = "\\w  ---  Alphanumeric Character or Underscore";
			this.menuToolEntryCharSet03.Click += new System.EventHandler(this.menuToolEntryCharSet03_Click);
			// 
			// menuToolEntryCharSet04
			// 
			this.menuToolEntryCharSet04.Index = 3;
			this.menuToolEntryCharSet04.Text = "\\W  ---  Non Alphanumeric Character";
			this.menuToolEntryCharSet04.Click += new System.EventHandler(this.menuToolEntryCharSet04_Click);
			// 
			// menuToolEntryCharSet05
			// 
			this.menuToolEntryCharSet05.Index = 4;
			this.menuToolEntryCharSet05.Text = "\\d  ---  Digit Character";
			this.menuToolEntryCharSet05.Click += new System.EventHandler(this.menuToolEntryCharSet05_Click);
			// 
			// menuToolEntryCharSet06
			// 
			this.menuToolEntryCharSet06.Index = 5;
			this.menuToolEntryCharSet06.Text = "\\D  ---  Non Digit Character";
			this.menuToolEntryCharSet06.Click += new System.EventHandler(this.menuToolEntryCharSet06_Click);
			// 
			// menuToolEntryCharSet07
			// 
			this.menuToolEntryCharSet07.Index = 6;
			this.menuToolEntryCharSet07.Text = "\\s  ---  Space Character";
			this.menuToolEntryCharSet07.Click += new System.EventHandler(this.menuToolEntryCharSet07_Click);
			// 
			// menuToolEntryCharSet08
			// 
			this.menuToolEntryCharSet08.Index = 7;
			this.menuToolEntryCharSet08.Text = "\\S  ---  Non Space Character";
			this.menuToolEntryCharSet08.Click += new System.EventHandler(this.menuToolEntryCharSet08_Click);
			// 
			// menuToolEntryCharSetLine1
			// 
			this.menuToolEntryCharSetLine1.Index = 8;
			this.menuToolEntryCharSetLine1.Text = "-";
			// 
			// menuToolEntryCharSet09
			// 
			this.menuToolEntryCharSet09.Index = 9;
			this.menuToolEntryCharSet09.Text = "^ABC  ---  Beginning Is ABC";
			this.menuToolEntryCharSet09.Click += new System.EventHandler(this.menuToolEntryCharSet09_Click);
			// 
			// menuToolEntryCharSet10
			// 
			this.menuToolEntryCharSet10.Index = 10;
			this.menuToolEntryCharSet10.Text = "XYZ$  ---  End Is XYZ";
			this.menuToolEntryCharSet10.Click += new System.EventHandler(this.menuToolEntryCharSet10_Click);
			// 
			// menuToolEntryCharSet11
			// 
			this.menuToolEntryCharSet11.Index = 11;
			this.menuToolEntryCharSet11.Text = "[ABC]  ---  One of A, B, C";
			this.menuToolEntryCharSet11.Click += new System.EventHandler(this.menuToolEntryCharSet11_Click);
			// 
			// menuToolEntryCharSet12
			// 
			this.menuToolEntryCharSet12.Index = 12;
			this.menuToolEntryCharSet12.Text = "[A-Z]  ---  One of A-Z";
			this.menuToolEntryCharSet12.Click += new System.EventHandler(this.menuToolEntryCharSet12_Click);
			// 
			// menuToolEntryCharSet13
			// 
			this.menuToolEntryCharSet13.Index = 13;
			this.menuToolEntryCharSet13.Text = "[0-9A-Za-z]  ---  One of 0-9, A-Z, a-z";
			this.menuToolEntryCharSet13.Click += new System.EventHandler(this.menuToolEntryCharSet13_Click);
			// 
			// menuToolEntryCharSet14
			// 
			this.menuToolEntryCharSet14.Index = 14;
			this.menuToolEntryCharSet14.Text = "[\\x20-\\x7e]   ---  One of Character Code 0x20-0x7e";
			this.menuToolEntryCharSet14.Click += new System.EventHandler(this.menuToolEntryCharSet14_Click);
			// 
			// menuToolEntryCharSet15
			// 
			this.menuToolEntryCharSet15.Index = 15;
			this.menuToolEntryCharSet15.Text = "[^ABC]   ---  Except A, B, C";
			this.menuToolEntryCharSet15.Click += new System.EventHandler(this.menuToolEntryCharSet15_Click);
			// 
			// menuToolEntryCharSet16
			// 
			this.menuToolEntryCharSet16.Index = 16;
			this.menuToolEntryCharSet16.Text = "[^A-Z]   ---  Except A-Z";
			this.menuToolEntryCharSet16.Click += new System.EventHandler(this.menuToolEntryCharSet16_Click);
			// 
			// menuToolEntryCharSetLine2
			// 
			this.menuToolEntryCharSetLine2.Index = 17;
			this.menuToolEntryCharSetLine2.Text = "-";
			// 
			// menuToolEntryCharSet17
			// 
			this.menuToolEntryCharSet17.Index = 18;
			this.menuToolEntryCharSet17.Text = "\\t  ---  Tab";
			this.menuToolEntryCharSet17.Click += new System.EventHandler(this.menuToolEntryCharSet17_Click);
			// 
			// menuToolEntryCharSet18
			// 
			this.menuToolEntryCharSet18.Index = 19;
			this.menuToolEntryCharSet18.Text = "\\r  ---  CR";
			this.menuToolEntryCharSet18.Click += new System.EventHandler(this.menuToolEntryCharSet18_Click);
			// 
			// menuToolEntryCharSet19
			// 
			this.menuToolEntryCharSet19.Index = 20;
			this.menuToolEntryCharSet19.Text = "\\n  ---  LF";
			this.menuToolEntryCharSet19.Click += new System.EventHandler(this.menuToolEntryCharSet19_Click);
			// 
			// menuToolEntryRepeat
			// 
			this.menuToolEntryRepeat.Index = 2;
			this.menuToolEntryRepeat.MenuItems.AddRange(new System.Windows.Forms.MenuItem[] {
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
			this.menuToolEntryRepeat.Text = "&Repeat";
			// 
			// menuToolEntryRepeat01
			// 
			this.menuToolEntryRepeat01.Index = 0;
			this.menuToolEntryRepeat01.Text = "*  ---  More Than Zero Times";
			this.menuToolEntryRepeat01.Click += new System.EventHandler(this.menuToolEntryRepeat01_Click);
			// 
			// menuToolEntryRepeat02
			// 
			this.menuToolEntryRepeat02.Index = 1;
			this.menuToolEntryRepeat02.Text = "+  ---  More Than One Time";
			this.menuToolEntryRepeat02.Click += new System.EventHandler(this.menuToolEntryRepeat02_Click);
			// 
			// menuToolEntryRepeat03
			// 
			this.menuToolEntryRepeat03.Index = 2;
			this.menuToolEntryRepeat03.Text = "?  ---  Zero Times or One Time";
			this.menuToolEntryRepeat03.Click += new System.EventHandler(this.menuToolEntryRepeat03_Click);
			// 
			// menuToolEntryRepeat04
			// 
			this.menuToolEntryRepeat04.Index = 3;
			this.menuToolEntryRepeat04.Text = "{n}  ---  n Times";
			this.menuToolEntryRepeat04.Click += new System.EventHandler(this.menuToolEntryRepeat04_Click);
			// 
			// menuToolEntryRepeat05
			// 
			this.menuToolEntryRepeat05.Index = 4;
			this.menuToolEntryRepeat05.Text = "{n,}  ---  More Than n Times";
			this.menuToolEntryRepeat05.Click += new System.EventHandler(this.menuToolEntryRepeat05_Click);
			// 
			// menuToolEntryRepeat06
			// 
			this.menuToolEntryRepeat06.Index = 5;
			this.menuToolEntryRepeat06.Text = "{n,m}  ---  From n to m Times";
			this.menuToolEntryRepeat06.Click += new System.EventHandler(this.menuToolEntryRepeat06_Click);
			// 
			// menuToolEntryRepeatLine1
			// 
			this.menuToolEntryRepeatLine1.Index = 6;
			this.menuToolEntryRepeatLine1.Text = "-";
			// 
			// menuToolEntryRepeat07
			// 
			this.menuToolEntryRepeat07.Index = 7;
			this.menuToolEntryRepeat07.Text = "*?  ---  More Than Zero Times (Minimal)";
			this.menuToolEntryRepeat07.Click += new System.EventHandler(this.menuToolEntryRepeat07_Click);
			// 
			// menuToolEntryRepeat08
			// 
			this.menuToolEntryRepeat08.Index = 8;
			this.menuToolEntryRepeat08.Text = "+?  ---  More Than One Time (Minimal)";
			this.menuToolEntryRepeat08.Click += new System.EventHandler(this.menuToolEntryRepeat08_Click);
			// 
			// menuToolEntryRepeat09
			// 
			this.menuToolEntryRepeat09.Index = 9;
			this.menuToolEntryRepeat09.Text = "??  ---  Zero Times or One Time (Minimal)";
			this.menuToolEntryRepeat09.Click += new System.EventHandler(this.menuToolEntryRepeat09_Click);
			// 
			// menuToolEntryRepeat10
			// 
			this.menuToolEntryRepeat10.Index = 10;
			this.menuToolEntryRepeat10.Text = "{n,}?  ---  More Than n Times (Minimal)";
			this.menuToolEntryRepeat10.Click += new System.EventHandler(this.menuToolEntryRepeat10_Click);
			// 
			// menuToolEntryRepeat11
			// 
			this.menuToolEntryRepeat11.Index = 11;
			this.menuToolEntryRepeat11.Text = "{n,m}?  ---  From n to m Times (Minimal)";
			this.menuToolEntryRepeat11.Click += new System.EventHandler(this.menuToolEntryRepeat11_Click);
			// 
			// menuToolEntryOther
			// 
			this.menuToolEntryOther.Index = 3;
			this.menuToolEntryOther.MenuItems.AddRange(new System.Windows.Forms.MenuItem[] {
																								this.menuToolEntryOther01,
																								this.menuToolEntryOther02});
			this.menuToolEntryOther.Text = "&Others";
			// 
			// menuToolEntryOther01
			// 
			this.menuToolEntryOther01.Index = 0;
			this.menuToolEntryOther01.Text = "|  ---  OR";
			this.menuToolEntryOther01.Click += new System.EventHandler(this.menuToolEntryOther01_Click);
			// 
			// menuToolEntryOther02
			// 
			this.menuToolEntryOther02.Index = 1;
			this.menuToolEntryOther02.Text = "(?i)  ---  Do Not Distinguish Uppercase and Lowercase";
			this.menuToolEntryOther02.Click += new System.EventHandler(this.menuToolEntryOther02_Click);
			// 
			// menuHelp
			// 
			this.menuHelp.Index = 2;
			this.menuHelp.MenuItems.AddRange(new System.Windows.Forms.MenuItem[] {
																					 this.menuHelpReadme,
																					 this.menuHelpWebsite,
																					 this.menuHelpAbout});
			this.menuHelp.Text = "&Help";
			// 
			// menuHelpReadme
			// 
			this.menuHelpReadme.Index = 0;
			this.menuHelpReadme.Text = "&Readme";
			this.menuHelpReadme.Click += new System.EventHandler(this.menuHelpReadme_Click);
			// 
			// menuHelpWebsite
			// 
			this.menuHelpWebsite.Index = 1;
			this.menuHelpWebsite.Text = "Web&site";
			this.menuHelpWebsite.Click += new System.EventHandler(this.menuHelpWebsite_Click);
			// 
			// menuHelpAbout
			// 
			this.menuHelpAbout.Index = 2;
			this.menuHelpAbout.Text = "&About";
			this.menuHelpAbout.Click += new System.EventHandler(this.menuHelpAbout_Click);
			// 
			// label1
			// 
			this.label1.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
				| System.Windows.Forms.AnchorStyles.Right)));
			this.label1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D;
			this.label1.Name = "label1";
			this.label1.Size = new System.Drawing.Size(750, 2);
			this.label1.TabIndex = 0;
			// 
			// label2
			// 
			this.label2.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) 
				| System.Windows.Forms.AnchorStyles.Left)));
			this.label2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D;
			this.label2.Location = new System.Drawing.Point(5, 5);
			this.label2.Name = "label2";
			this.label2.Size = new System.Drawing.Size(100, 211);
			this.label2.TabIndex = 0;
			this.label2.Text = "Input";
			this.label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
			// 
			// panel1
			// 
			this.panel1.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) 
				| System.Windows.Forms.AnchorStyles.Left) 
				| System.Windows.Forms.AnchorStyles.Right)));
			this.panel1.Controls.AddRange(new System.Windows.Forms.Control[] {
																				 this.panel3,
																				 this.splitter1,
																				 this.panel2});
			this.panel1.Location = new System.Drawing.Point(5, 10);
			this.panel1.Name = "panel1";
			this.panel1.Size = new System.Drawing.Size(730, 498);
			this.panel1.TabIndex = 1;
			// 
			// panel3
			// 
			this.panel3.BackColor = System.Drawing.SystemColors.Control;
			this.panel3.Controls.AddRange(new System.Windows.Forms.Control[] {
																				 this.label3,
																				 this.buttonRegex2,
																				 this.label5,
																				 this.textRegex1,
																				 this.label4,
																				 this.buttonRegex1,
																				 this.listMatch,
																				 this.textRegex2});
			this.panel3.Dock = System.Windows.Forms.DockStyle.Fill;
			this.panel3.Location = new System.Drawing.Point(0, 223);
			this.panel3.Name = "panel3";
			this.panel3.Size = new System.Drawing.Size(730, 275);
			this.panel3.TabIndex = 2;
			// 
			// label3
			// 
			this.label3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D;
			this.label3.Location = new System.Drawing.Point(5, 5);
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
			this.buttonRegex2.Location = new System.Drawing.Point(655, 29);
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
			this.label5.Location = new System.Drawing.Point(5, 60);
			this.label5.Name = "label5";
			this.label5.Size = new System.Drawing.Size(100, 211);
			this.label5.TabIndex = 6;
			this.label5.Text = "Output";
			this.label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
			// 
			// textRegex1
			// 
			this.textRegex1.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
				| System.Windows.Forms.AnchorStyles.Right)));
			this.textRegex1.Location = new System.Drawing.Point(111, 4);
			this.textRegex1.Name = "textRegex1";
			this.textRegex1.Size = new System.Drawing.Size(537, 19);
			this.textRegex1.TabIndex = 1;
			this.textRegex1.Text = "";
			this.textRegex1.KeyDown += new System.Windows.Forms.KeyEventHandler(this.textRegex1_KeyDown);
			this.textRegex1.Leave += new System.EventHandler(this.textRegex1_Leave);
			this.textRegex1.Enter += new System.EventHandler(this.textRegex1_Enter);
			// 
			// label4
			// 
			this.label4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D;
			this.label4.Location = new System.Drawing.Point(5, 30);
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
			this.buttonRegex1.Location = new System.Drawing.Point(655, 4);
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
			this.listMatch.Location = new System.Drawing.Point(111, 60);
			this.listMatch.Name = "listMatch";
			this.listMatch.ScrollAlwaysVisible = true;
			this.listMatch.Size = new System.Drawing.Size(614, 211);
			this.listMatch.TabIndex = 7;
			// 
			// textRegex2
			// 
			this.textRegex2.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
				| System.Windows.Forms.AnchorStyles.Right)));
			this.textRegex2.Location = new System.Drawing.Point(111, 29);
			this.textRegex2.Name = "textRegex2";
			this.textRegex2.Size = new System.Drawing.Size(537, 19);
			this.textRegex2.TabIndex = 4;
			this.textRegex2.Text = "";
			this.textRegex2.KeyDown += new System.Windows.Forms.KeyEventHandler(this.textRegex2_KeyDown);
			this.textRegex2.Leave += new System.EventHandler(this.textRegex2_Leave);
			this.textRegex2.Enter += new System.EventHandler(this.textRegex2_Enter);
			// 
			// splitter1
			// 
			this.splitter1.BackColor = System.Drawing.SystemColors.Control;
			this.splitter1.Dock = System.Windows.Forms.DockStyle.Top;
			this.splitter1.Location = new System.Drawing.Point(0, 220);
			this.splitter1.MinExtra = 150;
			this.splitter1.MinSize = 100;
			this.splitter1.Name = "splitter1";
			this.splitter1.Size = new System.Drawing.Size(730, 3);
			this.splitter1.TabIndex = 1;
			this.splitter1.TabStop = false;
			this.splitter1.SplitterMoved += new System.Windows.Forms.SplitterEventHandler(this.splitter1_SplitterMoved);
			// 
			// panel2
			// 
			this.panel2.BackColor = System.Drawing.SystemColors.Control;
			this.panel2.Controls.AddRange(new System.Windows.Forms.Control[] {
																				 this.textSrc,
																				 this.label2});
			this.panel2.Dock = System.Windows.Forms.DockStyle.Top;
			this.panel2.Name = "panel2";
			this.panel2.Size = new System.Drawing.Size(730, 220);
			this.panel2.TabIndex = 0;
			// 
			// FormMain
			// 
			this.AutoScale = false;
			this.AutoScaleBaseSize = new System.Drawing.Size(5, 12);
			this.ClientSize = new System.Drawing.Size(742, 513);
			this.Controls.AddRange(new System.Windows.Forms.Control[] {
																		  this.panel1,
																		  this.label1});
			this.Icon = ((System.Drawing.Icon)(resources.GetObject("$this.Icon")));
			this.Menu = this.mainMenu1;
			this.Name = "FormMain";
			this.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
			this.Text = APP_TITLE;
			this.Resize += new System.EventHandler(this.FormMain_Resize);
			this.Closing += new System.ComponentModel.CancelEventHandler(this.FormMain_Closing);
			this.Load += new System.EventHandler(this.FormMain_Load);
			this.panel1.ResumeLayout(false);
			this.panel3.ResumeLayout(false);
			this.panel2.ResumeLayout(false);
			this.ResumeLayout(false);

		}
		#endregion

		/// <summary>
		/// The main entry point for the application.
		/// </summary>
		[STAThread]
		static void Main() 
		{
			// STAThread on Main gives the Windows Forms message loop the single-threaded apartment
			// it runs in.
			Application.Run(new FormMain());
		}

		/// <summary>
		/// Inserts a character string into expression text box at the present position.
		/// </summary>
		/// <param name="text">A character string that inserts.</param>
		private void insertText(string text)
		{
			// Only the expression box that currently has focus receives the text; the input box is
			// never a target.
			TextBox curTextRegex;

			// Gets a text box (input position of the regular expression).
			if (textRegex1.Focused == true)
			{
				curTextRegex = textRegex1;
			}
			else if (textRegex2.Focused == true)
			{
				curTextRegex = textRegex2;
			}
			else
			{
				// Reached when neither expression box has focus; nothing is inserted.
				string msg = "The input position of the regular expression is unknown.    ";
				MessageBox.Show(msg, "Confirmation", MessageBoxButtons.OK, MessageBoxIcon.Information);
				return;
			}

			// Inserts.
			int curPos = curTextRegex.SelectionStart;
			// The text goes in at SelectionStart and any selected text is kept, not replaced; for
			// example, "ab" with the caret at 1 and "\\d" inserted becomes "a\db".
			curTextRegex.Text = curTextRegex.Text.Insert(curPos, text);
			// Setting Text moves the caret, so it is put back just after the inserted text (3 in
			// the example above).
			curTextRegex.SelectionStart = curPos + text.Length;
		}

		/// <summary>
		/// Saves an one file.
		/// </summary>
		/// <param name="fileName">File name that saves.</param>
		private void save(string fileName)
		{
			// Saves.
			if (fileName != "")
			{
				// Only a non-empty name gets here; an empty name skips the whole save and leaves
				// every field unchanged.
				Cursor.Current = Cursors.WaitCursor;

				FileStream fs;

				// A path that does not exist yet is opened with CreateNew, and an existing file is
				// truncated with Create. If either cannot be opened, the message is shown.
				try
				{
					if (File.Exists(fileName) == false)
					{
						fs = new FileStream(fileName, FileMode.CreateNew, FileAccess.Write);
					}
					else
					{
						fs = new FileStream(fileName, FileMode.Create, FileAccess.Write);
					}
				}
				catch
				{
					string msg = "Cannot save to this file.    ";
					MessageBox.Show(msg, "Confirmation", MessageBoxButtons.OK, MessageBoxIcon.Information);
					return;
				}

				// The file is written as UTF-16 with an XML declaration. The element names must
				// stay in step with the ones menuFileOpen_Click reads.
				XmlTextWriter xw = new XmlTextWriter(fs, Encoding.Unicode);

				xw.Formatting = Formatting.Indented;
				xw.WriteStartDocument();
				xw.WriteStartElement("Value");
				xw.WriteElementString("ProductName", Application.ProductName);
				// AppValue.DataVersion is written so that opening can reject files whose version
				// differs from the running program's.
				xw.WriteElementString("DataVersion", AppValue.DataVersion);
				xw.WriteElementString("Src", textSrc.Text);
				xw.WriteElementString("Regex1", textRegex1.Text);
				xw.WriteElementString("Regex2", textRegex2.Text);
				xw.WriteEndElement();
				xw.Close();
				fs.Close();

				// Once the file is written, the snapshots are updated so that the saved contents
				// count as unmodified.
				_currentFileName = fileName;
				menuFileClose.Enabled = true;
				_originalSrc = textSrc.Text;
				_originalRegex1 = textRegex1.Text;
				_originalRegex2 = textRegex2.Text;
				this.Text = APP_TITLE + "  " + Path.GetFileName(_currentFileName);

				Cursor.Current = Cursors.Default;
			}
		}

		/// <summary>
		/// Closes the current open file.
		/// </summary>
		/// <returns>True if succeeded. False if failed.</returns>
		private bool fileClose()
		{
			// Any one of the three texts differing from its snapshot counts as an edit.
			bool isDataModified = false;

			// Checks if the data were modified.
			if (_originalSrc != textSrc.Text)
			{
				isDataModified = true;
			}
			if (_originalRegex1 != textRegex1.Text)
			{
				isDataModified = true;
			}
			if (_originalRegex2 != textRegex2.Text)
			{
				isDataModified = true;
			}

			// Confirms whether to cancel to be edited.
			if (isDataModified == true)
			{
				string msg = "Do you permit canceling the edited contents?    ";
				// Button2 makes Cancel the default, so pressing Enter keeps the edits.
				DialogResult result = MessageBox.Show(msg, "Confirmation", MessageBoxButtons.OKCancel, MessageBoxIcon.Information, MessageBoxDefaultButton.Button2);
				if (result == DialogResult.Cancel)
				{
					// Returning false tells Open, Exit and the Closing handler to stop.
					return false;
				}
			}

			// Also empties the match list, then the snapshots are reset to empty so that the
			// cleared boxes count as unmodified.
			menuToolClearAll_Click(null, null);
			_currentFileName = "";
			menuFileClose.Enabled = false;
			_originalSrc = "";
			_originalRegex1 = "";
			_originalRegex2 = "";
			this.Text = APP_TITLE;

			return true;
		}

		private void FormMain_Load(object sender, System.EventArgs e)
		{
			// Creates a context menu.
			_cmRegex.MenuItems.Clear();
			// Each top-level entry of the insert submenu is cloned, so the context menu offers the
			// same entries as the Tools menu.
			foreach (MenuItem miTool in menuToolEntry.MenuItems)
			{
				_cmRegex.MenuItems.Add(miTool.CloneMenu());
			}
			foreach (MenuItem miRegex in _cmRegex.MenuItems)
			{
				// The cloned items start disabled; the Enter handlers of the expression boxes
				// enable them.
				miRegex.Enabled = false;
			}
			textRegex1.ContextMenu = _cmRegex;
			textRegex2.ContextMenu = _cmRegex;

			// Inputs the setting value.
			AwFormSetting formSetting = new AwFormSetting();
			formSetting.RestoreSize(this);
			formSetting.RestoreLocation(this);
			// From here on, the Resize handler may save size and location.
			_permitSave = true;

			AwIni ini = new AwIni();
			try
			{
				// A missing or non-numeric stored value makes Parse throw; the empty catch keeps
				// the designer split position.
				splitter1.SplitPosition = Int32.Parse(ini.GetValue(Name, "SplitPosition", ""));
			}
			catch
			{
			}
		}

		private void FormMain_Closing(object sender, System.ComponentModel.CancelEventArgs e)
		{
			// Closes a current file.
			if (fileClose() == false)
			{
				// Cancelling here stops the window from closing, but the settings below are still
				// written.
				e.Cancel = true;
			}

			// Saves the setting value.
			AwFormSetting formSetting = new AwFormSetting();
			formSetting.SaveSize(this);
			formSetting.SaveLocation(this);

			AwIni ini = new AwIni();
			ini.WriteValue(Name, "SplitPosition", splitter1.SplitPosition.ToString());
		}

		private void FormMain_Resize(object sender, System.EventArgs e)
		{
			// Sizes modification.
			if (this.WindowState == FormWindowState.Normal)
			{
				// The 400-pixel minimums apply only in the normal state, so minimizing and
				// maximizing are not affected.
				if (this.Width < 400)
				{
					this.Width = 400;
				}

				if (this.Height < 400)
				{
					this.Height = 400;

					// When the height is clamped, the split is capped at 150 so that the lower
					// panel keeps room.
					if (150 < splitter1.SplitPosition)
					{
						splitter1.SplitPosition = 150;
					}
				}
			}

			// Saves the setting value.
			if (_permitSave == true)
			{
				// Size and location are written on every Resize event once saving is permitted.
				AwFormSetting formSetting = new AwFormSetting();
				formSetting.SaveSize(this);
				formSetting.SaveLocation(this);
			}
		}

		private void menuFileOpen_Click(object sender, System.EventArgs e)
		{
			bool isErrorOccurred = false;
			bool isRightFile = false;
			bool isRightVersion = false;
			string value;

			// Inputs a file name.
			string fileName = AwFileDialog.GetOpenFileName("Open", "", "XML files (*.xml)|*.xml|All files (*.*)|*.*");

			// Nothing is done when the file name was not input.
			this.Update();
			// An empty name from the dialog leaves the current contents untouched.
			if (fileName == "")
			{
				return;
			}

			// As with Close, unsaved edits are dropped only after the user permits it.
			if (fileClose() == false)
			{
				return;
			}

			// Reads a file.
			Cursor.Current = Cursors.WaitCursor;

			// The boxes are cleared before reading, so an element the file lacks leaves its box
			// empty.
			textSrc.Clear();
			textRegex1.Clear();
			textRegex2.Clear();

			listMatch.Items.Clear();

			FileStream fs = null;
			try
			{
				fs = new FileStream(fileName, FileMode.Open, FileAccess.Read);
				XmlTextReader xr = new XmlTextReader(fs);
				// With no resolver, external resources referenced by the document are not fetched.
				xr.XmlResolver = null;

				while (xr.Read())
				{
					// Each node is matched by name, and ReadString takes the element's text
					// content.
					switch (xr.Name)
					{
						case "ProductName":
							value = xr.ReadString();
							// A ProductName that differs from the running application's name marks
							// the file as wrong.
							if (value == Application.ProductName)
							{
								isRightFile = true;
							}
							else
							{
								isErrorOccurred = true;
							}
							break;
						case "DataVersion":
							value = xr.ReadString();
							if (value == AppValue.DataVersion)
							{
								isRightVersion = true;
							}
							else
							{
								isErrorOccurred = true;
							}
							break;
						case "Src":
							textSrc.Text = xr.ReadString();
							break;
						case "Regex1":
							textRegex1.Text = xr.ReadString();
							break;
						case "Regex2":
							textRegex2.Text = xr.ReadString();
							break;
					}
				}

				xr.Close();
				fs.Close();
			}
			catch
			{
				// A parse error or an unreadable file ends up here; whatever was read before the
				// failure stays in the boxes.
				isErrorOccurred = true;
				// A reader that throws partway leaves the file open until it is closed here.
				if (fs != null)
				{
					fs.Close();
				}
			}

			// Confirms whether data is right.
			if (isErrorOccurred == false && isRightFile == true && isRightVersion == true)
			{
				_currentFileName = fileName;
			}
			else
			{
				string msg = "Type of data is not right.    ";
				MessageBox.Show(msg, "Confirmation", MessageBoxButtons.OK, MessageBoxIcon.Information);
				// The rejected contents remain shown, but no file name is kept, so a later Save
				// goes through Save As.
				_currentFileName = "";
			}
			// The snapshots are taken after reading, so the loaded contents count as unmodified
			// even when the file was rejected.
			_originalSrc = textSrc.Text;
			_originalRegex1 = textRegex1.Text;
			_originalRegex2 = textRegex2.Text;
			this.Text = APP_TITLE + "  " + Path.GetFileName(_currentFileName);
			// Close is enabled whether or not the file was accepted.
			menuFileClose.Enabled = true;

			Cursor.Current = Cursors.Default;
		}

		private void menuFileSave_Click(object sender, System.EventArgs e)
		{
			// With no current file, Save goes through the Save As dialog.
			if (_currentFileName != "")
			{
				save(_currentFileName);
			}
			else
			{
				menuFileSaveAs_Click(null, null);
			}
		}

		private void menuFileSaveAs_Click(object sender, System.EventArgs e)
		{
			// Inputs a file name.
			string fileName = AwFileDialog.GetSaveFileName("Save", "", "", "XML files (*.xml)|*.xml|All files (*.*)|*.*");

			// Saves.
			this.Update();
			// save ignores an empty name.
			save(fileName);
		}

		/// <summary>
		/// The result of fileClose is not needed here; when the user cancels, the edits simply
		/// stay.
		/// </summary>
		private void menuFileClose_Click(object sender, System.EventArgs e)
		{
			// Closes a current file.
			fileClose();
		}

		private void menuFileExit_Click(object sender, System.EventArgs e)
		{
			// Ends.
			if (fileClose() == true)
			{
				// Close raises Closing, which calls fileClose again; that second call finds every
				// text and snapshot empty and returns true without a prompt.
				this.Close();
			}
		}

		private void menuToolClearIn_Click(object sender, System.EventArgs e)
		{
			// Clears the input section.
			textSrc.Clear();
		}

		private void menuToolClearRegex_Click(object sender, System.EventArgs e)
		{
			// Clears the regular expression section.
			textRegex1.Clear();
			textRegex2.Clear();
		}

		private void menuToolClearOut_Click(object sender, System.EventArgs e)
		{
			// Clears the output section.
			listMatch.Items.Clear();
		}

		private void menuToolClearAll_Click(object sender, System.EventArgs e)
		{
			// Clears all sections.
			textSrc.Clear();
			textRegex1.Clear();
			textRegex2.Clear();
			listMatch.Items.Clear();
		}

		private void menuToolEntryAny_Click(object sender, System.EventArgs e)
		{
			FormDlgEntryAny dlg = new FormDlgEntryAny();
			DialogResult result = dlg.ShowDialog();
			if (result == DialogResult.OK)
			{
				// Inputs.
				string entryText = dlg.EntryText;
				// The dialog's text passes through AwRegex.ConvertToEscapedRegexText before being
				// inserted at the caret.
				entryText = AwRegex.ConvertToEscapedRegexText(entryText);
				insertText(entryText);
			}
		}

		private void menuToolEntryCharSet01_Click(object sender, System.EventArgs e)
		{
			insertText(".");
		}

		private void menuToolEntryCharSet02_Click(object sender, System.EventArgs e)
		{
			// Inserts the same "?" as the Repeat entry below; only the menu wording differs.
			insertText("?");
		}

		private void menuToolEntryCharSet03_Click(object sender, System.EventArgs e)
		{
			// The C# literal "\\w" is two characters, a backslash and w, which the regex engine
			// reads as a class.
			insertText("\\w");
		}

		private void menuToolEntryCharSet04_Click(object sender, System.EventArgs e)
		{
			insertText("\\W");
		}

		private void menuToolEntryCharSet05_Click(object sender, System.EventArgs e)
		{
			insertText("\\d");
		}

		private void menuToolEntryCharSet06_Click(object sender, System.EventArgs e)
		{
			insertText("\\D");
		}

		private void menuToolEntryCharSet07_Click(object sender, System.EventArgs e)
		{
			insertText("\\s");
		}

		private void menuToolEntryCharSet08_Click(object sender, System.EventArgs e)
		{
			insertText("\\S");
		}

		private void menuToolEntryCharSet09_Click(object sender, System.EventArgs e)
		{
			insertText("^ABC");
		}

		private void menuToolEntryCharSet10_Click(object sender, System.EventArgs e)
		{
			insertText("XYZ$");
		}

		private void menuToolEntryCharSet11_Click(object sender, System.EventArgs e)
		{
			insertText("[ABC]");
		}

		private void menuToolEntryCharSet12_Click(object sender, System.EventArgs e)
		{
			insertText("[A-Z]");
		}

		private void menuToolEntryCharSet13_Click(object sender, System.EventArgs e)
		{
			insertText("[0-9A-Za-z]");
		}

		private void menuToolEntryCharSet14_Click(object sender, System.EventArgs e)
		{
			// The four-character escapes \x20 and \x7e are inserted as typed and are read by the
			// regex engine as hexadecimal character codes.
			insertText("[\\x20-\\x7e]");
		}

		private void menuToolEntryCharSet15_Click(object sender, System.EventArgs e)
		{
			insertText("[^ABC]");
		}

		private void menuToolEntryCharSet16_Click(object sender, System.EventArgs e)
		{
			insertText("[^A-Z]");
		}

		private void menuToolEntryCharSet17_Click(object sender, System.EventArgs e)
		{
			insertText("\\t");
		}

		private void menuToolEntryCharSet18_Click(object sender, System.EventArgs e)
		{
			insertText("\\r");
		}

		private void menuToolEntryCharSet19_Click(object sender, System.EventArgs e)
		{
			insertText("\\n");
		}

		private void menuToolEntryRepeat01_Click(object sender, System.EventArgs e)
		{
			insertText("*");
		}

		private void menuToolEntryRepeat02_Click(object sender, System.EventArgs e)
		{
			insertText("+");
		}

		private void menuToolEntryRepeat03_Click(object sender, System.EventArgs e)
		{
			insertText("?");
		}

		private void menuToolEntryRepeat04_Click(object sender, System.EventArgs e)
		{
			// The letters n and m are inserted as typed and must be replaced with numbers for the
			// braces to mean a count.
			insertText("{n}");
		}

		private void menuToolEntryRepeat05_Click(object sender, System.EventArgs e)
		{
			insertText("{n,}");
		}

		private void menuToolEntryRepeat06_Click(object sender, System.EventArgs e)
		{
			insertText("{n,m}");
		}

		private void menuToolEntryRepeat07_Click(object sender, System.EventArgs e)
		{
			insertText("*?");
		}

		private void menuToolEntryRepeat08_Click(object sender, System.EventArgs e)
		{
			insertText("+?");
		}

		private void menuToolEntryRepeat09_Click(object sender, System.EventArgs e)
		{
			// The trailing "?" on each of these quantifiers makes it match as few characters as
			// possible.
			insertText("??");
		}

		private void menuToolEntryRepeat10_Click(object sender, System.EventArgs e)
		{
			insertText("{n,}?");
		}

		private void menuToolEntryRepeat11_Click(object sender, System.EventArgs e)
		{
			insertText("{n,m}?");
		}

		private void menuToolEntryOther01_Click(object sender, System.EventArgs e)
		{
			insertText("|");
		}

		private void menuToolEntryOther02_Click(object sender, System.EventArgs e)
		{
			// Inline option that makes the rest of the pattern ignore case.
			insertText("(?i)");
		}

		private void menuHelpReadme_Click(object sender, System.EventArgs e)
		{
			try
			{
				// The readme next to the executable is opened through its file association; any
				// failure to start it shows the message below.
				System.Diagnostics.Process.Start(Application.StartupPath + "\\Readme_En.txt");
			}
			catch
			{
				string msg = "Readme file is not found.    ";
				MessageBox.Show(msg, "Confirmation", MessageBoxButtons.OK, MessageBoxIcon.Information);
			}
		}

		private void menuHelpWebsite_Click(object sender, System.EventArgs e)
		{
			try
			{
				// A failure to open the site is ignored without a message.
				System.Diagnostics.Process.Start("http://www.telsano.example/en/");
			}
			catch
			{
			}
		}

		private void menuHelpAbout_Click(object sender, System.EventArgs e)
		{
			// The About dialog is shown as modal, with this form as its owner.
			FormDlgAbout frmAbout = new FormDlgAbout();
			frmAbout.ShowDialog(this);
		}

		private void textRegex1_Enter(object sender, System.EventArgs e)
		{
			// The Tools insert submenu and the shared context-menu items are usable only while an
			// expression box has focus.
			menuToolEntry.Enabled = true;
			foreach (MenuItem miRegex in textRegex1.ContextMenu.MenuItems)
			{
				miRegex.Enabled = true;
			}
		}

		private void textRegex1_Leave(object sender, System.EventArgs e)
		{
			// Leave disables them again, so insertText is reached from a menu only after an
			// expression box has been entered.
			menuToolEntry.Enabled = false;
			foreach (MenuItem miRegex in textRegex1.ContextMenu.MenuItems)
			{
				miRegex.Enabled = false;
			}
		}

		private void textRegex1_KeyDown(object sender, System.Windows.Forms.KeyEventArgs e)
		{
			// Pressing Return runs the same matching as the Execute button next to the box.
			if (e.KeyCode == Keys.Return)
			{
				buttonRegex1_Click(null, null);
			}
		}

		private void textRegex2_Enter(object sender, System.EventArgs e)
		{
			menuToolEntry.Enabled = true;
			foreach (MenuItem miRegex in textRegex2.ContextMenu.MenuItems)
			{
				miRegex.Enabled = true;
			}
		}

		private void textRegex2_Leave(object sender, System.EventArgs e)
		{
			menuToolEntry.Enabled = false;
			foreach (MenuItem miRegex in textRegex2.ContextMenu.MenuItems)
			{
				miRegex.Enabled = false;
			}
		}

		private void textRegex2_KeyDown(object sender, System.Windows.Forms.KeyEventArgs e)
		{
			if (e.KeyCode == Keys.Return)
			{
				buttonRegex2_Click(null, null);
			}
		}

		private void buttonRegex1_Click(object sender, System.EventArgs e)
		{
			try
			{
				// Matches.
				string strRegex = textRegex1.Text;
				// The pattern is compiled with default options; an invalid pattern throws, and the
				// catch leaves the match list empty.
				Regex reg = new Regex(strRegex);
				MatchCollection mc = reg.Matches(textSrc.Text);

				listMatch.Items.Clear();
				// Every match value is listed in order, including empty matches; for example, "a*"
				// against "ba" lists "", "a" and "".
				for (int i = 0; i < mc.Count; i++)
				{
					listMatch.Items.Add(mc[i].Value);
				}
			}
			catch
			{
				listMatch.Items.Clear();
			}
		}

		private void buttonRegex2_Click(object sender, System.EventArgs e)
		{
			try
			{
				// Matches.
				string strRegex = textRegex2.Text;
				// Same as buttonRegex1_Click, but it uses the second expression; both share the
				// single match list, so each run replaces the other's results.
				Regex reg = new Regex(strRegex);
				MatchCollection mc = reg.Matches(textSrc.Text);

				listMatch.Items.Clear();
				for (int i = 0; i < mc.Count; i++)
				{
					listMatch.Items.Add(mc[i].Value);
				}
			}
			catch
			{
				listMatch.Items.Clear();
			}
		}

		private void splitter1_SplitterMoved(object sender, System.Windows.Forms.SplitterEventArgs e)
		{
			// Saves the setting value.
			AwIni ini = new AwIni();
			// The split position is written on every move, as well as on close.
			ini.WriteValue(Name, "SplitPosition", splitter1.SplitPosition.ToString());
		}
	}
}
