// Stands in for the maker's Telsano library, which is not to be had: only the members that
// RegexChk calls.
using System;
using System.Text.RegularExpressions;
using System.Windows.Forms;

namespace Telsano.Utility
{
	/// <summary>
	/// A menu item that can be copied into another menu together with its submenu.
	/// </summary>
	public class AwClonableToolStripMenuItem : ToolStripMenuItem, ICloneable
	{
		/// <summary>
		/// Returns a copy with the text and the whole submenu; clicking the copy runs what
		/// clicking this item runs.
		/// </summary>
		public object Clone()
		{
			AwClonableToolStripMenuItem item = new AwClonableToolStripMenuItem();
			item.Name = Name;
			item.Text = Text;
			item.Click += delegate(object sender, EventArgs e) { OnClick(e); };
			foreach (ToolStripItem child in DropDownItems)
			{
				AwClonableToolStripMenuItem menu = child as AwClonableToolStripMenuItem;
				item.DropDownItems.Add(menu != null ? (ToolStripItem)menu.Clone() : new ToolStripSeparator());
			}
			return item;
		}
	}

	public class AwRegex
	{
		/// <summary>
		/// Returns the text escaped so that, put into a pattern, it matches itself literally.
		/// </summary>
		public static string ConvertToEscapedRegexText(string text)
		{
			return Regex.Escape(text);
		}
	}
}
