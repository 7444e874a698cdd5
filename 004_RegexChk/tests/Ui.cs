using System;
using System.Linq;
using System.Reflection;
using System.Windows.Forms;
using Xunit;

namespace RegexChk.Tests
{
	/// <summary>
	/// How the shared tests reach 004's MenuStrip, the regex boxes' ContextMenuStrip and the
	/// SplitContainer.
	/// </summary>
	public static class Ui
	{
		public const string SplitterKey = "SplitterDistance";

		public static void Menu(Form form, params string[] path)
		{
			click(form.MainMenuStrip.Items, path);
		}

		/// <summary>
		/// Opens the box's right-click menu as a right-click does, then clicks the item.
		/// </summary>
		public static void Context(TextBox box, params string[] path)
		{
			// While a TextBox keeps Mono's own menu, Mono shows that one instead and waits in it.
			object[] message = { Message.Create(box.Handle, 0x007B, box.Handle, new IntPtr(-1)) };
			using (new System.Threading.Timer(_ => Environment.FailFast("Mono's own TextBox menu opened"), null, 10000, -1))
			{
				typeof(Control).GetMethod("WndProc", BindingFlags.NonPublic | BindingFlags.Instance).Invoke(box, message);
			}
			Assert.True(box.ContextMenuStrip.Visible);
			click(box.ContextMenuStrip.Items, path);
		}

		public static bool ContextEnabled(TextBox box)
		{
			return box.ContextMenuStrip.Items[0].Enabled;
		}

		public static int Splitter(Form form)
		{
			return ((SplitContainer)form.Controls.Find("splitContainer1", true)[0]).SplitterDistance;
		}

		// An item is named by its text without '&' and without the "  ---  " description.
		private static void click(ToolStripItemCollection items, string[] path)
		{
			ToolStripMenuItem item = items.OfType<ToolStripMenuItem>().First(i => i.Text.Replace("&", "").Split(new[] { "  ---" }, 0)[0].Trim() == path[0]);
			if (path.Length == 1)
			{
				item.PerformClick();
			}
			else
			{
				click(item.DropDownItems, path.Skip(1).ToArray());
			}
		}
	}
}
