// Stands in for the maker's Telsano library, which is not to be had: only the members that
// RegexChk calls.
using System.Collections.Generic;
using System.Drawing;
using System.IO;
using System.Windows.Forms;

namespace Telsano.Setting
{
	/// <summary>
	/// A plain INI file beside the executable, with its extension changed to .ini.
	/// </summary>
	public class AwIni
	{
		private readonly string _fileName = Path.ChangeExtension(Application.ExecutablePath, ".ini");

		/// <summary>
		/// Returns the value of key in section, or defaultValue when the file, section or key is
		/// missing.
		/// </summary>
		public string GetValue(string section, string key, string defaultValue)
		{
			List<string> lines = readLines();
			int index = find(lines, section, key);
			return index < 0 ? defaultValue : lines[index].Substring(lines[index].IndexOf('=') + 1);
		}

		public void WriteValue(string section, string key, string value)
		{
			List<string> lines = readLines();
			string entry = key + "=" + value;
			int index = find(lines, section, key);
			if (index >= 0)
			{
				lines[index] = entry;
			}
			else
			{
				int start = lines.IndexOf("[" + section + "]");
				if (start < 0)
				{
					lines.Add("[" + section + "]");
					lines.Add(entry);
				}
				else
				{
					lines.Insert(start + 1, entry);
				}
			}
			File.WriteAllLines(_fileName, lines.ToArray());
		}

		private List<string> readLines()
		{
			return File.Exists(_fileName) ? new List<string>(File.ReadAllLines(_fileName)) : new List<string>();
		}

		/// <summary>
		/// Returns the index of the line "key=..." inside [section], or -1.
		/// </summary>
		private static int find(List<string> lines, string section, string key)
		{
			bool inSection = false;
			for (int i = 0; i < lines.Count; i++)
			{
				if (lines[i].StartsWith("["))
				{
					inSection = lines[i] == "[" + section + "]";
				}
				else if (inSection && lines[i].StartsWith(key + "="))
				{
					return i;
				}
			}
			return -1;
		}
	}

	/// <summary>
	/// Keeps a form's size and location in AwIni under the form's Name.
	/// </summary>
	public class AwFormSetting
	{
		private readonly AwIni _ini = new AwIni();

		public void SaveSize(Form form)
		{
			_ini.WriteValue(form.Name, "Width", form.Width.ToString());
			_ini.WriteValue(form.Name, "Height", form.Height.ToString());
		}

		public void SaveLocation(Form form)
		{
			_ini.WriteValue(form.Name, "Left", form.Left.ToString());
			_ini.WriteValue(form.Name, "Top", form.Top.ToString());
		}

		/// <summary>
		/// Puts back the stored size; with none stored, the form keeps its own.
		/// </summary>
		public void RestoreSize(Form form)
		{
			int width, height;
			if (int.TryParse(_ini.GetValue(form.Name, "Width", ""), out width)
				&& int.TryParse(_ini.GetValue(form.Name, "Height", ""), out height))
			{
				form.Size = new Size(width, height);
			}
		}

		/// <summary>
		/// Puts back the stored location; with none stored, the form keeps its start position.
		/// </summary>
		public void RestoreLocation(Form form)
		{
			int left, top;
			if (int.TryParse(_ini.GetValue(form.Name, "Left", ""), out left)
				&& int.TryParse(_ini.GetValue(form.Name, "Top", ""), out top))
			{
				form.StartPosition = FormStartPosition.Manual;
				form.Location = new Point(left, top);
			}
		}
	}
}
