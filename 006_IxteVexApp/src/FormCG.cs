using System;
using System.Drawing;
using System.IO;
using System.Windows.Forms;

namespace IxteVexApp
{
	/// <summary>
	/// Character generator window for one generator object (the channel chosen in the main form).
	/// It lists the template files of a folder (UpdateList) and the compositions loaded in the
	/// generator (UpdateCompositionsList); a selected composition can be shown or hidden with the
	/// properties text and the enter/show/exit times, and the generator's property page opened.
	/// The main form keeps one instance and reuses it with Hide/Show, so closing only hides it.
	/// </summary>
	public class FormCG : System.Windows.Forms.Form
	{
		/// <summary>
		/// The caller sets the generator before calling UpdateList and UpdateCompositionsList.
		/// </summary>
		public MLCHARGENLib.CoMLCharGenClass m_pMLCharGen;
		/// <summary>
		/// Folder whose *.ml-cgc files UpdateList shows. Browse changes it to the folder of the
		/// chosen file.
		/// </summary>
		public string m_sPath = Environment.CurrentDirectory;

		private System.Windows.Forms.Label labelTemplates;
		private System.Windows.Forms.ListBox listBoxFiles;
		private System.Windows.Forms.Button buttonLoad;
		private System.Windows.Forms.Button buttonBrowse;
		private System.Windows.Forms.Label labelCompositions;
		private System.Windows.Forms.ListView listViewCompositions;
		private System.Windows.Forms.ColumnHeader columnName;
		private System.Windows.Forms.ColumnHeader columnUID;
		private System.Windows.Forms.Button buttonShow;
		private System.Windows.Forms.Button buttonHide;
		private System.Windows.Forms.Button buttonPP;
		private System.Windows.Forms.Label labelProps;
		private System.Windows.Forms.TextBox textBoxProps;
		private System.Windows.Forms.Label labelEnter;
		private System.Windows.Forms.NumericUpDown numericEnter;
		private System.Windows.Forms.Label labelShow;
		private System.Windows.Forms.NumericUpDown numericShow;
		private System.Windows.Forms.Label labelExit;
		private System.Windows.Forms.NumericUpDown numericExit;
		private System.Windows.Forms.Button buttonClose;
		private System.ComponentModel.IContainer components = null;

		public FormCG()
		{
			InitializeComponent();
		}

		protected override void Dispose( bool disposing )
		{
			if( disposing )
			{
				if (components != null)
				{
					components.Dispose();
				}
			}
			base.Dispose( disposing );
		}

		#region Windows Form Designer generated code
		private void InitializeComponent()
		{
			this.labelTemplates = new System.Windows.Forms.Label();
			this.listBoxFiles = new System.Windows.Forms.ListBox();
			this.buttonLoad = new System.Windows.Forms.Button();
			this.buttonBrowse = new System.Windows.Forms.Button();
			this.labelCompositions = new System.Windows.Forms.Label();
			this.listViewCompositions = new System.Windows.Forms.ListView();
			this.columnName = new System.Windows.Forms.ColumnHeader();
			this.columnUID = new System.Windows.Forms.ColumnHeader();
			this.buttonShow = new System.Windows.Forms.Button();
			this.buttonHide = new System.Windows.Forms.Button();
			this.buttonPP = new System.Windows.Forms.Button();
			this.labelProps = new System.Windows.Forms.Label();
			this.textBoxProps = new System.Windows.Forms.TextBox();
			this.labelEnter = new System.Windows.Forms.Label();
			this.numericEnter = new System.Windows.Forms.NumericUpDown();
			this.labelShow = new System.Windows.Forms.Label();
			this.numericShow = new System.Windows.Forms.NumericUpDown();
			this.labelExit = new System.Windows.Forms.Label();
			this.numericExit = new System.Windows.Forms.NumericUpDown();
			this.buttonClose = new System.Windows.Forms.Button();
			((System.ComponentModel.ISupportInitialize)(this.numericEnter)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.numericShow)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.numericExit)).BeginInit();
			this.SuspendLayout();
			// 
			// labelTemplates
			// 
			this.labelTemplates.Location = new System.Drawing.Point(8, 8);
			this.labelTemplates.Name = "labelTemplates";
			this.labelTemplates.Size = new System.Drawing.Size(320, 16);
			this.labelTemplates.TabIndex = 0;
			this.labelTemplates.Text = "Templates:";
			// 
			// listBoxFiles
			// 
			this.listBoxFiles.Location = new System.Drawing.Point(8, 26);
			this.listBoxFiles.Name = "listBoxFiles";
			this.listBoxFiles.Size = new System.Drawing.Size(320, 82);
			this.listBoxFiles.TabIndex = 1;
			this.listBoxFiles.DoubleClick += new System.EventHandler(this.buttonLoad_Click);
			// 
			// buttonLoad
			// 
			this.buttonLoad.Location = new System.Drawing.Point(336, 26);
			this.buttonLoad.Name = "buttonLoad";
			this.buttonLoad.Size = new System.Drawing.Size(96, 23);
			this.buttonLoad.TabIndex = 2;
			this.buttonLoad.Text = "Load";
			this.buttonLoad.Click += new System.EventHandler(this.buttonLoad_Click);
			// 
			// buttonBrowse
			// 
			this.buttonBrowse.Location = new System.Drawing.Point(336, 55);
			this.buttonBrowse.Name = "buttonBrowse";
			this.buttonBrowse.Size = new System.Drawing.Size(96, 23);
			this.buttonBrowse.TabIndex = 3;
			this.buttonBrowse.Text = "Browse...";
			this.buttonBrowse.Click += new System.EventHandler(this.buttonBrowse_Click);
			// 
			// labelCompositions
			// 
			this.labelCompositions.Location = new System.Drawing.Point(8, 116);
			this.labelCompositions.Name = "labelCompositions";
			this.labelCompositions.Size = new System.Drawing.Size(320, 16);
			this.labelCompositions.TabIndex = 4;
			this.labelCompositions.Text = "Compositions:";
			// 
			// listViewCompositions
			// 
			this.listViewCompositions.Columns.AddRange(new System.Windows.Forms.ColumnHeader[] {
			this.columnName,
			this.columnUID});
			this.listViewCompositions.FullRowSelect = true;
			this.listViewCompositions.HideSelection = false;
			this.listViewCompositions.Location = new System.Drawing.Point(8, 134);
			this.listViewCompositions.MultiSelect = false;
			this.listViewCompositions.Name = "listViewCompositions";
			this.listViewCompositions.Size = new System.Drawing.Size(320, 130);
			this.listViewCompositions.TabIndex = 5;
			this.listViewCompositions.View = System.Windows.Forms.View.Details;
			// 
			// columnName
			// 
			this.columnName.Text = "Name";
			this.columnName.Width = 180;
			// 
			// columnUID
			// 
			this.columnUID.Text = "UID";
			this.columnUID.Width = 130;
			// 
			// buttonShow
			// 
			this.buttonShow.Location = new System.Drawing.Point(336, 134);
			this.buttonShow.Name = "buttonShow";
			this.buttonShow.Size = new System.Drawing.Size(96, 23);
			this.buttonShow.TabIndex = 6;
			this.buttonShow.Text = "Show";
			this.buttonShow.Click += new System.EventHandler(this.buttonShow_Click);
			// 
			// buttonHide
			// 
			this.buttonHide.Location = new System.Drawing.Point(336, 163);
			this.buttonHide.Name = "buttonHide";
			this.buttonHide.Size = new System.Drawing.Size(96, 23);
			this.buttonHide.TabIndex = 7;
			this.buttonHide.Text = "Hide";
			this.buttonHide.Click += new System.EventHandler(this.buttonHide_Click);
			// 
			// buttonPP
			// 
			this.buttonPP.Location = new System.Drawing.Point(336, 192);
			this.buttonPP.Name = "buttonPP";
			this.buttonPP.Size = new System.Drawing.Size(96, 23);
			this.buttonPP.TabIndex = 8;
			this.buttonPP.Text = "Properties...";
			this.buttonPP.Click += new System.EventHandler(this.buttonPP_Click);
			// 
			// labelProps
			// 
			this.labelProps.Location = new System.Drawing.Point(8, 272);
			this.labelProps.Name = "labelProps";
			this.labelProps.Size = new System.Drawing.Size(320, 16);
			this.labelProps.TabIndex = 9;
			this.labelProps.Text = "Properties (e.g. title::text=\'Hello\'):";
			// 
			// textBoxProps
			// 
			this.textBoxProps.Location = new System.Drawing.Point(8, 290);
			this.textBoxProps.Name = "textBoxProps";
			this.textBoxProps.Size = new System.Drawing.Size(424, 20);
			this.textBoxProps.TabIndex = 10;
			// 
			// labelEnter
			// 
			this.labelEnter.Location = new System.Drawing.Point(8, 322);
			this.labelEnter.Name = "labelEnter";
			this.labelEnter.Size = new System.Drawing.Size(40, 16);
			this.labelEnter.TabIndex = 11;
			this.labelEnter.Text = "Enter:";
			// 
			// numericEnter
			// 
			this.numericEnter.DecimalPlaces = 1;
			this.numericEnter.Increment = new decimal(new int[] {1, 0, 0, 65536});
			this.numericEnter.Location = new System.Drawing.Point(48, 320);
			this.numericEnter.Name = "numericEnter";
			this.numericEnter.Size = new System.Drawing.Size(60, 20);
			this.numericEnter.TabIndex = 12;
			this.numericEnter.Value = new decimal(new int[] {5, 0, 0, 65536});
			// 
			// labelShow
			// 
			this.labelShow.Location = new System.Drawing.Point(120, 322);
			this.labelShow.Name = "labelShow";
			this.labelShow.Size = new System.Drawing.Size(40, 16);
			this.labelShow.TabIndex = 13;
			this.labelShow.Text = "Show:";
			// 
			// numericShow
			// 
			this.numericShow.DecimalPlaces = 1;
			this.numericShow.Increment = new decimal(new int[] {1, 0, 0, 65536});
			this.numericShow.Location = new System.Drawing.Point(160, 320);
			this.numericShow.Maximum = new decimal(new int[] {1000, 0, 0, 0});
			this.numericShow.Name = "numericShow";
			this.numericShow.Size = new System.Drawing.Size(60, 20);
			this.numericShow.TabIndex = 14;
			// 
			// labelExit
			// 
			this.labelExit.Location = new System.Drawing.Point(232, 322);
			this.labelExit.Name = "labelExit";
			this.labelExit.Size = new System.Drawing.Size(40, 16);
			this.labelExit.TabIndex = 15;
			this.labelExit.Text = "Exit:";
			// 
			// numericExit
			// 
			this.numericExit.DecimalPlaces = 1;
			this.numericExit.Increment = new decimal(new int[] {1, 0, 0, 65536});
			this.numericExit.Location = new System.Drawing.Point(272, 320);
			this.numericExit.Name = "numericExit";
			this.numericExit.Size = new System.Drawing.Size(60, 20);
			this.numericExit.TabIndex = 16;
			this.numericExit.Value = new decimal(new int[] {5, 0, 0, 65536});
			// 
			// buttonClose
			// 
			this.buttonClose.Location = new System.Drawing.Point(336, 350);
			this.buttonClose.Name = "buttonClose";
			this.buttonClose.Size = new System.Drawing.Size(96, 23);
			this.buttonClose.TabIndex = 17;
			this.buttonClose.Text = "Close";
			this.buttonClose.Click += new System.EventHandler(this.buttonClose_Click);
			// 
			// FormCG
			// 
			this.AutoScaleBaseSize = new System.Drawing.Size(5, 13);
			this.ClientSize = new System.Drawing.Size(440, 382);
			this.Controls.Add(this.labelTemplates);
			this.Controls.Add(this.listBoxFiles);
			this.Controls.Add(this.buttonLoad);
			this.Controls.Add(this.buttonBrowse);
			this.Controls.Add(this.labelCompositions);
			this.Controls.Add(this.listViewCompositions);
			this.Controls.Add(this.buttonShow);
			this.Controls.Add(this.buttonHide);
			this.Controls.Add(this.buttonPP);
			this.Controls.Add(this.labelProps);
			this.Controls.Add(this.textBoxProps);
			this.Controls.Add(this.labelEnter);
			this.Controls.Add(this.numericEnter);
			this.Controls.Add(this.labelShow);
			this.Controls.Add(this.numericShow);
			this.Controls.Add(this.labelExit);
			this.Controls.Add(this.numericExit);
			this.Controls.Add(this.buttonClose);
			this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow;
			this.Name = "FormCG";
			this.ShowInTaskbar = false;
			this.Text = "Character Generator";
			this.FormClosing += new System.Windows.Forms.FormClosingEventHandler(this.FormCG_FormClosing);
			((System.ComponentModel.ISupportInitialize)(this.numericEnter)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.numericShow)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.numericExit)).EndInit();
			this.ResumeLayout(false);
			this.PerformLayout();
		}
		#endregion

		/// <summary>
		/// Lists the *.ml-cgc files of m_sPath. A missing folder leaves the list empty.
		/// </summary>
		public void UpdateList()
		{
			listBoxFiles.Items.Clear();
			try
			{
				DirectoryInfo diD = new DirectoryInfo(m_sPath);
				foreach (FileInfo fiF in diD.GetFiles("*.ml-cgc"))
				{
					listBoxFiles.Items.Add(fiF.Name);
				}
			}
			catch (Exception)
			{
			}
			if (listBoxFiles.Items.Count > 0)
				listBoxFiles.SelectedIndex = 0;
		}

		/// <summary>
		/// Lists the compositions loaded in m_pMLCharGen, by name and UID. Without a generator, or
		/// when a call fails, the list stays empty or partial.
		/// </summary>
		public void UpdateCompositionsList()
		{
			listViewCompositions.Items.Clear();
			try
			{
				int nCount = 0;
				m_pMLCharGen.CompositionsGetCount(out nCount);
				for (int i = 0; i < nCount; i++)
				{
					string sName;
					string sUID;
					m_pMLCharGen.CompositionsGetByIndex(i, out sName, out sUID);
					ListViewItem item = listViewCompositions.Items.Add(sName);
					item.SubItems.Add(sUID);
				}
			}
			catch (Exception)
			{
			}
			if (listViewCompositions.Items.Count > 0)
				listViewCompositions.Items[0].Selected = true;
		}

		private void LoadTemplate(string _sPath)
		{
			try
			{
				m_pMLCharGen.CompositionsLoadAll(_sPath, 0);
				UpdateCompositionsList();
			}
			catch (Exception ex)
			{
				MessageBox.Show(this, "Error load configuration file:" + ex.Message, Text);
			}
		}

		private void buttonLoad_Click(object sender, System.EventArgs e)
		{
			if (listBoxFiles.SelectedIndex >= 0)
			{
				LoadTemplate(Path.Combine(m_sPath, (string)listBoxFiles.SelectedItem));
			}
		}

		private void buttonBrowse_Click(object sender, System.EventArgs e)
		{
			OpenFileDialog dlg = new OpenFileDialog();
			dlg.InitialDirectory = m_sPath;
			dlg.Filter = "CG Config File (*.ml-cgc)|*.ml-cgc;*.ml-cgs";
			if (dlg.ShowDialog(this) == DialogResult.OK)
			{
				// The list then shows the templates beside the chosen file.
				m_sPath = Path.GetDirectoryName(dlg.FileName);
				UpdateList();
				LoadTemplate(dlg.FileName);
			}
		}

		/// <summary>
		/// Shows or hides the selected composition. As in the main form, a negative enter time
		/// hides it.
		/// </summary>
		private void DisplayComposition(bool _bShow)
		{
			if (listViewCompositions.SelectedItems.Count <= 0)
				return;
			try
			{
				double dEnter = (double)numericEnter.Value;
				if (!_bShow)
					dEnter *= -1;
				m_pMLCharGen.CompositionsDisplay(listViewCompositions.SelectedItems[0].Text, textBoxProps.Text, dEnter, (double)numericShow.Value, (double)numericExit.Value);
			}
			catch (Exception ex)
			{
				MessageBox.Show(this, "Display composition FAILED:" + ex.Message, Text);
			}
		}

		private void buttonShow_Click(object sender, System.EventArgs e)
		{
			DisplayComposition(true);
		}

		private void buttonHide_Click(object sender, System.EventArgs e)
		{
			DisplayComposition(false);
		}

		private void buttonPP_Click(object sender, System.EventArgs e)
		{
			try
			{
				m_pMLCharGen.ShowPropertiesPage(this.Handle.ToInt32());
			}
			catch (Exception)
			{
			}
		}

		private void buttonClose_Click(object sender, System.EventArgs e)
		{
			Hide();
		}

		private void FormCG_FormClosing(object sender, System.Windows.Forms.FormClosingEventArgs e)
		{
			// Only a user close becomes a hide, so the main form can show this instance again;
			// other reasons, such as the owner closing, still close it.
			if (e.CloseReason == CloseReason.UserClosing)
			{
				Hide();
				e.Cancel = true;
			}
		}
	}
}
