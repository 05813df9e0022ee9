/*
 * Main window of a tool that checks tubular members for vortex-induced vibration in wind. Six
 * global inputs sit in text boxes and each grid row describes one member; both feed cMemberVIV
 * objects, whose CalculateResults output fills read-only, colour-coded grid columns. Any text-box
 * change re-reads the whole grid into the 1-based collection mcolMembers, recalculates and
 * rebuilds the grid, while ending a cell edit or pasting recalculates only the touched rows in
 * place. Files use a line-based text format with '*' comment lines, and opened or saved files go
 * into the recent-file list. Printing pages through mcolMembers using two fields kept between
 * PrintPage calls, and Load runs a licence check before anything else.
 */
using System;
using System.IO;
using System.Collections.Generic;
using System.ComponentModel;
using System.Diagnostics;
using System.Drawing;
using System.Drawing.Printing;
using System.Linq;
using System.Runtime.CompilerServices;
using System.Windows.Forms;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using System.Text.RegularExpressions;

namespace DNV_C205_VIV
{
    /// <summary>
    /// Form whose controls are built in InitializeComponent. Each control that raises events is
    /// kept in a private field behind an internal virtual property, and that property's setter
    /// moves the event handlers from the old instance to the new one. Assigning the property is
    /// therefore what wires the events.
    /// </summary>
    [DesignerGenerated()]
    public class frmMain : System.Windows.Forms.Form
    {

        /// <summary>
        /// Container for components created with it, such as the grid's context menu; Dispose
        /// disposes it only when disposing is true.
        /// </summary>
        private IContainer components;

        private MenuStrip _MenuStrip1;

        internal virtual MenuStrip MenuStrip1
        {
            get { return _MenuStrip1; }
            set { _MenuStrip1 = value; }
        }

        private ToolStripMenuItem _mnuFileM;

        internal virtual ToolStripMenuItem mnuFileM
        {
            get { return _mnuFileM; }
            set { _mnuFileM = value; }
        }

        private ToolStripMenuItem _mnuFileOpen;

        internal virtual ToolStripMenuItem mnuFileOpen
        {
            get { return _mnuFileOpen; }
            // Synchronized locks the form instance while the item is swapped. The Click handler is
            // taken off the previous item before the new one is stored and added to the new one
            // afterwards, so the handler follows whichever item is current and a null value just
            // detaches it. Removal works with a freshly created delegate because delegates compare
            // equal by target and method.
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                EventHandler value_Click = new EventHandler(mnuFileOpen_Click);
                if (_mnuFileOpen != null)
                {
                    _mnuFileOpen.Click -= value_Click;
                }
                _mnuFileOpen = value;
                if (_mnuFileOpen != null)
                {
                    _mnuFileOpen.Click += value_Click;
                }
            }
        }

        private ToolStripMenuItem _mnuFileSave;

        internal virtual ToolStripMenuItem mnuFileSave
        {
            get { return _mnuFileSave; }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                EventHandler value_Click = new EventHandler(mnuFileSave_Click);
                if (_mnuFileSave != null)
                {
                    _mnuFileSave.Click -= value_Click;
                }
                _mnuFileSave = value;
                if (_mnuFileSave != null)
                {
                    _mnuFileSave.Click += value_Click;
                }
            }
        }

        private ToolStripSeparator _ToolStripMenuItem1;

        internal virtual ToolStripSeparator ToolStripMenuItem1
        {
            get { return _ToolStripMenuItem1; }
            set { _ToolStripMenuItem1 = value; }
        }

        private ToolStripMenuItem _mnuExit;

        internal virtual ToolStripMenuItem mnuExit
        {
            get { return _mnuExit; }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                EventHandler value_Click = new EventHandler(mnuExit_Click);
                if (_mnuExit != null)
                {
                    _mnuExit.Click -= value_Click;
                }
                _mnuExit = value;
                if (_mnuExit != null)
                {
                    _mnuExit.Click += value_Click;
                }
            }
        }

        private ToolStripSeparator _ToolStripMenuItem2;

        internal virtual ToolStripSeparator ToolStripMenuItem2
        {
            get { return _ToolStripMenuItem2; }
            set { _ToolStripMenuItem2 = value; }
        }

        private ToolStripMenuItem _mnuRecentFiles;

        internal virtual ToolStripMenuItem mnuRecentFiles
        {
            get { return _mnuRecentFiles; }
            set { _mnuRecentFiles = value; }
        }

        private PrintDialog _PrintDialog1;

        internal virtual PrintDialog PrintDialog1
        {
            get { return _PrintDialog1; }
            set { _PrintDialog1 = value; }
        }

        private PrintPreviewDialog _PrintPreviewDialog1;

        internal virtual PrintPreviewDialog PrintPreviewDialog1
        {
            get { return _PrintPreviewDialog1; }
            set { _PrintPreviewDialog1 = value; }
        }

        private OpenFileDialog _dlgOpen;

        internal virtual OpenFileDialog dlgOpen
        {
            get { return _dlgOpen; }
            set { _dlgOpen = value; }
        }

        private SaveFileDialog _dlgSave;

        internal virtual SaveFileDialog dlgSave
        {
            get { return _dlgSave; }
            set { _dlgSave = value; }
        }

        /// <summary>
        /// Grid with one member per row. Columns 0 to 6 are inputs and 7 to 13 are results, as laid
        /// out in SetUp_dgvInput. CellEndEdit recalculates the edited row, and CellMouseClick opens
        /// the copy/paste menu on a right click.
        /// </summary>
        private DataGridView _dgvInput;

        internal virtual DataGridView dgvInput
        {
            get { return _dgvInput; }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                DataGridViewCellMouseEventHandler value_CellMouseClick = new DataGridViewCellMouseEventHandler(dgvInput_CellMouseClick);
                DataGridViewCellEventHandler value_CellEndEdit = new DataGridViewCellEventHandler(dgvInput_CellEndEdit);
                if (_dgvInput != null)
                {
                    _dgvInput.CellMouseClick -= value_CellMouseClick;
                    _dgvInput.CellEndEdit -= value_CellEndEdit;
                }
                _dgvInput = value;
                if (_dgvInput != null)
                {
                    _dgvInput.CellMouseClick += value_CellMouseClick;
                    _dgvInput.CellEndEdit += value_CellEndEdit;
                }
            }
        }

        private Label _Label1;

        internal virtual Label Label1
        {
            get { return _Label1; }
            set { _Label1 = value; }
        }

        private TextBox _txtWindV;

        internal virtual TextBox txtWindV
        {
            get { return _txtWindV; }
            // Each numeric text box gets four handlers. TextChanged parses the text into the
            // matching field and recalculates everything, while GotFocus, LostFocus and KeyPress
            // pass the control or the event on to shared General1 helpers.
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                EventHandler value_TextChanged = new EventHandler(txtWindV_TextChanged);
                KeyPressEventHandler value_KeyPress = new KeyPressEventHandler(txtWindV_KeyPress);
                EventHandler value_LostFocus = new EventHandler(txtWindV_LostFocus);
                EventHandler value_GotFocus = new EventHandler(txtWindV_GotFocus);
                if (_txtWindV != null)
                {
                    _txtWindV.TextChanged -= value_TextChanged;
                    _txtWindV.KeyPress -= value_KeyPress;
                    _txtWindV.LostFocus -= value_LostFocus;
                    _txtWindV.GotFocus -= value_GotFocus;
                }
                _txtWindV = value;
                if (_txtWindV != null)
                {
                    _txtWindV.TextChanged += value_TextChanged;
                    _txtWindV.KeyPress += value_KeyPress;
                    _txtWindV.LostFocus += value_LostFocus;
                    _txtWindV.GotFocus += value_GotFocus;
                }
            }
        }

        private Label _Label2;

        internal virtual Label Label2
        {
            get { return _Label2; }
            set { _Label2 = value; }
        }

        private TextBox _txtStrouhal;

        internal virtual TextBox txtStrouhal
        {
            get { return _txtStrouhal; }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                EventHandler value_TextChanged = new EventHandler(txtStrouhal_TextChanged);
                KeyPressEventHandler value_KeyPress = new KeyPressEventHandler(txtStrouhal_KeyPress);
                EventHandler value_LostFocus = new EventHandler(txtStrouhal_LostFocus);
                EventHandler value_GotFocus = new EventHandler(txtStrouhal_GotFocus);
                if (_txtStrouhal != null)
                {
                    _txtStrouhal.TextChanged -= value_TextChanged;
                    _txtStrouhal.KeyPress -= value_KeyPress;
                    _txtStrouhal.LostFocus -= value_LostFocus;
                    _txtStrouhal.GotFocus -= value_GotFocus;
                }
                _txtStrouhal = value;
                if (_txtStrouhal != null)
                {
                    _txtStrouhal.TextChanged += value_TextChanged;
                    _txtStrouhal.KeyPress += value_KeyPress;
                    _txtStrouhal.LostFocus += value_LostFocus;
                    _txtStrouhal.GotFocus += value_GotFocus;
                }
            }
        }

        private Label _Label3;

        internal virtual Label Label3
        {
            get { return _Label3; }
            set { _Label3 = value; }
        }

        private TextBox _txtDenAir;

        internal virtual TextBox txtDenAir
        {
            get { return _txtDenAir; }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                EventHandler value_TextChanged = new EventHandler(txtDenAir_TextChanged);
                KeyPressEventHandler value_KeyPress = new KeyPressEventHandler(txtDenAir_KeyPress);
                EventHandler value_LostFocus = new EventHandler(txtDenAir_LostFocus);
                EventHandler value_GotFocus = new EventHandler(txtDenAir_GotFocus);
                if (_txtDenAir != null)
                {
                    _txtDenAir.TextChanged -= value_TextChanged;
                    _txtDenAir.KeyPress -= value_KeyPress;
                    _txtDenAir.LostFocus -= value_LostFocus;
                    _txtDenAir.GotFocus -= value_GotFocus;
                }
                _txtDenAir = value;
                if (_txtDenAir != null)
                {
                    _txtDenAir.TextChanged += value_TextChanged;
                    _txtDenAir.KeyPress += value_KeyPress;
                    _txtDenAir.LostFocus += value_LostFocus;
                    _txtDenAir.GotFocus += value_GotFocus;
                }
            }
        }

        private Label _Label4;

        internal virtual Label Label4
        {
            get { return _Label4; }
            set { _Label4 = value; }
        }

        private TextBox _txtDenSteel;

        internal virtual TextBox txtDenSteel
        {
            get { return _txtDenSteel; }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                EventHandler value_TextChanged = new EventHandler(txtDenSteel_TextChanged);
                KeyPressEventHandler value_KeyPress = new KeyPressEventHandler(txtDenSteel_KeyPress);
                EventHandler value_LostFocus = new EventHandler(txtDenSteel_LostFocus);
                EventHandler value_GotFocus = new EventHandler(txtDenSteel_GotFocus);
                if (_txtDenSteel != null)
                {
                    _txtDenSteel.TextChanged -= value_TextChanged;
                    _txtDenSteel.KeyPress -= value_KeyPress;
                    _txtDenSteel.LostFocus -= value_LostFocus;
                    _txtDenSteel.GotFocus -= value_GotFocus;
                }
                _txtDenSteel = value;
                if (_txtDenSteel != null)
                {
                    _txtDenSteel.TextChanged += value_TextChanged;
                    _txtDenSteel.KeyPress += value_KeyPress;
                    _txtDenSteel.LostFocus += value_LostFocus;
                    _txtDenSteel.GotFocus += value_GotFocus;
                }
            }
        }

        private Label _lblKinematicViscocity;

        internal virtual Label lblKinematicViscocity
        {
            get { return _lblKinematicViscocity; }
            set { _lblKinematicViscocity = value; }
        }

        private TextBox _txtKinematicV;

        internal virtual TextBox txtKinematicV
        {
            get { return _txtKinematicV; }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                EventHandler value_TextChanged = new EventHandler(txtKinematicV_TextChanged);
                KeyPressEventHandler value_KeyPress = new KeyPressEventHandler(txtKinematicV_KeyPress);
                EventHandler value_LostFocus = new EventHandler(txtKinematicV_LostFocus);
                EventHandler value_GotFocus = new EventHandler(txtKinematicV_GotFocus);
                if (_txtKinematicV != null)
                {
                    _txtKinematicV.TextChanged -= value_TextChanged;
                    _txtKinematicV.KeyPress -= value_KeyPress;
                    _txtKinematicV.LostFocus -= value_LostFocus;
                    _txtKinematicV.GotFocus -= value_GotFocus;
                }
                _txtKinematicV = value;
                if (_txtKinematicV != null)
                {
                    _txtKinematicV.TextChanged += value_TextChanged;
                    _txtKinematicV.KeyPress += value_KeyPress;
                    _txtKinematicV.LostFocus += value_LostFocus;
                    _txtKinematicV.GotFocus += value_GotFocus;
                }
            }
        }

        private TabControl _tabHelp;

        internal virtual TabControl tabHelp
        {
            get { return _tabHelp; }
            set { _tabHelp = value; }
        }

        private TabPage _TabPage1;

        internal virtual TabPage TabPage1
        {
            get { return _TabPage1; }
            set { _TabPage1 = value; }
        }

        private TabPage _TabPage2;

        internal virtual TabPage TabPage2
        {
            get { return _TabPage2; }
            set { _TabPage2 = value; }
        }

        private Label _lblNote1;

        internal virtual Label lblNote1
        {
            get { return _lblNote1; }
            set { _lblNote1 = value; }
        }

        private ToolStripMenuItem _mnuPrintM;

        internal virtual ToolStripMenuItem mnuPrintM
        {
            get { return _mnuPrintM; }
            set { _mnuPrintM = value; }
        }

        private ToolStripMenuItem _mnuPrint;

        internal virtual ToolStripMenuItem mnuPrint
        {
            get { return _mnuPrint; }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                EventHandler value_Click = new EventHandler(mnuPrint_Click);
                if (_mnuPrint != null)
                {
                    _mnuPrint.Click -= value_Click;
                }
                _mnuPrint = value;
                if (_mnuPrint != null)
                {
                    _mnuPrint.Click += value_Click;
                }
            }
        }

        private ToolStripMenuItem _mnuPrintPreview;

        internal virtual ToolStripMenuItem mnuPrintPreview
        {
            get { return _mnuPrintPreview; }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                EventHandler value_Click = new EventHandler(mnuPrintPreview_Click);
                if (_mnuPrintPreview != null)
                {
                    _mnuPrintPreview.Click -= value_Click;
                }
                _mnuPrintPreview = value;
                if (_mnuPrintPreview != null)
                {
                    _mnuPrintPreview.Click += value_Click;
                }
            }
        }

        private System.Windows.Forms.Button _cmdClearGrid;

        internal virtual System.Windows.Forms.Button cmdClearGrid
        {
            get { return _cmdClearGrid; }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                EventHandler value_Click = new EventHandler(cmdClearGrid_Click);
                if (_cmdClearGrid != null)
                {
                    _cmdClearGrid.Click -= value_Click;
                }
                _cmdClearGrid = value;
                if (_cmdClearGrid != null)
                {
                    _cmdClearGrid.Click += value_Click;
                }
            }
        }

        private Label _lblError;

        internal virtual Label lblError
        {
            get { return _lblError; }
            set { _lblError = value; }
        }

        private Label _lblNote2;

        internal virtual Label lblNote2
        {
            get { return _lblNote2; }
            set { _lblNote2 = value; }
        }

        private Label _lblNote3;

        internal virtual Label lblNote3
        {
            get { return _lblNote3; }
            set { _lblNote3 = value; }
        }

        private ToolStripMenuItem _mnuHelp;

        internal virtual ToolStripMenuItem mnuHelp
        {
            get { return _mnuHelp; }
            set { _mnuHelp = value; }
        }

        private ToolStripMenuItem _mnuHelpAbout;

        internal virtual ToolStripMenuItem mnuHelpAbout
        {
            get { return _mnuHelpAbout; }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                EventHandler value_Click = new EventHandler(mnuHelpAbout_Click);
                if (_mnuHelpAbout != null)
                {
                    _mnuHelpAbout.Click -= value_Click;
                }
                _mnuHelpAbout = value;
                if (_mnuHelpAbout != null)
                {
                    _mnuHelpAbout.Click += value_Click;
                }
            }
        }

        private TabPage _TabPage3;

        internal virtual TabPage TabPage3
        {
            get { return _TabPage3; }
            set { _TabPage3 = value; }
        }

        private Label _lblNote4;

        internal virtual Label lblNote4
        {
            get { return _lblNote4; }
            set { _lblNote4 = value; }
        }

        private TextBox _txtDampingRatio;

        internal virtual TextBox txtDampingRatio
        {
            get { return _txtDampingRatio; }
            // The damping ratio is typed here in percent. Its TextChanged divides by 100 before
            // storing, so 0.15 in the box becomes 0.0015 in mDampingRatio.
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                EventHandler value_TextChanged = new EventHandler(txtDampingRatio_TextChanged);
                KeyPressEventHandler value_KeyPress = new KeyPressEventHandler(txtDampingRatio_KeyPress);
                EventHandler value_LostFocus = new EventHandler(txtDampingRatio_LostFocus);
                EventHandler value_GotFocus = new EventHandler(txtDampingRatio_GotFocus);
                if (_txtDampingRatio != null)
                {
                    _txtDampingRatio.TextChanged -= value_TextChanged;
                    _txtDampingRatio.KeyPress -= value_KeyPress;
                    _txtDampingRatio.LostFocus -= value_LostFocus;
                    _txtDampingRatio.GotFocus -= value_GotFocus;
                }
                _txtDampingRatio = value;
                if (_txtDampingRatio != null)
                {
                    _txtDampingRatio.TextChanged += value_TextChanged;
                    _txtDampingRatio.KeyPress += value_KeyPress;
                    _txtDampingRatio.LostFocus += value_LostFocus;
                    _txtDampingRatio.GotFocus += value_GotFocus;
                }
            }
        }

        private Label _Label5;

        internal virtual Label Label5
        {
            get { return _Label5; }
            set { _Label5 = value; }
        }

        private Button _cmdHelpDamping;

        internal virtual Button cmdHelpDamping
        {
            get { return _cmdHelpDamping; }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                EventHandler value_Click = new EventHandler(cmdHelpDamping_Click);
                if (_cmdHelpDamping != null)
                {
                    _cmdHelpDamping.Click -= value_Click;
                }
                _cmdHelpDamping = value;
                if (_cmdHelpDamping != null)
                {
                    _cmdHelpDamping.Click += value_Click;
                }
            }
        }

        private Button _cmdReset;

        internal virtual Button cmdReset
        {
            get { return _cmdReset; }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                EventHandler value_Click = new EventHandler(cmdReset_Click);
                if (_cmdReset != null)
                {
                    _cmdReset.Click -= value_Click;
                }
                _cmdReset = value;
                if (_cmdReset != null)
                {
                    _cmdReset.Click += value_Click;
                }
            }
        }

        /// <summary>
        /// This menu is not attached to the grid through a property; dgvInput_CellMouseClick shows
        /// it at the cursor position itself.
        /// </summary>
        private ContextMenuStrip _dgvContextMenuStrip;

        internal virtual ContextMenuStrip dgvContextMenuStrip
        {
            get { return _dgvContextMenuStrip; }
            set { _dgvContextMenuStrip = value; }
        }

        private ToolStripMenuItem _dgvContextCopy;

        internal virtual ToolStripMenuItem dgvContextCopy
        {
            get { return _dgvContextCopy; }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                EventHandler value_Click = new EventHandler(dgvContextCopy_Click);
                if (_dgvContextCopy != null)
                {
                    _dgvContextCopy.Click -= value_Click;
                }
                _dgvContextCopy = value;
                if (_dgvContextCopy != null)
                {
                    _dgvContextCopy.Click += value_Click;
                }
            }
        }

        private ToolStripMenuItem _dgvContextPaste;

        internal virtual ToolStripMenuItem dgvContextPaste
        {
            get { return _dgvContextPaste; }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                EventHandler value_Click = new EventHandler(dgvContextPaste_Click);
                if (_dgvContextPaste != null)
                {
                    _dgvContextPaste.Click -= value_Click;
                }
                _dgvContextPaste = value;
                if (_dgvContextPaste != null)
                {
                    _dgvContextPaste.Click += value_Click;
                }
            }
        }

        private TabPage _TabPage4;

        internal virtual TabPage TabPage4
        {
            get { return _TabPage4; }
            set { _TabPage4 = value; }
        }

        private Label _lblInput_manual;

        internal virtual Label lblInput_manual
        {
            get { return _lblInput_manual; }
            set { _lblInput_manual = value; }
        }

        private cMruList _m_MruList;

        /// <summary>
        /// Recent-file list created in frmMain_Load. Its OpenFile event is routed to
        /// m_MruList_OpenFile, which opens the chosen file by the same path as the Open menu.
        /// </summary>
        private cMruList m_MruList
        {
            get { return _m_MruList; }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                cMruList.OpenFileEventHandler value_OpenFile = new cMruList.OpenFileEventHandler(m_MruList_OpenFile);
                if (_m_MruList != null)
                {
                    _m_MruList.OpenFile -= value_OpenFile;
                }
                _m_MruList = value;
                if (_m_MruList != null)
                {
                    _m_MruList.OpenFile += value_OpenFile;
                }
            }
        }

        /// <summary>
        /// Symbol strings used in grid column names, note texts and printed headings. The
        /// constructor sets them before any of those are built.
        /// </summary>
        private string mchrPhi;
        private string mchrGamma;
        /// <summary>
        /// Declared as object, so where it is joined to text in frmMain_Load the code goes through
        /// Operators.ConcatenateObject rather than string concatenation.
        /// </summary>
        private object mchrSqrt;
        private string mchrPi;
        private string mchrXi;

        /// <summary>
        /// Base window title. File open and save append the file name to it.
        /// </summary>
        private string mTitle;
        /// <summary>
        /// Set only by SaveFile.
        /// </summary>
        private string mCurrentInputDataFile;

        /// <summary>
        /// Global inputs copied onto every member before each calculation. The text boxes'
        /// TextChanged handlers and ReadFile write them, and CheckInputDataOK validates them.
        /// </summary>
        private double mWindV;
        private double mStrouhal;
        private double mDenAir;
        private double mDenSteel;
        private double mKinematicV;
        /// <summary>
        /// Held as a fraction, not a percent. The text box value is divided by 100, and files store
        /// the fraction directly.
        /// </summary>
        private double mDampingRatio;

        /// <summary>
        /// 1-based VB collection of cMemberVIV objects. ReadInputGrid rebuilds it from the grid,
        /// keyed by row index, and ReadFile rebuilds it from a file without keys. RunFullCheck,
        /// SaveFile and PrintReport read it.
        /// </summary>
        private Microsoft.VisualBasic.Collection mcolMembers;

        /// <summary>
        /// Page state kept between PrintPage calls. A value of 0 means the next page is the first
        /// one and gets the full header; 1 means a continuation page; -1 means the header print
        /// returned false and printing stopped.
        /// </summary>
        private short mPageMarker;
        /// <summary>
        /// 1-based index into mcolMembers of the first member to print on the next page.
        /// </summary>
        private int mPrintStartMember;


        // LICENSING


        private string mRegisteredUser;
        /// <summary>
        /// Application details filled in frmMain_Load and passed by reference to the About form.
        /// </summary>
        private string mAppName;
        private string mAppVersion;
        private string mAppVersionDate;
        private string mAppAboutMessage;

        /// <summary>
        /// Licence client taken from modSecurityCheck in frmMain_Load, and only when the licence
        /// data file exists. frmMain_FormClosing unregisters it.
        /// </summary>
        private SecureOnCloudClient.SOCClient mClient;
        /// <summary>
        /// Stays null unless that file existed at load time. File.Exists returns false for null, so
        /// closing then skips the unregister step.
        /// </summary>
        private string mLicenceDataFileName;

        public frmMain()
        {
            // These three form events are attached here before InitializeComponent runs. The
            // control events are wired inside InitializeComponent by the property setters.
            Resize += frmMain_Resize;
            Load += frmMain_Load;
            FormClosing += frmMain_FormClosing;

            //This call is required by the designer.
            InitializeComponent();

            mchrPhi = "Ø";
            mchrGamma = "ɣ";
            // Parses the hex text into a code point and turns it into a one-character string with
            // char.ConvertFromUtf32.
            mchrSqrt = char.ConvertFromUtf32(int.Parse("221A", System.Globalization.NumberStyles.HexNumber));
            mchrPi = "π";
            mchrXi = "ξ";
        }

        [DebuggerNonUserCode()]
        protected override void Dispose(bool disposing)
        {
            try
            {
                // Owned components are released only on an explicit dispose, not from a finalizer.
                // The finally block makes sure the base form is disposed even if that step throws.
                if (disposing && components != null)
                {
                    components.Dispose();
                }
            }
            finally
            {
                base.Dispose(disposing);
            }
        }

        /// <summary>
        /// Creates every control and assigns it through its wrapper property, which attaches its
        /// handlers at that moment. It then sets layout, text and the tab order of the six inputs,
        /// which runs wind speed 0, Strouhal 1, air density 2, viscosity 3, steel density 4 and
        /// damping 5. Layout is suspended while the child controls are configured and resumed at
        /// the end, and the grid is wrapped in BeginInit/EndInit.
        /// </summary>
        [DebuggerStepThrough()]
        private void InitializeComponent()
        {
            components = new System.ComponentModel.Container();
            ComponentResourceManager resources = new ComponentResourceManager(typeof(frmMain));
            MenuStrip1 = new MenuStrip();
            mnuFileM = new ToolStripMenuItem();
            mnuFileOpen = new ToolStripMenuItem();
            mnuFileSave = new ToolStripMenuItem();
            ToolStripMenuItem1 = new ToolStripSeparator();
            mnuExit = new ToolStripMenuItem();
            ToolStripMenuItem2 = new ToolStripSeparator();
            mnuRecentFiles = new ToolStripMenuItem();
            mnuPrintM = new ToolStripMenuItem();
            mnuPrint = new ToolStripMenuItem();
            mnuPrintPreview = new ToolStripMenuItem();
            mnuHelp = new ToolStripMenuItem();
            mnuHelpAbout = new ToolStripMenuItem();
            PrintDialog1 = new PrintDialog();
            PrintPreviewDialog1 = new PrintPreviewDialog();
            dlgOpen = new OpenFileDialog();
            dlgSave = new SaveFileDialog();
            dgvInput = new DataGridView();
            Label1 = new Label();
            txtWindV = new TextBox();
            Label2 = new Label();
            txtStrouhal = new TextBox();
            Label3 = new Label();
            txtDenAir = new TextBox();
            Label4 = new Label();
            txtDenSteel = new TextBox();
            lblKinematicViscocity = new Label();
            txtKinematicV = new TextBox();
            tabHelp = new TabControl();
            TabPage1 = new TabPage();
            lblNote1 = new Label();
            TabPage3 = new TabPage();
            lblNote4 = new Label();
            TabPage2 = new TabPage();
            lblNote3 = new Label();
            lblNote2 = new Label();
            cmdClearGrid = new Button();
            lblError = new Label();
            txtDampingRatio = new TextBox();
            Label5 = new Label();
            cmdHelpDamping = new Button();
            cmdReset = new Button();
            dgvContextMenuStrip = new ContextMenuStrip(components);
            dgvContextCopy = new ToolStripMenuItem();
            dgvContextPaste = new ToolStripMenuItem();
            TabPage4 = new TabPage();
            lblInput_manual = new Label();
            MenuStrip1.SuspendLayout();
            ((ISupportInitialize)dgvInput).BeginInit();
            tabHelp.SuspendLayout();
            TabPage1.SuspendLayout();
            TabPage3.SuspendLayout();
            TabPage2.SuspendLayout();
            dgvContextMenuStrip.SuspendLayout();
            TabPage4.SuspendLayout();
            SuspendLayout();
            //
            // MenuStrip1
            //
            MenuStrip1.Items.AddRange(new ToolStripItem[] { mnuFileM, mnuPrintM, mnuHelp });
            MenuStrip1.Location = new Point(0, 0);
            MenuStrip1.Name = "MenuStrip1";
            MenuStrip1.Size = new Size(1059, 24);
            MenuStrip1.TabIndex = 0;
            MenuStrip1.Text = "MenuStrip1";
            //
            // mnuFileM
            //
            mnuFileM.DropDownItems.AddRange(new ToolStripItem[] { mnuFileOpen, mnuFileSave, ToolStripMenuItem1, mnuExit, ToolStripMenuItem2, mnuRecentFiles });
            mnuFileM.Name = "mnuFileM";
            mnuFileM.Size = new Size(37, 20);
            mnuFileM.Text = "File";
            //
            // mnuFileOpen
            //
            mnuFileOpen.Image = (System.Drawing.Image)resources.GetObject("mnuFileOpen.Image");
            mnuFileOpen.Name = "mnuFileOpen";
            mnuFileOpen.Size = new Size(143, 22);
            mnuFileOpen.Text = "Open";
            //
            // mnuFileSave
            //
            mnuFileSave.Image = (System.Drawing.Image)resources.GetObject("mnuFileSave.Image");
            mnuFileSave.Name = "mnuFileSave";
            mnuFileSave.Size = new Size(143, 22);
            mnuFileSave.Text = "Save";
            //
            // ToolStripMenuItem1
            //
            ToolStripMenuItem1.Name = "ToolStripMenuItem1";
            ToolStripMenuItem1.Size = new Size(140, 6);
            //
            // mnuExit
            //
            mnuExit.Name = "mnuExit";
            mnuExit.Size = new Size(143, 22);
            mnuExit.Text = "Exit";
            //
            // ToolStripMenuItem2
            //
            ToolStripMenuItem2.Name = "ToolStripMenuItem2";
            ToolStripMenuItem2.Size = new Size(140, 6);
            //
            // mnuRecentFiles
            //
            mnuRecentFiles.Name = "mnuRecentFiles";
            mnuRecentFiles.Size = new Size(143, 22);
            mnuRecentFiles.Text = "Recent files...";
            //
            // mnuPrintM
            //
            mnuPrintM.DropDownItems.AddRange(new ToolStripItem[] { mnuPrint, mnuPrintPreview });
            mnuPrintM.Name = "mnuPrintM";
            mnuPrintM.Size = new Size(83, 20);
            mnuPrintM.Text = "Print output";
            //
            // mnuPrint
            //
            mnuPrint.Image = (System.Drawing.Image)resources.GetObject("mnuPrint.Image");
            mnuPrint.Name = "mnuPrint";
            mnuPrint.Size = new Size(143, 22);
            mnuPrint.Text = "Printer";
            //
            // mnuPrintPreview
            //
            mnuPrintPreview.Image = (System.Drawing.Image)resources.GetObject("mnuPrintPreview.Image");
            mnuPrintPreview.Name = "mnuPrintPreview";
            mnuPrintPreview.Size = new Size(143, 22);
            mnuPrintPreview.Text = "Print preview";
            //
            // mnuHelp
            //
            mnuHelp.DropDownItems.AddRange(new ToolStripItem[] { mnuHelpAbout });
            mnuHelp.Name = "mnuHelp";
            mnuHelp.Size = new Size(44, 20);
            mnuHelp.Text = "Help";
            //
            // mnuHelpAbout
            //
            mnuHelpAbout.Name = "mnuHelpAbout";
            mnuHelpAbout.Size = new Size(107, 22);
            mnuHelpAbout.Text = "About";
            //
            // PrintDialog1
            //
            PrintDialog1.UseEXDialog = true;
            //
            // PrintPreviewDialog1
            //
            PrintPreviewDialog1.AutoScrollMargin = new Size(0, 0);
            PrintPreviewDialog1.AutoScrollMinSize = new Size(0, 0);
            PrintPreviewDialog1.ClientSize = new Size(400, 300);
            PrintPreviewDialog1.Enabled = true;
            PrintPreviewDialog1.Icon = (System.Drawing.Icon)resources.GetObject("PrintPreviewDialog1.Icon");
            PrintPreviewDialog1.Name = "PrintPreviewDialog1";
            PrintPreviewDialog1.Visible = false;
            //
            // dlgOpen
            //
            dlgOpen.FileName = "OpenFileDialog1";
            //
            // dgvInput
            //
            dgvInput.AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.AllCells;
            dgvInput.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.AutoSize;
            dgvInput.Location = new Point(12, 89);
            dgvInput.Name = "dgvInput";
            dgvInput.Size = new Size(1032, 329);
            dgvInput.TabIndex = 6;
            //
            // Label1
            //
            Label1.AutoSize = true;
            Label1.Location = new Point(13, 37);
            Label1.Name = "Label1";
            Label1.Size = new Size(189, 13);
            Label1.TabIndex = 2;
            Label1.Text = "Wind speed (1 year, 1 minute)  U (m/s)";
            //
            // txtWindV
            //
            txtWindV.Location = new Point(201, 34);
            txtWindV.Name = "txtWindV";
            txtWindV.Size = new Size(68, 20);
            txtWindV.TabIndex = 0;
            //
            // Label2
            //
            Label2.AutoSize = true;
            Label2.Location = new Point(13, 63);
            Label2.Name = "Label2";
            Label2.Size = new Size(84, 13);
            Label2.TabIndex = 4;
            Label2.Text = "Strouhal number";
            //
            // txtStrouhal
            //
            txtStrouhal.Location = new Point(202, 59);
            txtStrouhal.Name = "txtStrouhal";
            txtStrouhal.Size = new Size(67, 20);
            txtStrouhal.TabIndex = 1;
            //
            // Label3
            //
            Label3.AutoSize = true;
            Label3.Location = new Point(296, 37);
            Label3.Name = "Label3";
            Label3.Size = new Size(108, 13);
            Label3.TabIndex = 6;
            Label3.Text = "Density of air (kg/m3)";
            //
            // txtDenAir
            //
            txtDenAir.Location = new Point(450, 34);
            txtDenAir.Name = "txtDenAir";
            txtDenAir.Size = new Size(82, 20);
            txtDenAir.TabIndex = 2;
            //
            // Label4
            //
            Label4.AutoSize = true;
            Label4.Location = new Point(557, 37);
            Label4.Name = "Label4";
            Label4.Size = new Size(119, 13);
            Label4.TabIndex = 8;
            Label4.Text = "Density of steel (kg/m3)";
            //
            // txtDenSteel
            //
            txtDenSteel.Location = new Point(682, 34);
            txtDenSteel.Name = "txtDenSteel";
            txtDenSteel.Size = new Size(82, 20);
            txtDenSteel.TabIndex = 4;
            //
            // lblKinematicViscocity
            //
            lblKinematicViscocity.AutoSize = true;
            lblKinematicViscocity.Location = new Point(296, 63);
            lblKinematicViscocity.Name = "lblKinematicViscocity";
            lblKinematicViscocity.Size = new Size(147, 13);
            lblKinematicViscocity.TabIndex = 10;
            lblKinematicViscocity.Text = "Kinematic viscosity (Air, m2/s)";
            //
            // txtKinematicV
            //
            txtKinematicV.Location = new Point(450, 60);
            txtKinematicV.Name = "txtKinematicV";
            txtKinematicV.Size = new Size(82, 20);
            txtKinematicV.TabIndex = 3;
            //
            // tabHelp
            //
            tabHelp.Controls.Add(TabPage1);
            tabHelp.Controls.Add(TabPage3);
            tabHelp.Controls.Add(TabPage2);
            tabHelp.Controls.Add(TabPage4);
            tabHelp.Location = new Point(12, 424);
            tabHelp.Name = "tabHelp";
            tabHelp.SelectedIndex = 0;
            tabHelp.Size = new Size(1032, 274);
            tabHelp.TabIndex = 11;
            //
            // TabPage1
            //
            TabPage1.Controls.Add(lblNote1);
            TabPage1.Location = new Point(4, 22);
            TabPage1.Name = "TabPage1";
            TabPage1.Padding = new Padding(3);
            TabPage1.Size = new Size(1024, 248);
            TabPage1.TabIndex = 0;
            TabPage1.Text = "Notes";
            TabPage1.UseVisualStyleBackColor = true;
            //
            // lblNote1
            //
            lblNote1.BackColor = Color.Transparent;
            lblNote1.Font = new Font("Arial", 8.25F, FontStyle.Regular, GraphicsUnit.Point, (byte)0);
            lblNote1.Location = new Point(15, 12);
            lblNote1.Name = "lblNote1";
            lblNote1.Size = new Size(859, 231);
            lblNote1.TabIndex = 0;
            lblNote1.Text = "lblNote1";
            //
            // TabPage3
            //
            TabPage3.Controls.Add(lblNote4);
            TabPage3.Location = new Point(4, 22);
            TabPage3.Name = "TabPage3";
            TabPage3.Size = new Size(1024, 248);
            TabPage3.TabIndex = 2;
            TabPage3.Text = "Output";
            TabPage3.UseVisualStyleBackColor = true;
            //
            // lblNote4
            //
            lblNote4.AutoSize = true;
            lblNote4.Location = new Point(15, 14);
            lblNote4.Name = "lblNote4";
            lblNote4.Size = new Size(46, 13);
            lblNote4.TabIndex = 15;
            lblNote4.Text = "lblNote4";
            //
            // TabPage2
            //
            TabPage2.Controls.Add(lblNote3);
            TabPage2.Controls.Add(lblNote2);
            TabPage2.Location = new Point(4, 22);
            TabPage2.Name = "TabPage2";
            TabPage2.Padding = new Padding(3);
            TabPage2.Size = new Size(1024, 248);
            TabPage2.TabIndex = 1;
            TabPage2.Text = "Input file ";
            TabPage2.UseVisualStyleBackColor = true;
            //
            // lblNote3
            //
            lblNote3.Location = new Point(16, 13);
            lblNote3.Name = "lblNote3";
            lblNote3.Size = new Size(318, 171);
            lblNote3.TabIndex = 1;
            lblNote3.Text = "lblNote3";
            //
            // lblNote2
            //
            lblNote2.Location = new Point(431, 13);
            lblNote2.Name = "lblNote2";
            lblNote2.Size = new Size(435, 232);
            lblNote2.TabIndex = 0;
            lblNote2.Text = "lblNote2";
            //
            // cmdClearGrid
            //
            cmdClearGrid.Location = new Point(913, 58);
            cmdClearGrid.Name = "cmdClearGrid";
            cmdClearGrid.Size = new Size(131, 21);
            cmdClearGrid.TabIndex = 12;
            cmdClearGrid.Text = "Clear member input table";
            cmdClearGrid.UseVisualStyleBackColor = true;
            //
            // lblError
            //
            lblError.Font = new Font("Microsoft Sans Serif", 8.25F, FontStyle.Bold, GraphicsUnit.Point, (byte)0);
            lblError.Location = new Point(818, 35);
            lblError.Name = "lblError";
            lblError.Size = new Size(209, 17);
            lblError.TabIndex = 13;
            lblError.TextAlign = ContentAlignment.MiddleCenter;
            //
            // txtDampingRatio
            //
            txtDampingRatio.Location = new Point(682, 60);
            txtDampingRatio.Name = "txtDampingRatio";
            txtDampingRatio.Size = new Size(82, 20);
            txtDampingRatio.TabIndex = 5;
            //
            // Label5
            //
            Label5.AutoSize = true;
            Label5.Location = new Point(560, 63);
            Label5.Name = "Label5";
            Label5.Size = new Size(101, 13);
            Label5.TabIndex = 15;
            Label5.Text = "Damping ratio       %";
            //
            // cmdHelpDamping
            //
            cmdHelpDamping.Font = new Font("Microsoft Sans Serif", 8.25F, FontStyle.Bold, GraphicsUnit.Point, (byte)0);
            cmdHelpDamping.Location = new Point(770, 58);
            cmdHelpDamping.Name = "cmdHelpDamping";
            cmdHelpDamping.Size = new Size(21, 21);
            cmdHelpDamping.TabIndex = 17;
            cmdHelpDamping.Text = "?";
            cmdHelpDamping.UseVisualStyleBackColor = true;
            //
            // cmdReset
            //
            cmdReset.Location = new Point(810, 58);
            cmdReset.Name = "cmdReset";
            cmdReset.Size = new Size(81, 21);
            cmdReset.TabIndex = 18;
            cmdReset.Text = "Reset  values";
            cmdReset.UseVisualStyleBackColor = true;
            //
            // dgvContextMenuStrip
            //
            dgvContextMenuStrip.Items.AddRange(new ToolStripItem[] { dgvContextCopy, dgvContextPaste });
            dgvContextMenuStrip.Name = "dgvContextMenuStrip";
            dgvContextMenuStrip.Size = new Size(103, 48);
            //
            // dgvContextCopy
            //
            dgvContextCopy.Image = (System.Drawing.Image)resources.GetObject("dgvContextCopy.Image");
            dgvContextCopy.Name = "dgvContextCopy";
            dgvContextCopy.Size = new Size(102, 22);
            dgvContextCopy.Text = "Copy";
            //
            // dgvContextPaste
            //
            dgvContextPaste.Image = (System.Drawing.Image)resources.GetObject("dgvContextPaste.Image");
            dgvContextPaste.Name = "dgvContextPaste";
            dgvContextPaste.Size = new Size(102, 22);
            dgvContextPaste.Text = "Paste";
            //
            // TabPage4
            //
            TabPage4.Controls.Add(lblInput_manual);
            TabPage4.Location = new Point(4, 22);
            TabPage4.Name = "TabPage4";
            TabPage4.Padding = new Padding(3);
            TabPage4.Size = new Size(1024, 248);
            TabPage4.TabIndex = 3;
            TabPage4.Text = "Input - Manual";
            TabPage4.UseVisualStyleBackColor = true;
            //
            // lblInput_manual
            //
            lblInput_manual.AutoSize = true;
            lblInput_manual.Location = new Point(12, 8);
            lblInput_manual.Name = "lblInput_manual";
            lblInput_manual.Size = new Size(81, 13);
            lblInput_manual.TabIndex = 0;
            lblInput_manual.Text = "lblInput_manual";
            //
            // frmMain
            //
            AutoScaleDimensions = new SizeF(6F, 13F);
            AutoScaleMode = AutoScaleMode.Font;
            ClientSize = new Size(1059, 705);
            Controls.Add(cmdReset);
            Controls.Add(cmdHelpDamping);
            Controls.Add(Label5);
            Controls.Add(txtDampingRatio);
            Controls.Add(lblError);
            Controls.Add(cmdClearGrid);
            Controls.Add(tabHelp);
            Controls.Add(txtKinematicV);
            Controls.Add(lblKinematicViscocity);
            Controls.Add(txtDenSteel);
            Controls.Add(Label4);
            Controls.Add(txtDenAir);
            Controls.Add(Label3);
            Controls.Add(txtStrouhal);
            Controls.Add(Label2);
            Controls.Add(txtWindV);
            Controls.Add(Label1);
            Controls.Add(dgvInput);
            Controls.Add(MenuStrip1);
            Icon = (System.Drawing.Icon)resources.GetObject("$this.Icon");
            MainMenuStrip = MenuStrip1;
            Name = "frmMain";
            Text = "DNV RP C205 9.5 VIV ";
            MenuStrip1.ResumeLayout(false);
            MenuStrip1.PerformLayout();
            ((ISupportInitialize)dgvInput).EndInit();
            tabHelp.ResumeLayout(false);
            TabPage1.ResumeLayout(false);
            TabPage3.ResumeLayout(false);
            TabPage3.PerformLayout();
            TabPage2.ResumeLayout(false);
            dgvContextMenuStrip.ResumeLayout(false);
            TabPage4.ResumeLayout(false);
            TabPage4.PerformLayout();
            ResumeLayout(false);
            PerformLayout();
        }

        /// <summary>
        /// Runs only when the licence data file recorded at load still exists. If Unregister
        /// throws, the message is shown and ProjectData.EndApp is called to end the application.
        /// SetProjectError and ClearProjectError keep the VB Err object in step with the caught
        /// exception.
        /// </summary>
        [MethodImpl(MethodImplOptions.NoInlining | MethodImplOptions.NoOptimization)]
        private void frmMain_FormClosing(object sender, FormClosingEventArgs e)
        {
            if (File.Exists(mLicenceDataFileName))
            {
                try
                {
                    if ((object)mClient != null)
                    {
                        mClient.Unregister();
                    }
                }
                catch (Exception ex)
                {
                    ProjectData.SetProjectError(ex);
                    Exception err = ex;
                    MessageBox.Show("FormClosing event. Exception: " + err.Message, "Licence Client", MessageBoxButtons.OK, MessageBoxIcon.Hand);
                    ProjectData.EndApp();
                    ProjectData.ClearProjectError();
                }
            }
        }

        [MethodImpl(MethodImplOptions.NoInlining | MethodImplOptions.NoOptimization)]
        private void frmMain_Load(object sender, EventArgs e)
        {
            var sc = new UserData_NET.SecurityCheck(); // 20170122. For .NET security

            // SecurityCheck fills SecurityOK by reference. When it is false, ProjectData.EndApp is
            // called. Otherwise the registered user is stored for printing and the About box, and
            // the licence client and its file name are kept only if that file exists.
            bool SecurityOK = false;
            modSecurityCheck.SecurityCheck(ref SecurityOK);
            if (!SecurityOK)
            {
                ProjectData.EndApp();
            }
            else
            {
                mRegisteredUser = modSecurityCheck.RegisteredUser;
                if (File.Exists(modSecurityCheck.LicenceDataFileName))
                {
                    mClient = modSecurityCheck.Client;
                    mLicenceDataFileName = modSecurityCheck.LicenceDataFileName;
                }
            }

            // Records a use under the registered user name through General1.RecordUse.
            General1.RecordUse("DNV-RP-C205 VIV", mRegisteredUser);

            mAppName = My.MyProject.Application.Info.ProductName;
            mAppVersion = Conversions.ToString(My.MyProject.Application.Info.Version.Major) + "." + Conversions.ToString(My.MyProject.Application.Info.Version.Minor) + "." + Conversions.ToString(My.MyProject.Application.Info.Version.Build) + "." + Conversions.ToString(My.MyProject.Application.Info.Version.Revision);
            mAppVersionDate = My.MyProject.Application.Info.Description;
            // Created before any file can be opened or saved, because OpenFile and the Save menu
            // both add to it.
            m_MruList = new cMruList("DNV_C205_MRU", "frmMain", mnuFileM, 5);

            mTitle = "DNV-RP-C205, 9.5 (Air)";
            Text = mTitle;
            // The 14 columns must exist before any text box change triggers a recalculation, which
            // is why this runs before the text boxes are filled at the end of Load.
            SetUp_dgvInput();
            mcolMembers = new Microsoft.VisualBasic.Collection();
            // Finds the text box by its Name in the form's Controls collection and gives it the
            // input focus.
            Controls["txtWindV"].Focus();

            string txt = "This application calculates the response of circular/pipe members to vortex induced vibration in air, in accordance with DNV-RP-C205 section 9.5." + "\r\n";
            txt += "Provision is made for an external coating to allow for insulation or passive fire protection coatings etc." + "\r\n";
            txt += "When calculating the member frequency the steel diameter (" + mchrPhi + ") is used. For the calculation of U*w and Re the outer diameter (D=" + mchrPhi + "+2.Tcoating) is used.";
            txt += "\r" + "\n";
            // mchrSqrt is an object, so this piece is built with Operators.ConcatenateObject and
            // converted back to a string.
            txt = Conversions.ToString(Operators.ConcatenateObject(txt, Operators.ConcatenateObject(Operators.ConcatenateObject(Operators.ConcatenateObject("The first mode frequency (Hz) is K/(2." + mchrPi, ") "), mchrSqrt), "(EI/mL^4)." + "\r" + "\n")));
            txt += " End condition         K" + "\r" + "\n";
            txt += " fixed-fixed            22.4    (80% = 17.9)" + "\r" + "\n";
            txt += " fixed-pinned         15.4" + "\r" + "\n";
            txt += " pinned-pinned        9.9" + "\r" + "\n";
            txt += "\r" + "\n";
            txt += "The guidance note states;" + "\r" + "\n";
            txt += "For traditional tubular trusses the following guidelines may be used: " + "\r" + "\n";
            txt += "Brace members can be assumed to have 80% of fully fixed end conditions if the diameter ratio between the brace and the chord is above 0.6 and the diameter to thickness ratio of the chord is less than 40." + "\r" + "\n";
            txt += "For other cases the joint flexibility should be assessed specifically or a fixation ratio that is obviously conservative should be selected." + "\r" + "\n";
            txt += "Chord members should be assessed as hinged members in the case the chord have equal length and same diameter over several spans.";
            txt += "The length between the nodes of the neutral lines should be used in the calculation of the natural frequency.";
            lblNote1.Text = txt;

            // Example input file in the layout ReadFile accepts. Lines starting with '*' and blank
            // lines are skipped; the first other line holds the six global inputs; each member
            // then takes a description line followed by a line of six numbers.
            txt = "*File: C:\\Users\\user1\\SkyDrive\\VB.NET source\\DNV_VIV_2" + "\r\n";
            txt += "* This is a comment line. Blank lines are also permitted" + "\r" + "\n";
            txt += "* DNV Vortex shedding check" + "\r" + "\n";
            txt += "* U to check  Strouhal   Air density    Kinematic V    steel density   damping ratio" + "\r" + "\n";
            txt += "* (m/s)                             (kg/m3)            (m2/s)        (kg/m3)     " + "\r" + "\n";
            txt += " 40                   0.2           1.25          1.45E-05      7850          0.0015" + "\r" + "\n";
            txt += "*" + "\r" + "\n";
            txt += "* Members: (2 lines per member)" + "\r" + "\n";
            txt += "* Description " + "\r" + "\n";
            txt += "* Length   Diam         tw        t_coat     den. coat   Kfreq." + "\r" + "\n";
            txt += "*  (mm)     (mm)         (mm)       (mm)      (kg/m3)  " + "\r" + "\n";
            txt += "Brace 41" + "\r" + "\n";
            txt += "5000          200           10            0             0             10 " + "\r" + "\n";
            txt += "Brace 51" + "\r" + "\n";
            txt += "8000          300           20            20           2400           18 " + "\r" + "\n";
            txt += "* More members" + "\r" + "\n";
            txt += "Brace 61" + "\r" + "\n";
            txt += "9000          300           20            20           2400           18 " + "\r\n";
            lblNote2.Text = txt;

            txt = "Input can be via an unformatted text file using the example shown." + "\r\n";
            txt += "Note that the member data are on two lines and there must not be a comment or blank line between the two lines. However there can be comment lines between members." + "\r\n";
            txt += "All member data must be given, even if it is zero." + "\r\n\r\n";
            txt += "Note that when files are saved, they are saved in the format shown; i.e. any specific comments in the original file are lost. " + "\r\n";
            lblNote3.Text = txt;

            txt = "Two clauses of DNV-RP-C205 are checked; " + "\r\n";
            txt += "9.5.4.7 which determines U*, the wind speed required to induce VIV." + "\r\n";
            txt += "If the ratio U/U* < 1 then VIV will not occur and the check U/U* is coloured green." + "\r\n";
            txt += "If the ratio U/U* >=1 then VIV might occur and the check U/U* is coloured yellow." + "\r\n\r\n";
            txt += "9.5.4.8 which checks the response to VIV." + "\r\n";
            txt += "The 9.5.4.8 check reports either 'OK' (green), 'FAIL' (red) or 'F, but U<U*' (yellow)." + "\r\n";
            txt += "  'OK'    = the member passes 9.5.4.8 regardless of U/U*." + "\r\n";
            txt += "  'FAIL'  = the member fails 9.5.4.8 and U/U* > 1 so VIV might occur." + "\r\n";
            txt += "  'F, but U<U*' = the member fails 9.5.4.8 but U/U* < 1 so VIV will not occur and the check is irrelevant." + "\r\n";
            lblNote4.Text = txt;

            txt = "Data can be entered manually, line by line.\r\n";
            txt += "Once sufficient data have been provided on a line that line is calculated. Note that you must move out of a cell (Tab or Enter) to trigger the calculation check.\r\n\r\n";
            txt += "Input cells can be copied and pasted as required.\r\n";
            lblInput_manual.Text = txt;

            // Each assignment fires TextChanged and a recalculation. With the other fields still
            // zero, the intermediate calls stop at the first failing check in CheckInputDataOK.
            // Only after the damping ratio (0.15, stored as 0.0015) is set do all checks pass, and
            // the grid, which holds only its blank new row, yields no members.
            txtWindV.Text = Conversions.ToString(40);
            txtStrouhal.Text = Conversions.ToString(0.20);
            txtDenAir.Text = Conversions.ToString(1.25);
            txtDenSteel.Text = Conversions.ToString(7850);
            txtKinematicV.Text = Conversions.ToString(1.45E-05);
            txtDampingRatio.Text = Conversions.ToString(0.15);
        }

        private void frmMain_Resize(object sender, EventArgs e)
        {
            // Skipped while the window is minimized, so the grid keeps its width for when the
            // window is restored.
            if (WindowState != FormWindowState.Minimized)
                dgvInput.Width = Width - 40;
        }


        /// <summary>
        /// Used by every global-input change. It validates the six fields first and only then
        /// re-reads the grid, recalculating every row and redrawing the whole grid.
        /// </summary>
        private void RecalculateAll()
        {
            if (CheckInputDataOK())
            {
                ReadInputGrid();
                // ReadInputGrid clears lblError, so the zero-speed warning has to be shown after
                // it. A wind speed of exactly 0 passes CheckInputDataOK, which rejects only
                // negative values.
                if (mWindV == 0)
                {
                    DisplayWarning(lblError, "Wind speed = 0");
                }
                RunFullCheck();
            }
        }

        /// <summary>
        /// Clears the error label first, then tests the fields in a fixed order and shows only the
        /// first failure. For example, with Strouhal 0 and damping 0 the label reads "Strouhal
        /// &lt;= 0". Wind speed may be zero; every other value must be strictly positive.
        /// </summary>
        private bool CheckInputDataOK()
        {
            DisplayError(lblError, "CLEAR");
            if (mWindV < 0)
            {
                DisplayError(lblError, "Wind speed < 0");
                return false;
            }
            else if (mStrouhal <= 0)
            {
                DisplayError(lblError, "Strouhal <= 0");
                return false;
            }
            else if (mDenAir <= 0)
            {
                DisplayError(lblError, "Air density <= 0");
                return false;
            }
            else if (mKinematicV <= 0)
            {
                DisplayError(lblError, "Viscosity <= 0");
                return false;
            }
            else if (mDenSteel <= 0)
            {
                DisplayError(lblError, "Steel density <= 0");
                return false;
            }
            else if (mDampingRatio <= 0)
            {
                DisplayError(lblError, "Damping ratio <= 0");
                return false;
            }
            else
            {
                return true;
            }
        }

        private void SetUp_dgvInput()
        {
            DataGridView dgv;
            dgv = dgvInput;

            // Creates 14 columns by count. Indexes 0 to 6 are the member inputs that
            // ReadInputGrid, RunLineCheck and LoadGrid read or write; 7 to 13 are results that
            // RunFullCheck and DisplayLine fill by the same fixed indexes.
            dgv.ColumnCount = 14;
            dgv.RowHeadersWidth = 15;

            dgv.Columns[0].Name = "Description";
            dgv.Columns[1].Name = "Length (mm)";
            dgv.Columns[2].Name = mchrPhi + " (mm)";
            dgv.Columns[3].Name = "t (mm)";
            dgv.Columns[4].Name = "Coating t (mm)";
            dgv.Columns[5].Name = "Coating " + mchrGamma + " (kg/m3)";
            dgv.Columns[6].Name = "K (freq.)";
            dgv.Columns[7].Name = "Mass (kg/m)";
            dgv.Columns[8].Name = "Freq. (Hz)";
            dgv.Columns[9].Name = "U* (m/s)";
            dgv.Columns[10].Name = "U/U*";
            dgv.Columns[11].Name = "Re*";
            dgv.Columns[12].Name = "Ks";
            dgv.Columns[13].Name = "9.5.4.8";

            dgv.Columns[0].Width = 200;
            dgv.Columns[1].Width = 80;
            dgv.Columns[2].Width = 50;
            dgv.Columns[3].Width = 50;
            dgv.Columns[4].Width = 55;
            dgv.Columns[5].Width = 60;
            dgv.Columns[6].Width = 50;
            dgv.Columns[7].Width = 50;
            dgv.Columns[8].Width = 50;
            dgv.Columns[9].Width = 70;
            dgv.Columns[10].Width = 70;
            dgv.Columns[11].Width = 70;
            dgv.Columns[12].Width = 70;
            dgv.Columns[13].Width = 70;

            // Result columns are read-only, so CellEndEdit only fires for the input columns 0 to
            // 6.
            dgv.Columns[7].ReadOnly = true;
            dgv.Columns[8].ReadOnly = true;
            dgv.Columns[9].ReadOnly = true;
            dgv.Columns[10].ReadOnly = true;
            dgv.Columns[11].ReadOnly = true;
            dgv.Columns[12].ReadOnly = true;
            dgv.Columns[13].ReadOnly = true;

            // THIS paragraph prevents columns from being sorted. Sorting was not compatible with the VIV calculation.
            foreach (DataGridViewColumn col in dgv.Columns)
            {
                col.SortMode = DataGridViewColumnSortMode.NotSortable;
            }

            // Add back these 2 cols
            dgv.Columns[10].SortMode = DataGridViewColumnSortMode.Automatic;
            dgv.Columns[13].SortMode = DataGridViewColumnSortMode.Automatic;

            dgv = null;
            return;
        }

        /// <summary>
        /// Rebuilds mcolMembers from the current grid contents, calculating each member as it goes.
        /// Anything loaded earlier is discarded, so the grid is the only source of members after
        /// this call.
        /// </summary>
        private void ReadInputGrid()
        {
            mcolMembers = new Microsoft.VisualBasic.Collection();

            DisplayError(lblError, "CLEAR");

            // Stops at RowCount - 2 so the grid's trailing blank new-row line is not read. With
            // only that line present, RowCount is 1, the upper bound is -1, and the loop body
            // never runs.
            for (short i = 0, loopTo = checked((short)(dgvInput.RowCount - 2)); i <= loopTo; i++)
            {
                cMemberVIV m = new cMemberVIV();
                m.ID = i;
                short j = 0;
                // Conversion.Val takes the leading number from the cell text and returns 0 when
                // none is found. For example, "5000 mm" gives 5000, and an empty cell gives 0,
                // which DisplayLine later treats as missing input.
                m.Description = General1.DGV_GetCellContents(dgvInput, i, j);
                j = 1;
                m.Length = Conversion.Val(General1.DGV_GetCellContents(dgvInput, i, j));
                j = 2;
                m.Diameter = Conversion.Val(General1.DGV_GetCellContents(dgvInput, i, j));
                j = 3;
                m.T_wall = Conversion.Val(General1.DGV_GetCellContents(dgvInput, i, j));
                j = 4;
                m.T_coating = Conversion.Val(General1.DGV_GetCellContents(dgvInput, i, j));
                j = 5;
                m.DensityCoat = Conversion.Val(General1.DGV_GetCellContents(dgvInput, i, j));
                j = 6;
                m.K_freq = Conversion.Val(General1.DGV_GetCellContents(dgvInput, i, j));

                // Global inputs are copied onto each member because CalculateResults works only
                // from the member's own properties.
                m.WindV = mWindV;
                m.Strouhal = mStrouhal;
                m.DensityAir = mDenAir;
                m.KinematicV = mKinematicV;
                m.DensitySteel = mDenSteel;
                m.DampingRatio = mDampingRatio;

                m.CalculateResults();

                // Keyed by the row index as text, so keys are unique within one rebuild.
                mcolMembers.Add(m, m.ID.ToString());
            }

            DebugCollection();
            return;
        }

        private void DebugCollection()
        {
            // Debug.Print writes only when the DEBUG symbol is defined, so this listing of the
            // input values does nothing in a release build.
            foreach (cMemberVIV m in mcolMembers)
            {
                Debug.Print(m.Description);
                Debug.Print(Conversions.ToString(m.Length));
                Debug.Print(Conversions.ToString(m.Diameter));
                Debug.Print(Conversions.ToString(m.T_wall));
                Debug.Print(Conversions.ToString(m.T_coating));
                Debug.Print(Conversions.ToString(m.DensityCoat));
                Debug.Print(Conversions.ToString(m.K_freq));
            }
            return;
        }

        /// <summary>
        /// Refills the grid with input columns only, from mcolMembers, without results or colours.
        /// </summary>
        private void LoadGrid()
        {
            long i = 0;
            dgvInput.Rows.Clear();
            foreach (cMemberVIV m in mcolMembers)
            {
                dgvInput.Rows.Insert(checked((int)i), m.Description, m.Length, m.Diameter, m.T_wall, m.T_coating, m.DensityCoat, m.K_freq);
                i = checked(i + 1L);
            }
            return;
        }

        /// <summary>
        /// Refreshes every member with the current global inputs, recalculates it and rebuilds the
        /// grid from mcolMembers. Rows are inserted in collection order, so grid row i holds the
        /// (i+1)th member of the 1-based collection.
        /// </summary>
        private void RunFullCheck()
        {
            long i = 0;
            // Clearing the rows also drops their cell colours, so DisplayLine must run for every
            // inserted row to restore them.
            dgvInput.Rows.Clear();
            foreach (cMemberVIV m in mcolMembers)
            {
                m.WindV = mWindV;
                m.Strouhal = mStrouhal;
                m.DensityAir = mDenAir;
                m.KinematicV = mKinematicV;
                m.DensitySteel = mDenSteel;
                m.DampingRatio = mDampingRatio;
                m.CalculateResults();
                // Inserts before the blank new-row line at index i, filling all 14 columns. The
                // formatted results written here are overwritten or replaced with dashes by
                // DisplayLine just after.
                dgvInput.Rows.Insert(checked((int)i), m.Description, m.Length, m.Diameter, m.T_wall, m.T_coating, m.DensityCoat, m.K_freq, m.Mass_metre.ToString("0.0"), m.Frequency.ToString("0.0"), m.Ustar.ToString("0.0"), m.U11_Ustar.ToString("0.00"), m.Re_star.ToString("0,000"), m.Ks_star.ToString("0.00"), m.S_9548_Result);
                DisplayLine(m, checked((int)i));
                i = checked(i + 1L);
            }
            return;
        }

        /// <summary>
        /// Recalculates one grid row in place without touching mcolMembers, which is refreshed only
        /// by ReadInputGrid or ReadFile. This is what a finished cell edit or a pasted row
        /// triggers.
        /// </summary>
        private void RunLineCheck(int row)
        {
            // row is index of dgvInput, 0-based
            cMemberVIV m;
            short j;

            m = new cMemberVIV();
            m.ID = row;
            j = 0;
            m.Description = General1.DGV_GetCellContents(dgvInput, row, j);
            j = 1;
            m.Length = Conversion.Val(General1.DGV_GetCellContents(dgvInput, row, j));
            j = 2;
            m.Diameter = Conversion.Val(General1.DGV_GetCellContents(dgvInput, row, j));
            j = 3;
            m.T_wall = Conversion.Val(General1.DGV_GetCellContents(dgvInput, row, j));
            j = 4;
            m.T_coating = Conversion.Val(General1.DGV_GetCellContents(dgvInput, row, j));
            j = 5;
            m.DensityCoat = Conversion.Val(General1.DGV_GetCellContents(dgvInput, row, j));
            j = 6;
            m.K_freq = Conversion.Val(General1.DGV_GetCellContents(dgvInput, row, j));

            m.WindV = mWindV;
            m.Strouhal = mStrouhal;
            m.DensityAir = mDenAir;
            m.KinematicV = mKinematicV;
            m.DensitySteel = mDenSteel;
            m.DampingRatio = mDampingRatio;
            m.CalculateResults();
            // Writes the results back into the same row it read from.
            DisplayLine(m, row);
        }

        /// <summary>
        /// Writes result columns 7 to 13 for one row and colours them. Every result cell is first
        /// reset to light grey, so colours left from an earlier calculation do not linger.
        /// </summary>
        private void DisplayLine(cMemberVIV m, int r)
        {
            // Display the outputs from the calc for each line

            bool InputOK = true;

            // A row counts as calculable only when length, diameter, wall thickness and K are all
            // positive. Coating thickness and coating density may be zero, as in the example file.
            if (m.Length <= 0 | m.Diameter <= 0 | m.T_wall <= 0 | m.K_freq <= 0)
                InputOK = false;

            dgvInput.Rows[r].Cells[7].Style.BackColor = Color.FromArgb(235, 235, 235);
            dgvInput.Rows[r].Cells[8].Style.BackColor = Color.FromArgb(235, 235, 235);
            dgvInput.Rows[r].Cells[9].Style.BackColor = Color.FromArgb(235, 235, 235);
            dgvInput.Rows[r].Cells[10].Style.BackColor = Color.FromArgb(235, 235, 235);
            dgvInput.Rows[r].Cells[11].Style.BackColor = Color.FromArgb(235, 235, 235);
            dgvInput.Rows[r].Cells[12].Style.BackColor = Color.FromArgb(235, 235, 235);
            dgvInput.Rows[r].Cells[13].Style.BackColor = Color.FromArgb(235, 235, 235);

            if (InputOK)
            {
                dgvInput.Rows[r].Cells[7].Value = m.Mass_metre.ToString("0.0");
                dgvInput.Rows[r].Cells[8].Value = m.Frequency.ToString("0.0");
                dgvInput.Rows[r].Cells[9].Value = m.Ustar.ToString("0.0");
                dgvInput.Rows[r].Cells[10].Value = m.U11_Ustar.ToString("0.00");
                dgvInput.Rows[r].Cells[11].Value = m.Re_star.ToString("0,000");
                dgvInput.Rows[r].Cells[12].Value = m.Ks_star.ToString("0.00");
                dgvInput.Rows[r].Cells[13].Value = m.S_9548_Result;
                // U/U* at or below 1 is green, and above 1 is yellow; a value of exactly 1.00 is
                // therefore green.
                if (m.U11_Ustar <= 1)
                    dgvInput.Rows[r].Cells[10].Style.BackColor = Color.LightGreen;
                else
                {
                    dgvInput.Rows[r].Cells[10].Style.BackColor = Color.Yellow;
                }

                if (m.S_9548_Bool)
                    dgvInput.Rows[r].Cells[13].Style.BackColor = Color.LightGreen;
                else if (m.U11_Ustar <= 1)
                    dgvInput.Rows[r].Cells[13].Style.BackColor = Color.Yellow;
                else
                {
                    dgvInput.Rows[r].Cells[13].Style.BackColor = Color.Red;
                }
            }
            else
            {
                // Incomplete rows show a dash in each result cell and keep the grey background.
                dgvInput.Rows[r].Cells[7].Value = "-";
                dgvInput.Rows[r].Cells[8].Value = "-";
                dgvInput.Rows[r].Cells[9].Value = "-";
                dgvInput.Rows[r].Cells[10].Value = "-";
                dgvInput.Rows[r].Cells[11].Value = "-";
                dgvInput.Rows[r].Cells[12].Value = "-";
                dgvInput.Rows[r].Cells[13].Value = "-";
            }
        }

        /// <summary>
        /// Rebuilds the collection from the whole grid and redraws every row; the row argument
        /// plays no part.
        /// </summary>
        private void RunLineCheck_full(int row)
        {
            ReadInputGrid();
            RunFullCheck();
        }

        [MethodImpl(MethodImplOptions.NoInlining | MethodImplOptions.NoOptimization)]
        private void SaveFile(string fname)
        {
            // Takes the next free VB file number. If the file cannot be opened for output, the
            // exception text is shown and nothing is written.
            short fn = checked((short)FileSystem.FreeFile());
            try
            {
                FileSystem.FileOpen(fn, fname, OpenMode.Output);
            }
            catch (Exception exc)
            {
                Interaction.MsgBox(exc.ToString(), MsgBoxStyle.Information, "file Error");
                return;
            }

            // Re-reads the grid first, so the file reflects what is on screen rather than what was
            // last loaded.
            ReadInputGrid();

            mCurrentInputDataFile = fname;
            Text = mTitle + "   File: " + mCurrentInputDataFile;

            FileSystem.PrintLine(fn, "*File: " + fname);
            FileSystem.PrintLine(fn, "* DNV Vortex shedding check");
            // Lines starting with '*' are written as headings that ReadFile skips on reading back.
            FileSystem.PrintLine(fn, "* Ucheck", "Strouhal", "Den Air", "Kinematic V", "Den Steel", "Damping ratio");
            FileSystem.PrintLine(fn, "*  m/s", "   ", "kg/m3", " m2/s", "kg/m3", "%");
            // The six globals go on one line in the order ReadFile expects, with the damping ratio
            // as a fraction. ReadFile splits this line on runs of whitespace.
            FileSystem.PrintLine(fn, mWindV, mStrouhal, mDenAir, mKinematicV, mDenSteel, mDampingRatio);
            FileSystem.PrintLine(fn, "*");
            FileSystem.PrintLine(fn, "* Members: (2 lines per member)");
            FileSystem.PrintLine(fn, "* Description ");
            FileSystem.PrintLine(fn, "* Length(mm)   Diam(mm)     tw(mm)     t_coat(mm)    den. coat(kg/m3)   Kfreq.");
            foreach (cMemberVIV m in mcolMembers)
            {
                // Each member takes two lines. ReadFile expects the description line to be
                // non-empty and not to start with '*', because it skips such lines.
                FileSystem.PrintLine(fn, m.Description);
                FileSystem.PrintLine(fn, m.Length, m.Diameter, m.T_wall, m.T_coating, m.DensityCoat, m.K_freq);
            }
            FileSystem.FileClose(fn);
            return;
        }

        [MethodImpl(MethodImplOptions.NoInlining | MethodImplOptions.NoOptimization)]
        private void ReadFile(string fname)
        {
            // OPENS FILE FOR READ
            short fnumber = checked((short)FileSystem.FreeFile());
            // Takes the next free VB file number. On an open failure, the exception text is shown
            // and the current members and inputs are left as they were.
            try
            {
                FileSystem.FileOpen(fnumber, fname, OpenMode.Input);
            }
            catch (Exception exc)
            {
                Interaction.MsgBox(exc.ToString(), MsgBoxStyle.Critical, "File read error");
                return;
            }

            // Members from the file replace the current collection.
            mcolMembers = new Microsoft.VisualBasic.Collection();
            string txtRow;
            short count = 0;
            cMemberVIV m;
            string[] LineArray;

            do
            {
                // Trimming matters both for the blank-line test and for Regex.Split, which would
                // otherwise return an empty first field for a line with leading spaces.
                txtRow = FileSystem.LineInput(fnumber).Trim();
                // Blank lines must be tested first, because the comment test takes the first
                // character with Substring(0, 1), which needs at least one character.
                if (txtRow.Length == 0)
                {
                    // empty line - do nothing
                }
                else if (Operators.CompareString(txtRow.Trim().Substring(0, 1), "*", false) == 0)
                {
                    // a comment line - do nothing
                }
                else if (count == 0)
                {
                    // first line of data
                    LineArray = Regex.Split(txtRow, "\\s+");
                    // The first data line must hold at least six whitespace-separated fields in
                    // the order wind speed, Strouhal, air density, viscosity, steel density and
                    // damping. Fewer fields make the indexing fail.
                    mWindV = Conversion.Val(LineArray[0]);
                    mStrouhal = Conversion.Val(LineArray[1]);
                    mDenAir = Conversion.Val(LineArray[2]);
                    mKinematicV = Conversion.Val(LineArray[3]);
                    mDenSteel = Conversion.Val(LineArray[4]);
                    // Read straight into the field without dividing by 100, unlike the text box
                    // path; the text boxes are set from the fields once the rows are in the grid.
                    mDampingRatio = Conversion.Val(LineArray[5]);
                    // count serves only as a flag: once the globals line has been read, every
                    // later data line starts a member.
                    count = checked((short)(count + 1));
                }
                else
                {
                    m = new cMemberVIV();
                    m.Description = txtRow;
                    // The numeric line is read right after the description with no skipping, so no
                    // comment or blank line may come between them. The line needs six fields in
                    // the order length, diameter, wall, coating thickness, coating density and K.
                    txtRow = FileSystem.LineInput(fnumber).Trim();
                    LineArray = Regex.Split(txtRow, "\\s+");
                    m.Length = Conversion.Val(LineArray[0]);
                    m.Diameter = Conversion.Val(LineArray[1]);
                    m.T_wall = Conversion.Val(LineArray[2]);
                    m.T_coating = Conversion.Val(LineArray[3]);
                    m.DensityCoat = Conversion.Val(LineArray[4]);
                    m.K_freq = Conversion.Val(LineArray[5]);

                    m.WindV = mWindV;
                    m.Strouhal = mStrouhal;
                    m.DensityAir = mDenAir;
                    m.KinematicV = mKinematicV;
                    m.DensitySteel = mDenSteel;
                    m.DampingRatio = mDampingRatio;
                    // Added without a key and not yet calculated; RunFullCheck calculates each
                    // member.
                    mcolMembers.Add(m);
                }
            }
            while (!FileSystem.EOF(fnumber));
            FileSystem.FileClose(fnumber);

            // Calculates and draws every member before the text boxes are touched. Each text box
            // assignment that changes the text triggers RecalculateAll, which re-reads the grid,
            // so the grid must already hold the file's members.
            RunFullCheck();
            txtWindV.Text = Conversions.ToString(mWindV);
            txtStrouhal.Text = Conversions.ToString(mStrouhal);
            txtDenAir.Text = Conversions.ToString(mDenAir);
            txtKinematicV.Text = Conversions.ToString(mKinematicV);
            txtDenSteel.Text = Conversions.ToString(mDenSteel);
            // Converts the fraction back to percent for display. A file value of 0.0015 shows as
            // 0.15, and TextChanged divides it back to 0.0015.
            txtDampingRatio.Text = Conversions.ToString(mDampingRatio * 100);
            return;
        }

        /// <summary>
        /// Recalculates from the grid and sends mcolMembers to the printer or to a preview window.
        /// With no members it shows a message and stops.
        /// </summary>
        private void PrintOutput(bool IsPrintpreview)
        {
            // Calculates and prints the current sheet
            ReadInputGrid();

            if (mcolMembers.Count < 1)
            {
                Interaction.MsgBox("No data to print", MsgBoxStyle.Exclamation);
            }

            else
            {
                var PD = new PrintDocument();
                // StandardPrintController prints without the default page-progress dialog.
                PD.PrintController = new StandardPrintController();

                if (PrintDialog1.ShowDialog() == System.Windows.Forms.DialogResult.OK)
                {
                    PD.PrinterSettings.PrinterName = PrintDialog1.PrinterSettings.PrinterName;
                    // Margins are left, right, top and bottom in hundredths of an inch, on a
                    // landscape page for the chosen printer. Cancelling the print dialog ends the
                    // method before anything is printed.
                    PD.DefaultPageSettings.Margins = new Margins(40, 15, 20, 10);
                    PD.OriginAtMargins = true;
                    PD.DefaultPageSettings.Landscape = true;
                }
                else
                {
                    PD = null;
                    return;
                }
                // Returns before the page handler is attached if General1.AskCalcSheetData returns
                // false.
                if (!General1.AskCalcSheetData()) return;
                PD.PrintPage += Print_Output;

                if (IsPrintpreview)
                {
                    // Resets the page state so the first PrintPage call draws the full header.
                    mPageMarker = 0;
                    PrintPreviewDialog1.Document = PD;
                    PrintPreviewDialog1.UseAntiAlias = true;
                    PrintPreviewDialog1.WindowState = FormWindowState.Maximized;
                    PrintPreviewDialog1.ShowDialog();
                }
                else
                {
                    mPageMarker = 0;
                    PD.Print();
                }
                // Detached after printing or preview so the handler does not stay on the document.
                PD.PrintPage -= Print_Output;
            }
        }

        private void Print_Output(object sender, PrintPageEventArgs e)
        {
            PrintReport(e);
        }

        /// <summary>
        /// Draws one page per call. The first page gets the general header and the global inputs;
        /// later pages get a continuation header. Either kind of page then gets the column headings
        /// and as many members as fit, carrying its position in mPageMarker and mPrintStartMember.
        /// </summary>
        private void PrintReport(PrintPageEventArgs e)
        {
            // Actually sends the data to the printer, or print Preview image.

            System.Drawing.SolidBrush Brush_Red, Brush_Black;
            // Splits the printable width into 19 equal steps that set the column positions. For
            // example, a margin width of 1045 gives j = 55, so Col4 sits 220 past the left margin
            // and Col12b sits 701.25 past it.
            int j = checked((int)Math.Round((double)e.MarginBounds.Width / (double)19));
            DateTime dt;
            float LineTop;
            float x;           // the height of a line in the Font defined below
            int start;  // the first relevant member.

            Font Font_Courier, Font_CourierBig, Font_CourierBold, Font_Arial;
            Pen penBlack, penRed;

            int marginLeft = e.MarginBounds.X;

            float Col0 = checked(marginLeft + j);
            float Col2 = checked(marginLeft + 2 * j);
            float Col3 = checked(marginLeft + 3 * j);
            float Col3b = (float)(marginLeft + 3.5 * j);
            float Col4 = checked(marginLeft + 4 * j);
            float Col4b = (float)(marginLeft + 4.5 * j);
            float Col5 = checked(marginLeft + 5 * j);
            float Col5b = (float)(marginLeft + 5.5 * j);
            float Col6 = checked(marginLeft + 6 * j);
            float Col6b = (float)(marginLeft + 6.5 * j);
            float Col7 = checked(marginLeft + 7 * j);
            float Col7b = (float)(marginLeft + 7.5 * j);
            float Col8 = checked(marginLeft + 8 * j);
            float Col8b = (float)(marginLeft + 8.5 * j);
            float Col9 = checked(marginLeft + 9 * j);
            float Col9b = (float)(marginLeft + 9.5 * j);
            float Col10 = checked(marginLeft + 10 * j);
            float Col10b = (float)(marginLeft + 10.5 * j);
            float Col11 = checked(marginLeft + 11 * j);
            float Col11b = (float)(marginLeft + 11.5 * j);
            float Col12 = checked(marginLeft + 12 * j);
            float Col12b = (float)(marginLeft + 12.75 * j);
            float Col13 = checked(marginLeft + 13 * j);
            float Col13b = (float)(marginLeft + 13.5 * j);
            float Col14 = checked(marginLeft + 14 * j);
            float Col14b = (float)(marginLeft + 14.5 * j);
            float Col15 = checked(marginLeft + 15 * j);
            float Col15b = (float)(marginLeft + 15.5 * j);
            float Col16 = checked(marginLeft + 16 * j);
            float Col16b = (float)(marginLeft + 16.5 * j);
            float Col17 = checked(marginLeft + 17 * j);
            float Col17b = (float)(marginLeft + 17.5 * j);
            float Col18 = checked(marginLeft + 18 * j);
            float Col18b = (float)(marginLeft + 18.5 * j);

            Font_Courier = new Font("Courier New", 9, FontStyle.Regular);
            Font_CourierBig = new Font("Courier New", 10, FontStyle.Regular);
            Font_CourierBold = new Font("Courier New", 10, FontStyle.Bold);
            penBlack = new Pen(System.Drawing.Color.Black, 1);
            penRed = new Pen(System.Drawing.Color.Red, 1);
            Font_Arial = new Font("Arial", 8, FontStyle.Regular);
            Brush_Red = new SolidBrush(System.Drawing.Color.Red);
            Brush_Black = new SolidBrush(System.Drawing.Color.Black);

            // Every line advance uses the height of the larger Courier font, including lines drawn
            // in the smaller one.
            x = Font_CourierBig.GetHeight(e.Graphics);
            var mgnBndryOrigin = new SizeF(e.MarginBounds.X, e.MarginBounds.Y);

            dt = DateAndTime.Today;

            // For the first page, the header helper decides whether printing goes ahead. When it
            // returns true, the global inputs follow from a fixed top position of 180.
            if (mPageMarker == 0)
            {
                if (General1.PrintCalcSheetHeaderNET(mRegisteredUser, ref e, true))
                {
                    LineTop = 180;
                    start = 1;

                    mPrintStartMember = 1;
                    e.Graphics.DrawString("DNV-RP-C205. Section 9.5 Vortex shedding in air.", Font_CourierBig, Brushes.Black, marginLeft, LineTop);
                    LineTop += x;

                    e.Graphics.DrawString("Wind U = " + Conversions.ToString(mWindV) + " (m/s)", Font_Courier, Brushes.Black, marginLeft, LineTop);
                    e.Graphics.DrawString("Air density = " + Conversions.ToString(mDenAir) + " (kg/m3)", Font_Courier, Brushes.Black, Col4, LineTop);
                    e.Graphics.DrawString("Kinematic viscosity = " + Conversions.ToString(mKinematicV) + " (m2/s)", Font_Courier, Brushes.Black, Col9, LineTop);
                    LineTop += x;
                    e.Graphics.DrawString("Strouhal number = " + Conversions.ToString(mStrouhal), Font_Courier, Brushes.Black, marginLeft, LineTop);
                    e.Graphics.DrawString("Steel density = " + Conversions.ToString(mDenSteel) + " (kg/m3)", Font_Courier, Brushes.Black, Col4, LineTop);
                    e.Graphics.DrawString("Damping " + mchrXi + " = " + Conversions.ToString(mDampingRatio * 100) + " (%)", Font_Courier, Brushes.Black, Col9, LineTop);
                    LineTop += x;
                    e.Graphics.DrawString("If 9.5.4.8 = 'F, but U<U*' then that check fails, but U* is greater than U so VIV will never occur.", Font_Courier, Brushes.Black, (float)marginLeft, LineTop);
                    LineTop += 2f * x;

                    mPageMarker = 1;
                }
                else
                {
                    // When the header helper returns false, nothing else is drawn. HasMorePages
                    // stays false, so the document ends after this page.
                    mPageMarker = -1;
                    return;
                }
            }
            else
            {
                // Continuation pages resume from the member saved when the previous page broke.
                General1.PrintCalcSheetContinuationHeaderNET(ref e, true);
                LineTop = 180;
                start = mPrintStartMember;
            }

            // Column headings and their units take two lines and are repeated on every page.
            e.Graphics.DrawString("Memb", Font_Courier, Brushes.Black, marginLeft, LineTop);
            e.Graphics.DrawString("Len.", Font_Courier, Brushes.Black, Col3, LineTop);
            e.Graphics.DrawString(mchrPhi, Font_Courier, Brushes.Black, Col4, LineTop);
            e.Graphics.DrawString("tw", Font_Courier, Brushes.Black, Col5, LineTop);
            e.Graphics.DrawString("tcoat", Font_Courier, Brushes.Black, Col6, LineTop);
            e.Graphics.DrawString(mchrGamma + "coat", Font_Courier, Brushes.Black, Col7, LineTop);
            e.Graphics.DrawString("K", Font_Courier, Brushes.Black, Col8, LineTop);
            e.Graphics.DrawString("mass", Font_Courier, Brushes.Black, Col9, LineTop);
            e.Graphics.DrawString("Freq", Font_Courier, Brushes.Black, Col10, LineTop);
            e.Graphics.DrawString("U*", Font_Courier, Brushes.Black, Col11, LineTop);
            e.Graphics.DrawString("U/U*", Font_Courier, Brushes.Black, Col12, LineTop);
            e.Graphics.DrawString(">1", Font_Courier, Brushes.Black, Col12b, LineTop);
            e.Graphics.DrawString("Re*", Font_Courier, Brushes.Black, Col13b, LineTop);
            e.Graphics.DrawString("Ks", Font_Courier, Brushes.Black, Col15b, LineTop);
            e.Graphics.DrawString("9.5.4.8", Font_Courier, Brushes.Black, Col16b, LineTop);

            LineTop += x;
            e.Graphics.DrawString("", Font_Courier, Brushes.Black, marginLeft, LineTop);
            e.Graphics.DrawString("(mm)", Font_Courier, Brushes.Black, Col3, LineTop);
            e.Graphics.DrawString("(mm)", Font_Courier, Brushes.Black, Col4, LineTop);
            e.Graphics.DrawString("(mm)", Font_Courier, Brushes.Black, Col5, LineTop);
            e.Graphics.DrawString("(mm)", Font_Courier, Brushes.Black, Col6, LineTop);
            e.Graphics.DrawString("(kg/m3)", Font_Courier, Brushes.Black, Col7, LineTop);
            e.Graphics.DrawString("", Font_Courier, Brushes.Black, Col8, LineTop);
            e.Graphics.DrawString("(kg/m)", Font_Courier, Brushes.Black, Col9, LineTop);
            e.Graphics.DrawString("(Hz)", Font_Courier, Brushes.Black, Col10, LineTop);
            e.Graphics.DrawString("(m/s)", Font_Courier, Brushes.Black, Col11, LineTop);
            e.Graphics.DrawString("", Font_Courier, Brushes.Black, Col12, LineTop);
            e.Graphics.DrawString("", Font_Courier, Brushes.Black, Col13, LineTop);
            LineTop += x;

            int i;
            int loopTo = mcolMembers.Count;
            // mcolMembers is 1-based, so the loop runs from start to Count inclusive.
            for (i = start; i <= loopTo; i++)
            {
                cMemberVIV m = (cMemberVIV)mcolMembers[i];
                e.Graphics.DrawString(m.Description, Font_Courier, Brushes.Black, marginLeft, LineTop);
                e.Graphics.DrawString(Conversions.ToString(m.Length), Font_Courier, Brushes.Black, Col3, LineTop);
                e.Graphics.DrawString(Conversions.ToString(m.Diameter), Font_Courier, Brushes.Black, Col4, LineTop);
                e.Graphics.DrawString(Conversions.ToString(m.T_wall), Font_Courier, Brushes.Black, Col5, LineTop);
                e.Graphics.DrawString(Conversions.ToString(m.T_coating), Font_Courier, Brushes.Black, Col6, LineTop);
                e.Graphics.DrawString(Conversions.ToString(m.DensityCoat), Font_Courier, Brushes.Black, Col7, LineTop);
                e.Graphics.DrawString(m.K_freq.ToString("0.0"), Font_Courier, Brushes.Black, Col8, LineTop);
                e.Graphics.DrawString(m.Mass_metre.ToString("0.0"), Font_Courier, Brushes.Black, Col9, LineTop);
                e.Graphics.DrawString(m.Frequency.ToString("0.0"), Font_Courier, Brushes.Black, Col10, LineTop);
                e.Graphics.DrawString(m.Ustar.ToString("0.0"), Font_Courier, Brushes.Black, Col11, LineTop);
                e.Graphics.DrawString(m.U11_Ustar.ToString("0.00"), Font_Courier, Brushes.Black, Col12, LineTop);
                // Marks members where U exceeds U* with "**" beside the ratio.
                if (m.U11_Ustar > 1)
                    e.Graphics.DrawString("**", Font_Courier, Brushes.Black, Col12b, LineTop);
                e.Graphics.DrawString(m.Re_star.ToString("0,0"), Font_Courier, Brushes.Black, Col13b, LineTop);
                e.Graphics.DrawString(m.Ks_star.ToString("0.0"), Font_Courier, Brushes.Black, Col15b, LineTop);
                e.Graphics.DrawString(m.S_9548_Result, Font_Courier, Brushes.Black, Col16b, LineTop);
                LineTop += x;

                // Breaks the page once the next line would start at or past 90% of the bottom
                // margin position. For example, with Bottom = 840 the break comes at LineTop ≥
                // 756. The member just drawn stays on this page, and the next page starts at i +
                // 1.
                if (LineTop >= 0.9 * e.MarginBounds.Bottom)
                {
                    e.HasMorePages = true;
                    mPrintStartMember = checked(i + 1);
                    return;
                }
            }
            // Reached only when all members have been drawn, so the next print or preview starts
            // again with the first-page header.
            mPageMarker = 0;
        }

        /// <summary>
        /// Passing "CLEAR" in any letter case hides the label. Any other text shows it as white on
        /// red.
        /// </summary>
        private void DisplayError(Label lbl, string txt)
        {
            if (Operators.CompareString(Strings.UCase(txt), "CLEAR", false) == 0)
                lbl.Visible = false;
            else
            {
                lbl.BackColor = Color.Red;
                lbl.ForeColor = Color.White;
                lbl.Visible = true;
                lbl.Text = txt;
            }
        }

        /// <summary>
        /// Works the same way as DisplayError, but shows the text as black on yellow.
        /// </summary>
        private void DisplayWarning(Label lbl, string txt)
        {
            if (Operators.CompareString(Strings.UCase(txt), "CLEAR", false) == 0)
                lbl.Visible = false;
            else
            {
                lbl.BackColor = System.Drawing.Color.Yellow;
                lbl.ForeColor = System.Drawing.Color.Black;
                lbl.Visible = true;
                lbl.Text = txt;
            }
        }

        private void m_MruList_OpenFile(string file_name)
        {
            OpenFile(file_name);
        }

        /// <summary>
        /// Reads the file, which rebuilds members and inputs, then records the name in the
        /// recent-file list and puts it in the title.
        /// </summary>
        private void OpenFile(string file_name)
        {
            // This is the workhorse procedure of the project. It triggers the rest of the action

            ReadFile(file_name);
            m_MruList.Add(file_name);
            Text = mTitle + "  " + file_name;
        }

        private void mnuFileOpen_Click(object sender, EventArgs e)
        {
            OpenFileDialog dlg;
            dlg = dlgOpen;
            dlg.Title = "Open existing data file";
            dlg.Filter = "All files (*.*)|*.*";
            // Cancelling the dialog leaves everything unchanged.
            if (dlg.ShowDialog() == System.Windows.Forms.DialogResult.OK)
                OpenFile(dlg.FileName);
            dlg = null;
        }

        private void mnuFileSave_Click(object sender, EventArgs e)
        {
            SaveFileDialog dlg;
            dlg = dlgSave;
            dlg.Title = "Save data";
            // SaveFile sets the title first, and it is then replaced here with the base title plus
            // two spaces and the file name.
            if (dlg.ShowDialog() == System.Windows.Forms.DialogResult.OK)
            {
                SaveFile(dlg.FileName);
                m_MruList.Add(dlg.FileName);
                Text = mTitle + "  " + dlg.FileName;
            }
            dlg = null;

        }

        private void txtWindV_GotFocus(object sender, EventArgs e)
        {
            General1.Got_focus_txt(txtWindV);
        }

        private void txtWindV_LostFocus(object sender, EventArgs e)
        {
            General1.Lost_focus_txt(txtWindV);
        }

        private void txtWindV_KeyPress(object sender, KeyPressEventArgs e)
        {
            General1.KeyPress_TAB(e);
        }

        private void txtWindV_TextChanged(object sender, EventArgs e)
        {
            // Runs on every keystroke, so typing "45" recalculates the grid once for "4" and again
            // for "45". Conversion.Val turns text it cannot read into 0, which CheckInputDataOK
            // then reports.
            mWindV = Conversion.Val(txtWindV.Text);
            RecalculateAll();
        }

        private void txtStrouhal_GotFocus(object sender, EventArgs e)
        {
            General1.Got_focus_txt(txtStrouhal);
        }

        private void txtStrouhal_LostFocus(object sender, EventArgs e)
        {
            General1.Lost_focus_txt(txtStrouhal);
        }

        private void txtStrouhal_KeyPress(object sender, KeyPressEventArgs e)
        {
            General1.KeyPress_TAB(e);
        }

        private void txtStrouhal_TextChanged(object sender, EventArgs e)
        {
            mStrouhal = Conversion.Val(txtStrouhal.Text);
            RecalculateAll();
        }

        private void txtDenAir_GotFocus(object sender, EventArgs e)
        {
            General1.Got_focus_txt(txtDenAir);
        }

        private void txtDenAir_LostFocus(object sender, EventArgs e)
        {
            General1.Lost_focus_txt(txtDenAir);
        }

        private void txtDenAir_KeyPress(object sender, KeyPressEventArgs e)
        {
            General1.KeyPress_TAB(e);
        }

        private void txtDenAir_TextChanged(object sender, EventArgs e)
        {
            mDenAir = Conversion.Val(txtDenAir.Text);
            RecalculateAll();
        }

        private void txtKinematicV_GotFocus(object sender, EventArgs e)
        {
            General1.Got_focus_txt(txtKinematicV);
        }

        private void txtKinematicV_LostFocus(object sender, EventArgs e)
        {
            General1.Lost_focus_txt(txtKinematicV);
        }

        private void txtKinematicV_KeyPress(object sender, KeyPressEventArgs e)
        {
            General1.KeyPress_TAB(e);
        }

        private void txtKinematicV_TextChanged(object sender, EventArgs e)
        {
            mKinematicV = Conversion.Val(txtKinematicV.Text);
            RecalculateAll();
        }

        private void txtDenSteel_GotFocus(object sender, EventArgs e)
        {
            General1.Got_focus_txt(txtDenSteel);
        }

        private void txtDenSteel_LostFocus(object sender, EventArgs e)
        {
            General1.Lost_focus_txt(txtDenSteel);
        }

        private void txtDenSteel_KeyPress(object sender, KeyPressEventArgs e)
        {
            General1.KeyPress_TAB(e);
        }

        private void txtDenSteel_TextChanged(object sender, EventArgs e)
        {
            mDenSteel = Conversion.Val(txtDenSteel.Text);
            RecalculateAll();
        }

        private void mnuExit_Click(object sender, EventArgs e)
        {
            // Program exit is handled by General1.EndProgram.
            General1.EndProgram();
        }

        private void cmdClearGrid_Click(object sender, EventArgs e)
        {
            // Removes the rows only. The next recalculation reads the now empty grid and rebuilds
            // mcolMembers with no members.
            dgvInput.Rows.Clear();
        }

        private void mnuPrint_Click(object sender, EventArgs e)
        {
            PrintOutput(false);
        }

        private void mnuPrintPreview_Click(object sender, EventArgs e)
        {
            PrintOutput(true);
        }

        private void mnuHelpAbout_Click(object sender, EventArgs e)
        {
            Form frm = this;
            // Passes the form and the stored application details by reference to the shared About
            // form helper.
            General1.DisplayAboutForm(ref frm, ref mAppName, ref mAppVersion, ref mAppVersionDate, ref mAppAboutMessage, ref mRegisteredUser);
        }

        private void cmdHelpDamping_Click(object sender, EventArgs e)
        {
            // Shows the default instance of frmHelpDamping.
            My.MyProject.Forms.frmHelpDamping.Show();
        }

        private void txtDampingRatio_GotFocus(object sender, EventArgs e)
        {
            General1.Got_focus_txt(txtDampingRatio);
        }

        private void txtDampingRatio_LostFocus(object sender, EventArgs e)
        {
            General1.Lost_focus_txt(txtDampingRatio);
        }

        private void txtDampingRatio_KeyPress(object sender, KeyPressEventArgs e)
        {
            General1.KeyPress_TAB(e);
        }

        private void txtDampingRatio_TextChanged(object sender, EventArgs e)
        {
            // The typed percent is stored as a fraction, so 0.15 becomes 0.0015.
            mDampingRatio = Conversion.Val(txtDampingRatio.Text) / 100;
            RecalculateAll();
        }

        /// <summary>
        /// Restores the same defaults as frmMain_Load. Only boxes whose text actually changes raise
        /// TextChanged and recalculate.
        /// </summary>
        private void cmdReset_Click(object sender, EventArgs e)
        {
            txtWindV.Text = Conversions.ToString(40);
            txtStrouhal.Text = Conversions.ToString(0.20);
            txtDenAir.Text = Conversions.ToString(1.25);
            txtDenSteel.Text = Conversions.ToString(7850);
            txtKinematicV.Text = Conversions.ToString(1.45E-05);
            txtDampingRatio.Text = Conversions.ToString(0.15);
        }

        private void dgvInput_CellEndEdit(object sender, DataGridViewCellEventArgs e)
        {
            // Recalculates only the row that was edited, leaving other rows and mcolMembers as
            // they are.
            RunLineCheck(e.RowIndex);
        }

        private void dgvInput_CellMouseClick(object sender, DataGridViewCellMouseEventArgs e)
        {
            // dgvInput Excel-like objects
            // Sets the focus onto the correct cell (by default it is the previous cell)

            if (e.Button == MouseButtons.Right & e.ColumnIndex > -1 & e.RowIndex > -1)
            {
                DataGridViewCell oCell = dgvInput.Rows[e.RowIndex].Cells[e.ColumnIndex];
                dgvInput.CurrentCell = oCell;
                dgvContextMenuStrip.Show(Cursor.Position);
            }
        }

        private void dgvContextCopy_Click(object sender, System.EventArgs e)
        {
            // The selection is put on the clipboard only when GetClipboardContent returns content.
            var dOb = dgvInput.GetClipboardContent();
            if (!Information.IsNothing(dOb))
                Clipboard.SetDataObject(dOb);
            Debug.Print("clipboard " + Clipboard.GetText());
        }

        private void dgvContextPaste_Click(object sender, System.EventArgs e)
        {
            PasteClipboardValue();
        }

        private void PasteClipboardValue()
        {
            //* Select a cell *or* block. If a block is selected then it must be
            // the same size as the block being pasted.
            // The software tries to paste the range of data, if the pasted value
            // goes outside the designated SelectedCell block then an error is shown
            // and the procedure is exited.
            // This could be caused by copying more columns of data than needed
            // by the selected destination cells.
            // You must then return to the starting point, make some more cells
            // available and try again.

            if (dgvInput.SelectedCells.Count == 0)
                MessageBox.Show("No Cell selected", "Paste");

            else
            {
                // Pastes starting from the top-left corner of the selection's bounding box. Each
                // clipboard line becomes a grid row and each tab-separated value a column.
                DataGridViewCell startCell = GetStartingCell(dgvInput);
                // Counts the distinct rows in the selection; columns are not counted, so only the
                // row count is matched against the clipboard.
                int iRowSpan = dgvInput.SelectedCells.OfType<DataGridViewCell>().Select(x => x.RowIndex).Distinct().Count();
                var rowDictionary = ClipboardValues(Clipboard.GetText());
                int rowRepeat = 0;
                var RowsInClip = rowDictionary.Keys.Count;
                // The clipboard always yields at least one row, so RowsInClip is never zero. The
                // selected row count must be a whole multiple of it: two clipboard lines fit four
                // selected rows, but not three.
                if (iRowSpan % RowsInClip != 0)
                    MessageBox.Show("Selected destination size doesn't match original selection.");
                else
                {
                    // The division is exact here, so the rounding changes nothing. For example, 4
                    // selected rows with 2 clipboard lines paste the block twice, down rows start
                    // to start + 3.
                    rowRepeat = (int)Math.Round((double)iRowSpan / rowDictionary.Keys.Count);
                    Debug.Print("repeat " + Conversions.ToString(rowRepeat));
                    int iRow = startCell.RowIndex;
                    for (int iRepeat = 1; iRepeat <= rowRepeat; iRepeat++)
                    {
                        foreach (int rowIndex in rowDictionary.Keys)
                        {
                            int iCol = startCell.ColumnIndex;
                            foreach (int colIndex in rowDictionary[rowIndex].Keys)
                            {
                                // Values that would fall past the last column or row are dropped
                                // instead of pasted.
                                if (iCol <= dgvInput.Columns.Count - 1 && iRow <= dgvInput.Rows.Count - 1)
                                {
                                    var cell = dgvInput[iCol, iRow];
                                    cell.Value = rowDictionary[rowIndex][colIndex];
                                    Debug.Print(Conversions.ToString(Operators.ConcatenateObject("cell.value ", cell.Value)));
                                }
                                iCol = checked(iCol + 1);
                            }
                            // Each pasted row is recalculated as soon as its values are in,
                            // provided the row exists in the grid.
                            if (iRow <= dgvInput.Rows.Count - 1)
                                RunLineCheck(iRow);
                            iRow = checked(iRow + 1);
                        }
                    }
                }
            }
        }

        /// <summary>
        /// Returns the cell at the smallest selected row index and the smallest selected column
        /// index, found separately. For an irregular selection this corner cell may not itself be
        /// selected. Returns null with no selection.
        /// </summary>
        private DataGridViewCell GetStartingCell(DataGridView dgView)
        {
            int iRow;
            int iCol;

            if (dgView.SelectedCells.Count == 0)
                return null;
            else
            {
                // Starts at the last row and column so any selected cell can only lower them.
                iRow = checked(dgView.Rows.Count - 1);
                iCol = checked(dgView.Columns.Count - 1);
                foreach (DataGridViewCell oCell in dgView.SelectedCells)
                {
                    if (oCell.RowIndex < iRow)
                        iRow = oCell.RowIndex;
                    if (oCell.ColumnIndex < iCol)
                        iCol = oCell.ColumnIndex;
                }
                return dgView[iCol, iRow];
            }
        }

        /// <summary>
        /// Turns clipboard text into row index, then column index, then cell text. For example,
        /// "a\tb\r\nc\td" gives {0: {0: "a", 1: "b"}, 1: {0: "c", 1: "d"}}.
        /// </summary>
        private Dictionary<int, Dictionary<int, string>> ClipboardValues(string clipboardvalue)
        {
            var copyValues = new Dictionary<int, Dictionary<int, string>>();

            // Splits on Environment.NewLine, which is "\r\n" on Windows. Empty text still gives
            // one empty line, so an empty clipboard pastes a single empty value.
            string[] aLines = clipboardvalue.Split(new string[] { Environment.NewLine }, StringSplitOptions.None);

            for (int i = 0, loopTo = checked(aLines.Length - 1); i <= loopTo; i++)
            {
                copyValues[i] = new Dictionary<int, string>();

                // Columns are split on the tab character, the separator used in tab-delimited text
                // copied from a grid.
                string[] aCols = aLines[i].Split(Conversions.ToChar("\t"));

                if (aCols.Length == 0)
                {
                    copyValues[i][0] = string.Empty;
                }
                else
                {
                    for (int j = 0, loopTo1 = checked(aCols.Length - 1); j <= loopTo1; j++)
                        copyValues[i][j] = aCols[j];
                }
            }

            return copyValues;
        }
    }

}
