// Stands in for the maker's Telsano library, which is not to be had: only the members that
// RegexChk calls.
using System.Windows.Forms;

namespace Telsano.IO
{
	public class AwFileDialog
	{
		/// <summary>
		/// Shows the Open dialog and returns the chosen path, or "" when it is cancelled.
		/// </summary>
		public static string GetOpenFileName(string title, string initialDirectory, string filter)
		{
			return show(new OpenFileDialog(), title, initialDirectory, "", filter);
		}

		/// <summary>
		/// Shows the Save dialog and returns the chosen path, or "" when it is cancelled.
		/// </summary>
		public static string GetSaveFileName(string title, string initialDirectory, string fileName, string filter)
		{
			return show(new SaveFileDialog(), title, initialDirectory, fileName, filter);
		}

		private static string show(FileDialog dialog, string title, string initialDirectory, string fileName, string filter)
		{
			using (dialog)
			{
				dialog.Title = title;
				dialog.InitialDirectory = initialDirectory;
				dialog.FileName = fileName;
				dialog.Filter = filter;
				return dialog.ShowDialog() == DialogResult.OK ? dialog.FileName : "";
			}
		}
	}
}
