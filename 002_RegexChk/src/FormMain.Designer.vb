<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormMain
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    ' メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    ' Windows フォーム デザイナを使用して変更できます。  
    ' コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormMain))
        Me.menuStrip1 = New System.Windows.Forms.MenuStrip
        Me.menuFile = New Telsano.Utility.AwClonableToolStripMenuItem
        Me.menuFileOpen = New Telsano.Utility.AwClonableToolStripMenuItem
        Me.menuFileSave = New Telsano.Utility.AwClonableToolStripMenuItem
        Me.menuFileSaveAs = New Telsano.Utility.AwClonableToolStripMenuItem
        Me.menuFileClose = New Telsano.Utility.AwClonableToolStripMenuItem
        Me.menuFileLine1 = New System.Windows.Forms.ToolStripSeparator
        Me.menuFileExit = New Telsano.Utility.AwClonableToolStripMenuItem
        Me.menuTool = New Telsano.Utility.AwClonableToolStripMenuItem
        Me.menuToolClearIn = New Telsano.Utility.AwClonableToolStripMenuItem
        Me.menuToolClearRegex = New Telsano.Utility.AwClonableToolStripMenuItem
        Me.menuToolClearOut = New Telsano.Utility.AwClonableToolStripMenuItem
        Me.menuToolClearAll = New Telsano.Utility.AwClonableToolStripMenuItem
        Me.menuToolLine1 = New System.Windows.Forms.ToolStripSeparator
        Me.menuToolEntry = New Telsano.Utility.AwClonableToolStripMenuItem
        Me.menuToolEntryAny = New Telsano.Utility.AwClonableToolStripMenuItem
        Me.menuToolEntryCharSet = New Telsano.Utility.AwClonableToolStripMenuItem
        Me.menuToolEntryCharSet01 = New Telsano.Utility.AwClonableToolStripMenuItem
        Me.menuToolEntryCharSet02 = New Telsano.Utility.AwClonableToolStripMenuItem
        Me.menuToolEntryCharSet03 = New Telsano.Utility.AwClonableToolStripMenuItem
        Me.menuToolEntryCharSet04 = New Telsano.Utility.AwClonableToolStripMenuItem
        Me.menuToolEntryCharSet05 = New Telsano.Utility.AwClonableToolStripMenuItem
        Me.menuToolEntryCharSet06 = New Telsano.Utility.AwClonableToolStripMenuItem
        Me.menuToolEntryCharSet07 = New Telsano.Utility.AwClonableToolStripMenuItem
        Me.menuToolEntryCharSet08 = New Telsano.Utility.AwClonableToolStripMenuItem
        Me.menuToolEntryCharSetLine1 = New System.Windows.Forms.ToolStripSeparator
        Me.menuToolEntryCharSet09 = New Telsano.Utility.AwClonableToolStripMenuItem
        Me.menuToolEntryCharSet10 = New Telsano.Utility.AwClonableToolStripMenuItem
        Me.menuToolEntryCharSet11 = New Telsano.Utility.AwClonableToolStripMenuItem
        Me.menuToolEntryCharSet12 = New Telsano.Utility.AwClonableToolStripMenuItem
        Me.menuToolEntryCharSet13 = New Telsano.Utility.AwClonableToolStripMenuItem
        Me.menuToolEntryCharSet14 = New Telsano.Utility.AwClonableToolStripMenuItem
        Me.menuToolEntryCharSet15 = New Telsano.Utility.AwClonableToolStripMenuItem
        Me.menuToolEntryCharSet16 = New Telsano.Utility.AwClonableToolStripMenuItem
        Me.menuToolEntryCharSetLine2 = New System.Windows.Forms.ToolStripSeparator
        Me.menuToolEntryCharSet17 = New Telsano.Utility.AwClonableToolStripMenuItem
        Me.menuToolEntryCharSet18 = New Telsano.Utility.AwClonableToolStripMenuItem
        Me.menuToolEntryCharSet19 = New Telsano.Utility.AwClonableToolStripMenuItem
        Me.menuToolEntryRepeat = New Telsano.Utility.AwClonableToolStripMenuItem
        Me.menuToolEntryRepeat01 = New Telsano.Utility.AwClonableToolStripMenuItem
        Me.menuToolEntryRepeat02 = New Telsano.Utility.AwClonableToolStripMenuItem
        Me.menuToolEntryRepeat03 = New Telsano.Utility.AwClonableToolStripMenuItem
        Me.menuToolEntryRepeat04 = New Telsano.Utility.AwClonableToolStripMenuItem
        Me.menuToolEntryRepeat05 = New Telsano.Utility.AwClonableToolStripMenuItem
        Me.menuToolEntryRepeat06 = New Telsano.Utility.AwClonableToolStripMenuItem
        Me.menuToolEntryRepeatLine1 = New System.Windows.Forms.ToolStripSeparator
        Me.menuToolEntryRepeat07 = New Telsano.Utility.AwClonableToolStripMenuItem
        Me.menuToolEntryRepeat08 = New Telsano.Utility.AwClonableToolStripMenuItem
        Me.menuToolEntryRepeat09 = New Telsano.Utility.AwClonableToolStripMenuItem
        Me.menuToolEntryRepeat10 = New Telsano.Utility.AwClonableToolStripMenuItem
        Me.menuToolEntryRepeat11 = New Telsano.Utility.AwClonableToolStripMenuItem
        Me.menuToolEntryOther = New Telsano.Utility.AwClonableToolStripMenuItem
        Me.menuToolEntryOther01 = New Telsano.Utility.AwClonableToolStripMenuItem
        Me.menuToolEntryOther02 = New Telsano.Utility.AwClonableToolStripMenuItem
        Me.menuHelp = New Telsano.Utility.AwClonableToolStripMenuItem
        Me.menuHelpReadme = New Telsano.Utility.AwClonableToolStripMenuItem
        Me.menuHelpWebsite = New Telsano.Utility.AwClonableToolStripMenuItem
        Me.menuHelpAbout = New Telsano.Utility.AwClonableToolStripMenuItem
        Me.splitContainer1 = New System.Windows.Forms.SplitContainer
        Me.textSrc = New System.Windows.Forms.TextBox
        Me.label2 = New System.Windows.Forms.Label
        Me.label3 = New System.Windows.Forms.Label
        Me.buttonRegex2 = New System.Windows.Forms.Button
        Me.label5 = New System.Windows.Forms.Label
        Me.textRegex1 = New System.Windows.Forms.TextBox
        Me.label4 = New System.Windows.Forms.Label
        Me.buttonRegex1 = New System.Windows.Forms.Button
        Me.listMatch = New System.Windows.Forms.ListBox
        Me.textRegex2 = New System.Windows.Forms.TextBox
        Me.menuStrip1.SuspendLayout()
        Me.splitContainer1.Panel1.SuspendLayout()
        Me.splitContainer1.Panel2.SuspendLayout()
        Me.splitContainer1.SuspendLayout()
        Me.SuspendLayout()
        '
        'menuStrip1
        '
        Me.menuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menuFile, Me.menuTool, Me.menuHelp})
        Me.menuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.menuStrip1.Name = "menuStrip1"
        Me.menuStrip1.Size = New System.Drawing.Size(742, 24)
        Me.menuStrip1.TabIndex = 0
        Me.menuStrip1.Text = "menuStrip1"
        '
        'menuFile
        '
        Me.menuFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menuFileOpen, Me.menuFileSave, Me.menuFileSaveAs, Me.menuFileClose, Me.menuFileLine1, Me.menuFileExit})
        Me.menuFile.Name = "menuFile"
        Me.menuFile.Size = New System.Drawing.Size(211, 20)
        Me.menuFile.Text = "&File"
        '
        'menuFileOpen
        '
        Me.menuFileOpen.Name = "menuFileOpen"
        Me.menuFileOpen.Size = New System.Drawing.Size(340, 22)
        Me.menuFileOpen.Text = "&Open"
        '
        'menuFileSave
        '
        Me.menuFileSave.Name = "menuFileSave"
        Me.menuFileSave.Size = New System.Drawing.Size(340, 22)
        Me.menuFileSave.Text = "&Save"
        '
        'menuFileSaveAs
        '
        Me.menuFileSaveAs.Name = "menuFileSaveAs"
        Me.menuFileSaveAs.Size = New System.Drawing.Size(340, 22)
        Me.menuFileSaveAs.Text = "Save &As"
        '
        'menuFileClose
        '
        Me.menuFileClose.Name = "menuFileClose"
        Me.menuFileClose.Size = New System.Drawing.Size(340, 22)
        Me.menuFileClose.Text = "&Close"
        '
        'menuFileLine1
        '
        Me.menuFileLine1.Name = "menuFileLine1"
        Me.menuFileLine1.Size = New System.Drawing.Size(337, 6)
        '
        'menuFileExit
        '
        Me.menuFileExit.Name = "menuFileExit"
        Me.menuFileExit.Size = New System.Drawing.Size(340, 22)
        Me.menuFileExit.Text = "E&xit"
        '
        'menuTool
        '
        Me.menuTool.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menuToolClearIn, Me.menuToolClearRegex, Me.menuToolClearOut, Me.menuToolClearAll, Me.menuToolLine1, Me.menuToolEntry})
        Me.menuTool.Name = "menuTool"
        Me.menuTool.Size = New System.Drawing.Size(215, 20)
        Me.menuTool.Text = "&Tools"
        '
        'menuToolClearIn
        '
        Me.menuToolClearIn.Name = "menuToolClearIn"
        Me.menuToolClearIn.Size = New System.Drawing.Size(502, 22)
        Me.menuToolClearIn.Text = "Clear &Input Section"
        '
        'menuToolClearRegex
        '
        Me.menuToolClearRegex.Name = "menuToolClearRegex"
        Me.menuToolClearRegex.Size = New System.Drawing.Size(502, 22)
        Me.menuToolClearRegex.Text = "Clear &Regular Expressions"
        '
        'menuToolClearOut
        '
        Me.menuToolClearOut.Name = "menuToolClearOut"
        Me.menuToolClearOut.Size = New System.Drawing.Size(502, 22)
        Me.menuToolClearOut.Text = "Clear &Output Section"
        '
        'menuToolClearAll
        '
        Me.menuToolClearAll.Name = "menuToolClearAll"
        Me.menuToolClearAll.Size = New System.Drawing.Size(502, 22)
        Me.menuToolClearAll.Text = "Clear &All"
        '
        'menuToolLine1
        '
        Me.menuToolLine1.Name = "menuToolLine1"
        Me.menuToolLine1.Size = New System.Drawing.Size(499, 6)
        '
        'menuToolEntry
        '
        Me.menuToolEntry.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menuToolEntryAny, Me.menuToolEntryCharSet, Me.menuToolEntryRepeat, Me.menuToolEntryOther})
        Me.menuToolEntry.Name = "menuToolEntry"
        Me.menuToolEntry.Size = New System.Drawing.Size(502, 22)
        Me.menuToolEntry.Text = "Input &Support of Regular Expression"
        '
        'menuToolEntryAny
        '
        Me.menuToolEntryAny.Name = "menuToolEntryAny"
        Me.menuToolEntryAny.Size = New System.Drawing.Size(362, 22)
        Me.menuToolEntryAny.Text = "&Any Characters"
        '
        'menuToolEntryCharSet
        '
        Me.menuToolEntryCharSet.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menuToolEntryCharSet01, Me.menuToolEntryCharSet02, Me.menuToolEntryCharSet03, Me.menuToolEntryCharSet04, Me.menuToolEntryCharSet05, Me.menuToolEntryCharSet06, Me.menuToolEntryCharSet07, Me.menuToolEntryCharSet08, Me.menuToolEntryCharSetLine1, Me.menuToolEntryCharSet09, Me.menuToolEntryCharSet10, Me.menuToolEntryCharSet11, Me.menuToolEntryCharSet12, Me.menuToolEntryCharSet13, Me.menuToolEntryCharSet14, Me.menuToolEntryCharSet15, Me.menuToolEntryCharSet16, Me.menuToolEntryCharSetLine2, Me.menuToolEntryCharSet17, Me.menuToolEntryCharSet18, Me.menuToolEntryCharSet19})
        Me.menuToolEntryCharSet.Name = "menuToolEntryCharSet"
        Me.menuToolEntryCharSet.Size = New System.Drawing.Size(362, 22)
        Me.menuToolEntryCharSet.Text = "&Character Set"
        '
        'menuToolEntryCharSet01
        '
        Me.menuToolEntryCharSet01.Name = "menuToolEntryCharSet01"
        Me.menuToolEntryCharSet01.Size = New System.Drawing.Size(748, 22)
        Me.menuToolEntryCharSet01.Text = ".  ---  One Character (Except LF)"
        '
        'menuToolEntryCharSet02
        '
        Me.menuToolEntryCharSet02.Name = "menuToolEntryCharSet02"
        Me.menuToolEntryCharSet02.Size = New System.Drawing.Size(748, 22)
        Me.menuToolEntryCharSet02.Text = "?  ---  Zero or One Character"
        '
        'menuToolEntryCharSet03
        '
        Me.menuToolEntryCharSet03.Name = "menuToolEntryCharSet03"
        Me.menuToolEntryCharSet03.Size = New System.Drawing.Size(748, 22)
        Me.menuToolEntryCharSet03.Text = "\w  ---  Alphanumeric Character or Underscore"
        '
        'menuToolEntryCharSet04
        '
        Me.menuToolEntryCharSet04.Name = "menuToolEntryCharSet04"
        Me.menuToolEntryCharSet04.Size = New System.Drawing.Size(748, 22)
        Me.menuToolEntryCharSet04.Text = "\W  ---  Non Alphanumeric Character"
        '
        'menuToolEntryCharSet05
        '
        Me.menuToolEntryCharSet05.Name = "menuToolEntryCharSet05"
        Me.menuToolEntryCharSet05.Size = New System.Drawing.Size(748, 22)
        Me.menuToolEntryCharSet05.Text = "\d  ---  Digit Character"
        '
        'menuToolEntryCharSet06
        '
        Me.menuToolEntryCharSet06.Name = "menuToolEntryCharSet06"
        Me.menuToolEntryCharSet06.Size = New System.Drawing.Size(748, 22)
        Me.menuToolEntryCharSet06.Text = "\D  ---  Non Digit Character"
        '
        'menuToolEntryCharSet07
        '
        Me.menuToolEntryCharSet07.Name = "menuToolEntryCharSet07"
        Me.menuToolEntryCharSet07.Size = New System.Drawing.Size(748, 22)
        Me.menuToolEntryCharSet07.Text = "\s  ---  Space Character"
        '
        'menuToolEntryCharSet08
        '
        Me.menuToolEntryCharSet08.Name = "menuToolEntryCharSet08"
        Me.menuToolEntryCharSet08.Size = New System.Drawing.Size(748, 22)
        Me.menuToolEntryCharSet08.Text = "\S  ---  Non Space Character"
        '
        'menuToolEntryCharSetLine1
        '
        Me.menuToolEntryCharSetLine1.Name = "menuToolEntryCharSetLine1"
        Me.menuToolEntryCharSetLine1.Size = New System.Drawing.Size(745, 6)
        '
        'menuToolEntryCharSet09
        '
        Me.menuToolEntryCharSet09.Name = "menuToolEntryCharSet09"
        Me.menuToolEntryCharSet09.Size = New System.Drawing.Size(748, 22)
        Me.menuToolEntryCharSet09.Text = "^ABC  ---  Beginning Is ABC"
        '
        'menuToolEntryCharSet10
        '
        Me.menuToolEntryCharSet10.Name = "menuToolEntryCharSet10"
        Me.menuToolEntryCharSet10.Size = New System.Drawing.Size(748, 22)
        Me.menuToolEntryCharSet10.Text = "XYZ$  ---  End Is XYZ"
        '
        'menuToolEntryCharSet11
        '
        Me.menuToolEntryCharSet11.Name = "menuToolEntryCharSet11"
        Me.menuToolEntryCharSet11.Size = New System.Drawing.Size(748, 22)
        Me.menuToolEntryCharSet11.Text = "[ABC]  ---  One of A, B, C"
        '
        'menuToolEntryCharSet12
        '
        Me.menuToolEntryCharSet12.Name = "menuToolEntryCharSet12"
        Me.menuToolEntryCharSet12.Size = New System.Drawing.Size(748, 22)
        Me.menuToolEntryCharSet12.Text = "[A-Z]  ---  One of A-Z"
        '
        'menuToolEntryCharSet13
        '
        Me.menuToolEntryCharSet13.Name = "menuToolEntryCharSet13"
        Me.menuToolEntryCharSet13.Size = New System.Drawing.Size(748, 22)
        Me.menuToolEntryCharSet13.Text = "[0-9A-Za-z]  ---  One of 0-9, A-Z, a-z"
        '
        'menuToolEntryCharSet14
        '
        Me.menuToolEntryCharSet14.Name = "menuToolEntryCharSet14"
        Me.menuToolEntryCharSet14.Size = New System.Drawing.Size(748, 22)
        Me.menuToolEntryCharSet14.Text = "[\x20-\x7e]   ---  One of Character Code 0x20-0x7e"
        '
        'menuToolEntryCharSet15
        '
        Me.menuToolEntryCharSet15.Name = "menuToolEntryCharSet15"
        Me.menuToolEntryCharSet15.Size = New System.Drawing.Size(748, 22)
        Me.menuToolEntryCharSet15.Text = "[^ABC]   ---  Except A, B, C"
        '
        'menuToolEntryCharSet16
        '
        Me.menuToolEntryCharSet16.Name = "menuToolEntryCharSet16"
        Me.menuToolEntryCharSet16.Size = New System.Drawing.Size(748, 22)
        Me.menuToolEntryCharSet16.Text = "[^A-Z]   ---  Except A-Z"
        '
        'menuToolEntryCharSetLine2
        '
        Me.menuToolEntryCharSetLine2.Name = "menuToolEntryCharSetLine2"
        Me.menuToolEntryCharSetLine2.Size = New System.Drawing.Size(745, 6)
        '
        'menuToolEntryCharSet17
        '
        Me.menuToolEntryCharSet17.Name = "menuToolEntryCharSet17"
        Me.menuToolEntryCharSet17.Size = New System.Drawing.Size(748, 22)
        Me.menuToolEntryCharSet17.Text = "\t  ---  Tab"
        '
        'menuToolEntryCharSet18
        '
        Me.menuToolEntryCharSet18.Name = "menuToolEntryCharSet18"
        Me.menuToolEntryCharSet18.Size = New System.Drawing.Size(748, 22)
        Me.menuToolEntryCharSet18.Text = "\r  ---  CR"
        '
        'menuToolEntryCharSet19
        '
        Me.menuToolEntryCharSet19.Name = "menuToolEntryCharSet19"
        Me.menuToolEntryCharSet19.Size = New System.Drawing.Size(748, 22)
        Me.menuToolEntryCharSet19.Text = "\n  ---  LF"
        '
        'menuToolEntryRepeat
        '
        Me.menuToolEntryRepeat.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menuToolEntryRepeat01, Me.menuToolEntryRepeat02, Me.menuToolEntryRepeat03, Me.menuToolEntryRepeat04, Me.menuToolEntryRepeat05, Me.menuToolEntryRepeat06, Me.menuToolEntryRepeatLine1, Me.menuToolEntryRepeat07, Me.menuToolEntryRepeat08, Me.menuToolEntryRepeat09, Me.menuToolEntryRepeat10, Me.menuToolEntryRepeat11})
        Me.menuToolEntryRepeat.Name = "menuToolEntryRepeat"
        Me.menuToolEntryRepeat.Size = New System.Drawing.Size(362, 22)
        Me.menuToolEntryRepeat.Text = "&Repeat"
        '
        'menuToolEntryRepeat01
        '
        Me.menuToolEntryRepeat01.Name = "menuToolEntryRepeat01"
        Me.menuToolEntryRepeat01.Size = New System.Drawing.Size(631, 22)
        Me.menuToolEntryRepeat01.Text = "*  ---  More Than Zero Times"
        '
        'menuToolEntryRepeat02
        '
        Me.menuToolEntryRepeat02.Name = "menuToolEntryRepeat02"
        Me.menuToolEntryRepeat02.Size = New System.Drawing.Size(631, 22)
        Me.menuToolEntryRepeat02.Text = "+  ---  More Than One Time"
        '
        'menuToolEntryRepeat03
        '
        Me.menuToolEntryRepeat03.Name = "menuToolEntryRepeat03"
        Me.menuToolEntryRepeat03.Size = New System.Drawing.Size(631, 22)
        Me.menuToolEntryRepeat03.Text = "?  ---  Zero Times or One Time"
        '
        'menuToolEntryRepeat04
        '
        Me.menuToolEntryRepeat04.Name = "menuToolEntryRepeat04"
        Me.menuToolEntryRepeat04.Size = New System.Drawing.Size(631, 22)
        Me.menuToolEntryRepeat04.Text = "{n}  ---  n Times"
        '
        'menuToolEntryRepeat05
        '
        Me.menuToolEntryRepeat05.Name = "menuToolEntryRepeat05"
        Me.menuToolEntryRepeat05.Size = New System.Drawing.Size(631, 22)
        Me.menuToolEntryRepeat05.Text = "{n,}  ---  More Than n Times"
        '
        'menuToolEntryRepeat06
        '
        Me.menuToolEntryRepeat06.Name = "menuToolEntryRepeat06"
        Me.menuToolEntryRepeat06.Size = New System.Drawing.Size(631, 22)
        Me.menuToolEntryRepeat06.Text = "{n,m}  ---  From n to m Times"
        '
        'menuToolEntryRepeatLine1
        '
        Me.menuToolEntryRepeatLine1.Name = "menuToolEntryRepeatLine1"
        Me.menuToolEntryRepeatLine1.Size = New System.Drawing.Size(628, 6)
        '
        'menuToolEntryRepeat07
        '
        Me.menuToolEntryRepeat07.Name = "menuToolEntryRepeat07"
        Me.menuToolEntryRepeat07.Size = New System.Drawing.Size(631, 22)
        Me.menuToolEntryRepeat07.Text = "*?  ---  More Than Zero Times (Minimal)"
        '
        'menuToolEntryRepeat08
        '
        Me.menuToolEntryRepeat08.Name = "menuToolEntryRepeat08"
        Me.menuToolEntryRepeat08.Size = New System.Drawing.Size(631, 22)
        Me.menuToolEntryRepeat08.Text = "+?  ---  More Than One Time (Minimal)"
        '
        'menuToolEntryRepeat09
        '
        Me.menuToolEntryRepeat09.Name = "menuToolEntryRepeat09"
        Me.menuToolEntryRepeat09.Size = New System.Drawing.Size(631, 22)
        Me.menuToolEntryRepeat09.Text = "??  ---  Zero Times or One Time (Minimal)"
        '
        'menuToolEntryRepeat10
        '
        Me.menuToolEntryRepeat10.Name = "menuToolEntryRepeat10"
        Me.menuToolEntryRepeat10.Size = New System.Drawing.Size(631, 22)
        Me.menuToolEntryRepeat10.Text = "{n,}?  ---  More Than n Times (Minimal)"
        '
        'menuToolEntryRepeat11
        '
        Me.menuToolEntryRepeat11.Name = "menuToolEntryRepeat11"
        Me.menuToolEntryRepeat11.Size = New System.Drawing.Size(631, 22)
        Me.menuToolEntryRepeat11.Text = "{n,m}?  ---  From n to m Times (Minimal)"
        '
        'menuToolEntryOther
        '
        Me.menuToolEntryOther.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menuToolEntryOther01, Me.menuToolEntryOther02})
        Me.menuToolEntryOther.Name = "menuToolEntryOther"
        Me.menuToolEntryOther.Size = New System.Drawing.Size(362, 22)
        Me.menuToolEntryOther.Text = "&Others"
        '
        'menuToolEntryOther01
        '
        Me.menuToolEntryOther01.Name = "menuToolEntryOther01"
        Me.menuToolEntryOther01.Size = New System.Drawing.Size(649, 22)
        Me.menuToolEntryOther01.Text = "|  ---  OR"
        '
        'menuToolEntryOther02
        '
        Me.menuToolEntryOther02.Name = "menuToolEntryOther02"
        Me.menuToolEntryOther02.Size = New System.Drawing.Size(649, 22)
        Me.menuToolEntryOther02.Text = "(?i)  ---  Do Not Distinguish Uppercase and Lowercase"
        '
        'menuHelp
        '
        Me.menuHelp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menuHelpReadme, Me.menuHelpWebsite, Me.menuHelpAbout})
        Me.menuHelp.Name = "menuHelp"
        Me.menuHelp.Size = New System.Drawing.Size(211, 20)
        Me.menuHelp.Text = "&Help"
        '
        'menuHelpReadme
        '
        Me.menuHelpReadme.Name = "menuHelpReadme"
        Me.menuHelpReadme.Size = New System.Drawing.Size(321, 22)
        Me.menuHelpReadme.Text = "&Readme"
        '
        'menuHelpWebsite
        '
        Me.menuHelpWebsite.Name = "menuHelpWebsite"
        Me.menuHelpWebsite.Size = New System.Drawing.Size(321, 22)
        Me.menuHelpWebsite.Text = "&Website"
        '
        'menuHelpAbout
        '
        Me.menuHelpAbout.Name = "menuHelpAbout"
        Me.menuHelpAbout.Size = New System.Drawing.Size(321, 22)
        Me.menuHelpAbout.Text = "&About"
        '
        'splitContainer1
        '
        Me.splitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.splitContainer1.Location = New System.Drawing.Point(0, 24)
        Me.splitContainer1.Name = "splitContainer1"
        Me.splitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'splitContainer1.Panel1
        '
        Me.splitContainer1.Panel1.Controls.Add(Me.textSrc)
        Me.splitContainer1.Panel1.Controls.Add(Me.label2)
        Me.splitContainer1.Panel1MinSize = 100
        '
        'splitContainer1.Panel2
        '
        Me.splitContainer1.Panel2.Controls.Add(Me.label3)
        Me.splitContainer1.Panel2.Controls.Add(Me.buttonRegex2)
        Me.splitContainer1.Panel2.Controls.Add(Me.label5)
        Me.splitContainer1.Panel2.Controls.Add(Me.textRegex1)
        Me.splitContainer1.Panel2.Controls.Add(Me.label4)
        Me.splitContainer1.Panel2.Controls.Add(Me.buttonRegex1)
        Me.splitContainer1.Panel2.Controls.Add(Me.listMatch)
        Me.splitContainer1.Panel2.Controls.Add(Me.textRegex2)
        Me.splitContainer1.Panel2MinSize = 150
        Me.splitContainer1.Size = New System.Drawing.Size(742, 507)
        Me.splitContainer1.SplitterDistance = 224
        Me.splitContainer1.SplitterWidth = 3
        Me.splitContainer1.TabIndex = 1
        '
        'textSrc
        '
        Me.textSrc.AcceptsReturn = True
        Me.textSrc.AcceptsTab = True
        Me.textSrc.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.textSrc.Location = New System.Drawing.Point(116, 10)
        Me.textSrc.Multiline = True
        Me.textSrc.Name = "textSrc"
        Me.textSrc.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.textSrc.Size = New System.Drawing.Size(614, 210)
        Me.textSrc.TabIndex = 1
        Me.textSrc.WordWrap = False
        '
        'label2
        '
        Me.label2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.label2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.label2.Location = New System.Drawing.Point(10, 10)
        Me.label2.Name = "label2"
        Me.label2.Size = New System.Drawing.Size(100, 210)
        Me.label2.TabIndex = 0
        Me.label2.Text = "Input"
        Me.label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'label3
        '
        Me.label3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.label3.Location = New System.Drawing.Point(11, 5)
        Me.label3.Name = "label3"
        Me.label3.Size = New System.Drawing.Size(100, 19)
        Me.label3.TabIndex = 0
        Me.label3.Text = "Expression 1"
        Me.label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'buttonRegex2
        '
        Me.buttonRegex2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.buttonRegex2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.buttonRegex2.Location = New System.Drawing.Point(661, 29)
        Me.buttonRegex2.Name = "buttonRegex2"
        Me.buttonRegex2.Size = New System.Drawing.Size(70, 21)
        Me.buttonRegex2.TabIndex = 5
        Me.buttonRegex2.Text = "Execute"
        '
        'label5
        '
        Me.label5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.label5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.label5.Location = New System.Drawing.Point(11, 60)
        Me.label5.Name = "label5"
        Me.label5.Size = New System.Drawing.Size(100, 210)
        Me.label5.TabIndex = 6
        Me.label5.Text = "Output"
        Me.label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'textRegex1
        '
        Me.textRegex1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.textRegex1.Location = New System.Drawing.Point(117, 5)
        Me.textRegex1.Name = "textRegex1"
        Me.textRegex1.Size = New System.Drawing.Size(537, 19)
        Me.textRegex1.TabIndex = 1
        '
        'label4
        '
        Me.label4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.label4.Location = New System.Drawing.Point(11, 30)
        Me.label4.Name = "label4"
        Me.label4.Size = New System.Drawing.Size(100, 19)
        Me.label4.TabIndex = 3
        Me.label4.Text = "Expression 2"
        Me.label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'buttonRegex1
        '
        Me.buttonRegex1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.buttonRegex1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.buttonRegex1.Location = New System.Drawing.Point(661, 4)
        Me.buttonRegex1.Name = "buttonRegex1"
        Me.buttonRegex1.Size = New System.Drawing.Size(70, 21)
        Me.buttonRegex1.TabIndex = 2
        Me.buttonRegex1.Text = "Execute"
        '
        'listMatch
        '
        Me.listMatch.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.listMatch.IntegralHeight = False
        Me.listMatch.ItemHeight = 12
        Me.listMatch.Location = New System.Drawing.Point(117, 60)
        Me.listMatch.Name = "listMatch"
        Me.listMatch.ScrollAlwaysVisible = True
        Me.listMatch.Size = New System.Drawing.Size(614, 210)
        Me.listMatch.TabIndex = 7
        '
        'textRegex2
        '
        Me.textRegex2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.textRegex2.Location = New System.Drawing.Point(117, 30)
        Me.textRegex2.Name = "textRegex2"
        Me.textRegex2.Size = New System.Drawing.Size(537, 19)
        Me.textRegex2.TabIndex = 4
        '
        'FormMain
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(742, 531)
        Me.Controls.Add(Me.splitContainer1)
        Me.Controls.Add(Me.menuStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.menuStrip1
        Me.Name = "FormMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Regular Expression Checker"
        Me.menuStrip1.ResumeLayout(False)
        Me.menuStrip1.PerformLayout()
        Me.splitContainer1.Panel1.ResumeLayout(False)
        Me.splitContainer1.Panel1.PerformLayout()
        Me.splitContainer1.Panel2.ResumeLayout(False)
        Me.splitContainer1.Panel2.PerformLayout()
        Me.splitContainer1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents menuFileExit As Telsano.Utility.AwClonableToolStripMenuItem
    Private WithEvents menuHelpReadme As Telsano.Utility.AwClonableToolStripMenuItem
    Private WithEvents menuHelpWebsite As Telsano.Utility.AwClonableToolStripMenuItem
    Private WithEvents menuHelpAbout As Telsano.Utility.AwClonableToolStripMenuItem
    Private WithEvents buttonRegex2 As System.Windows.Forms.Button
    Private WithEvents textRegex1 As System.Windows.Forms.TextBox
    Private WithEvents buttonRegex1 As System.Windows.Forms.Button
    Private WithEvents textRegex2 As System.Windows.Forms.TextBox
    Private WithEvents menuFileOpen As Telsano.Utility.AwClonableToolStripMenuItem
    Private WithEvents menuFileSave As Telsano.Utility.AwClonableToolStripMenuItem
    Private WithEvents menuFileSaveAs As Telsano.Utility.AwClonableToolStripMenuItem
    Private WithEvents menuFileClose As Telsano.Utility.AwClonableToolStripMenuItem
    Private WithEvents menuToolClearIn As Telsano.Utility.AwClonableToolStripMenuItem
    Private WithEvents menuToolClearRegex As Telsano.Utility.AwClonableToolStripMenuItem
    Private WithEvents menuToolClearOut As Telsano.Utility.AwClonableToolStripMenuItem
    Private WithEvents menuToolClearAll As Telsano.Utility.AwClonableToolStripMenuItem
    Private WithEvents menuToolEntryAny As Telsano.Utility.AwClonableToolStripMenuItem
    Private WithEvents menuToolEntryRepeat01 As Telsano.Utility.AwClonableToolStripMenuItem
    Private WithEvents menuToolEntryRepeat02 As Telsano.Utility.AwClonableToolStripMenuItem
    Private WithEvents menuToolEntryRepeat03 As Telsano.Utility.AwClonableToolStripMenuItem
    Private WithEvents menuToolEntryRepeat04 As Telsano.Utility.AwClonableToolStripMenuItem
    Private WithEvents menuToolEntryRepeat05 As Telsano.Utility.AwClonableToolStripMenuItem
    Private WithEvents menuToolEntryRepeat06 As Telsano.Utility.AwClonableToolStripMenuItem
    Private WithEvents menuToolEntryRepeat07 As Telsano.Utility.AwClonableToolStripMenuItem
    Private WithEvents menuToolEntryRepeat08 As Telsano.Utility.AwClonableToolStripMenuItem
    Private WithEvents menuToolEntryRepeat09 As Telsano.Utility.AwClonableToolStripMenuItem
    Private WithEvents menuToolEntryRepeat10 As Telsano.Utility.AwClonableToolStripMenuItem
    Private WithEvents menuToolEntryRepeat11 As Telsano.Utility.AwClonableToolStripMenuItem
    Private WithEvents menuToolEntryOther01 As Telsano.Utility.AwClonableToolStripMenuItem
    Private WithEvents menuToolEntryOther02 As Telsano.Utility.AwClonableToolStripMenuItem
    Private WithEvents menuToolEntryCharSet01 As Telsano.Utility.AwClonableToolStripMenuItem
    Private WithEvents menuToolEntryCharSet02 As Telsano.Utility.AwClonableToolStripMenuItem
    Private WithEvents menuToolEntryCharSet03 As Telsano.Utility.AwClonableToolStripMenuItem
    Private WithEvents menuToolEntryCharSet04 As Telsano.Utility.AwClonableToolStripMenuItem
    Private WithEvents menuToolEntryCharSet05 As Telsano.Utility.AwClonableToolStripMenuItem
    Private WithEvents menuToolEntryCharSet06 As Telsano.Utility.AwClonableToolStripMenuItem
    Private WithEvents menuToolEntryCharSet07 As Telsano.Utility.AwClonableToolStripMenuItem
    Private WithEvents menuToolEntryCharSet08 As Telsano.Utility.AwClonableToolStripMenuItem
    Private WithEvents menuToolEntryCharSet09 As Telsano.Utility.AwClonableToolStripMenuItem
    Private WithEvents menuToolEntryCharSet10 As Telsano.Utility.AwClonableToolStripMenuItem
    Private WithEvents menuToolEntryCharSet11 As Telsano.Utility.AwClonableToolStripMenuItem
    Private WithEvents menuToolEntryCharSet12 As Telsano.Utility.AwClonableToolStripMenuItem
    Private WithEvents menuToolEntryCharSet13 As Telsano.Utility.AwClonableToolStripMenuItem
    Private WithEvents menuToolEntryCharSet14 As Telsano.Utility.AwClonableToolStripMenuItem
    Private WithEvents menuToolEntryCharSet15 As Telsano.Utility.AwClonableToolStripMenuItem
    Private WithEvents menuToolEntryCharSet16 As Telsano.Utility.AwClonableToolStripMenuItem
    Private WithEvents menuToolEntryCharSet17 As Telsano.Utility.AwClonableToolStripMenuItem
    Private WithEvents menuToolEntryCharSet18 As Telsano.Utility.AwClonableToolStripMenuItem
    Private WithEvents menuToolEntryCharSet19 As Telsano.Utility.AwClonableToolStripMenuItem

    Private menuFile As Telsano.Utility.AwClonableToolStripMenuItem
    Private menuHelp As Telsano.Utility.AwClonableToolStripMenuItem
    Private splitContainer1 As System.Windows.Forms.SplitContainer
    Private textSrc As System.Windows.Forms.TextBox
    Private label2 As System.Windows.Forms.Label
    Private label3 As System.Windows.Forms.Label
    Private label5 As System.Windows.Forms.Label
    Private label4 As System.Windows.Forms.Label
    Private listMatch As System.Windows.Forms.ListBox
    Private menuStrip1 As System.Windows.Forms.MenuStrip
    Private menuFileLine1 As System.Windows.Forms.ToolStripSeparator
    Private menuTool As Telsano.Utility.AwClonableToolStripMenuItem
    Private menuToolLine1 As System.Windows.Forms.ToolStripSeparator
    Private menuToolEntry As Telsano.Utility.AwClonableToolStripMenuItem
    Private menuToolEntryCharSet As Telsano.Utility.AwClonableToolStripMenuItem
    Private menuToolEntryRepeat As Telsano.Utility.AwClonableToolStripMenuItem
    Private menuToolEntryOther As Telsano.Utility.AwClonableToolStripMenuItem
    Private menuToolEntryRepeatLine1 As System.Windows.Forms.ToolStripSeparator
    Private menuToolEntryCharSetLine1 As System.Windows.Forms.ToolStripSeparator
    Private menuToolEntryCharSetLine2 As System.Windows.Forms.ToolStripSeparator
End Class
