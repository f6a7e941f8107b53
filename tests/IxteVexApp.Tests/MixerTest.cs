using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Reflection;
using System.Windows.Forms;
using Microsoft.Win32;
using TestUi;
using VelneLor;

namespace IxteVexApp.Tests
{
	/// <summary>
	/// What the vision mixer tests share: the stand-ins' devices (environment variables), the character generator's
	/// template folder (registry value DemoPath, restored afterwards), a scratch folder, and ways to drive Form1 as
	/// Main creates it.
	/// </summary>
	public abstract class MixerTest : IDisposable
	{
		const string CgKey = @"Software\AlnoDex\MLCharGen";
		static readonly string[] s_arrEnv = { "MG_VIDEO_DEVICES", "MG_AUDIO_DEVICES", "MG_OBJECTS", "MG_VIDEO_OUTPUTS",
			"MG_AUDIO_OUTPUTS", "MG_DECKLINK_DEVICES", "MG_DECKLINK_LINES", "MG_DV_DEVICES" };

		protected readonly string m_dir = Path.Combine(Path.GetTempPath(), "ixtevex-tests-" + Guid.NewGuid().ToString("N"));
		protected readonly string m_cgDir;
		readonly Dictionary<string, string> m_mapEnv = new Dictionary<string, string>();
		readonly object m_oldDemoPath;
		readonly object m_oldDemoMode;

		protected MixerTest()
		{
			m_cgDir = Path.Combine(m_dir, "cg");
			Directory.CreateDirectory(m_cgDir);
			File.WriteAllText(Path.Combine(m_cgDir, "full.ml-cgc"), "cg-template 1\nlogo\ntitle\nnews\nstocks-n-weather\nbanner\n");
			File.WriteAllText(Path.Combine(m_cgDir, "lower.ml-cgc"), "cg-template 1\ntitle\nbanner\n");
			File.WriteAllText(Path.Combine(m_cgDir, "bad.ml-cgc"), "logo\n");
			File.WriteAllText(Path.Combine(m_dir, "clip.avi"), "");

			foreach (string sName in s_arrEnv)
				m_mapEnv[sName] = Environment.GetEnvironmentVariable(sName);
			Environment.SetEnvironmentVariable("MG_VIDEO_DEVICES", "Cam A;Cam B;<None>;<Screen Capture>");
			Environment.SetEnvironmentVariable("MG_AUDIO_DEVICES", "Mic A;Mic B");
			Environment.SetEnvironmentVariable("MG_OBJECTS", "Studio A");
			Environment.SetEnvironmentVariable("MG_VIDEO_OUTPUTS", "Screen 1");
			Environment.SetEnvironmentVariable("MG_AUDIO_OUTPUTS", "Speakers");
			Environment.SetEnvironmentVariable("MG_DECKLINK_DEVICES", "Card 1");
			Environment.SetEnvironmentVariable("MG_DECKLINK_LINES", "Out A;Out B");
			Environment.SetEnvironmentVariable("MG_DV_DEVICES", "DV 1");

			using (RegistryKey key = Registry.CurrentUser.CreateSubKey(CgKey))
			{
				m_oldDemoPath = key.GetValue("DemoPath");
				m_oldDemoMode = key.GetValue("DemoMode");
				key.SetValue("DemoPath", m_cgDir);
				key.SetValue("DemoMode", 0);
			}
		}

		public void Dispose()
		{
			foreach (KeyValuePair<string, string> env in m_mapEnv)
				Environment.SetEnvironmentVariable(env.Key, env.Value);
			using (RegistryKey key = Registry.CurrentUser.CreateSubKey(CgKey))
			{
				Restore(key, "DemoPath", m_oldDemoPath);
				Restore(key, "DemoMode", m_oldDemoMode);
			}
			Directory.Delete(m_dir, true);
		}

		static void Restore(RegistryKey key, string sName, object oldValue)
		{
			if (oldValue == null)
				key.DeleteValue(sName, false);
			else
				key.SetValue(sName, oldValue);
		}

		protected static void SetDemoMode(int nMode)
		{
			Registry.SetValue(@"HKEY_CURRENT_USER\" + CgKey, "DemoMode", nMode);
		}

		// --- driving Form1 ---

		/// <summary>Runs Main's form: shows it, answers its start dialog with New Project, runs the body, closes the mixer.</summary>
		protected static void Run(Action<Form1> body)
		{
			Ui.Run(() =>
			{
				Form1 form = Start(d => Click(d, "buttonNew"));
				try { body(form); }
				finally { Shut(form); }
			});
		}

		/// <summary>Shows a new Form1 and handles the start dialog that its timer opens.</summary>
		protected static Form1 Start(Action<Form> answer)
		{
			bool bDone = false;
			Ui.OnNextDialog(d => { answer(d); bDone = true; });
			Form1 form = Ui.Show(new Form1());
			Until(() => bDone);
			return form;
		}

		/// <summary>Stops what the form started (the stand-ins list running objects process-wide) and drops unsaved changes.</summary>
		protected static void Shut(Form1 form)
		{
			typeof(Form1).GetField("m_bDirty", BindingFlags.Instance | BindingFlags.NonPublic).SetValue(form, false);
			try { Call(form, "CloseCapture"); } catch (Exception) { }
			try { Mixer(form).Close(); } catch (Exception) { }
		}

		protected static void Until(Func<bool> condition)
		{
			DateTime end = DateTime.Now.AddSeconds(10);
			while (!condition())
			{
				if (DateTime.Now > end)
					throw new TimeoutException("The condition was not met");
				Ui.Wait(20);
			}
		}

		protected static T Field<T>(object form, string name) { return Ui.Field<T>(form, name); }
		protected static void Click(object form, string button) { Field<Button>(form, button).PerformClick(); }
		protected static void Menu(Form1 form, string item) { Field<ToolStripMenuItem>(form, item).PerformClick(); }

		protected static CoIxteVexClass Mixer(Form1 form) { return Field<CoIxteVexClass>(form, "m_objVideoMixer"); }
		protected static IMLVideoMixer Video(Form1 form) { return Field<IMLVideoMixer>(form, "m_pMLVideoMixer"); }
		protected static IMLVideoMixerScene Scenes(Form1 form) { return Field<IMLVideoMixerScene>(form, "m_pMLVideoMixerScene"); }

		/// <summary>A private member of the program or of a stand-in that no interface reads back.</summary>
		protected static T Private<T>(object obj, string name)
		{
			for (Type type = obj.GetType(); type != null; type = type.BaseType)
			{
				FieldInfo field = type.GetField(name, BindingFlags.Instance | BindingFlags.NonPublic | BindingFlags.Public | BindingFlags.DeclaredOnly);
				if (field != null)
					return (T)field.GetValue(obj);
			}
			throw new MissingFieldException(obj.GetType().Name, name);
		}

		protected static object Call(object obj, string method, params object[] args)
		{
			try
			{
				return obj.GetType().GetMethod(method, BindingFlags.Instance | BindingFlags.NonPublic | BindingFlags.Public,
					null, args.Select(a => a.GetType()).ToArray(), null).Invoke(obj, args);
			}
			catch (TargetInvocationException ex)
			{
				throw ex.InnerException;
			}
		}

		/// <summary>Presses a key as the form's key handling gets it (ProcessCmdKey); true if the form handled it.</summary>
		protected static bool Key(Form1 form, Keys keys)
		{
			MethodInfo method = typeof(Form1).GetMethod("ProcessCmdKey", BindingFlags.Instance | BindingFlags.NonPublic,
				null, new Type[] { typeof(Message).MakeByRefType(), typeof(Keys) }, null);
			return (bool)method.Invoke(form, new object[] { new Message(), keys });
		}

		protected static ComboBox Combo(Form1 form, string name) { return Field<ComboBox>(form, name); }
		protected static ListView List(Form1 form, string name) { return Field<ListView>(form, name); }
		protected static object[] Items(ComboBox combo) { return combo.Items.Cast<object>().ToArray(); }

		protected static void Select(ComboBox combo, string text)
		{
			combo.SelectedIndex = Items(combo).Select(o => o.ToString()).ToList().IndexOf(text);
		}

		protected static string[] Row(ListView list, int n)
		{
			return list.Items[n].SubItems.Cast<ListViewItem.ListViewSubItem>().Select(s => s.Text).ToArray();
		}

		protected static int Streams(Form1 form)
		{
			int nCount;
			Mixer(form).GetInputStreamCount(out nCount);
			return nCount;
		}

		protected static string StreamName(Form1 form, int nStream)
		{
			string sVideo, sAudio;
			object obj;
			Mixer(form).GetInputDevice(nStream, out sVideo, out sAudio, out obj);
			return sVideo;
		}

		protected static int Order(Form1 form, int nStream)
		{
			int nOrder;
			Mixer(form).GetStreamOrder(nStream, out nOrder);
			return nOrder;
		}

		protected static bool Enabled(Form1 form, int nStream)
		{
			int bEnabled;
			Video(form).IsStreamEnabled(nStream, out bEnabled);
			return bEnabled != 0;
		}

		protected static eMGState State(Form1 form)
		{
			MGO_INFO info;
			Mixer(form).GetInfo(out info);
			return info.eState;
		}

		protected static void AddBars(Form1 form, int nCount)
		{
			for (int i = 0; i < nCount; i++)
				Click(form, "buttonAddFake");
		}

		protected static void SelectStream(Form1 form, int nRow)
		{
			List(form, "listDevices").Items[nRow].Selected = true;
		}

		/// <summary>Puts the mouse over a row of the input list, in its first (check box) column or further right.</summary>
		protected static void PointAt(Form1 form, int nRow, bool bCheckColumn)
		{
			ListView list = List(form, "listDevices");
			int nX = bCheckColumn ? 4 : list.Columns[0].Width + 10;
			Cursor.Position = list.PointToScreen(new System.Drawing.Point(nX, list.Items[nRow].Bounds.Top + 3));
		}

		/// <summary>Adds a scene through the Add Scene dialog.</summary>
		protected static void AddScene(Form1 form, string sName, string sDesc)
		{
			Ui.OnNextDialog(d =>
			{
				Field<TextBox>(d, "textBoxName").Text = sName;
				Field<TextBox>(d, "textBoxDesc").Text = sDesc;
				Ui.Accept(d);
			});
			Click(form, "buttonAddScene");
		}

		/// <summary>Handles the next message box: keeps its text and clicks the button of that caption.</summary>
		protected static void OnNextMessage(string sButton, Action<string> text)
		{
			Ui.OnNextDialog(d =>
			{
				text((string)d.GetType().GetField("msgbox_text", BindingFlags.Instance | BindingFlags.NonPublic).GetValue(d));
				d.Controls.OfType<Button>().First(b => b.Text.Replace("&", "") == sButton).PerformClick();
			});
		}

		/// <summary>Answers the next file dialog (Mono's own) with the path and the file type (1-based).</summary>
		protected static void OnNextFileDialog(string sPath, int nFilter = 1)
		{
			Ui.OnNextDialog(d => Ui.SaveAs(d, sPath, nFilter));
		}

		/// <summary>The text of the plain dialog that the stand-ins' property pages show, opened by the action.</summary>
		protected static string PropertyPage(Action open)
		{
			string sText = null;
			Ui.OnNextDialog(d => { sText = d.Controls.OfType<TextBox>().Single().Text.Replace("\r\n", "\n"); Ui.Accept(d); });
			open();
			return sText;
		}
	}
}
