using System;
using System.Drawing;
using System.IO;
using System.Windows.Forms;
using Microsoft.Win32;

namespace IxteVexApp
{
	/// <summary>
	/// Character generator window for one generator object (the channel chosen in the main form).
	/// It lists the template files of the main form's template folder (UpdateList) and the
	/// compositions loaded in the generator (UpdateCompositionsList).
	/// The main form keeps one instance and reuses it with Hide/Show, so closing only hides it.
	/// </summary>
	public class FormCG : System.Windows.Forms.Form
	{
		/// <summary>
		/// The caller sets the generator before calling UpdateList and UpdateCompositionsList.
		/// </summary>
		public MLCHARGENLib.CoMLCharGenClass m_pMLCharGen;

		private System.Windows.Forms.Label labelTemplates;
		private System.Windows.Forms.ListBox listBoxFiles;
		private System.Windows.Forms.Label labelCompositions;
		private System.Windows.Forms.ListView listViewCompositions;
		private System.Windows.Forms.ColumnHeader columnName;
		private System.Windows.Forms.ColumnHeader columnUID;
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
			this.labelCompositions = new System.Windows.Forms.Label();
			this.listViewCompositions = new System.Windows.Forms.ListView();
			this.columnName = new System.Windows.Forms.ColumnHeader();
			this.columnUID = new System.Windows.Forms.ColumnHeader();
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
			// 
			// labelCompositions
			// 
			this.labelCompositions.Location = new System.Drawing.Point(8, 116);
			this.labelCompositions.Name = "labelCompositions";
			this.labelCompositions.Size = new System.Drawing.Size(320, 16);
			this.labelCompositions.TabIndex = 2;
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
			this.listViewCompositions.TabIndex = 3;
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
			// FormCG
			// 
			this.AutoScaleBaseSize = new System.Drawing.Size(5, 13);
			this.ClientSize = new System.Drawing.Size(336, 272);
			this.Controls.Add(this.labelTemplates);
			this.Controls.Add(this.listBoxFiles);
			this.Controls.Add(this.labelCompositions);
			this.Controls.Add(this.listViewCompositions);
			this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow;
			this.Name = "FormCG";
			this.ShowInTaskbar = false;
			this.Text = "Character Generator";
			this.FormClosing += new System.Windows.Forms.FormClosingEventHandler(this.FormCG_FormClosing);
			this.ResumeLayout(false);
			this.PerformLayout();
		}
		#endregion

		/// <summary>
		/// Lists the *.ml-cgc files of the template folder that the main form lists (the registry
		/// value DemoPath). A missing folder leaves the list empty.
		/// </summary>
		public void UpdateList()
		{
			listBoxFiles.Items.Clear();
			try
			{
				DirectoryInfo diD = new DirectoryInfo((string)Registry.GetValue(@"HKEY_CURRENT_USER\Software\AlnoDex\MLCharGen","DemoPath",""));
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
