using System.IO;
using System.Linq;
using System.Windows.Forms;
using Xunit;

namespace RegexChk.Tests
{
	/// <summary>
	/// How the shared tests reach 003's MainMenu, the regex boxes' ContextMenu and the Splitter.
	/// </summary>
	public static class Ui
	{
		public const string SplitterKey = "SplitPosition";

		public static void Menu(Form form, params string[] path)
		{
			click(form.Menu.MenuItems, path);
		}

		public static void Context(TextBox box, params string[] path)
		{
			click(box.ContextMenu.MenuItems, path);
		}

		public static bool ContextEnabled(TextBox box)
		{
			return box.ContextMenu.MenuItems[0].Enabled;
		}

		public static int Splitter(Form form)
		{
			return ((Splitter)form.Controls.Find("splitter1", true)[0]).SplitPosition;
		}

		// An item is named by its text without '&' and without the "  ---  " description.
		private static void click(Menu.MenuItemCollection items, string[] path)
		{
			MenuItem item = items.Cast<MenuItem>().First(i => i.Text.Replace("&", "").Split(new[] { "  ---" }, 0)[0].Trim() == path[0]);
			if (path.Length == 1)
			{
				item.PerformClick();
			}
			else
			{
				click(item.MenuItems, path.Skip(1).ToArray());
			}
		}
	}

	public partial class FormMainTests
	{
		[Fact]
		public void MovingTheSplitterStoresItsPosition()
		{
			start();
			find<Splitter>("splitter1").SplitPosition = 120;
			Assert.Contains("SplitPosition=120", File.ReadAllLines(Ini));
		}
	}
}
