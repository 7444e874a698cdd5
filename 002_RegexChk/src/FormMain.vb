' Runs a desktop regular-expression tester. The user types source text and two patterns, runs
' either pattern, and sees every match listed. Inserts regex fragments at the caret from the main
' menu or a shared context menu. Saves and loads the three text fields as an XML document. Unsaved
' edits are detected by comparing the fields with the _original* snapshots. Those snapshots are
' refreshed after each save or open and cleared by fileClose, which every open, close and exit
' path goes through first.
Imports System
Imports System.IO
Imports System.Text
Imports System.Text.RegularExpressions
Imports System.Xml
Imports Telsano.Utility
Imports Telsano.IO
Imports Telsano.Setting

Public Class FormMain

#Region "Constant and Variable"

#Region "Constant"

    ''' <summary>
    ''' Every window caption starts with this; after a save or open it is followed by two spaces and
    ''' the file name.
    ''' </summary>
    Private Const APP_TITLE As String = "Regular Expression Checker"

#End Region

#Region "Variable"

    ''' <summary>
    ''' The menu of regular expressions.
    ''' </summary>
    ''' 
    Private _cmRegex As New ContextMenuStrip

    ''' <summary>
    ''' The name of file being opened.
    ''' </summary>
    ''' 
    Private _currentFileName As String = ""

    ''' <summary>
    ''' Keeping original Src before the composition.
    ''' </summary>
    ''' 
    Private _originalSrc As String = ""

    ''' <summary>
    ''' Keeping original Regex1 before the composition.
    ''' </summary>
    ''' 
    Private _originalRegex1 As String = ""

    ''' <summary>
    ''' Keeping original Regex2 before the composition.
    ''' </summary>
    ''' 
    Private _originalRegex2 As String = ""

    ''' <summary>
    ''' Permitting to save the size and the position of the form.
    ''' </summary>
    ''' 
    Private _permitSave As Boolean = False

#End Region

#End Region

#Region "Method"

#Region "General"

    ''' <summary>
    ''' Inserts text at the caret of whichever regex box has focus, then puts the caret just after
    ''' it. For example, with Text "ab" and SelectionStart 1, inserting "\d" gives "a\db" and caret
    ''' 3. Selected text is not replaced, because the insert uses only SelectionStart.
    ''' </summary>
    Private Sub insertText(ByVal text As String)
        Dim tb As TextBox
        ' Only the two regex boxes accept fragments; when neither has focus the user is told and
        ' nothing changes.
        If Me.textRegex1.Focused = True Then
            tb = Me.textRegex1
        ElseIf Me.textRegex2.Focused = True Then
            tb = Me.textRegex2
        Else
            Dim ms As String
            ms = "The input position of the regular expression is unknown.    "
            MessageBox.Show(ms, "Confirmation", MessageBoxButtons.OK, _
                MessageBoxIcon.Information)
            Exit Sub
        End If

        Dim index As Integer
        index = tb.SelectionStart
        ' Assigning Text rebuilds the whole contents, so the caret has to be restored explicitly
        ' afterwards.
        tb.Text = tb.Text.Insert(index, text)
        tb.SelectionStart = index + text.Length()
    End Sub

    ''' <summary>
    ''' Writes the Src, Regex1 and Regex2 fields as elements under a root "Value", after ProductName
    ''' and DataVersion, which menuFileOpen_Click later checks. An empty fileName does nothing.
    ''' </summary>
    Private Sub save(ByVal fileName As String)
        If fileName <> "" Then
            Cursor.Current = Cursors.WaitCursor

            Dim file As FileStream
            Try
                ' An existing file is truncated with Create; a new one is made with CreateNew.
                If System.IO.File.Exists(fileName) = True Then
                    file = New FileStream(fileName, FileMode.Create, FileAccess.Write)
                Else
                    file = New FileStream(fileName, FileMode.CreateNew, FileAccess.Write)
                End If
            Catch
                Dim ms As String
                ms = "Cannot save to this file.    "
                MessageBox.Show(ms, "Confirmation", MessageBoxButtons.OK, _
                    MessageBoxIcon.Information)
                ' On failure the method returns before any state changes, so the current file name
                ' and the snapshots stay as they were.
                Exit Sub
            End Try
            ' The document is written as UTF-16 (Encoding.Unicode) with indentation.
            Dim writer As XmlTextWriter = New XmlTextWriter(file, Encoding.Unicode)
            writer.Formatting = Formatting.Indented
            writer.WriteStartDocument()
            writer.WriteStartElement("Value")
            writer.WriteElementString("ProductName", Application.ProductName)
            writer.WriteElementString("DataVersion", AppValue.DataVersion)
            writer.WriteElementString("Src", Me.textSrc.Text)
            writer.WriteElementString("Regex1", Me.textRegex1.Text)
            writer.WriteElementString("Regex2", Me.textRegex2.Text)
            writer.WriteEndElement()
            writer.Close()
            file.Close()

            ' Syncing the snapshots with what was just written makes a following fileClose see no
            ' unsaved changes.
            Me._currentFileName = fileName
            Me.menuFileClose.Enabled = True
            Me._originalSrc = Me.textSrc.Text
            Me._originalRegex1 = Me.textRegex1.Text
            Me._originalRegex2 = Me.textRegex2.Text

            Me.Text = APP_TITLE + "  " + Path.GetFileName(Me._currentFileName)

            Cursor.Current = Cursors.Default
        End If
    End Sub

    ''' <summary>
    ''' Returns False only when edits exist and the user cancels. Otherwise it clears all fields and
    ''' the match list, forgets the file, resets the snapshots and caption, and returns True.
    ''' Callers must stop whatever they were doing on False.
    ''' </summary>
    Private Function fileClose() As Boolean
        Dim isUnchanged As Boolean = True

        ' Any one of the three fields differing from its snapshot counts as an edit.
        If Me._originalSrc <> Me.textSrc.Text Then
            isUnchanged = False
        End If

        If Me._originalRegex1 <> Me.textRegex1.Text Then
            isUnchanged = False
        End If

        If Me._originalRegex2 <> Me.textRegex2.Text Then
            isUnchanged = False
        End If

        If isUnchanged = False Then
            Dim ms As String
            ms = "Do you permit canceling the edited contents?    "
            ' Cancel is the default button, so pressing Enter keeps the edits.
            If MessageBox.Show(ms, "Confirmation", MessageBoxButtons.OKCancel, _
                    MessageBoxIcon.Information, MessageBoxDefaultButton.Button2) _
                    = System.Windows.Forms.DialogResult.Cancel Then

                Return False
            End If
        End If

        ' Calling the Clear All handler directly reuses its clearing of the three fields and the
        ' match list.
        Me.menuToolClearAll_Click(Nothing, Nothing)

        Me._currentFileName = ""
        Me.menuFileClose.Enabled = False
        ' Resetting the snapshots to "" matches the now-empty boxes, so a second call right after
        ' this one will not prompt.
        Me._originalSrc = ""
        Me._originalRegex1 = ""
        Me._originalRegex2 = ""

        Me.Text = APP_TITLE

        Return True
    End Function

#End Region

#Region "Form Event"

    ''' <summary>
    ''' Builds the shared context menu, restores the window geometry, then restores the splitter
    ''' position.
    ''' </summary>
    Private Sub FormMain_Load(ByVal sender As Object, ByVal e As System.EventArgs) _
            Handles MyBase.Load
        Me._cmRegex.Items.Clear()
        ' Each item of the Tool > Entry submenu is cloned, so right-clicking offers the same
        ' fragments without taking the items out of the main menu.
        For Each menu As AwClonableToolStripMenuItem In Me.menuToolEntry.DropDownItems
            Me._cmRegex.Items.Add(menu.Clone())
        Next

        For Each menu As AwClonableToolStripMenuItem In Me._cmRegex.Items
            ' Items start disabled and are only enabled while a regex box has focus (see the
            ' Enter/Leave handlers).
            menu.Enabled = False
        Next

        ' Both regex boxes share this one menu instance, so enabling it for one box enables it for
        ' the other.
        Me.textRegex1.ContextMenuStrip = Me._cmRegex
        Me.textRegex2.ContextMenuStrip = Me._cmRegex
        ' Mono's TextBox has a menu of its own that hides ContextMenuStrip until it is removed.
        Me.textRegex1.ContextMenu = Nothing
        Me.textRegex2.ContextMenu = Nothing

        Dim formSetting As New AwFormSetting
        formSetting.RestoreSize(Me)
        formSetting.RestoreLocation(Me)
        ' Set only after restoring, so Resize events raised while the size and location are
        ' restored do not write settings back.
        Me._permitSave = True

        Dim ini As New AwIni
        ' A missing or non-numeric stored value makes Integer.Parse throw; the exception is
        ' ignored and the designer's splitter position stays.
        Try
            Me.splitContainer1.SplitterDistance = _
                    Integer.Parse(ini.GetValue(Me.Name, "SplitterDistance", ""))
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Runs fileClose for any kind of closing. When the user keeps the edits the close is
    ''' cancelled. Geometry and splitter position are written either way.
    ''' </summary>
    Private Sub FormMain_FormClosing(ByVal sender As Object, _
            ByVal e As System.Windows.Forms.FormClosingEventArgs) _
            Handles MyBase.FormClosing
        ' When reached through menuFileExit_Click, fileClose has already cleared everything, so
        ' this second call finds no changes and does not prompt.
        If Me.fileClose() = False Then
            e.Cancel = True
        End If

        Dim formSetting As New AwFormSetting
        formSetting.SaveSize(Me)
        formSetting.SaveLocation(Me)

        Dim ini As New AwIni
        ini.WriteValue(Me.Name, "SplitterDistance", Me.splitContainer1.SplitterDistance.ToString())
    End Sub

    ''' <summary>
    ''' Enforces a 400x400 minimum in the normal window state. Once _permitSave is set, it also
    ''' saves size and location on every resize.
    ''' </summary>
    Private Sub FormMain_Resize(ByVal sender As Object, ByVal e As System.EventArgs) _
            Handles MyBase.Resize
        If Me.WindowState = FormWindowState.Normal Then
            If Me.Width < 400 Then
                Me.Width = 400
            End If

            If Me.Height < 400 Then
                Me.Height = 400
            End If

            ' Keeps the lower panel of the split from shrinking below its configured minimum.
            If Me.splitContainer1.Panel2.Height < Me.splitContainer1.Panel2MinSize Then
                Me.splitContainer1.Panel2.Height = Me.splitContainer1.Panel2MinSize
            End If
        End If

        If Me._permitSave = True Then
            Dim formSetting As New AwFormSetting
            formSetting.SaveSize(Me)
            formSetting.SaveLocation(Me)
        End If
    End Sub

#End Region

#Region "File Menu Event"

    ''' <summary>
    ''' Asks for a file, lets fileClose resolve unsaved edits, then reads the XML back into the
    ''' fields. The file is accepted only when both ProductName and DataVersion are present and
    ''' equal to this application's values.
    ''' </summary>
    Private Sub menuFileOpen_Click(ByVal sender As System.Object, _
        ByVal e As System.EventArgs) Handles menuFileOpen.Click
        Dim errFile As Boolean = False
        Dim readValue As String
        Dim appCorrect As Boolean = False
        Dim dataCorrect As Boolean = False

        Dim fileName As String = AwFileDialog.GetOpenFileName("Open", "", _
                "XML files (*.xml)|*.xml|All files (*.*)|*.*")
        ' Repaints the form where the dialog covered it before the possibly slow load begins.
        Me.Update()

        If fileName <> "" Then
            ' As with Close, unsaved edits are dropped only after the user permits it.
            If Me.fileClose() = False Then
                Exit Sub
            End If

            Cursor.Current = Cursors.WaitCursor

            Me.textSrc.Clear()
            Me.textRegex1.Clear()
            Me.textRegex2.Clear()
            Me.listMatch.Items.Clear()

            Dim file As FileStream = Nothing
            Try
                file = New FileStream(fileName, FileMode.Open, _
                            FileAccess.Read)
                Dim reader As XmlTextReader = New XmlTextReader(file)
                ' With no resolver, the reader does not load external entities or DTDs named by
                ' the file.
                reader.XmlResolver = Nothing
                While reader.Read()
                    ' Elements are recognised by name wherever they appear, not by position. A
                    ' file lacking ProductName or DataVersion leaves appCorrect or dataCorrect
                    ' False and is reported as wrong.
                    Select Case reader.Name
                        ' ReadString returns the element's text and leaves the reader at its end
                        ' tag, and the next Read moves past it.
                        Case "ProductName" : readValue = reader.ReadString
                            If readValue = Application.ProductName Then
                                appCorrect = True
                            Else
                                errFile = True
                            End If
                        Case "DataVersion" : readValue = reader.ReadString
                            If readValue = AppValue.DataVersion Then
                                dataCorrect = True
                            Else
                                errFile = True
                            End If
                        ' Field contents are loaded even when the header checks fail, so a
                        ' rejected file can still fill the boxes.
                        Case "Src" : Me.textSrc.Text = reader.ReadString
                        Case "Regex1" : Me.textRegex1.Text = reader.ReadString
                        Case "Regex2" : Me.textRegex2.Text = reader.ReadString
                    End Select
                End While
                reader.Close()
                file.Close()
            Catch
                errFile = True
                ' A reader that throws partway leaves the file open until it is closed here.
                If file IsNot Nothing Then
                    file.Close()
                End If
            End Try

            ' For example, a file whose DataVersion differs from AppValue.DataVersion sets
            ' errFile. The message is shown and the file name is cleared, so a later Save goes
            ' through Save As.
            If errFile = False AndAlso appCorrect = True AndAlso dataCorrect = True Then
                Me._currentFileName = fileName
            Else
                Dim ms As String
                ms = "Type of data is not right.    "
                MessageBox.Show(ms, "Confirmation", MessageBoxButtons.OK, _
                    MessageBoxIcon.Information)

                Me._currentFileName = ""
            End If

            ' Snapshots take whatever was loaded, valid or not, so the loaded state counts as
            ' unedited.
            Me._originalSrc = Me.textSrc.Text
            Me._originalRegex1 = Me.textRegex1.Text
            Me._originalRegex2 = Me.textRegex2.Text

            ' With an empty file name the caption is the title followed only by two spaces.
            Me.Text = APP_TITLE + "  " + Path.GetFileName(Me._currentFileName)
            Me.menuFileClose.Enabled = True

            Cursor.Current = Cursors.Default
        End If
    End Sub

    ''' <summary>
    ''' Saves to the current file when there is one; otherwise asks for a name via Save As.
    ''' </summary>
    Private Sub menuFileSave_Click(ByVal sender As System.Object, _
        ByVal e As System.EventArgs) Handles menuFileSave.Click
        If Me._currentFileName <> "" Then
            save(Me._currentFileName)
        Else
            menuFileSaveAs_Click(Nothing, Nothing)
        End If
    End Sub

    Private Sub menuFileSaveAs_Click(ByVal sender As System.Object, _
        ByVal e As System.EventArgs) Handles menuFileSaveAs.Click
        Dim fileName As String
        ' The name chosen here goes straight to save, which ignores an empty string.
        fileName = AwFileDialog.GetSaveFileName("Save", "", "", "XML files (*.xml)|*.xml|All files (*.*)|*.*")
        Me.Update()

        save(fileName)
    End Sub

    ''' <summary>
    ''' The returned value is not needed here, since there is nothing further to cancel.
    ''' </summary>
    Private Sub menuFileClose_Click(ByVal sender As System.Object, _
        ByVal e As System.EventArgs) Handles menuFileClose.Click
        Me.fileClose()
    End Sub

    ''' <summary>
    ''' Exits only once unsaved edits are resolved; Me.Close then raises FormClosing, which stores
    ''' the window settings.
    ''' </summary>
    Private Sub menuFileExit_Click(ByVal sender As System.Object, _
        ByVal e As System.EventArgs) Handles menuFileExit.Click
        If Me.fileClose() = False Then
            Exit Sub
        End If

        Me.Close()
    End Sub

#End Region

#Region "Tool Menu Event"

    ''' <summary>
    ''' Clear actions change only the boxes, not the snapshots, so clearing loaded text counts as an
    ''' unsaved edit.
    ''' </summary>
    Private Sub menuToolClearIn_Click(ByVal sender As System.Object, _
        ByVal e As System.EventArgs) Handles menuToolClearIn.Click
        Me.textSrc.Clear()
    End Sub

    Private Sub menuToolClearRegex_Click(ByVal sender As System.Object, _
        ByVal e As System.EventArgs) Handles menuToolClearRegex.Click
        Me.textRegex1.Clear()
        Me.textRegex2.Clear()
    End Sub

    Private Sub menuToolClearOut_Click(ByVal sender As System.Object, _
        ByVal e As System.EventArgs) Handles menuToolClearOut.Click
        Me.listMatch.Items.Clear()
    End Sub

    Private Sub menuToolClearAll_Click(ByVal sender As System.Object, _
        ByVal e As System.EventArgs) Handles menuToolClearAll.Click
        Me.textSrc.Clear()
        Me.textRegex1.Clear()
        Me.textRegex2.Clear()
        Me.listMatch.Items.Clear()
    End Sub

    ''' <summary>
    ''' Shows a dialog for literal text and inserts the result of AwRegex.ConvertToEscapedRegexText
    ''' into the focused regex box.
    ''' </summary>
    Private Sub menuToolEntryAny_Click(ByVal sender As System.Object, _
        ByVal e As System.EventArgs) Handles menuToolEntryAny.Click
        Dim dlg As New FormDlgEntryAny
        If dlg.ShowDialog() = DialogResult.OK Then
            Dim s As String = dlg.EntryText
            s = AwRegex.ConvertToEscapedRegexText(s)
            insertText(s)
        End If
    End Sub

    ''' <summary>
    ''' Each Entry handler inserts a fixed pattern fragment; insertText decides which box receives
    ''' it.
    ''' </summary>
    Private Sub menuToolEntryCharSet01_Click(ByVal sender As System.Object, _
        ByVal e As System.EventArgs) Handles menuToolEntryCharSet01.Click
        insertText(".")
    End Sub

    Private Sub menuToolEntryCharSet02_Click(ByVal sender As System.Object, _
        ByVal e As System.EventArgs) Handles menuToolEntryCharSet02.Click
        insertText("?")
    End Sub

    Private Sub menuToolEntryCharSet03_Click(ByVal sender As System.Object, _
        ByVal e As System.EventArgs) Handles menuToolEntryCharSet03.Click
        insertText("\w")
    End Sub

    Private Sub menuToolEntryCharSet04_Click(ByVal sender As System.Object, _
        ByVal e As System.EventArgs) Handles menuToolEntryCharSet04.Click
        insertText("\W")
    End Sub

    Private Sub menuToolEntryCharSet05_Click(ByVal sender As System.Object, _
        ByVal e As System.EventArgs) Handles menuToolEntryCharSet05.Click
        insertText("\d")
    End Sub

    Private Sub menuToolEntryCharSet06_Click(ByVal sender As System.Object, _
        ByVal e As System.EventArgs) Handles menuToolEntryCharSet06.Click
        insertText("\D")
    End Sub

    Private Sub menuToolEntryCharSet07_Click(ByVal sender As System.Object, _
        ByVal e As System.EventArgs) Handles menuToolEntryCharSet07.Click
        insertText("\s")
    End Sub

    Private Sub menuToolEntryCharSet08_Click(ByVal sender As System.Object, _
        ByVal e As System.EventArgs) Handles menuToolEntryCharSet08.Click
        insertText("\S")
    End Sub

    Private Sub menuToolEntryCharSet09_Click(ByVal sender As System.Object, _
        ByVal e As System.EventArgs) Handles menuToolEntryCharSet09.Click
        ' Inserts an anchored sample; "ABC" is placeholder text for the user to overwrite.
        insertText("^ABC")
    End Sub

    Private Sub menuToolEntryCharSet10_Click(ByVal sender As System.Object, _
        ByVal e As System.EventArgs) Handles menuToolEntryCharSet10.Click
        insertText("XYZ$")
    End Sub

    Private Sub menuToolEntryCharSet11_Click(ByVal sender As System.Object, _
        ByVal e As System.EventArgs) Handles menuToolEntryCharSet11.Click
        insertText("[ABC]")
    End Sub

    Private Sub menuToolEntryCharSet12_Click(ByVal sender As System.Object, _
        ByVal e As System.EventArgs) Handles menuToolEntryCharSet12.Click
        insertText("[A-Z]")
    End Sub

    Private Sub menuToolEntryCharSet13_Click(ByVal sender As System.Object, _
        ByVal e As System.EventArgs) Handles menuToolEntryCharSet13.Click
        insertText("[0-9A-Za-z]")
    End Sub

    Private Sub menuToolEntryCharSet14_Click(ByVal sender As System.Object, _
        ByVal e As System.EventArgs) Handles menuToolEntryCharSet14.Click
        ' A range written with hex escapes, from 0x20 to 0x7e.
        insertText("[\x20-\x7e]")
    End Sub

    Private Sub menuToolEntryCharSet15_Click(ByVal sender As System.Object, _
        ByVal e As System.EventArgs) Handles menuToolEntryCharSet15.Click
        insertText("[^ABC]")
    End Sub

    Private Sub menuToolEntryCharSet16_Click(ByVal sender As System.Object, _
        ByVal e As System.EventArgs) Handles menuToolEntryCharSet16.Click
        insertText("[^A-Z]")
    End Sub

    Private Sub menuToolEntryCharSet17_Click(ByVal sender As System.Object, _
        ByVal e As System.EventArgs) Handles menuToolEntryCharSet17.Click
        insertText("\t")
    End Sub

    Private Sub menuToolEntryCharSet18_Click(ByVal sender As System.Object, _
        ByVal e As System.EventArgs) Handles menuToolEntryCharSet18.Click
        insertText("\r")
    End Sub

    Private Sub menuToolEntryCharSet19_Click(ByVal sender As System.Object, _
        ByVal e As System.EventArgs) Handles menuToolEntryCharSet19.Click
        insertText("\n")
    End Sub

    Private Sub menuToolEntryRepeat01_Click(ByVal sender As System.Object, _
        ByVal e As System.EventArgs) Handles menuToolEntryRepeat01.Click
        insertText("*")
    End Sub

    Private Sub menuToolEntryRepeat02_Click(ByVal sender As System.Object, _
        ByVal e As System.EventArgs) Handles menuToolEntryRepeat02.Click
        insertText("+")
    End Sub

    Private Sub menuToolEntryRepeat03_Click(ByVal sender As System.Object, _
        ByVal e As System.EventArgs) Handles menuToolEntryRepeat03.Click
        ' Same text as the CharSet02 entry, offered under the repetition group.
        insertText("?")
    End Sub

    Private Sub menuToolEntryRepeat04_Click(ByVal sender As System.Object, _
        ByVal e As System.EventArgs) Handles menuToolEntryRepeat04.Click
        ' The letters n and m are inserted literally and must be replaced with numbers before the
        ' pattern is valid.
        insertText("{n}")
    End Sub

    Private Sub menuToolEntryRepeat05_Click(ByVal sender As System.Object, _
        ByVal e As System.EventArgs) Handles menuToolEntryRepeat05.Click
        insertText("{n,}")
    End Sub

    Private Sub menuToolEntryRepeat06_Click(ByVal sender As System.Object, _
        ByVal e As System.EventArgs) Handles menuToolEntryRepeat06.Click
        insertText("{n,m}")
    End Sub

    ''' <summary>
    ''' These entries insert the lazy forms of the repetition operators above.
    ''' </summary>
    Private Sub menuToolEntryRepeat07_Click(ByVal sender As System.Object, _
        ByVal e As System.EventArgs) Handles menuToolEntryRepeat07.Click
        insertText("*?")
    End Sub

    Private Sub menuToolEntryRepeat08_Click(ByVal sender As System.Object, _
        ByVal e As System.EventArgs) Handles menuToolEntryRepeat08.Click
        insertText("+?")
    End Sub

    Private Sub menuToolEntryRepeat09_Click(ByVal sender As System.Object, _
        ByVal e As System.EventArgs) Handles menuToolEntryRepeat09.Click
        insertText("??")
    End Sub

    Private Sub menuToolEntryRepeat10_Click(ByVal sender As System.Object, _
        ByVal e As System.EventArgs) Handles menuToolEntryRepeat10.Click
        insertText("{n,}?")
    End Sub

    Private Sub menuToolEntryRepeat11_Click(ByVal sender As System.Object, _
        ByVal e As System.EventArgs) Handles menuToolEntryRepeat11.Click
        insertText("{n,m}?")
    End Sub

    Private Sub menuToolEntryOther01_Click(ByVal sender As System.Object, _
        ByVal e As System.EventArgs) Handles menuToolEntryOther01.Click
        insertText("|")
    End Sub

    Private Sub menuToolEntryOther02_Click(ByVal sender As System.Object, _
        ByVal e As System.EventArgs) Handles menuToolEntryOther02.Click
        ' An inline option that turns on case-insensitive matching for the rest of the pattern.
        insertText("(?i)")
    End Sub

#End Region

#Region "Help Menu Event"

    ''' <summary>
    ''' Opens the readme from the application folder through the shell; any failure, such as the
    ''' file being absent, shows a message.
    ''' </summary>
    Private Sub menuHelpReadme_Click(ByVal sender As System.Object, _
        ByVal e As System.EventArgs) Handles menuHelpReadme.Click
        Try
            Process.Start(Application.StartupPath + "\Readme_En.txt")
        Catch
            Dim ms As String = "Readme file is not found.    "
            MessageBox.Show(ms, "Confirmation", MessageBoxButtons.OK, _
                    MessageBoxIcon.Information)
        End Try
    End Sub

    ''' <summary>
    ''' Hands the address to the shell; failures are silently ignored.
    ''' </summary>
    Private Sub menuHelpWebsite_Click(ByVal sender As System.Object, _
        ByVal e As System.EventArgs) Handles menuHelpWebsite.Click
        Try
            Process.Start("http://www.toolmaker.example/en/")
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Shows the About dialog modally, owned by this form.
    ''' </summary>
    Private Sub menuHelpAbout_Click(ByVal sender As System.Object, _
        ByVal e As System.EventArgs) Handles menuHelpAbout.Click
        Dim dlg As New FormDlgAbout
        dlg.ShowDialog(Me)
    End Sub

#End Region

#Region "Regex Text Box Event"

    ''' <summary>
    ''' Enables the Entry submenu and the shared context menu while this box has focus, so fragments
    ''' can only target a regex box.
    ''' </summary>
    Private Sub textRegex1_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles textRegex1.Enter
        Me.menuToolEntry.Enabled = True
        For Each enableMenu As AwClonableToolStripMenuItem In Me.textRegex1.ContextMenuStrip.Items
            enableMenu.Enabled = True
        Next
    End Sub

    ''' <summary>
    ''' Disables them again when focus leaves; entering the other regex box re-enables them straight
    ''' away.
    ''' </summary>
    Private Sub textRegex1_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles textRegex1.Leave
        Me.menuToolEntry.Enabled = False
        For Each disableMenu As AwClonableToolStripMenuItem In Me.textRegex1.ContextMenuStrip.Items
            disableMenu.Enabled = False
        Next
    End Sub

    ''' <summary>
    ''' Pressing Enter runs this box's pattern, the same as its execute button.
    ''' </summary>
    Private Sub textRegex1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles textRegex1.KeyDown
        If e.KeyCode = Keys.Enter Then
            buttonRegex1_Click(Nothing, Nothing)
        End If
    End Sub

    ''' <summary>
    ''' Same as textRegex1_Enter; both boxes use the same menu items.
    ''' </summary>
    Private Sub textRegex2_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles textRegex2.Enter
        Me.menuToolEntry.Enabled = True
        For Each enableMenu As AwClonableToolStripMenuItem In Me.textRegex2.ContextMenuStrip.Items
            enableMenu.Enabled = True
        Next
    End Sub

    ''' <summary>
    ''' Same as textRegex1_Leave for the second box.
    ''' </summary>
    Private Sub textRegex2_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles textRegex2.Leave
        Me.menuToolEntry.Enabled = False
        For Each disableMenu As AwClonableToolStripMenuItem In Me.textRegex2.ContextMenuStrip.Items
            disableMenu.Enabled = False
        Next
    End Sub

    ''' <summary>
    ''' Pressing Enter runs the second pattern against the source text.
    ''' </summary>
    Private Sub textRegex2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles textRegex2.KeyDown
        If e.KeyCode = Keys.Enter Then
            buttonRegex2_Click(Nothing, Nothing)
        End If
    End Sub

#End Region

#Region "Execute Button Event"

    ''' <summary>
    ''' Compiles Regex1 with default options and lists every match's text in order. For example,
    ''' "\d+" on "a12b3" lists "12" and "3". Zero-length matches add empty rows.
    ''' </summary>
    Private Sub buttonRegex1_Click(ByVal sender As System.Object, _
        ByVal e As System.EventArgs) Handles buttonRegex1.Click
        Try
            Dim strRegex As String = Me.textRegex1.Text
            Dim reg As New Regex(strRegex)
            Dim matches As MatchCollection = reg.Matches(Me.textSrc.Text)

            Me.listMatch.Items.Clear()
            For i As Integer = 0 To matches.Count - 1
                Me.listMatch.Items.Add(matches(i).Value)
            Next
        Catch
            Me.listMatch.Items.Clear()
        End Try
    End Sub

    ''' <summary>
    ''' Same as buttonRegex1_Click, but with the pattern from textRegex2; both write to the one
    ''' match list.
    ''' </summary>
    Private Sub buttonRegex2_Click(ByVal sender As System.Object, _
        ByVal e As System.EventArgs) Handles buttonRegex2.Click
        Try
            Dim strRegex As String = Me.textRegex2.Text
            Dim reg As New Regex(strRegex)
            Dim matches As MatchCollection = reg.Matches(Me.textSrc.Text)

            Me.listMatch.Items.Clear()
            For i As Integer = 0 To matches.Count - 1
                Me.listMatch.Items.Add(matches(i).Value)
            Next
        Catch
            Me.listMatch.Items.Clear()
        End Try
    End Sub

#End Region

#End Region

End Class
