using System;
using System.Linq;
using System.Reflection;
using System.Runtime.ExceptionServices;
using System.Threading;
using System.Windows.Forms;

namespace TestUi
{
	/// <summary>
	/// Drives the program's forms as a user would: each test body runs on a UI thread of its own, forms are shown
	/// (so their Load runs), controls are clicked and set, and the modal dialogs that the code opens are handled and
	/// closed by a timer on that thread.
	/// </summary>
	static class Ui
	{
		/// <summary>Runs the body on a new STA thread; its forms left open are disposed; exceptions come back here.</summary>
		public static void Run(Action body)
		{
			Exception error = null;
			Thread thread = new Thread(() =>
			{
				try { body(); }
				catch (Exception ex) { error = ex; }
				finally
				{
					foreach (Form form in Application.OpenForms.Cast<Form>().Where(f => !f.InvokeRequired).ToList())
						form.Dispose();
				}
			});
			thread.SetApartmentState(ApartmentState.STA);
			thread.IsBackground = true;
			thread.Start();
			if (!thread.Join(TimeSpan.FromSeconds(60)))
				throw new TimeoutException("The UI thread did not finish (a dialog left open?): "
					+ string.Join(", ", Application.OpenForms.Cast<Form>().Select(f => f.GetType().Name + " '" + f.Text + "'")));
			// The fonts and images the forms leave behind are freed now, while no UI thread runs: libgdiplus aborts the
			// process when it frees them at exit, after it has shut down.
			GC.Collect();
			GC.WaitForPendingFinalizers();
			if (error != null)
				ExceptionDispatchInfo.Capture(error).Throw();
		}

		/// <summary>Shows the form, which runs its Load, and lets it process its messages.</summary>
		public static T Show<T>(T form) where T : Form
		{
			form.Show();
			Application.DoEvents();
			return form;
		}

		/// <summary>Processes messages (timers included) for the given time.</summary>
		public static void Wait(int milliseconds)
		{
			DateTime end = DateTime.Now.AddMilliseconds(milliseconds);
			do
			{
				Application.DoEvents();
				Thread.Sleep(10);
			} while (DateTime.Now < end);
		}

		/// <summary>
		/// Handles the next modal dialog that the code opens on this thread (the last one opened, when dialogs are
		/// nested): once it shows, handle gets it and must close it (see Accept). If handle throws, the dialog is closed and the test fails with that exception.
		/// </summary>
		public static void OnNextDialog(Action<Form> handle)
		{
			System.Windows.Forms.Timer timer = new System.Windows.Forms.Timer();
			timer.Interval = 50;
			timer.Tick += (s, e) =>
			{
				Form dialog = Application.OpenForms.Cast<Form>().LastOrDefault(f => f.Modal && f.Visible && !f.InvokeRequired);
				if (dialog == null)
					return;
				timer.Dispose();
				try { handle(dialog); }
				catch (Exception ex)
				{
					dialog.Close();
					throw new InvalidOperationException("Handling the dialog '" + dialog.Text + "' failed", ex);
				}
			};
			timer.Start();
		}

		/// <summary>Clicks the dialog's default button (OK, Save, ...).</summary>
		public static void Accept(Form dialog)
		{
			((IButtonControl)dialog.AcceptButton).PerformClick();
		}

		/// <summary>
		/// Types the file name into a file dialog (Mono's own), picks the file type (1-based) and accepts. The dialog
		/// opens in the folder it used last (kept in ~/.mono/mwf_config, shared by every program and test run) and
		/// refuses to accept while that folder is gone, so it is moved first to a folder that stays and holds no
		/// pictures (it makes thumbnails of pictures on a thread that can outlive it and bring the process down); the
		/// full path is typed.
		/// </summary>
		public static void SaveAs(Form fileDialog, string path, int filterIndex)
		{
			string folder = System.IO.Directory.CreateDirectory(System.IO.Path.Combine(System.IO.Path.GetTempPath(), "file-dialog-tests")).FullName;
			Control view = fileDialog.Controls.Cast<Control>().First(c => c.GetType().Name == "MWFFileView");
			view.GetType().GetMethod("ChangeDirectory", new Type[] { typeof(object), typeof(string) })
				.Invoke(view, new object[] { null, folder });
			ComboBox[] combos = fileDialog.Controls.OfType<ComboBox>().ToArray();
			combos.First(c => c.DropDownStyle == ComboBoxStyle.DropDown).Text = path;
			combos.First(c => c.GetType() == typeof(ComboBox) && c.DropDownStyle == ComboBoxStyle.DropDownList).SelectedIndex = filterIndex - 1;
			Accept(fileDialog);
		}

		/// <summary>A private field of the object, such as a form's control.</summary>
		public static T Field<T>(object obj, string name)
		{
			return (T)obj.GetType().GetField(name, BindingFlags.Instance | BindingFlags.NonPublic | BindingFlags.Public).GetValue(obj);
		}

		/// <summary>Raises a control's event the way its own input handling does, e.g. Raise(trackBar, "OnScroll", EventArgs.Empty).</summary>
		public static void Raise(Control control, string onMethod, EventArgs e)
		{
			control.GetType().GetMethod(onMethod, BindingFlags.Instance | BindingFlags.NonPublic, null, new Type[] { e.GetType() }, null)
				.Invoke(control, new object[] { e });
		}
	}
}
