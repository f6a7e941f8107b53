// Shared by the stand-ins in stubs/: the process-wide list of stand-in objects started with a name
// (the MG object list shows them beside the objects named in MG_OBJECTS), the device lists taken from
// environment variables, and the plain dialog that the stand-ins' property pages show.
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Windows.Forms;

namespace Stubs
{
	internal static class StubObjects
	{
		static readonly List<KeyValuePair<string, object>> s_listRunning = new List<KeyValuePair<string, object>>();

		/// <summary>Lists a stand-in object under its name while it runs; an empty name lists nothing.</summary>
		public static void SetRunning(object obj, string name, bool running)
		{
			lock (s_listRunning)
			{
				s_listRunning.RemoveAll(p => ReferenceEquals(p.Value, obj));
				if (running && !string.IsNullOrEmpty(name))
					s_listRunning.Add(new KeyValuePair<string, object>(name, obj));
			}
		}

		public static List<KeyValuePair<string, object>> Running()
		{
			lock (s_listRunning)
				return new List<KeyValuePair<string, object>>(s_listRunning);
		}

		/// <summary>
		/// The names in the environment variable, separated by ';'. Where it is unset, one stand-in
		/// device of the given name.
		/// </summary>
		public static string[] Names(string variable, string defaultName)
		{
			string value = Environment.GetEnvironmentVariable(variable);
			if (value == null)
				return new string[] { defaultName };
			return value.Split(new char[] { ';' }, StringSplitOptions.RemoveEmptyEntries);
		}

		/// <summary>A plain modal dialog that shows the settings as text.</summary>
		public static void ShowText(int hwndOwner, string title, string text)
		{
			using (Form form = new Form())
			{
				form.Text = title;
				form.ClientSize = new Size(400, 300);
				form.StartPosition = FormStartPosition.CenterScreen;
				TextBox box = new TextBox();
				box.Multiline = true;
				box.ReadOnly = true;
				box.ScrollBars = ScrollBars.Vertical;
				box.Dock = DockStyle.Fill;
				box.Text = text.Replace("\n", Environment.NewLine);
				Button ok = new Button();
				ok.Text = "OK";
				ok.Dock = DockStyle.Bottom;
				ok.DialogResult = DialogResult.OK;
				form.Controls.Add(box);
				form.Controls.Add(ok);
				form.AcceptButton = ok;
				form.ShowDialog();
			}
		}
	}
}
