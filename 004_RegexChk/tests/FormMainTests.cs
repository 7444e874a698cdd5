/*
 * Drives the real FormMain through its menus, boxes and buttons, with tests run one at a time
 * because they share one INI file and the application's open forms. xUnit builds a new instance
 * for each test: the constructor and Dispose delete the INI so no test sees another's settings,
 * and Dispose also removes every path handed out by tempFile. start must run first, since find,
 * fill, focus and matches search the shown form. Modal dialogs block the test thread, so dialogs
 * answers them from a timer and records each one's texts through describe for the asserts.
 */
using System;
using System.Collections.Generic;
using System.Drawing;
using System.IO;
using System.Linq;
using System.Reflection;
using System.Windows.Forms;
using Xunit;

[assembly: CollectionBehavior(DisableTestParallelization = true)]

namespace RegexChk.Tests
{
	/// <summary>
	/// Drives the real FormMain of 003 or 004 (Ui.cs tells the two apart) and answers its modal
	/// dialogs from a timer.
	/// </summary>
	public partial class FormMainTests : IDisposable
	{
		/// <summary>
		/// Expected caption: plain after a close, followed by two spaces and the file name after a
		/// save, and by two spaces alone after a refused open.
		/// </summary>
		private const string TITLE = "Regular Expression Checker";
		private const string SUPPORT = "Input Support of Regular Expression";

		// Telsano's AwIni keeps the settings beside the running executable, here the test host.
		private static readonly string Ini = Path.ChangeExtension(Application.ExecutablePath, ".ini");
		/// <summary>
		/// Paths are listed before anything is written, so a file that Save As creates later is
		/// deleted too.
		/// </summary>
		private readonly List<string> _files = new List<string>();
		private FormMain _form;

		/// <summary>
		/// The test that needs stored settings writes the INI after this has run.
		/// </summary>
		public FormMainTests()
		{
			File.Delete(Ini);
		}

		public void Dispose()
		{
			// Null when a test never called start.
			if (_form != null)
			{
				_form.Dispose();
			}
			File.Delete(Ini);
			_files.ForEach(File.Delete);
		}

		private void start()
		{
			_form = new FormMain();
			_form.Show();
			// Lets pending messages, such as the form's load and layout, run before the test
			// touches controls.
			Application.DoEvents();
		}

		private T find<T>(string name) where T : Control
		{
			// Searches nested controls too; a missing name throws at the index.
			return (T)_form.Controls.Find(name, true)[0];
		}

		private void fill(string src, string regex1, string regex2)
		{
			find<TextBox>("textSrc").Text = src;
			find<TextBox>("textRegex1").Text = regex1;
			find<TextBox>("textRegex2").Text = regex2;
		}

		private string[] matches()
		{
			return find<ListBox>("listMatch").Items.Cast<string>().ToArray();
		}

		/// <summary>
		/// The box is focused before text and caret are set, because input support acts on the
		/// focused box; caret 1 in "ab" sits between a and b.
		/// </summary>
		private TextBox focus(string name, string text, int caret)
		{
			TextBox box = find<TextBox>(name);
			box.Focus();
			box.Text = text;
			box.SelectionStart = caret;
			return box;
		}

		private string tempFile(string content)
		{
			string path = Path.Combine(Path.GetTempPath(), Guid.NewGuid() + ".xml");
			_files.Add(path);
			// With null the file is not created, leaving the path free for Save As.
			if (content != null)
			{
				File.WriteAllText(path, content);
			}
			return path;
		}

		/// <summary>
		/// Runs action and answers, in order, each modal dialog it opens; a dialog with no answer
		/// left is closed. Returns what each dialog showed.
		/// </summary>
		private static List<string> dialogs(Action action, params Action<Form>[] answers)
		{
			// Dialogs already handled, so one still open at the next tick is not answered twice.
			List<Form> seen = new List<Form>();
			List<string> shown = new List<string>();
			Timer timer = new Timer();
			timer.Interval = 50;
			// A WinForms timer ticks on the UI thread, so it keeps running inside the dialog's own
			// message loop while action waits in ShowDialog.
			timer.Tick += delegate
			{
				Form dialog = Application.OpenForms.Cast<Form>().FirstOrDefault(f => f.Modal && f.Visible && !seen.Contains(f));
				if (dialog == null)
				{
					return;
				}
				seen.Add(dialog);
				shown.Add(describe(dialog));
				if (seen.Count <= answers.Length)
				{
					// Answers go by order of appearance: with choose(path) then press("OK"), the
					// file dialog gets the path, the following message box gets OK, and a third
					// dialog would just be closed.
					answers[seen.Count - 1](dialog);
				}
				else
				{
					dialog.Close();
				}
			};
			timer.Start();
			try
			{
				action();
			}
			finally
			{
				// Disposing also stops the timer when action throws.
				timer.Dispose();
			}
			// Fails when more or fewer dialogs appeared than answers given; with no answers it
			// proves nothing was asked.
			Assert.Equal(answers.Length, shown.Count);
			return shown;
		}

		// The caption, the dialog's own strings (Mono's message box keeps its text in one) and the
		// texts of its controls.
		private static string describe(Form dialog)
		{
			string text = dialog.Text;
			foreach (FieldInfo field in dialog.GetType().GetFields(BindingFlags.NonPublic | BindingFlags.Instance))
			{
				if (field.FieldType == typeof(string))
				{
					// Each string field is added on its own line; tests only check that a message
					// is contained.
					text += "\n" + field.GetValue(dialog);
				}
			}
			foreach (Control control in dialog.Controls)
			{
				text += "\n" + control.Text;
			}
			return text;
		}

		private static Action<Form> press(string button)
		{
			// Mnemonic marks are dropped, so "&OK" matches "OK"; First throws when no such button
			// exists.
			return dialog => dialog.Controls.OfType<Button>().First(b => b.Text.Replace("&", "") == button).PerformClick();
		}

		private static Action<Form> choose(string path)
		{
			return dialog =>
			{
				// The file dialog's editable combo box takes the typed path.
				dialog.Controls.OfType<ComboBox>().First(c => c.DropDownStyle == ComboBoxStyle.DropDown).Text = path;
				dialog.Controls.OfType<Button>().First(b => b.Text == "Open" || b.Text == "Save").PerformClick();
			};
		}

		private static Action<Form> entry(string text)
		{
			return dialog =>
			{
				// textEntry is looked up only among the dialog's top-level controls.
				dialog.Controls.Find("textEntry", false)[0].Text = text;
				press("OK")(dialog);
			};
		}

		[Fact]
		public void StartPutsBackStoredSizePlaceAndSplitter()
		{
			// The section is the form's Name, under which the settings are kept.
			File.WriteAllLines(Ini, new[] { "[FormMain]", "Width=640", "Height=480", "Left=30", "Top=40", Ui.SplitterKey + "=150" });
			start();
			Assert.Equal(new Size(640, 480), _form.Size);
			Assert.Equal(new Point(30, 40), _form.Location);
			Assert.Equal(150, Ui.Splitter(_form));
		}

		[Fact]
		public void ExecuteListsEachMatchOfEitherExpression()
		{
			start();
			// On "a1 b22 c333", \d+ gives 1, 22, 333 and [a-z] gives a, b, c.
			fill("a1 b22 c333", @"\d+", "[a-z]");
			find<Button>("buttonRegex1").PerformClick();
			Assert.Equal(new[] { "1", "22", "333" }, matches());
			TextBox regex2 = find<TextBox>("textRegex2");
			// OnKeyDown is protected, so reflection delivers Enter to textRegex2 without real
			// keyboard input.
			typeof(Control).GetMethod("OnKeyDown", BindingFlags.NonPublic | BindingFlags.Instance)
				.Invoke(regex2, new object[] { new KeyEventArgs(Keys.Enter) });
			Assert.Equal(new[] { "a", "b", "c" }, matches());
			// "(" is not a valid pattern; the earlier matches must not remain.
			find<TextBox>("textRegex1").Text = "(";
			find<Button>("buttonRegex1").PerformClick();
			Assert.Empty(matches());
		}

		[Fact]
		public void SaveAsThenOpenGivesBackTheTextsAndAnotherDataVersionIsRefused()
		{
			start();
			string path = tempFile(null);
			fill("x <1> & y", "a|b", @"\d");
			dialogs(() => Ui.Menu(_form, "File", "Save As"), choose(path));
			Assert.Equal(TITLE + "  " + Path.GetFileName(path), _form.Text);
			// A fresh GUID folder does not exist, so saving there fails and a message box follows
			// the file dialog.
			string missing = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString(), "x.xml");
			List<string> refused = dialogs(() => Ui.Menu(_form, "File", "Save As"), choose(missing), press("OK"));
			Assert.Contains("Cannot save to this file.", refused[1]);
			Assert.Equal(TITLE + "  " + Path.GetFileName(path), _form.Text);
			// Nothing was edited since the save, so Close asks nothing.
			dialogs(() => Ui.Menu(_form, "File", "Close"));
			find<TextBox>("textSrc").Text = "edited";
			List<string> asked = dialogs(() => Ui.Menu(_form, "File", "Open"), choose(path), press("Cancel"));
			Assert.Contains("Do you permit canceling the edited contents?", asked[1]);
			Assert.Equal("edited", find<TextBox>("textSrc").Text);
			dialogs(() => Ui.Menu(_form, "File", "Open"), choose(path), press("OK"));
			Assert.Equal("x <1> & y", find<TextBox>("textSrc").Text);
			Assert.Equal("a|b", find<TextBox>("textRegex1").Text);
			Assert.Equal(@"\d", find<TextBox>("textRegex2").Text);

			// A copy whose DataVersion is 0.0; the replace needs the version followed directly by
			// the closing tag.
			string other = tempFile(File.ReadAllText(path).Replace("<DataVersion>" + AppValue.DataVersion + "<", "<DataVersion>0.0<"));
			List<string> shown = dialogs(() => Ui.Menu(_form, "File", "Open"), choose(other), press("OK"));
			Assert.Contains("Type of data is not right.", shown[1]);
			Assert.Equal(TITLE + "  ", _form.Text);
		}

		[Fact]
		public void CloseAfterAnEditAsksAndExitStoresTheSettings()
		{
			start();
			find<TextBox>("textSrc").Text = "edited";
			List<string> shown = dialogs(() => Ui.Menu(_form, "File", "Close"), press("Cancel"));
			Assert.Contains("Do you permit canceling the edited contents?", shown[0]);
			Assert.Equal("edited", find<TextBox>("textSrc").Text);

			// The source box still holds the edit, so Exit asks before the form is disposed.
			dialogs(() => Ui.Menu(_form, "File", "Exit"), press("OK"));
			Assert.True(_form.IsDisposed);
			string[] stored = File.ReadAllLines(Ini);
			foreach (string key in new[] { "Width=", "Height=", "Left=", "Top=", Ui.SplitterKey + "=" })
			{
				Assert.Contains(stored, line => line.StartsWith(key));
			}
		}

		[Fact]
		public void ClearItemsClearTheirSections()
		{
			start();
			fill("a1", @"\d", "a");
			find<Button>("buttonRegex1").PerformClick();
			Ui.Menu(_form, "Tools", "Clear Input Section");
			// Only the source box is emptied; both patterns stay.
			Assert.Equal(new[] { "", @"\d", "a" }, new[] { find<TextBox>("textSrc").Text, find<TextBox>("textRegex1").Text, find<TextBox>("textRegex2").Text });
			Ui.Menu(_form, "Tools", "Clear Regular Expressions");
			Assert.Equal("", find<TextBox>("textRegex1").Text + find<TextBox>("textRegex2").Text);
			// Clearing the patterns leaves the earlier single match "1" in the list.
			Assert.Single(matches());
			Ui.Menu(_form, "Tools", "Clear Output Section");
			Assert.Empty(matches());

			fill("a1", @"\d", "a");
			find<Button>("buttonRegex1").PerformClick();
			Ui.Menu(_form, "Tools", "Clear All");
			Assert.Equal("", find<TextBox>("textSrc").Text + find<TextBox>("textRegex1").Text + find<TextBox>("textRegex2").Text);
			Assert.Empty(matches());
		}

		[Fact]
		public void InputSupportInsertsAtTheCaretOfTheFocusedBox()
		{
			start();
			TextBox regex1 = focus("textRegex1", "ab", 1);
			// Inserting \d at caret 1 in "ab" gives a\db, and the caret moves past the two
			// inserted characters to 3.
			Ui.Menu(_form, "Tools", SUPPORT, "Character Set", @"\d");
			Assert.Equal(@"a\db", regex1.Text);
			Assert.Equal(3, regex1.SelectionStart);

			TextBox regex2 = focus("textRegex2", "xy", 1);
			Ui.Context(regex2, "Repeat", "+?");
			Ui.Context(regex2, "Others", "|");
			Assert.Equal("x+?|y", regex2.Text);
			// regex1 is unchanged, so the insertions went only to the focused box.
			Assert.Equal(@"a\db", regex1.Text);
		}

		[Fact]
		public void AnyCharactersInsertsTheEscapedTextAndCancelNothing()
		{
			start();
			TextBox regex1 = focus("textRegex1", "ab", 1);
			dialogs(() => Ui.Menu(_form, "Tools", SUPPORT, "Any Characters"), entry("a.b (c)"));
			// "a.b (c)" escapes to a\.b\ \(c\), inserted between a and b.
			Assert.Equal(@"aa\.b\ \(c\)b", regex1.Text);
			dialogs(() => Ui.Context(regex1, "Any Characters"), press("Cancel"));
			Assert.Equal(@"aa\.b\ \(c\)b", regex1.Text);
		}

		[Fact]
		public void HelpAboutOpensItsDialogAndTheReadmeIsBesideTheProgram()
		{
			start();
			List<string> shown = dialogs(() => Ui.Menu(_form, "Help", "About"), press("OK"));
			Assert.Contains(TITLE, shown[0]);
			Assert.Contains("Version " + Application.ProductVersion, shown[0]);
			// The program's own build folder: 00N_RegexChk/src/bin/... beside 00N_RegexChk/tests/bin/...
			string program = AppDomain.CurrentDomain.BaseDirectory.Replace(
				Path.Combine("_RegexChk", "tests"), Path.Combine("_RegexChk", "src"));
			// Tests build next to the program, so swapping the tests folder for src reaches its
			// output.
			Assert.True(File.Exists(Path.Combine(program, "RegexChk.exe")));
			Assert.True(File.Exists(Path.Combine(program, "Readme_En.txt")));
		}

		[Fact]
		public void WindowIsKeptAtLeast400By400()
		{
			start();
			_form.Size = new Size(300, 200);
			// Both sides are raised to 400, and the new width is already in the INI.
			Assert.Equal(new Size(400, 400), _form.Size);
			Assert.Contains("Width=400", File.ReadAllLines(Ini));
		}

		[Fact]
		public void CloseWithNothingChangedDoesNotAsk()
		{
			start();
			dialogs(() => Ui.Menu(_form, "File", "Close"));
			Assert.Equal(TITLE, _form.Text);
		}

		[Fact]
		public void SaveWithNoCurrentFileGoesThroughSaveAsThenSavesThere()
		{
			start();
			string path = tempFile(null);
			fill("one", "", "");
			dialogs(() => Ui.Menu(_form, "File", "Save"), choose(path));
			find<TextBox>("textSrc").Text = "two";
			// The file chosen before is reused, so no dialog appears.
			dialogs(() => Ui.Menu(_form, "File", "Save"));
			Assert.Contains("<Src>two</Src>", File.ReadAllText(path));
		}

		[Fact]
		public void OpenRefusesAFileThatIsNotXmlOrOfAnotherProduct()
		{
			start();
			// The second content has the right DataVersion, so its refusal comes from the
			// ProductName alone.
			foreach (string content in new[] { "not xml", "<Value><ProductName>Other</ProductName><DataVersion>" + AppValue.DataVersion + "</DataVersion></Value>" })
			{
				string path = tempFile(content);
				List<string> shown = dialogs(() => Ui.Menu(_form, "File", "Open"), choose(path), press("OK"));
				Assert.Contains("Type of data is not right.", shown[1]);
			}
		}

		[Fact]
		public void InputSupportNeedsAFocusedRegexBox()
		{
			start();
			TextBox regex1 = focus("textRegex1", "", 0);
			// Reads the menu's first item; it is enabled while a regex box has the focus.
			Assert.True(Ui.ContextEnabled(regex1));
			focus("textSrc", "", 0);
			Assert.False(Ui.ContextEnabled(regex1));
			// Focus is now on the source box, so the insertion is refused with a message and
			// regex1 stays empty.
			List<string> shown = dialogs(() => Ui.Context(regex1, "Character Set", "."), press("OK"));
			Assert.Contains("The input position of the regular expression is unknown.", shown[0]);
			Assert.Equal("", regex1.Text);
		}
	}
}
