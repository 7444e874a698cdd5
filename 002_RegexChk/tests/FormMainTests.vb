Imports System.Drawing
Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports Xunit

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Drives the real FormMain of 002, with 001's dialogs, and answers its modal dialogs from a
''' timer.
''' </summary>
Public Class FormMainTests
    Implements IDisposable

    ''' <summary>
    ''' Expected window caption. A saved file's name follows it after two spaces, and after a
    ''' refused open the caption is this text plus the two spaces alone.
    ''' </summary>
    Private Const TITLE As String = "Regular Expression Checker"
    ''' <summary>
    ''' Menu text of the input support submenu under Tools. It is also the text click matches in the
    ''' right-click menus.
    ''' </summary>
    Private Const SUPPORT As String = "Input Support of Regular Expression"

    ' Telsano's AwIni keeps the settings beside the running executable, here the test host.
    Private Shared ReadOnly Ini As String = Path.ChangeExtension(Application.ExecutablePath, ".ini")
    ''' <summary>
    ''' Paths handed out by tempFile, deleted in Dispose whether or not a file was ever written
    ''' there.
    ''' </summary>
    Private ReadOnly _files As New List(Of String)
    ''' <summary>
    ''' Set only by start. Tests that never call start leave it Nothing, which is why Dispose checks
    ''' it.
    ''' </summary>
    Private _form As FormMain

    ''' <summary>
    ''' xUnit builds a new instance for each test, so deleting the ini here starts every test with
    ''' default settings unless the test writes its own ini first.
    ''' </summary>
    Public Sub New()
        File.Delete(Ini)
    End Sub

    ''' <summary>
    ''' Disposes the form first, then removes the ini and every temporary file, so none of them
    ''' outlive the test.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        If _form IsNot Nothing Then
            _form.Dispose()
        End If
        File.Delete(Ini)
        _files.ForEach(AddressOf File.Delete)
    End Sub

    ''' <summary>
    ''' DoEvents lets the Load handler and pending messages run before the test reads any control,
    ''' for example the size restored from the ini.
    ''' </summary>
    Private Sub start()
        _form = New FormMain()
        _form.Show()
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Searches the whole control tree. Index 0 throws when no control has that name, which fails
    ''' the test.
    ''' </summary>
    Private Function find(Of T As Control)(ByVal name As String) As T
        Return CType(_form.Controls.Find(name, True)(0), T)
    End Function

    Private Sub fill(ByVal src As String, ByVal regex1 As String, ByVal regex2 As String)
        find(Of TextBox)("textSrc").Text = src
        find(Of TextBox)("textRegex1").Text = regex1
        find(Of TextBox)("textRegex2").Text = regex2
    End Sub

    Private Function texts() As String()
        ' Order is source, first expression, second expression; the tests assert arrays in this
        ' order.
        Return New String() {find(Of TextBox)("textSrc").Text, find(Of TextBox)("textRegex1").Text, find(Of TextBox)("textRegex2").Text}
    End Function

    Private Function matches() As String()
        ' Assumes every list item is a String; Cast throws otherwise.
        Return find(Of ListBox)("listMatch").Items.Cast(Of String)().ToArray()
    End Function

    Private Function focus(ByVal name As String, ByVal text As String, ByVal caret As Integer) As TextBox
        ' Focus comes first so this box is the focused one that the input support inserts into.
        ' SelectionStart is set after Text because assigning Text moves the caret. For example,
        ' "ab" with caret 1 makes insertions land between a and b.
        Dim box As TextBox = find(Of TextBox)(name)
        box.Focus()
        box.Text = text
        box.SelectionStart = caret
        Return box
    End Function

    Private Function tempFile(ByVal content As String) As String
        ' A GUID name keeps runs from clashing. With content Nothing only the path exists, so Save
        ' As creates the file itself.
        Dim path As String = System.IO.Path.Combine(System.IO.Path.GetTempPath(), Guid.NewGuid().ToString() + ".xml")
        _files.Add(path)
        If content IsNot Nothing Then
            File.WriteAllText(path, content)
        End If
        Return path
    End Function

    ' An item is named by its text without "&" and without the "  ---  " description.
    Private Shared Sub click(ByVal items As ToolStripItemCollection, ByVal path As String())
        ' Matches on text with "&" removed, cut at "  ---" and trimmed, so "&Save As" matches
        ' "Save As". First throws when nothing matches.
        Dim item As ToolStripMenuItem = items.OfType(Of ToolStripMenuItem)().First( _
            Function(i) i.Text.Replace("&", "").Split(New String() {"  ---"}, 0)(0).Trim() = path(0))
        ' With one name left it clicks that item. Otherwise it descends into the matched item's
        ' drop-down with the rest of the path.
        If path.Length = 1 Then
            item.PerformClick()
        Else
            click(item.DropDownItems, path.Skip(1).ToArray())
        End If
    End Sub

    Private Sub menu(ByVal ParamArray path As String())
        ' The path starts at the menu bar, for example "File", "Save As".
        click(_form.MainMenuStrip.Items, path)
    End Sub

    ''' <summary>
    ''' Opens the box's right-click menu as a right-click does, then clicks the item.
    ''' </summary>
    Private Shared Sub context(ByVal box As TextBox, ByVal ParamArray path As String())
        ' While a TextBox keeps Mono's own menu, Mono shows that one instead and waits in it.
        Dim rightClick As Object() = {Message.Create(box.Handle, &H7B, box.Handle, New IntPtr(-1))}
        ' If the message call has not returned within 10 seconds, the process is killed instead of
        ' hanging. The one-shot timer is disposed on leaving Using, so it never fires after a
        ' normal return.
        Using New System.Threading.Timer(Sub(state) Environment.FailFast("Mono's own TextBox menu opened"), Nothing, 10000, -1)
            ' Calls the protected Control.WndProc by reflection so the message reaches the box's
            ' own handler synchronously.
            GetType(Control).GetMethod("WndProc", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(box, rightClick)
        End Using
        ' The program's own strip must be open before its items can be clicked.
        Assert.True(box.ContextMenuStrip.Visible)
        click(box.ContextMenuStrip.Items, path)
    End Sub

    ''' <summary>
    ''' Runs action and answers, in order, each modal dialog it opens; a dialog with no answer
    ''' left is closed. Returns what each dialog showed.
    ''' </summary>
    Private Shared Function dialogs(ByVal action As Action, ByVal ParamArray answers As Action(Of Form)()) As List(Of String)
        ' Every dialog already handled stays in seen, so a dialog that is still closing is never
        ' answered twice.
        Dim seen As New List(Of Form)
        Dim shown As New List(Of String)
        ' A Windows Forms timer ticks on the UI thread, even inside a modal dialog's message loop.
        ' That is how answers reach dialogs opened while action is blocked.
        Dim timer As New System.Windows.Forms.Timer()
        timer.Interval = 50
        AddHandler timer.Tick, _
            Sub(sender, e)
                ' Picks the first visible modal form not yet seen, so each tick handles at most
                ' one dialog.
                Dim dialog As Form = Application.OpenForms.Cast(Of Form)().FirstOrDefault( _
                    Function(f) f.Modal AndAlso f.Visible AndAlso Not seen.Contains(f))
                If dialog Is Nothing Then
                    Return
                End If
                seen.Add(dialog)
                shown.Add(describe(dialog))
                ' The nth dialog gets answers(n-1). With choose and then press, the file dialog
                ' gets choose and the following message box gets press. Dialogs beyond the answers
                ' are closed but still recorded.
                If seen.Count <= answers.Length Then
                    answers(seen.Count - 1)(dialog)
                Else
                    dialog.Close()
                End If
            End Sub
        timer.Start()
        ' The Finally disposes the timer even when action throws.
        Try
            action()
        Finally
            timer.Dispose()
        End Try
        ' Needs exactly one dialog per answer. A dialog that never opened, or an extra one that
        ' was closed, fails here. With no answers, it asserts that no dialog opened.
        Assert.Equal(answers.Length, shown.Count)
        Return shown
    End Function

    ' The caption, the dialog's own strings (Mono's message box keeps its text in one) and the
    ' texts of its controls.
    Private Shared Function describe(ByVal dialog As Form) As String
        ' Caption first, then the string fields, then the control texts, joined by line feeds, so
        ' Assert.Contains can find a message whichever place holds it.
        Dim text As String = dialog.Text
        For Each field As FieldInfo In dialog.GetType().GetFields(BindingFlags.NonPublic Or BindingFlags.Instance)
            If field.FieldType Is GetType(String) Then
                text += vbLf + CStr(field.GetValue(dialog))
            End If
        Next
        For Each control As Control In dialog.Controls
            text += vbLf + control.Text
        Next
        Return text
    End Function

    Private Shared Function press(ByVal button As String) As Action(Of Form)
        ' "&" is removed so "&OK" matches "OK". First throws when the dialog has no such button.
        Return Sub(dialog) dialog.Controls.OfType(Of Button)().First(Function(b) b.Text.Replace("&", "") = button).PerformClick()
    End Function

    Private Shared Function choose(ByVal path As String) As Action(Of Form)
        Return Sub(dialog)
                   ' The only editable combo box is taken as the file name box. Then Open or Save
                   ' is clicked.
                   dialog.Controls.OfType(Of ComboBox)().First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = path
                   dialog.Controls.OfType(Of Button)().First(Function(b) b.Text = "Open" OrElse b.Text = "Save").PerformClick()
               End Sub
    End Function

    Private Shared Function entry(ByVal text As String) As Action(Of Form)
        Return Sub(dialog)
                   ' Fills the entry box of FormDlgEntryAny, then confirms with OK.
                   dialog.Controls.Find("textEntry", False)(0).Text = text
                   press("OK")(dialog)
               End Sub
    End Function

    <Fact>
    Public Sub StartPutsBackStoredSizePlaceAndSplitter()
        ' The ini is written before start, so the Load handler reads these values.
        File.WriteAllLines(Ini, New String() {"[FormMain]", "Width=640", "Height=480", "Left=30", "Top=40", "SplitterDistance=150"})
        start()
        Assert.Equal(New Size(640, 480), _form.Size)
        Assert.Equal(New Point(30, 40), _form.Location)
        Assert.Equal(150, find(Of SplitContainer)("splitContainer1").SplitterDistance)
    End Sub

    <Fact>
    Public Sub ExecuteListsEachMatchOfEitherExpression()
        start()
        fill("a1 b22 c333", "\d+", "[a-z]")
        find(Of Button)("buttonRegex1").PerformClick()
        Assert.Equal(New String() {"1", "22", "333"}, matches())
        ' OnKeyDown is invoked directly with Enter on the second box, which runs the second
        ' expression.
        GetType(Control).GetMethod("OnKeyDown", BindingFlags.NonPublic Or BindingFlags.Instance) _
            .Invoke(find(Of TextBox)("textRegex2"), New Object() {New KeyEventArgs(Keys.Enter)})
        Assert.Equal(New String() {"a", "b", "c"}, matches())
        ' An invalid pattern such as "(" leaves the list empty instead of throwing out of the
        ' click.
        find(Of TextBox)("textRegex1").Text = "("
        find(Of Button)("buttonRegex1").PerformClick()
        Assert.Empty(matches())
    End Sub

    <Fact>
    Public Sub SaveAsThenOpenGivesBackTheTextsAndAnotherDataVersionIsRefused()
        start()
        Dim path As String = tempFile(Nothing)
        fill("x <1> & y", "a|b", "\d")
        dialogs(Sub() menu("File", "Save As"), choose(path))
        Assert.Equal(TITLE + "  " + System.IO.Path.GetFileName(path), _form.Text)
        ' The parent folder has a new GUID name, so it does not exist and the save fails.
        ' refused(0) is the file dialog and refused(1) is the error message.
        Dim missing As String = System.IO.Path.Combine(System.IO.Path.GetTempPath(), Guid.NewGuid().ToString(), "x.xml")
        Dim refused As List(Of String) = dialogs(Sub() menu("File", "Save As"), choose(missing), press("OK"))
        Assert.Contains("Cannot save to this file.", refused(1))
        ' A failed save keeps the caption of the last successful one.
        Assert.Equal(TITLE + "  " + System.IO.Path.GetFileName(path), _form.Text)
        ' Right after a save nothing counts as edited, so Close opens no dialog.
        dialogs(Sub() menu("File", "Close"))
        find(Of TextBox)("textSrc").Text = "edited"
        ' The edit makes Open ask first. Cancel keeps the edited text and loads nothing.
        Dim asked As List(Of String) = dialogs(Sub() menu("File", "Open"), choose(path), press("Cancel"))
        Assert.Contains("Do you permit canceling the edited contents?", asked(1))
        Assert.Equal("edited", find(Of TextBox)("textSrc").Text)
        dialogs(Sub() menu("File", "Open"), choose(path), press("OK"))
        Assert.Equal(New String() {"x <1> & y", "a|b", "\d"}, texts())

        ' Copies the saved file but changes its DataVersion element to 0.0. AppValue.DataVersion
        ' is a Const built into this assembly.
        Dim other As String = tempFile(File.ReadAllText(path).Replace("<DataVersion>" + AppValue.DataVersion + "<", "<DataVersion>0.0<"))
        Dim shown As List(Of String) = dialogs(Sub() menu("File", "Open"), choose(other), press("OK"))
        Assert.Contains("Type of data is not right.", shown(1))
        ' After a refused open the caption keeps only the two trailing spaces, with no file name.
        Assert.Equal(TITLE + "  ", _form.Text)
    End Sub

    <Fact>
    Public Sub CloseAfterAnEditAsksAndExitStoresTheSettings()
        start()
        find(Of TextBox)("textSrc").Text = "edited"
        Dim shown As List(Of String) = dialogs(Sub() menu("File", "Close"), press("Cancel"))
        Assert.Contains("Do you permit canceling the edited contents?", shown(0))
        Assert.Equal("edited", find(Of TextBox)("textSrc").Text)

        ' Exit with OK after an edit disposes the form, and the ini then holds every size and
        ' place key.
        dialogs(Sub() menu("File", "Exit"), press("OK"))
        Assert.True(_form.IsDisposed)
        Dim stored As String() = File.ReadAllLines(Ini)
        For Each key As String In New String() {"Width=", "Height=", "Left=", "Top=", "SplitterDistance="}
            Assert.Contains(stored, Function(line) line.StartsWith(key))
        Next
    End Sub

    <Fact>
    Public Sub ClearItemsClearTheirSections()
        start()
        fill("a1", "\d", "a")
        find(Of Button)("buttonRegex1").PerformClick()
        ' Clear Input Section empties only the source box. Clear Regular Expressions empties both
        ' expression boxes. The match list keeps its single "1" until Clear Output Section.
        menu("Tools", "Clear Input Section")
        Assert.Equal(New String() {"", "\d", "a"}, texts())
        menu("Tools", "Clear Regular Expressions")
        Assert.Equal(New String() {"", "", ""}, texts())
        Assert.Single(matches())
        menu("Tools", "Clear Output Section")
        Assert.Empty(matches())

        fill("a1", "\d", "a")
        find(Of Button)("buttonRegex1").PerformClick()
        menu("Tools", "Clear All")
        Assert.Equal(New String() {"", "", ""}, texts())
        Assert.Empty(matches())
    End Sub

    <Fact>
    Public Sub InputSupportInsertsAtTheCaretOfTheFocusedBox()
        start()
        Dim regex1 As TextBox = focus("textRegex1", "ab", 1)
        ' "\d" is inserted at caret 1 of "ab", giving "a\db". The caret moves past the insert: 1 +
        ' 2 = 3.
        menu("Tools", SUPPORT, "Character Set", "\d")
        Assert.Equal("a\db", regex1.Text)
        Assert.Equal(3, regex1.SelectionStart)

        Dim regex2 As TextBox = focus("textRegex2", "xy", 1)
        ' Both inserts go into the second box only. "+?" at caret 1 gives "x+?y" with caret 3,
        ' then "|" at caret 3 gives "x+?|y".
        context(regex2, "Repeat", "+?")
        context(regex2, "Others", "|")
        Assert.Equal("x+?|y", regex2.Text)
        Assert.Equal("a\db", regex1.Text)
    End Sub

    <Fact>
    Public Sub AnyCharactersInsertsTheEscapedTextAndCancelNothing()
        start()
        Dim regex1 As TextBox = focus("textRegex1", "ab", 1)
        dialogs(Sub() menu("Tools", SUPPORT, "Any Characters"), entry("a.b (c)"))
        ' The entered text is inserted escaped: ".", the space, "(" and ")" each get a backslash.
        ' "a\.b\ \(c\)" lands at caret 1 of "ab".
        Assert.Equal("aa\.b\ \(c\)b", regex1.Text)
        ' Cancel in the entry dialog inserts nothing.
        dialogs(Sub() context(regex1, "Any Characters"), press("Cancel"))
        Assert.Equal("aa\.b\ \(c\)b", regex1.Text)
    End Sub

    <Fact>
    Public Sub HelpAboutOpensItsDialogAndTheReadmeIsBesideTheProgram()
        start()
        Dim shown As List(Of String) = dialogs(Sub() menu("Help", "About"), press("OK"))
        Assert.Contains(TITLE, shown(0))
        Assert.Contains("Version " + Application.ProductVersion, shown(0))
        ' The program's own build folder: 002_RegexChk/src/bin/... beside 002_RegexChk/tests/bin/...
        Dim program As String = AppDomain.CurrentDomain.BaseDirectory.Replace( _
            Path.Combine("_RegexChk", "tests"), Path.Combine("_RegexChk", "src"))
        ' Checks both the program and its readme in the program's build folder.
        Assert.True(File.Exists(Path.Combine(program, "RegexChk.exe")))
        Assert.True(File.Exists(Path.Combine(program, "Readme_En.txt")))
    End Sub

    <Fact>
    Public Sub WindowIsKeptAtLeast400By400()
        start()
        ' A smaller size is raised to the 400 by 400 minimum on both sides.
        _form.Size = New Size(300, 200)
        Assert.Equal(New Size(400, 400), _form.Size)
        ' The width is written to the ini on resize, without any exit.
        Assert.Contains("Width=400", File.ReadAllLines(Ini))
    End Sub

    <Fact>
    Public Sub AppEditionGivesTheThreeEditionNames()
        ' Needs no form; only the three edition strings are compared.
        Assert.Equal(New String() {"Light Edition", "Standard Edition", "Professional Edition"}, _
            New String() {AppEdition.LightEdition, AppEdition.StandardEdition, AppEdition.ProfessionalEdition})
    End Sub

    <Fact>
    Public Sub CloseWithNothingChangedDoesNotAsk()
        start()
        dialogs(Sub() menu("File", "Close"))
        ' With nothing opened or edited, Close asks nothing and the caption is TITLE with no
        ' trailing spaces.
        Assert.Equal(TITLE, _form.Text)
    End Sub

    <Fact>
    Public Sub SaveWithNoCurrentFileGoesThroughSaveAsThenSavesThere()
        start()
        Dim path As String = tempFile(Nothing)
        fill("one", "", "")
        ' With no current file, Save opens the save dialog. The second Save writes to that same
        ' path and opens no dialog.
        dialogs(Sub() menu("File", "Save"), choose(path))
        find(Of TextBox)("textSrc").Text = "two"
        dialogs(Sub() menu("File", "Save"))
        Assert.Contains("<Src>two</Src>", File.ReadAllText(path))
    End Sub

    <Fact>
    Public Sub OpenRefusesAFileThatIsNotXmlOrOfAnotherProduct()
        start()
        ' Two refused inputs: text that is not XML, and XML with the right DataVersion but another
        ' ProductName.
        For Each content As String In New String() {"not xml", "<Value><ProductName>Other</ProductName><DataVersion>" + AppValue.DataVersion + "</DataVersion></Value>"}
            Dim path As String = tempFile(content)
            Dim shown As List(Of String) = dialogs(Sub() menu("File", "Open"), choose(path), press("OK"))
            Assert.Contains("Type of data is not right.", shown(1))
        Next
    End Sub

    <Fact>
    Public Sub InputSupportNeedsAFocusedRegexBox()
        start()
        Dim regex1 As TextBox = focus("textRegex1", "", 0)
        ' The first right-click item is enabled only while an expression box has the focus.
        Assert.True(regex1.ContextMenuStrip.Items(0).Enabled)
        focus("textSrc", "", 0)
        Assert.False(regex1.ContextMenuStrip.Items(0).Enabled)
        ' Clicking an item with the source box focused shows the unknown-position message and
        ' leaves the expression box unchanged.
        Dim shown As List(Of String) = dialogs(Sub() context(regex1, "Character Set", "."), press("OK"))
        Assert.Contains("The input position of the regular expression is unknown.", shown(0))
        Assert.Equal("", regex1.Text)
    End Sub

End Class
