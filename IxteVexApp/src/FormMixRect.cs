/*
 * Edits one input rectangle of a video mixer in a tool window. Init reads the rectangle chosen by
 * m_nStreamNumber and m_nRectNumber from m_pMLVideoMixer into the controls. After that, every
 * control change rebuilds a complete VM_MIXING_RECT from all controls in UpdateRect and writes it
 * back. Mask choices go through UpdateMask, which either sends a shape name or file path or reads
 * the mixer's mask back into the radio buttons. Each slider is paired with a numeric box, and
 * their handlers copy values both ways, swallowing range errors. The mixer and both numbers must
 * be set before Init.
 */
using System ;
using System.Drawing ;
using System.ComponentModel ;
using System.Windows.Forms ;
using VelneLor ;


namespace IxteVexApp
{
	/// <summary>
	/// Summary description for FormMixRect.
	/// </summary>
	public class FormMixRect : System.Windows.Forms.Form
	{
		/// <summary>
		/// The mixer every read and write goes to. Calls on it sit inside try blocks, so a failure
		/// there (null included) is either shown by Init or dropped silently elsewhere.
		/// </summary>
		public IMLVideoMixer		m_pMLVideoMixer ;		
		/// <summary>
		/// Together with m_nRectNumber, this selects which rectangle of which input stream this
		/// form edits.
		/// </summary>
		public int m_nStreamNumber;
		public int m_nRectNumber;
		/// <summary>
		/// Brought to the front whenever this form hides itself; it may be left null.
		/// </summary>
		public Form1  m_pForm1;
		
		private System.Windows.Forms.Label labelBorderColor;
		private System.Windows.Forms.Label label16;
		private System.Windows.Forms.NumericUpDown numericBorderWidth;
		private System.Windows.Forms.Label label15;
		private System.Windows.Forms.NumericUpDown numericAlpha;
		private System.Windows.Forms.Label label12;
		private System.Windows.Forms.Label label7;
		private System.Windows.Forms.Label label8;
		private System.Windows.Forms.NumericUpDown numericDstH;
		private System.Windows.Forms.Label label9;
		private System.Windows.Forms.NumericUpDown numericDstW;
		private System.Windows.Forms.Label label10;
		private System.Windows.Forms.NumericUpDown numericDstY;
		private System.Windows.Forms.Label label11;
		private System.Windows.Forms.NumericUpDown numericDstX;
		private System.Windows.Forms.Label label6;
		private System.Windows.Forms.Label label3;
		private System.Windows.Forms.NumericUpDown numericSrcH;
		private System.Windows.Forms.Label label4;
		private System.Windows.Forms.NumericUpDown numericSrcW;
		private System.Windows.Forms.Label label2;
		private System.Windows.Forms.NumericUpDown numericSrcY;
		private System.Windows.Forms.Label label1;
		private System.Windows.Forms.NumericUpDown numericSrcX;
		private System.Windows.Forms.TrackBar trackAlpha;
		private System.Windows.Forms.GroupBox groupBox1;
		private System.Windows.Forms.GroupBox groupBox2;
		private System.Windows.Forms.NumericUpDown numericViewAngle;
		private System.Windows.Forms.TrackBar trackBarViewAngle;
		private System.Windows.Forms.Label label5;
		private System.Windows.Forms.NumericUpDown numericVertAngle;
		private System.Windows.Forms.TrackBar trackBarVertAngle;
		private System.Windows.Forms.Label label14;
		private System.Windows.Forms.NumericUpDown numericHorzAngle;
		private System.Windows.Forms.TrackBar trackBarHorzAngle;
		private System.Windows.Forms.Label label13;
		private System.Windows.Forms.GroupBox groupBox3;
		private System.Windows.Forms.RadioButton radioMaskRoundRect;
		private System.Windows.Forms.RadioButton radioMaskRect;
		private System.Windows.Forms.RadioButton radioMaskCircle;
		private System.Windows.Forms.RadioButton radioMaskNone;
		private System.Windows.Forms.TextBox textBoxMask;
		private System.Windows.Forms.Button buttonBrowse;
		private System.Windows.Forms.RadioButton radioMaskCustom;
		private System.Windows.Forms.OpenFileDialog openFileDialogMask;
		private System.Windows.Forms.Button buttonClose;
		/// <summary>
		/// Holds the current border colour between edits. UpdateRect reads the colour from here,
		/// not from the label, which only displays it.
		/// </summary>
		private System.Windows.Forms.ColorDialog colorBorders;
		private System.Windows.Forms.NumericUpDown numericVertOffset;
		private System.Windows.Forms.TrackBar trackBarVertOffset;
		private System.Windows.Forms.Label label17;
		private System.Windows.Forms.NumericUpDown numericHorzOffset;
		private System.Windows.Forms.TrackBar trackBarHorzOffset;
		private System.Windows.Forms.Label label18;
		/// <summary>
		/// Holds the custom mask path between calls. An empty FileName means no file has been
		/// chosen, which makes UpdateMask prompt for one.
		/// </summary>
		private System.Windows.Forms.OpenFileDialog openFileMask;
		private System.Windows.Forms.CheckBox checkBoxFlipVert;
		private System.Windows.Forms.CheckBox checkBoxFlipHorz;
		private System.ComponentModel.IContainer components = null;
		
		public FormMixRect()
		{
			// Required for Windows Form Designer support
			InitializeComponent();
		}

		/// <summary>
		/// Loads the rectangle and then its mask into the controls. Because each write fires a
		/// handler, this also pushes the partly loaded state back to the mixer several times.
		/// </summary>
		public void Init()
		{
			try
			{ 
				VM_MIXING_RECT  pRect ;
				// If GetInputRect throws, the catch below skips every remaining assignment and the
				// controls keep their earlier values; the error is shown and the mask is still read
				// back afterwards.
				m_pMLVideoMixer.GetInputRect( m_nStreamNumber, m_nRectNumber, out pRect );

				// Each assignment raises ValueChanged, which calls UpdateRect and sends the whole
				// current control state to the mixer, including controls not yet loaded here.
				numericSrcX.Value = pRect.rcSource.left ;
				numericSrcY.Value = pRect.rcSource.top ;
				// The engine stores edges and the form shows a size: left 100, right 740 gives
				// width 640. The boxes allow 0 to 1920, so a value outside that throws here.
				numericSrcW.Value = pRect.rcSource.right - pRect.rcSource.left ;
				numericSrcH.Value = pRect.rcSource.bottom - pRect.rcSource.top ;

				// The target rectangle is converted from edges to sizes the same way as the
				// source, within the same 0 to 1920 limits.
				numericDstX.Value = pRect.rcTarget.left ;
				numericDstY.Value = pRect.rcTarget.top ;
				numericDstW.Value = pRect.rcTarget.right - pRect.rcTarget.left ;
				numericDstH.Value = pRect.rcTarget.bottom - pRect.rcTarget.top ;

				// The engine's alpha runs 0 to 1 and the controls run 0 to 100 (0.75 shows as 75);
				// the cast truncates, so 0.999 shows as 99.
				trackAlpha.Value		 = ( int ) ( pRect.dblAlpha * 100 );
				// This write fires numericAlpha_ValueChanged, which sets the bar to the value it
				// already holds and sends once more.
				numericAlpha.Value		 = ( int ) ( pRect.dblAlpha * 100 );
				// The box allows 0 to 50, so a wider engine border throws and the remaining fields
				// are not loaded.
				numericBorderWidth.Value = pRect.nBorderWidth ;
				// UpdateRect takes the colour from the dialog, so it is stored there first; the
				// label only mirrors it.
				colorBorders.Color		 = Form1.RGB2Color(pRect.nBorderColor) ;
				labelBorderColor.BackColor = colorBorders.Color;

				// The boxes keep the angle as it is (12.7 shows as 12.7); only the bars are
				// truncated to whole degrees.
				numericViewAngle.Value  = ( decimal ) pRect.dblViewAngle ;
				numericHorzAngle.Value  = ( decimal ) pRect.dblHorzAngle ;
				numericVertAngle.Value  = ( decimal ) pRect.dblVertAngle ;

				// The bars only take whole degrees within their ranges (0 to 180 for view, -180 to
				// 180 for tilt), so an engine angle outside them throws here.
				trackBarViewAngle.Value = ( Int32 ) pRect.dblViewAngle ;
				trackBarHorzAngle.Value = ( Int32 ) pRect.dblHorzAngle ;
				trackBarVertAngle.Value = ( Int32 ) pRect.dblVertAngle ;

				// Each flag is tested on its own bit, so both boxes can be checked at once.
				checkBoxFlipVert.Checked   = ( pRect.eProcess & eVM_Process.ePROCESS_FLIP_VERT ) != 0 ;
				checkBoxFlipHorz.Checked   = ( pRect.eProcess & eVM_Process.ePROCESS_FLIP_HORZ ) != 0 ;

				// The boxes allow -5 to 5 with two decimals; a larger engine offset throws and
				// ends the load.
				numericHorzOffset.Value = ( decimal ) pRect.dblHorzOffset ;
				numericVertOffset.Value = ( decimal ) pRect.dblVertOffset ;
			}
			catch( System.Exception exc )
			{
				// The form's title is used as the message caption.
				MessageBox.Show( "Error load rectangle properties:\n" + exc.Message, this.Text );
			}

			// Runs even after a failed load, so the mask radio buttons still show what the mixer
			// reports.
			UpdateMask( false );
		}

		/// <summary>
		/// Called by every value handler. Nothing is cached: each call sends the full control
		/// state, and a rejected write is ignored, so the controls may show values the mixer does
		/// not hold.
		/// </summary>
		private void UpdateRect()
		{
			// Starting from a new struct, any field not assigned below is sent as zero.
			VM_MIXING_RECT r = new VM_MIXING_RECT() ;

			r.rcSource.left = ( int )numericSrcX.Value ;
			r.rcSource.top = ( int )numericSrcY.Value ;
			// The size is added back onto the origin to rebuild the edge: X 100 with W 640 gives
			// right 740.
			r.rcSource.right = ( int )numericSrcW.Value + r.rcSource.left ;
			r.rcSource.bottom = ( int )numericSrcH.Value + r.rcSource.top ;

			r.rcTarget.left = ( int )numericDstX.Value ;
			r.rcTarget.top = ( int )numericDstY.Value ;
			r.rcTarget.right = ( int )numericDstW.Value + r.rcTarget.left ;
			r.rcTarget.bottom = ( int )numericDstH.Value + r.rcTarget.top ;

			r.nBorderWidth = ( int )numericBorderWidth.Value ;
			r.nBorderColor = Form1.Color2RGB( colorBorders.Color) ;
			// The decimal box value is divided by 100, so 75 becomes 0.75.
			r.dblAlpha = ( double )numericAlpha.Value / 100 ;

			// The angle boxes carry one decimal, so 12.7 is sent as 12.7 even though the bar shows
			// 12.
			r.dblViewAngle = ( double )numericViewAngle.Value ;
			r.dblHorzAngle = ( double )numericHorzAngle.Value ;
			r.dblVertAngle = ( double )numericVertAngle.Value ;

			r.dblHorzOffset = ( double )numericHorzOffset.Value ;
			r.dblVertOffset = ( double )numericVertOffset.Value ;

			// Only these two flags are ever sent; any other process bits the engine holds are
			// cleared by this call.
			if( checkBoxFlipVert.Checked   ) r.eProcess |= ( eVM_Process.ePROCESS_FLIP_VERT ) ;
			if( checkBoxFlipHorz.Checked   ) r.eProcess |= ( eVM_Process.ePROCESS_FLIP_HORZ ) ;

			try
			{ 
				// The rect number is passed by ref, so m_nRectNumber may hold a different value
				// after this call.
				m_pMLVideoMixer.SetInputRect( m_nStreamNumber, ref m_nRectNumber, ref r );
			}
			catch( System.Exception /*exc*/ )
			{
			}
		}

		/// <summary>
		/// Hides rather than closes, matching FormClosing, so the same instance can be shown again.
		/// </summary>
		private void buttonClose_Click(object sender, System.EventArgs e)
		{
			this.Hide();
			if( m_pForm1 != null )
				m_pForm1.BringToFront();
		}

		private void FormMixRect_FormClosing(object sender, System.Windows.Forms.FormClosingEventArgs e)
		{
			// A user close only hides the form so this instance and its fields stay in use; other
			// close reasons let it close.
			if( e.CloseReason == CloseReason.UserClosing )
			{
				Hide();
				e.Cancel = true;
				if ( m_pForm1 != null )
					m_pForm1.BringToFront();
			}
		}

		/// <summary>
		/// Shared by all eight source and target boxes; any one change resends the whole rectangle.
		/// </summary>
		private void numericPostion_ValueChanged(object sender, System.EventArgs e)
		{
			UpdateRect();
		}

		private void numericBorderWidth_ValueChanged(object sender, System.EventArgs e)
		{
			UpdateRect();
		}

		/// <summary>
		/// The bar and the box both run 0 to 100, so the copy below only fails if the value is
		/// outside that range.
		/// </summary>
		private void trackAlpha_Scroll(object sender, System.EventArgs e)
		{
			try
			{ 
				// Setting the box raises its ValueChanged, which calls UpdateRect too, so one drag
				// step sends twice. Setting a TrackBar from code raises no Scroll, so the two
				// handlers do not loop.
				numericAlpha.Value = trackAlpha.Value ;
			}
			catch( System.Exception /*exc*/ )
			{
			}

			UpdateRect();
		}

		private void numericAlpha_ValueChanged(object sender, System.EventArgs e)
		{
			try
			{ 
				trackAlpha.Value = ( int ) numericAlpha.Value ;
			}
			catch( System.Exception /*exc*/ )
			{
			}

			// Sends even when the bar could not follow the box.
			UpdateRect();
		}

		private void labelBorderColor_Click(object sender, System.EventArgs e)
		{
			// Seeds the dialog with the shown colour so it opens on the current choice.
			colorBorders.Color = labelBorderColor.BackColor;
			if ( colorBorders.ShowDialog( this ) == DialogResult.OK )
			{
				labelBorderColor.BackColor = colorBorders.Color;
				// With zero width the colour is only kept in the dialog and goes out with the next
				// UpdateRect.
				if( numericBorderWidth.Value > 0 )
				{
					UpdateRect();
				}
			}
		}

		/// <summary>
		/// Shared by all five bars, and it copies all five into their boxes, not only the moved
		/// one. A box holding 12.7 is therefore reset to its bar's 12 when any other bar moves.
		/// Each changed box also fires numericAngle_ValueChanged, which sends again.
		/// </summary>
		private void trackBarAngle_Scroll(object sender, System.EventArgs e)
		{
			try
			{ 
				// The boxes and the bars span the same angles, -180 to 180 for tilt and 0 to 180
				// for the view angle.
				numericViewAngle.Value = trackBarViewAngle.Value;
				numericHorzAngle.Value = trackBarHorzAngle.Value;
				numericVertAngle.Value = trackBarVertAngle.Value;
				
				// The offset bars hold hundredths: 250 gives 2.50, within the boxes' -5 to 5.
				numericHorzOffset.Value = ( Decimal )trackBarHorzOffset.Value / 100 ;
				numericVertOffset.Value = ( Decimal )trackBarVertOffset.Value / 100 ;
			}
			catch( System.Exception /*exc*/ )
			{
			}
			UpdateRect();
		}

		/// <summary>
		/// Shared by the five angle and offset boxes. It copies every box to its bar and then sends
		/// the full rectangle.
		/// </summary>
		private void numericAngle_ValueChanged(object sender, System.EventArgs e)
		{
			try
			{ 
				// The cast truncates toward zero: 12.7 gives 12 and -12.7 gives -12.
				trackBarViewAngle.Value = ( int )numericViewAngle.Value;
				trackBarHorzAngle.Value = ( int )numericHorzAngle.Value;
				trackBarVertAngle.Value = ( int )numericVertAngle.Value;

				// Hundredths again: 2.35 becomes 235, within the bars' -500 to 500.
				trackBarHorzOffset.Value = ( int )( numericHorzOffset.Value * 100 ) ;
				trackBarVertOffset.Value = ( int )( numericVertOffset.Value * 100 ) ;
			}
			catch( System.Exception /*exc*/ )
			{
			}

			UpdateRect();
		}

		/// <summary>
		/// True sends the selected mask to the mixer; false reads the mixer's mask back into the
		/// radio buttons. The shape names must match in both branches, since any other non-empty
		/// string is taken as a file path.
		/// </summary>
		private void UpdateMask( bool _bSet )
		{
			string strMask ;

			if( _bSet )
			{
				// Checked in this order: rectangle, circle, rounded rectangle, custom file. None
				// sends an empty string.
				strMask = radioMaskRect.Checked ? "RECT" : radioMaskCircle.Checked ? "CIRCLE" : radioMaskRoundRect.Checked ? "ROUNDED RECT" : radioMaskCustom.Checked ? openFileMask.FileName : "" ;

				// Custom with no file chosen prompts first; cancelling restores the mixer's
				// current mask.
				if( radioMaskCustom.Checked && openFileMask.FileName == "" )
				{
					if( openFileMask.ShowDialog( this ) != DialogResult.OK )
					{
						UpdateMask( false );
						return ;
					}
					strMask = openFileMask.FileName;
					textBoxMask.Text = strMask ;
				}

				try
				{ 
					// The mask name or path is passed as it is; the mixer decides whether it can
					// load it.
					m_pMLVideoMixer.SetRectMask( m_nStreamNumber, m_nRectNumber, strMask );
				}
				catch( System.Exception /*exc*/ )
				{
					// Only a failed file gets a message; a rejected shape name just reverts.
					if( radioMaskCustom.Checked  )
					{
						MessageBox.Show( "Error load '" + openFileMask.FileName + "' image file.\nCheck file format.\n\n\nNote: Only 32 or 24 bit BMP images or JPEG images supported.", "AlnoDex Video Mixer" );
					}

					// Reads back the mixer's current mask and re-checks it. Through
					// radioMask_CheckedChanged, that may send it once more.
					UpdateMask( false );
				}
			}
			else
			{
				// Cleared first so that a failed GetRectMask falls through to None.
				strMask = "" ;
				try
				{ 
					m_pMLVideoMixer.GetRectMask( m_nStreamNumber, m_nRectNumber, out strMask );
				}
				catch( System.Exception /*exc*/ )
				{
				}

				// Setting Checked raises radioMask_CheckedChanged, which sends the mask just read
				// back to the mixer.
				if( strMask == "RECT" )
				{
					radioMaskRect.Checked = true ;
				}
				else if( strMask == "CIRCLE" )
				{
					radioMaskCircle.Checked = true ;
				}
				else if( strMask == "ROUNDED RECT" )
				{
					radioMaskRoundRect.Checked = true ;
				}
				else if( strMask != null && strMask != "" )
				{
					// Shows the path in the read-only box next to the browse button.
					textBoxMask.Text = strMask ;
					// Keeping the path here, before Custom is checked, stops the Custom branch
					// from prompting or from sending another file.
					openFileMask.FileName = strMask ;

					radioMaskCustom.Checked = true ;
				}
				else
					radioMaskNone.Checked = true;
				
			}
		}

		/// <summary>
		/// Raised for the button being cleared as well as the one being set, so one switch sends
		/// the mask twice.
		/// </summary>
		private void radioMask_CheckedChanged(object sender, System.EventArgs e)
		{
			UpdateMask( true );
		}

		private void buttonBrowse_Click(object sender, System.EventArgs e)
		{
			// Cancelling leaves the path, the radio buttons and the mixer unchanged.
			if( openFileMask.ShowDialog( this ) == DialogResult.OK )
			{
				textBoxMask.Text = openFileMask.FileName ;
				// The chosen file is sent only if Custom is selected; otherwise the mask of the
				// selected shape is sent again.
				UpdateMask( true );
			}
		}

		private void FormMixRect_Load(object sender, System.EventArgs e)
		{
	
		}

		/// <summary>
		/// Toggling either flip resends the whole rectangle with the flag bits rebuilt from both
		/// boxes.
		/// </summary>
		private void checkBoxFlipVert_CheckedChanged(object sender, System.EventArgs e)
		{
			UpdateRect();
		}

		private void checkBoxFlipHorz_CheckedChanged(object sender, System.EventArgs e)
		{
			UpdateRect();
		}

		/// <summary>
		/// Clean up any resources being used.
		/// </summary>
		protected override void Dispose( bool disposing )
		{
			if( disposing )
			{
				if ( components != null )
				{
					components.Dispose();
				}
			}
			// The base form disposes its child controls and the form's own handle.
			base.Dispose( disposing );
		}

		#region Windows Form Designer generated code
		/// <summary>
		/// Required method for Designer support - do not modify
		/// the contents of this method with the code editor.
		/// </summary>
		private void InitializeComponent()
		{
			this.labelBorderColor = new System.Windows.Forms.Label();
			this.label16 = new System.Windows.Forms.Label();
			this.numericBorderWidth = new System.Windows.Forms.NumericUpDown();
			this.label15 = new System.Windows.Forms.Label();
			this.numericAlpha = new System.Windows.Forms.NumericUpDown();
			this.label12 = new System.Windows.Forms.Label();
			this.label7 = new System.Windows.Forms.Label();
			this.label8 = new System.Windows.Forms.Label();
			this.numericDstH = new System.Windows.Forms.NumericUpDown();
			this.label9 = new System.Windows.Forms.Label();
			this.numericDstW = new System.Windows.Forms.NumericUpDown();
			this.label10 = new System.Windows.Forms.Label();
			this.numericDstY = new System.Windows.Forms.NumericUpDown();
			this.label11 = new System.Windows.Forms.Label();
			this.numericDstX = new System.Windows.Forms.NumericUpDown();
			this.label6 = new System.Windows.Forms.Label();
			this.label3 = new System.Windows.Forms.Label();
			this.numericSrcH = new System.Windows.Forms.NumericUpDown();
			this.label4 = new System.Windows.Forms.Label();
			this.numericSrcW = new System.Windows.Forms.NumericUpDown();
			this.label2 = new System.Windows.Forms.Label();
			this.numericSrcY = new System.Windows.Forms.NumericUpDown();
			this.label1 = new System.Windows.Forms.Label();
			this.numericSrcX = new System.Windows.Forms.NumericUpDown();
			this.trackAlpha = new System.Windows.Forms.TrackBar();
			this.groupBox1 = new System.Windows.Forms.GroupBox();
			this.groupBox2 = new System.Windows.Forms.GroupBox();
			this.numericVertOffset = new System.Windows.Forms.NumericUpDown();
			this.trackBarVertOffset = new System.Windows.Forms.TrackBar();
			this.label17 = new System.Windows.Forms.Label();
			this.numericHorzOffset = new System.Windows.Forms.NumericUpDown();
			this.trackBarHorzOffset = new System.Windows.Forms.TrackBar();
			this.label18 = new System.Windows.Forms.Label();
			this.numericVertAngle = new System.Windows.Forms.NumericUpDown();
			this.trackBarVertAngle = new System.Windows.Forms.TrackBar();
			this.label14 = new System.Windows.Forms.Label();
			this.numericHorzAngle = new System.Windows.Forms.NumericUpDown();
			this.trackBarHorzAngle = new System.Windows.Forms.TrackBar();
			this.label13 = new System.Windows.Forms.Label();
			this.numericViewAngle = new System.Windows.Forms.NumericUpDown();
			this.trackBarViewAngle = new System.Windows.Forms.TrackBar();
			this.label5 = new System.Windows.Forms.Label();
			this.groupBox3 = new System.Windows.Forms.GroupBox();
			this.textBoxMask = new System.Windows.Forms.TextBox();
			this.buttonBrowse = new System.Windows.Forms.Button();
			this.radioMaskCustom = new System.Windows.Forms.RadioButton();
			this.radioMaskRoundRect = new System.Windows.Forms.RadioButton();
			this.radioMaskRect = new System.Windows.Forms.RadioButton();
			this.radioMaskCircle = new System.Windows.Forms.RadioButton();
			this.radioMaskNone = new System.Windows.Forms.RadioButton();
			this.openFileDialogMask = new System.Windows.Forms.OpenFileDialog();
			this.buttonClose = new System.Windows.Forms.Button();
			this.colorBorders = new System.Windows.Forms.ColorDialog();
			this.openFileMask = new System.Windows.Forms.OpenFileDialog();
			this.checkBoxFlipVert = new System.Windows.Forms.CheckBox();
			this.checkBoxFlipHorz = new System.Windows.Forms.CheckBox();
			((System.ComponentModel.ISupportInitialize)(this.numericBorderWidth)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.numericAlpha)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.numericDstH)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.numericDstW)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.numericDstY)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.numericDstX)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.numericSrcH)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.numericSrcW)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.numericSrcY)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.numericSrcX)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.trackAlpha)).BeginInit();
			this.groupBox1.SuspendLayout();
			this.groupBox2.SuspendLayout();
			((System.ComponentModel.ISupportInitialize)(this.numericVertOffset)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.trackBarVertOffset)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.numericHorzOffset)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.trackBarHorzOffset)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.numericVertAngle)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.trackBarVertAngle)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.numericHorzAngle)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.trackBarHorzAngle)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.numericViewAngle)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.trackBarViewAngle)).BeginInit();
			this.groupBox3.SuspendLayout();
			this.SuspendLayout();
			// 
			// labelBorderColor
			// 
			this.labelBorderColor.BackColor = System.Drawing.Color.LightGray;
			this.labelBorderColor.Location = new System.Drawing.Point(227, 128);
			this.labelBorderColor.Name = "labelBorderColor";
			this.labelBorderColor.Size = new System.Drawing.Size(48, 20);
			this.labelBorderColor.TabIndex = 101;
			this.labelBorderColor.Click += new System.EventHandler(this.labelBorderColor_Click);
			// 
			// label16
			// 
			this.label16.AutoSize = true;
			this.label16.Location = new System.Drawing.Point(158, 131);
			this.label16.Name = "label16";
			this.label16.Size = new System.Drawing.Size(68, 13);
			this.label16.TabIndex = 100;
			this.label16.Text = "Border Color:";
			// 
			// numericBorderWidth
			// 
			this.numericBorderWidth.Increment = new decimal(new int[] {
																		  2,
																		  0,
																		  0,
																		  0});
			this.numericBorderWidth.Location = new System.Drawing.Point(99, 128);
			this.numericBorderWidth.Maximum = new decimal(new int[] {
																		50,
																		0,
																		0,
																		0});
			this.numericBorderWidth.Name = "numericBorderWidth";
			this.numericBorderWidth.Size = new System.Drawing.Size(48, 20);
			this.numericBorderWidth.TabIndex = 99;
			this.numericBorderWidth.ValueChanged += new System.EventHandler(this.numericBorderWidth_ValueChanged);
			// 
			// label15
			// 
			this.label15.AutoSize = true;
			this.label15.Location = new System.Drawing.Point(19, 131);
			this.label15.Name = "label15";
			this.label15.Size = new System.Drawing.Size(72, 13);
			this.label15.TabIndex = 98;
			this.label15.Text = "Border Width:";
			this.label15.TextAlign = System.Drawing.ContentAlignment.MiddleRight;
			// 
			// numericAlpha
			// 
			this.numericAlpha.Location = new System.Drawing.Point(227, 157);
			this.numericAlpha.Name = "numericAlpha";
			this.numericAlpha.Size = new System.Drawing.Size(48, 20);
			this.numericAlpha.TabIndex = 97;
			this.numericAlpha.ValueChanged += new System.EventHandler(this.numericAlpha_ValueChanged);
			// 
			// label12
			// 
			this.label12.Location = new System.Drawing.Point(19, 160);
			this.label12.Name = "label12";
			this.label12.Size = new System.Drawing.Size(37, 14);
			this.label12.TabIndex = 96;
			this.label12.Text = "Alpha:";
			// 
			// label7
			// 
			this.label7.Location = new System.Drawing.Point(7, 56);
			this.label7.Name = "label7";
			this.label7.Size = new System.Drawing.Size(100, 16);
			this.label7.TabIndex = 95;
			this.label7.Text = "Target Rectangle:";
			// 
			// label8
			// 
			this.label8.BackColor = System.Drawing.Color.White;
			this.label8.Location = new System.Drawing.Point(199, 72);
			this.label8.Name = "label8";
			this.label8.Size = new System.Drawing.Size(16, 20);
			this.label8.TabIndex = 94;
			this.label8.Text = "H";
			this.label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
			// 
			// numericDstH
			// 
			this.numericDstH.Increment = new decimal(new int[] {
																   2,
																   0,
																   0,
																   0});
			this.numericDstH.Location = new System.Drawing.Point(215, 72);
			this.numericDstH.Maximum = new decimal(new int[] {
																 1920,
																 0,
																 0,
																 0});
			this.numericDstH.Name = "numericDstH";
			this.numericDstH.Size = new System.Drawing.Size(48, 20);
			this.numericDstH.TabIndex = 93;
			this.numericDstH.ValueChanged += new System.EventHandler(this.numericPostion_ValueChanged);
			// 
			// label9
			// 
			this.label9.BackColor = System.Drawing.Color.White;
			this.label9.Location = new System.Drawing.Point(135, 72);
			this.label9.Name = "label9";
			this.label9.Size = new System.Drawing.Size(16, 20);
			this.label9.TabIndex = 92;
			this.label9.Text = "W";
			this.label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
			// 
			// numericDstW
			// 
			this.numericDstW.Increment = new decimal(new int[] {
																   2,
																   0,
																   0,
																   0});
			this.numericDstW.Location = new System.Drawing.Point(151, 72);
			this.numericDstW.Maximum = new decimal(new int[] {
																 1920,
																 0,
																 0,
																 0});
			this.numericDstW.Name = "numericDstW";
			this.numericDstW.Size = new System.Drawing.Size(48, 20);
			this.numericDstW.TabIndex = 91;
			this.numericDstW.ValueChanged += new System.EventHandler(this.numericPostion_ValueChanged);
			// 
			// label10
			// 
			this.label10.BackColor = System.Drawing.Color.White;
			this.label10.Location = new System.Drawing.Point(71, 72);
			this.label10.Name = "label10";
			this.label10.Size = new System.Drawing.Size(16, 20);
			this.label10.TabIndex = 90;
			this.label10.Text = "Y";
			this.label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
			// 
			// numericDstY
			// 
			this.numericDstY.Increment = new decimal(new int[] {
																   2,
																   0,
																   0,
																   0});
			this.numericDstY.Location = new System.Drawing.Point(87, 72);
			this.numericDstY.Maximum = new decimal(new int[] {
																 1920,
																 0,
																 0,
																 0});
			this.numericDstY.Name = "numericDstY";
			this.numericDstY.Size = new System.Drawing.Size(48, 20);
			this.numericDstY.TabIndex = 89;
			this.numericDstY.ValueChanged += new System.EventHandler(this.numericPostion_ValueChanged);
			// 
			// label11
			// 
			this.label11.BackColor = System.Drawing.Color.White;
			this.label11.Location = new System.Drawing.Point(7, 72);
			this.label11.Name = "label11";
			this.label11.Size = new System.Drawing.Size(16, 20);
			this.label11.TabIndex = 88;
			this.label11.Text = "X";
			this.label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
			// 
			// numericDstX
			// 
			this.numericDstX.Increment = new decimal(new int[] {
																   2,
																   0,
																   0,
																   0});
			this.numericDstX.Location = new System.Drawing.Point(23, 72);
			this.numericDstX.Maximum = new decimal(new int[] {
																 1920,
																 0,
																 0,
																 0});
			this.numericDstX.Name = "numericDstX";
			this.numericDstX.Size = new System.Drawing.Size(48, 20);
			this.numericDstX.TabIndex = 87;
			this.numericDstX.ValueChanged += new System.EventHandler(this.numericPostion_ValueChanged);
			// 
			// label6
			// 
			this.label6.Location = new System.Drawing.Point(7, 16);
			this.label6.Name = "label6";
			this.label6.Size = new System.Drawing.Size(100, 16);
			this.label6.TabIndex = 86;
			this.label6.Text = "Source Rectangle:";
			// 
			// label3
			// 
			this.label3.BackColor = System.Drawing.Color.White;
			this.label3.Location = new System.Drawing.Point(199, 32);
			this.label3.Name = "label3";
			this.label3.Size = new System.Drawing.Size(16, 20);
			this.label3.TabIndex = 85;
			this.label3.Text = "H";
			this.label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
			// 
			// numericSrcH
			// 
			this.numericSrcH.Increment = new decimal(new int[] {
																   2,
																   0,
																   0,
																   0});
			this.numericSrcH.Location = new System.Drawing.Point(215, 32);
			this.numericSrcH.Maximum = new decimal(new int[] {
																 1920,
																 0,
																 0,
																 0});
			this.numericSrcH.Name = "numericSrcH";
			this.numericSrcH.Size = new System.Drawing.Size(48, 20);
			this.numericSrcH.TabIndex = 84;
			this.numericSrcH.ValueChanged += new System.EventHandler(this.numericPostion_ValueChanged);
			// 
			// label4
			// 
			this.label4.BackColor = System.Drawing.Color.White;
			this.label4.Location = new System.Drawing.Point(135, 32);
			this.label4.Name = "label4";
			this.label4.Size = new System.Drawing.Size(16, 20);
			this.label4.TabIndex = 83;
			this.label4.Text = "W";
			this.label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
			// 
			// numericSrcW
			// 
			this.numericSrcW.Increment = new decimal(new int[] {
																   2,
																   0,
																   0,
																   0});
			this.numericSrcW.Location = new System.Drawing.Point(151, 32);
			this.numericSrcW.Maximum = new decimal(new int[] {
																 1920,
																 0,
																 0,
																 0});
			this.numericSrcW.Name = "numericSrcW";
			this.numericSrcW.Size = new System.Drawing.Size(48, 20);
			this.numericSrcW.TabIndex = 82;
			this.numericSrcW.ValueChanged += new System.EventHandler(this.numericPostion_ValueChanged);
			// 
			// label2
			// 
			this.label2.BackColor = System.Drawing.Color.White;
			this.label2.Location = new System.Drawing.Point(71, 32);
			this.label2.Name = "label2";
			this.label2.Size = new System.Drawing.Size(16, 20);
			this.label2.TabIndex = 81;
			this.label2.Text = "Y";
			this.label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
			// 
			// numericSrcY
			// 
			this.numericSrcY.Increment = new decimal(new int[] {
																   2,
																   0,
																   0,
																   0});
			this.numericSrcY.Location = new System.Drawing.Point(87, 32);
			this.numericSrcY.Maximum = new decimal(new int[] {
																 1920,
																 0,
																 0,
																 0});
			this.numericSrcY.Name = "numericSrcY";
			this.numericSrcY.Size = new System.Drawing.Size(48, 20);
			this.numericSrcY.TabIndex = 80;
			this.numericSrcY.ValueChanged += new System.EventHandler(this.numericPostion_ValueChanged);
			// 
			// label1
			// 
			this.label1.BackColor = System.Drawing.Color.White;
			this.label1.Location = new System.Drawing.Point(7, 32);
			this.label1.Name = "label1";
			this.label1.Size = new System.Drawing.Size(16, 20);
			this.label1.TabIndex = 79;
			this.label1.Text = "X";
			this.label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
			// 
			// numericSrcX
			// 
			this.numericSrcX.Increment = new decimal(new int[] {
																   2,
																   0,
																   0,
																   0});
			this.numericSrcX.Location = new System.Drawing.Point(23, 32);
			this.numericSrcX.Maximum = new decimal(new int[] {
																 1920,
																 0,
																 0,
																 0});
			this.numericSrcX.Name = "numericSrcX";
			this.numericSrcX.Size = new System.Drawing.Size(48, 20);
			this.numericSrcX.TabIndex = 78;
			this.numericSrcX.ValueChanged += new System.EventHandler(this.numericPostion_ValueChanged);
			// 
			// trackAlpha
			// 
			this.trackAlpha.AutoSize = false;
			this.trackAlpha.Location = new System.Drawing.Point(54, 159);
			this.trackAlpha.Maximum = 100;
			this.trackAlpha.Name = "trackAlpha";
			this.trackAlpha.Size = new System.Drawing.Size(167, 21);
			this.trackAlpha.TabIndex = 77;
			this.trackAlpha.TickStyle = System.Windows.Forms.TickStyle.None;
			this.trackAlpha.Scroll += new System.EventHandler(this.trackAlpha_Scroll);
			// 
			// groupBox1
			// 
			this.groupBox1.Controls.Add(this.numericDstX);
			this.groupBox1.Controls.Add(this.numericSrcX);
			this.groupBox1.Controls.Add(this.label1);
			this.groupBox1.Controls.Add(this.numericSrcY);
			this.groupBox1.Controls.Add(this.label2);
			this.groupBox1.Controls.Add(this.numericSrcW);
			this.groupBox1.Controls.Add(this.label4);
			this.groupBox1.Controls.Add(this.label7);
			this.groupBox1.Controls.Add(this.numericSrcH);
			this.groupBox1.Controls.Add(this.label8);
			this.groupBox1.Controls.Add(this.label3);
			this.groupBox1.Controls.Add(this.numericDstH);
			this.groupBox1.Controls.Add(this.label6);
			this.groupBox1.Controls.Add(this.label9);
			this.groupBox1.Controls.Add(this.label11);
			this.groupBox1.Controls.Add(this.numericDstW);
			this.groupBox1.Controls.Add(this.numericDstY);
			this.groupBox1.Controls.Add(this.label10);
			this.groupBox1.Location = new System.Drawing.Point(12, 12);
			this.groupBox1.Name = "groupBox1";
			this.groupBox1.Size = new System.Drawing.Size(272, 105);
			this.groupBox1.TabIndex = 102;
			this.groupBox1.TabStop = false;
			this.groupBox1.Text = "Position";
			// 
			// groupBox2
			// 
			this.groupBox2.Controls.Add(this.numericVertOffset);
			this.groupBox2.Controls.Add(this.trackBarVertOffset);
			this.groupBox2.Controls.Add(this.label17);
			this.groupBox2.Controls.Add(this.numericHorzOffset);
			this.groupBox2.Controls.Add(this.trackBarHorzOffset);
			this.groupBox2.Controls.Add(this.label18);
			this.groupBox2.Controls.Add(this.numericVertAngle);
			this.groupBox2.Controls.Add(this.trackBarVertAngle);
			this.groupBox2.Controls.Add(this.label14);
			this.groupBox2.Controls.Add(this.numericHorzAngle);
			this.groupBox2.Controls.Add(this.trackBarHorzAngle);
			this.groupBox2.Controls.Add(this.label13);
			this.groupBox2.Controls.Add(this.numericViewAngle);
			this.groupBox2.Controls.Add(this.trackBarViewAngle);
			this.groupBox2.Controls.Add(this.label5);
			this.groupBox2.Location = new System.Drawing.Point(12, 217);
			this.groupBox2.Name = "groupBox2";
			this.groupBox2.Size = new System.Drawing.Size(272, 210);
			this.groupBox2.TabIndex = 103;
			this.groupBox2.TabStop = false;
			this.groupBox2.Text = "3-D Projection (Pro version only)";
			// 
			// numericVertOffset
			// 
			this.numericVertOffset.DecimalPlaces = 2;
			this.numericVertOffset.Increment = new decimal(new int[] {
																		 1,
																		 0,
																		 0,
																		 131072});
			this.numericVertOffset.Location = new System.Drawing.Point(216, 178);
			this.numericVertOffset.Maximum = new decimal(new int[] {
																	   5,
																	   0,
																	   0,
																	   0});
			this.numericVertOffset.Minimum = new decimal(new int[] {
																	   5,
																	   0,
																	   0,
																	   -2147483648});
			this.numericVertOffset.Name = "numericVertOffset";
			this.numericVertOffset.Size = new System.Drawing.Size(48, 20);
			this.numericVertOffset.TabIndex = 118;
			this.numericVertOffset.ValueChanged += new System.EventHandler(this.numericAngle_ValueChanged);
			// 
			// trackBarVertOffset
			// 
			this.trackBarVertOffset.AutoSize = false;
			this.trackBarVertOffset.Location = new System.Drawing.Point(11, 179);
			this.trackBarVertOffset.Maximum = 500;
			this.trackBarVertOffset.Minimum = -500;
			this.trackBarVertOffset.Name = "trackBarVertOffset";
			this.trackBarVertOffset.Size = new System.Drawing.Size(199, 21);
			this.trackBarVertOffset.TabIndex = 116;
			this.trackBarVertOffset.TickStyle = System.Windows.Forms.TickStyle.None;
			this.trackBarVertOffset.Scroll += new System.EventHandler(this.trackBarAngle_Scroll);
			// 
			// label17
			// 
			this.label17.Location = new System.Drawing.Point(8, 162);
			this.label17.Name = "label17";
			this.label17.Size = new System.Drawing.Size(144, 14);
			this.label17.TabIndex = 117;
			this.label17.Text = "Vertical Offset:";
			// 
			// numericHorzOffset
			// 
			this.numericHorzOffset.DecimalPlaces = 2;
			this.numericHorzOffset.Increment = new decimal(new int[] {
																		 1,
																		 0,
																		 0,
																		 131072});
			this.numericHorzOffset.Location = new System.Drawing.Point(216, 142);
			this.numericHorzOffset.Maximum = new decimal(new int[] {
																	   5,
																	   0,
																	   0,
																	   0});
			this.numericHorzOffset.Minimum = new decimal(new int[] {
																	   5,
																	   0,
																	   0,
																	   -2147483648});
			this.numericHorzOffset.Name = "numericHorzOffset";
			this.numericHorzOffset.Size = new System.Drawing.Size(48, 20);
			this.numericHorzOffset.TabIndex = 115;
			this.numericHorzOffset.ValueChanged += new System.EventHandler(this.numericAngle_ValueChanged);
			// 
			// trackBarHorzOffset
			// 
			this.trackBarHorzOffset.AutoSize = false;
			this.trackBarHorzOffset.Location = new System.Drawing.Point(11, 143);
			this.trackBarHorzOffset.Maximum = 500;
			this.trackBarHorzOffset.Minimum = -500;
			this.trackBarHorzOffset.Name = "trackBarHorzOffset";
			this.trackBarHorzOffset.Size = new System.Drawing.Size(199, 21);
			this.trackBarHorzOffset.TabIndex = 113;
			this.trackBarHorzOffset.TickStyle = System.Windows.Forms.TickStyle.None;
			this.trackBarHorzOffset.Scroll += new System.EventHandler(this.trackBarAngle_Scroll);
			// 
			// label18
			// 
			this.label18.Location = new System.Drawing.Point(8, 126);
			this.label18.Name = "label18";
			this.label18.Size = new System.Drawing.Size(144, 14);
			this.label18.TabIndex = 114;
			this.label18.Text = "Horizontal Offset:";
			// 
			// numericVertAngle
			// 
			this.numericVertAngle.DecimalPlaces = 1;
			this.numericVertAngle.Increment = new decimal(new int[] {
																		1,
																		0,
																		0,
																		65536});
			this.numericVertAngle.Location = new System.Drawing.Point(216, 106);
			this.numericVertAngle.Maximum = new decimal(new int[] {
																	  180,
																	  0,
																	  0,
																	  0});
			this.numericVertAngle.Minimum = new decimal(new int[] {
																	  180,
																	  0,
																	  0,
																	  -2147483648});
			this.numericVertAngle.Name = "numericVertAngle";
			this.numericVertAngle.Size = new System.Drawing.Size(48, 20);
			this.numericVertAngle.TabIndex = 112;
			this.numericVertAngle.ValueChanged += new System.EventHandler(this.numericAngle_ValueChanged);
			// 
			// trackBarVertAngle
			// 
			this.trackBarVertAngle.AutoSize = false;
			this.trackBarVertAngle.Location = new System.Drawing.Point(11, 107);
			this.trackBarVertAngle.Maximum = 180;
			this.trackBarVertAngle.Minimum = -180;
			this.trackBarVertAngle.Name = "trackBarVertAngle";
			this.trackBarVertAngle.Size = new System.Drawing.Size(199, 21);
			this.trackBarVertAngle.TabIndex = 110;
			this.trackBarVertAngle.TickStyle = System.Windows.Forms.TickStyle.None;
			this.trackBarVertAngle.Scroll += new System.EventHandler(this.trackBarAngle_Scroll);
			// 
			// label14
			// 
			this.label14.Location = new System.Drawing.Point(8, 90);
			this.label14.Name = "label14";
			this.label14.Size = new System.Drawing.Size(144, 14);
			this.label14.TabIndex = 111;
			this.label14.Text = "Vertical Tilt:";
			// 
			// numericHorzAngle
			// 
			this.numericHorzAngle.DecimalPlaces = 1;
			this.numericHorzAngle.Increment = new decimal(new int[] {
																		1,
																		0,
																		0,
																		65536});
			this.numericHorzAngle.Location = new System.Drawing.Point(216, 70);
			this.numericHorzAngle.Maximum = new decimal(new int[] {
																	  180,
																	  0,
																	  0,
																	  0});
			this.numericHorzAngle.Minimum = new decimal(new int[] {
																	  180,
																	  0,
																	  0,
																	  -2147483648});
			this.numericHorzAngle.Name = "numericHorzAngle";
			this.numericHorzAngle.Size = new System.Drawing.Size(48, 20);
			this.numericHorzAngle.TabIndex = 109;
			this.numericHorzAngle.ValueChanged += new System.EventHandler(this.numericAngle_ValueChanged);
			// 
			// trackBarHorzAngle
			// 
			this.trackBarHorzAngle.AutoSize = false;
			this.trackBarHorzAngle.Location = new System.Drawing.Point(11, 71);
			this.trackBarHorzAngle.Maximum = 180;
			this.trackBarHorzAngle.Minimum = -180;
			this.trackBarHorzAngle.Name = "trackBarHorzAngle";
			this.trackBarHorzAngle.Size = new System.Drawing.Size(199, 21);
			this.trackBarHorzAngle.TabIndex = 107;
			this.trackBarHorzAngle.TickStyle = System.Windows.Forms.TickStyle.None;
			this.trackBarHorzAngle.Scroll += new System.EventHandler(this.trackBarAngle_Scroll);
			// 
			// label13
			// 
			this.label13.Location = new System.Drawing.Point(8, 54);
			this.label13.Name = "label13";
			this.label13.Size = new System.Drawing.Size(144, 14);
			this.label13.TabIndex = 108;
			this.label13.Text = "Horizontal Tilt:";
			// 
			// numericViewAngle
			// 
			this.numericViewAngle.DecimalPlaces = 1;
			this.numericViewAngle.Increment = new decimal(new int[] {
																		1,
																		0,
																		0,
																		65536});
			this.numericViewAngle.Location = new System.Drawing.Point(216, 34);
			this.numericViewAngle.Maximum = new decimal(new int[] {
																	  180,
																	  0,
																	  0,
																	  0});
			this.numericViewAngle.Name = "numericViewAngle";
			this.numericViewAngle.Size = new System.Drawing.Size(48, 20);
			this.numericViewAngle.TabIndex = 106;
			this.numericViewAngle.ValueChanged += new System.EventHandler(this.numericAngle_ValueChanged);
			// 
			// trackBarViewAngle
			// 
			this.trackBarViewAngle.AutoSize = false;
			this.trackBarViewAngle.Location = new System.Drawing.Point(11, 35);
			this.trackBarViewAngle.Maximum = 180;
			this.trackBarViewAngle.Name = "trackBarViewAngle";
			this.trackBarViewAngle.Size = new System.Drawing.Size(199, 21);
			this.trackBarViewAngle.TabIndex = 104;
			this.trackBarViewAngle.TickStyle = System.Windows.Forms.TickStyle.None;
			this.trackBarViewAngle.Scroll += new System.EventHandler(this.trackBarAngle_Scroll);
			// 
			// label5
			// 
			this.label5.Location = new System.Drawing.Point(8, 18);
			this.label5.Name = "label5";
			this.label5.Size = new System.Drawing.Size(144, 14);
			this.label5.TabIndex = 105;
			this.label5.Text = "View Angle ( distance ):";
			// 
			// groupBox3
			// 
			this.groupBox3.Controls.Add(this.textBoxMask);
			this.groupBox3.Controls.Add(this.buttonBrowse);
			this.groupBox3.Controls.Add(this.radioMaskCustom);
			this.groupBox3.Controls.Add(this.radioMaskRoundRect);
			this.groupBox3.Controls.Add(this.radioMaskRect);
			this.groupBox3.Controls.Add(this.radioMaskCircle);
			this.groupBox3.Controls.Add(this.radioMaskNone);
			this.groupBox3.Location = new System.Drawing.Point(12, 437);
			this.groupBox3.Name = "groupBox3";
			this.groupBox3.Size = new System.Drawing.Size(272, 98);
			this.groupBox3.TabIndex = 104;
			this.groupBox3.TabStop = false;
			this.groupBox3.Text = "Custom Alpha Mask (Pro version only)";
			// 
			// textBoxMask
			// 
			this.textBoxMask.BackColor = System.Drawing.Color.White;
			this.textBoxMask.Location = new System.Drawing.Point(126, 65);
			this.textBoxMask.Name = "textBoxMask";
			this.textBoxMask.ReadOnly = true;
			this.textBoxMask.Size = new System.Drawing.Size(100, 20);
			this.textBoxMask.TabIndex = 6;
			// 
			// buttonBrowse
			// 
			this.buttonBrowse.Location = new System.Drawing.Point(236, 63);
			this.buttonBrowse.Name = "buttonBrowse";
			this.buttonBrowse.Size = new System.Drawing.Size(27, 24);
			this.buttonBrowse.TabIndex = 5;
			this.buttonBrowse.Text = ">>";
			this.buttonBrowse.UseVisualStyleBackColor = true;
			this.buttonBrowse.Click += new System.EventHandler(this.buttonBrowse_Click);
			// 
			// radioMaskCustom
			// 
			this.radioMaskCustom.AutoSize = true;
			this.radioMaskCustom.Location = new System.Drawing.Point(9, 65);
			this.radioMaskCustom.Name = "radioMaskCustom";
			this.radioMaskCustom.Size = new System.Drawing.Size(111, 17);
			this.radioMaskCustom.TabIndex = 4;
			this.radioMaskCustom.Text = "Custom ( from file )";
			this.radioMaskCustom.UseVisualStyleBackColor = true;
			this.radioMaskCustom.CheckedChanged += new System.EventHandler(this.radioMask_CheckedChanged);
			// 
			// radioMaskRoundRect
			// 
			this.radioMaskRoundRect.AutoSize = true;
			this.radioMaskRoundRect.Location = new System.Drawing.Point(126, 43);
			this.radioMaskRoundRect.Name = "radioMaskRoundRect";
			this.radioMaskRoundRect.Size = new System.Drawing.Size(121, 17);
			this.radioMaskRoundRect.TabIndex = 3;
			this.radioMaskRoundRect.Text = "Rounded Rectangle";
			this.radioMaskRoundRect.UseVisualStyleBackColor = true;
			this.radioMaskRoundRect.CheckedChanged += new System.EventHandler(this.radioMask_CheckedChanged);
			// 
			// radioMaskRect
			// 
			this.radioMaskRect.AutoSize = true;
			this.radioMaskRect.Location = new System.Drawing.Point(126, 20);
			this.radioMaskRect.Name = "radioMaskRect";
			this.radioMaskRect.Size = new System.Drawing.Size(74, 17);
			this.radioMaskRect.TabIndex = 2;
			this.radioMaskRect.Text = "Rectangle";
			this.radioMaskRect.UseVisualStyleBackColor = true;
			this.radioMaskRect.CheckedChanged += new System.EventHandler(this.radioMask_CheckedChanged);
			// 
			// radioMaskCircle
			// 
			this.radioMaskCircle.AutoSize = true;
			this.radioMaskCircle.Location = new System.Drawing.Point(9, 42);
			this.radioMaskCircle.Name = "radioMaskCircle";
			this.radioMaskCircle.Size = new System.Drawing.Size(51, 17);
			this.radioMaskCircle.TabIndex = 1;
			this.radioMaskCircle.Text = "Circle";
			this.radioMaskCircle.UseVisualStyleBackColor = true;
			this.radioMaskCircle.CheckedChanged += new System.EventHandler(this.radioMask_CheckedChanged);
			// 
			// radioMaskNone
			// 
			this.radioMaskNone.AutoSize = true;
			this.radioMaskNone.Checked = true;
			this.radioMaskNone.Location = new System.Drawing.Point(9, 19);
			this.radioMaskNone.Name = "radioMaskNone";
			this.radioMaskNone.Size = new System.Drawing.Size(51, 17);
			this.radioMaskNone.TabIndex = 0;
			this.radioMaskNone.TabStop = true;
			this.radioMaskNone.Text = "None";
			this.radioMaskNone.UseVisualStyleBackColor = true;
			this.radioMaskNone.CheckedChanged += new System.EventHandler(this.radioMask_CheckedChanged);
			// 
			// openFileDialogMask
			// 
			this.openFileDialogMask.Filter = "24 or 32 bit BMP files (*.bmp)|*.bmp";
			// 
			// buttonClose
			// 
			this.buttonClose.Location = new System.Drawing.Point(13, 546);
			this.buttonClose.Name = "buttonClose";
			this.buttonClose.Size = new System.Drawing.Size(75, 23);
			this.buttonClose.TabIndex = 105;
			this.buttonClose.Text = "Close";
			this.buttonClose.UseVisualStyleBackColor = true;
			this.buttonClose.Click += new System.EventHandler(this.buttonClose_Click);
			// 
			// colorBorders
			// 
			this.colorBorders.Color = System.Drawing.Color.White;
			// 
			// openFileMask
			// 
			this.openFileMask.Filter = "Image Files (*.bmp, *.jpg)|*.bmp;*.jpg";
			// 
			// checkBoxFlipVert
			// 
			this.checkBoxFlipVert.AutoSize = true;
			this.checkBoxFlipVert.Location = new System.Drawing.Point(23, 186);
			this.checkBoxFlipVert.Name = "checkBoxFlipVert";
			this.checkBoxFlipVert.Size = new System.Drawing.Size(87, 17);
			this.checkBoxFlipVert.TabIndex = 106;
			this.checkBoxFlipVert.Text = "Flip Vertically";
			this.checkBoxFlipVert.UseVisualStyleBackColor = true;
			this.checkBoxFlipVert.CheckedChanged += new System.EventHandler(this.checkBoxFlipVert_CheckedChanged);
			// 
			// checkBoxFlipHorz
			// 
			this.checkBoxFlipHorz.AutoSize = true;
			this.checkBoxFlipHorz.Location = new System.Drawing.Point(116, 186);
			this.checkBoxFlipHorz.Name = "checkBoxFlipHorz";
			this.checkBoxFlipHorz.Size = new System.Drawing.Size(97, 17);
			this.checkBoxFlipHorz.TabIndex = 107;
			this.checkBoxFlipHorz.Text = "Flip Horizontaly";
			this.checkBoxFlipHorz.UseVisualStyleBackColor = true;
			this.checkBoxFlipHorz.CheckedChanged += new System.EventHandler(this.checkBoxFlipHorz_CheckedChanged);
			// 
			// FormMixRect
			// 
			this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
			this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
			this.BackColor = System.Drawing.Color.White;
			this.ClientSize = new System.Drawing.Size(296, 586);
			this.Controls.Add(this.checkBoxFlipHorz);
			this.Controls.Add(this.checkBoxFlipVert);
			this.Controls.Add(this.buttonClose);
			this.Controls.Add(this.groupBox3);
			this.Controls.Add(this.groupBox2);
			this.Controls.Add(this.groupBox1);
			this.Controls.Add(this.labelBorderColor);
			this.Controls.Add(this.label16);
			this.Controls.Add(this.numericBorderWidth);
			this.Controls.Add(this.label15);
			this.Controls.Add(this.numericAlpha);
			this.Controls.Add(this.label12);
			this.Controls.Add(this.trackAlpha);
			this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow;
			this.MaximizeBox = false;
			this.MinimizeBox = false;
			this.Name = "FormMixRect";
			this.ShowIcon = false;
			this.ShowInTaskbar = false;
			this.Text = "Output Rectangle Props";
			this.Load += new System.EventHandler(this.FormMixRect_Load);
			this.FormClosing += new System.Windows.Forms.FormClosingEventHandler(this.FormMixRect_FormClosing);
			((System.ComponentModel.ISupportInitialize)(this.numericBorderWidth)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.numericAlpha)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.numericDstH)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.numericDstW)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.numericDstY)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.numericDstX)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.numericSrcH)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.numericSrcW)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.numericSrcY)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.numericSrcX)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.trackAlpha)).EndInit();
			this.groupBox1.ResumeLayout(false);
			this.groupBox2.ResumeLayout(false);
			((System.ComponentModel.ISupportInitialize)(this.numericVertOffset)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.trackBarVertOffset)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.numericHorzOffset)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.trackBarHorzOffset)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.numericVertAngle)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.trackBarVertAngle)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.numericHorzAngle)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.trackBarHorzAngle)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.numericViewAngle)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.trackBarViewAngle)).EndInit();
			this.groupBox3.ResumeLayout(false);
			this.groupBox3.PerformLayout();
			this.ResumeLayout(false);
			this.PerformLayout();

		}
		#endregion

	}
}
