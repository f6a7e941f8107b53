/*
 * Declares the main Windows Forms window of IxteVexApp as a partial class, along with an import of
 * the GDI DeleteObject function and the state the form keeps between events. The controls come
 * first: panels, list views, buttons, timers and file dialogs. After them come the working fields:
 * a video mixer object, interface references to the mixer and a scene, several capture and output
 * objects, a character-generator channel array, child dialog forms, and flags with rectangles for
 * choosing a source and a target area. The constructor builds the window through
 * InitializeComponent. Dispose releases the designer's components container before the base Form
 * cleans up.
 */
using System;
using System.Drawing;
using System.ComponentModel;
using System.Windows.Forms;
using VelneLor;
using MGCORELib;
using System.Runtime.InteropServices;


namespace IxteVexApp
{
    /// <summary>
    /// Summary description for Form1.
    /// </summary>
    public partial class Form1 : System.Windows.Forms.Form
    {
        /// <summary>
        /// Imports the Win32 GDI call that frees a GDI object handle such as an HBITMAP. Handles
        /// returned by Bitmap.GetHbitmap are not freed by the garbage collector, so each one has to
        /// be passed here once, and only once. The call returns false when the handle is not valid
        /// or is still selected into a device context.
        /// </summary>
        [DllImport("gdi32.dll")]
        public static extern bool DeleteObject(IntPtr hObject);



        #region private data
        /// <summary>
        /// Declaring these fields in this order has no effect on layout, z-order or tab order.
        /// Those are set by the order of Controls.Add calls and by TabIndex where the controls are
        /// created. Reordering or regrouping the declarations is therefore harmless.
        /// </summary>
        private System.Windows.Forms.Panel panelPreview;
        private System.Windows.Forms.Panel panelStream1;
        private System.Windows.Forms.Panel panelStream2;
        private System.Windows.Forms.Panel panelInputs;
        private System.Windows.Forms.Button buttonAdd;
        private System.Windows.Forms.Button buttonApply;
        private System.Windows.Forms.ColumnHeader columnVidDevice;
        private System.Windows.Forms.ColumnHeader columnRes;
        private System.Windows.Forms.Label label5;
        private System.Windows.Forms.ImageList imageList1;
        private System.Windows.Forms.Button buttonConfig;
        private System.Windows.Forms.ListView listDevices;
        private System.Windows.Forms.Button buttonRemoveAll;
        private System.Windows.Forms.ComboBox comboVidInputs;
        private System.Windows.Forms.ColumnHeader columnNo;
        private System.Windows.Forms.Button buttonRemove;
        /// <summary>
        /// The stream check boxes and panels carry the suffixes 1 to 4 but are not declared in
        /// numeric order (4 comes before 3). Anything that pairs a check box with its panel must
        /// match the suffix, not the position in this list.
        /// </summary>
        private System.Windows.Forms.CheckBox checkStream1;
        private System.Windows.Forms.CheckBox checkStream2;
        private System.Windows.Forms.CheckBox checkStream4;
        private System.Windows.Forms.CheckBox checkStream3;
        private System.Windows.Forms.Panel panelStream4;
        private System.Windows.Forms.Panel panelStream3;
        private System.Windows.Forms.ColumnHeader columnHeader1;
        private System.Windows.Forms.ColumnHeader columnHeader2;
        private System.Windows.Forms.ColumnHeader columnHeader3;
        private System.Windows.Forms.Button buttonAddRect;
        private System.Windows.Forms.Button buttonRemoveRect;
        private System.Windows.Forms.Label labelHelp;
        private System.Windows.Forms.ColumnHeader columnHeader0;
        private System.Windows.Forms.Label labelSrcRect;
        private System.Windows.Forms.Label labelDstRect;
        private System.Windows.Forms.Button buttonAddScene;
        private System.Windows.Forms.ColumnHeader columnHeaderName;
        private System.Windows.Forms.ColumnHeader columnHeaderDesc;
        private System.Windows.Forms.ListView listRects;
        private System.Windows.Forms.Button buttonRemoveScene;
        private System.Windows.Forms.Button buttonApplyScene;
        private System.Windows.Forms.ListView listScene;
        /// <summary>
        /// The form has several Windows Forms timers (timerStart, timerPos,
        /// timerAudioLevel_n_BuffStat, timerDemo, timerShortcut, timerDLOutput). A Windows Forms
        /// timer raises Tick on the UI thread, so its handlers can touch these controls directly
        /// without Invoke.
        /// </summary>
        private System.Windows.Forms.Timer timerStart;
        private System.Windows.Forms.ColorDialog colorBorders;
        private System.Windows.Forms.FontDialog fontDialogText;
        private System.Windows.Forms.ColorDialog colorDialogText;
        private System.Windows.Forms.OpenFileDialog openFileImage;
        private System.Windows.Forms.ColorDialog colorDialogKey;
        private System.Windows.Forms.Button buttonCG;
        private System.Windows.Forms.Button buttonAddFile;
        private System.Windows.Forms.TextBox textBoxFile;
        private System.Windows.Forms.Button buttonClose;
        private System.Windows.Forms.Label label14;
        private System.Windows.Forms.CheckBox checkBoxHTTP;
        private System.Windows.Forms.Label label30;
        private System.Windows.Forms.TextBox textServerURL;
        private System.Windows.Forms.CheckBox checkBoxMMS;
        private System.Windows.Forms.NumericUpDown numericPort;
        private System.Windows.Forms.Label label33;
        private System.Windows.Forms.NumericUpDown numericBitrate;
        private System.Windows.Forms.Label label32;
        private System.Windows.Forms.TrackBar trackBarFilePos;
        private System.Windows.Forms.Button buttonRewind;
        private System.Windows.Forms.Button buttonChangeName;
        private System.Windows.Forms.Button buttonPlayPause;
        private System.Windows.Forms.Timer timerPos;
        private System.Windows.Forms.Button buttonBrowse;
        private System.Windows.Forms.OpenFileDialog openFileSource;
        private System.Windows.Forms.CheckBox checkBoxLoop;
        private System.Windows.Forms.Button buttonChroma;
        private System.Windows.Forms.Label labelMainLevelL;
        private System.Windows.Forms.Label labelMainLevelR;
        private System.Windows.Forms.Label label35;
        private System.Windows.Forms.Label label34;
        private System.Windows.Forms.Label label17;
        private System.Windows.Forms.ComboBox comboAudInputs;
        private System.Windows.Forms.ColumnHeader columnAudDevice;
        /// <summary>
        /// The level labels come in L/R pairs, one pair per numbered stream plus a main pair
        /// (labelMainLevelL/R). The buffer and position labels further down are numbered 1 to 4 in
        /// the same way.
        /// </summary>
        private System.Windows.Forms.Timer timerAudioLevel_n_BuffStat;
        private System.Windows.Forms.Label labelLevelR1;
        private System.Windows.Forms.Label labelLevelL1;
        private System.Windows.Forms.Label labelLevelR2;
        private System.Windows.Forms.Label labelLevelL2;
        private System.Windows.Forms.Label labelLevelR4;
        private System.Windows.Forms.Label labelLevelL4;
        private System.Windows.Forms.Label labelLevelR3;
        private System.Windows.Forms.Label labelLevelL3;
        private System.Windows.Forms.Button buttonAudioMixer;
        private System.Windows.Forms.Button buttonChangeRect;
        private System.Windows.Forms.Label label1;
        private System.Windows.Forms.NumericUpDown numericSceneChnageTime;
        private System.Windows.Forms.Label label2;
        private System.Windows.Forms.GroupBox groupBoxBackground;
        private System.Windows.Forms.Button buttonBackgroundBrowse;
        private System.Windows.Forms.RadioButton radioBGPicture;
        private System.Windows.Forms.RadioButton radioBGColor;
        private System.Windows.Forms.RadioButton radioBGNone;
        private System.Windows.Forms.GroupBox groupInputStreamProps;
        private System.Windows.Forms.ColorDialog colorBackground;
        private System.Windows.Forms.OpenFileDialog openFileBackground;
        private System.Windows.Forms.Label labelBackgroundColor;
        private System.Windows.Forms.Button buttonStreamUp;
        private System.Windows.Forms.Button buttonStreamDown;
        private System.Windows.Forms.CheckBox checkBoxRearrangeScene;
        private System.Windows.Forms.CheckBox checkBoxAudio;
        private System.Windows.Forms.Label labelPosCur;
        private System.Windows.Forms.TrackBar trackBarAudio;
        private System.Windows.Forms.Label labelAudioVolume;
        private System.Windows.Forms.Panel panelAudio;
        private System.Windows.Forms.CheckBox checkKeepAspect;
        private System.Windows.Forms.Label label3;
        private System.Windows.Forms.ComboBox comboBoxSinks;
        private System.Windows.Forms.Button buttonAddSink;
        private System.Windows.Forms.Label label4;
        private System.Windows.Forms.CheckBox checkBoxWMVFile;
        private System.Windows.Forms.Button buttonWMVBrowse;
        private System.Windows.Forms.TextBox textBoxWMVFile;
        private System.Windows.Forms.SaveFileDialog saveFileWMV;
        private System.Windows.Forms.Label labelOutput;
        private System.Windows.Forms.Label labelOutputWMV;
        private System.Windows.Forms.Button buttonBitmap;
        private System.Windows.Forms.MenuStrip menuStrip1;
        private System.Windows.Forms.ToolStripMenuItem fileToolStripMenuItem;
        private System.Windows.Forms.ToolStripMenuItem newToolStripMenuNew;
        private System.Windows.Forms.ToolStripMenuItem openToolStripMenuOpen;
        private System.Windows.Forms.ToolStripMenuItem saveToolStripMenuSave;
        private System.Windows.Forms.ToolStripMenuItem exitToolStripMenuExit;
        private System.Windows.Forms.ToolStripMenuItem helpToolStripMenuHelp;
        private System.Windows.Forms.GroupBox groupBox4;
        private System.Windows.Forms.ComboBox comboTrans;
        private System.Windows.Forms.ComboBox comboBoxTransTo;
        private System.Windows.Forms.Label labelTransFrom;
        private System.Windows.Forms.Label label7;
        private System.Windows.Forms.CheckBox checkBothTrans;
        private System.Windows.Forms.Button buttonMakeTrans;
        private System.Windows.Forms.ColumnHeader columnHeaderHotKey;
        private System.Windows.Forms.ToolStripMenuItem alnoDexWebSiteToolStripMenuItem;
        private System.Windows.Forms.ToolStripMenuItem videoMixerSDKPageToolStripMenuItem;
        private System.Windows.Forms.ToolStripMenuItem shorcutsToolStripMenuItem;
        private System.Windows.Forms.ToolStripMenuItem toolStripMenuItemAbout;
        private System.Windows.Forms.Button buttonDemo;
        private System.Windows.Forms.Timer timerDemo;
        private System.Windows.Forms.Button buttonAddFake;
        private System.Windows.Forms.TextBox textBoxProfile;
        private System.Windows.Forms.CheckBox checkBoxProfile;
        private System.Windows.Forms.OpenFileDialog openFileProfile;
        private System.Windows.Forms.Button buttonBrowseProfile;
        private System.Windows.Forms.CheckBox checkBoxDV;
        private System.Windows.Forms.Button buttonDVBrowse;
        private System.Windows.Forms.TextBox textBoxDV;
        private System.Windows.Forms.Label labelOutputDV;
        private System.Windows.Forms.SaveFileDialog saveFileDV;
        private System.Windows.Forms.Label labelShortcut;
        private System.Windows.Forms.Timer timerShortcut;
        private System.Windows.Forms.Button buttonProps;
        private System.Windows.Forms.ComboBox comboFCC;
        private System.Windows.Forms.ComboBox comboRes;
        private System.Windows.Forms.Label label13;
        private System.Windows.Forms.ComboBox comboBoxKeyInput;
        private System.Windows.Forms.Label label6;
        private System.Windows.Forms.ComboBox comboBoxKeyType;
        private System.Windows.Forms.Label label8;
        private System.Windows.Forms.ComboBox comboOutput;
        private System.Windows.Forms.CheckBox checkOutput;
        private System.Windows.Forms.Panel panel2;
        private System.Windows.Forms.Panel panel1;
        private System.Windows.Forms.Panel panel3;
        private System.Windows.Forms.Label label9;
        private System.Windows.Forms.Panel panel4;
        private System.Windows.Forms.Panel panel5;
        private System.Windows.Forms.CheckBox checkBoxVideo;
        private System.Windows.Forms.Button buttonFullScreen;
        private System.Windows.Forms.Panel panelFiles;
        private System.Windows.Forms.Label labelFileName;
        private System.Windows.Forms.Button buttonPreview;
        private System.Windows.Forms.Label labelStreamBuf1;
        private System.Windows.Forms.Label labelStreamBuf2;
        private System.Windows.Forms.Label labelStreamBuf3;
        private System.Windows.Forms.Label labelStreamBuf4;
        private System.Windows.Forms.TextBox textBoxRTMPLink;
        private System.Windows.Forms.CheckBox checkBoxRTMP;
        private System.Windows.Forms.Label label15;
        private System.Windows.Forms.Label labelOutRTMP;
        private System.Windows.Forms.Panel panel6;
        private System.Windows.Forms.Label label18;
        private System.Windows.Forms.Button buttonCGConfig;
        private System.Windows.Forms.Button buttonCGShowPP;
        private System.Windows.Forms.CheckBox checkBoxCGDemo;
        private System.Windows.Forms.Panel panelTemplate;
        private System.Windows.Forms.Label labelWarn;
        private System.Windows.Forms.Button buttonCGLoad;
        private System.Windows.Forms.Label label19;
        private System.Windows.Forms.NumericUpDown numericEnterTime;
        private System.Windows.Forms.Label label20;
        private System.Windows.Forms.Label label21;
        private System.Windows.Forms.NumericUpDown numericShowTime;
        private System.Windows.Forms.Label label22;
        private System.Windows.Forms.Button buttonCGShowBanner;
        private System.Windows.Forms.TextBox textBoxBannerContent;
        private System.Windows.Forms.Label label23;
        private System.Windows.Forms.TextBox textBoxBannerTitle;
        private System.Windows.Forms.Label label24;
        private System.Windows.Forms.Label label25;
        private System.Windows.Forms.Button buttonCGBrowseNews;
        private System.Windows.Forms.CheckBox checkBoxCGNews;
        private System.Windows.Forms.Button buttonCGBrowseStocks;
        private System.Windows.Forms.Button buttonCGBrowseWeather;
        private System.Windows.Forms.CheckBox checkBoxCGStocks;
        private System.Windows.Forms.Button buttonCGChangeTitle;
        private System.Windows.Forms.TextBox textBoxTitle;
        private System.Windows.Forms.CheckBox checkBoxCGTitle;
        private System.Windows.Forms.CheckBox checkBoxCGLogo;
        private System.Windows.Forms.Panel panel7;
        private System.Windows.Forms.Label label26;
        private System.Windows.Forms.Label label27;
        private System.Windows.Forms.ComboBox comboBoxCGDemoFile;
        private System.Windows.Forms.Label label28;
        private System.Windows.Forms.CheckBox checkBoxAVIMJPEG;
        private System.Windows.Forms.Button buttonMJPGBrowse;
        private System.Windows.Forms.TextBox textBoxMJPEG;
        private System.Windows.Forms.Label labelOutputMJPEG;
        private System.Windows.Forms.CheckBox checkBoxUseAudio;
        private System.Windows.Forms.Label labelOutBuffers;
        /// <summary>
        /// timerDLOutput sits next to the output-buffer label, and m_objDLCapture is declared
        /// further down. Both are plain fields, so nothing ties them together except the code that
        /// uses them.
        /// </summary>
        private System.Windows.Forms.Timer timerDLOutput;
        private System.Windows.Forms.CheckBox checkBoxUseCG;
        private System.Windows.Forms.Label label10;
        private System.Windows.Forms.ComboBox comboBoxCG_Channel;
        private System.Windows.Forms.Label labelStreamPos1;
        private System.Windows.Forms.Label labelStreamPos2;
        private System.Windows.Forms.Label labelStreamPos4;
        private System.Windows.Forms.Label labelStreamPos3;
        private System.Windows.Forms.Button buttonSkipFrames1;
        private System.Windows.Forms.Button buttonSkipFrames2;
        private System.Windows.Forms.Button buttonSkipFrames3;
        private System.Windows.Forms.Button buttonSkipFrames4;

        /// <summary>
        /// Required designer variable.
        /// </summary>
        private System.ComponentModel.IContainer components;

        /// <summary>
        /// m_sFileName is a reference field with no initializer, so it is null after construction,
        /// not an empty string. Code that reads it must allow for null until something assigns it.
        /// </summary>
        private string m_sFileName;
        /// <summary>
        /// The explicit false initializers on this and the other bool fields equal the C# default
        /// for bool fields. They only make the starting state visible to the reader.
        /// </summary>
        private bool m_bDirty = false;
        private bool m_bCaptureInit = false;
        /// <summary>
        /// The mixer is held in three fields. One is the concrete COM interop class; the other two
        /// are interface-typed references (mixer and scene). The constructor assigns none of them,
        /// so each is null when it returns, and any handler that runs before they are set must
        /// check for null.
        /// </summary>
        private CoIxteVexClass m_objVideoMixer;
        private IMLVideoMixer m_pMLVideoMixer;
        private IMLVideoMixerScene m_pMLVideoMixerScene;
        /// <summary>
        /// Each capture or output object is a concrete COM interop class from its own interop
        /// library. All of them are null after construction.
        /// </summary>
        private MGDECKLINKLib.CoDeckLinkSinkClass m_objDLCapture;
        private DVCAPTURELib.CoDVTapeCaptureClass m_objDVCapture;
        private MLCAPTUREASFLib.CoMLCaptureASFClass m_objASFCapture;
        private DVCAPTURELib.CoDVFileCaptureClass m_objDVFileCapture;
        private AVICAPTURELib.CoAVICaptureClass m_objAVIFileCapture;
        private RTMPCAPTURELib.CoRTMPCaptureClass m_objRTMPCapture;
        /// <summary>
        /// References to the secondary forms (chroma key, audio mixer, mix rectangle, change
        /// stream, and the CG form further down). Each is null until created. A form that has been
        /// closed ends up disposed, so a stored reference may point to a form whose IsDisposed is
        /// true.
        /// </summary>
        private FormChromaKey m_formChroma;
        private FormAudMixer m_formAudMixer;
        private FormMixRect m_formMixRect;
        private FormChangeStream m_formAddFile;
        /// <summary>
        /// Source-selection flag paired with m_rcSource. Rectangle is a value type, so m_rcSource
        /// holds Rectangle.Empty (0, 0, 0, 0) until it is assigned, not null. A zero-size rectangle
        /// is what an unset selection looks like.
        /// </summary>
        private bool m_bSourceRect = false;
        /// <summary>
        /// m_nStream has no initializer and starts at 0, the same value m_nSelStreamOrder is given
        /// explicitly. Both are indexes, so 0 is a valid value, not a sign that nothing is
        /// selected.
        /// </summary>
        private int m_nStream;
        private int m_nSelStreamOrder = 0;
        /// <summary>
        /// Panel reference with no initializer, so it starts null. It is separate from the
        /// designer-created panels above; which panel it refers to depends on what is assigned to
        /// it.
        /// </summary>
        private System.Windows.Forms.Panel m_panelCapture;
        private Rectangle m_rcSource;
        /// <summary>
        /// Target-side counterpart of the m_bSourceRect / m_rcSource pair. m_rcTarget likewise
        /// starts as Rectangle.Empty.
        /// </summary>
        private bool m_bTargetRect = false;
        private Rectangle m_rcTarget;
        /// <summary>
        /// Stored as a double, so a non-integer rate can be kept without rounding.
        /// </summary>
        private double m_dblRate = 25;
        /// <summary>
        /// Only the array reference is declared here, and it starts null. Even after the array is
        /// allocated with new, each slot holds null until a CoMLCharGenClass object is stored in
        /// it. m_objMLCharGen is a separate single reference and is not tied to any slot unless
        /// code assigns one to it.
        /// </summary>
        private MLCHARGENLib.CoMLCharGenClass [] m_arrMLCharGenChannels;
        private MLCHARGENLib.CoMLCharGenClass m_objMLCharGen;
        private FormCG m_formCG;
        /// <summary>
        /// Path string with no initializer, so it is null, not empty, until assigned.
        /// </summary>
        private string m_sDemoPath;
        /// <summary>
        /// Starts false. The name suggests a guard raised while the form itself changes a
        /// rectangle, so that the resulting change events can tell this apart from user edits.
        /// Nothing in the declaration enforces that.
        /// </summary>
        private bool m_bOwnUpdateRect = false;
        /// <summary>
        /// Virtual-key codes of the letters A and Z (the scene hot keys Alt+A ... Alt+Z), and the
        /// reference-time units (100 ns) per second that IMediaSeeking positions are counted in.
        /// </summary>
        private const int VK_A = 0x41;
        /// <summary>
        /// Virtual-key codes for letters equal their uppercase ASCII codes and run without gaps
        /// from VK_A to VK_Z. That gives 26 keys, and key code k maps to the zero-based index k -
        /// VK_A; for example 0x43 - 0x41 = 2, the third hot key. A key outside VK_A..VK_Z gives an
        /// index below 0 or above 25 and has to be rejected.
        /// </summary>
        private const int VK_Z = 0x5A;
        /// <summary>
        /// Dividing a position by this constant converts it to seconds, and multiplying converts
        /// back. For example, 25,000,000 / REFTIME = 2.5 seconds when done in floating point. With
        /// long integer division the same position gives 2 because the fraction is dropped. A long
        /// is used because positions of more than about 214 seconds would overflow an int.
        /// </summary>
        private const long REFTIME = 10000000;
        #endregion



        #region constructions

        /// <summary>
        /// Only InitializeComponent runs here. The controls exist after it, but the mixer, capture
        /// and child-form fields are still null. Code that must run after the window exists belongs
        /// in a later event, not before this call.
        /// </summary>
        public Form1()
        {
            //
            // Required for Windows Form Designer support
            //
            InitializeComponent();
        }
        #endregion


        #region dispose

        /// <summary>
        /// Clean up any resources being used.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            // disposing is true when called through Dispose() and false when called from the
            // finalizer. Other managed objects are touched only in the true case, because during
            // finalization they may already have been finalized.
            if (disposing)
            {
                // The container can be null if InitializeComponent never created it, so the check
                // prevents a NullReferenceException when the form is disposed.
                if (components != null)
                {
                    // Disposing the container disposes every component the designer registered in
                    // it. Only the designer's container is released in this method; the mixer,
                    // capture and child-form fields are not touched here.
                    components.Dispose();
                }
            }
            // Runs whether disposing is true or false, so the base Form always gets to destroy its
            // window handle and child controls. Leaving it out would leave native window resources
            // behind.
            base.Dispose(disposing);
        }
        #endregion
    }
}
