' Declares the controls and form-level state of the application's main Windows Forms window. The
' controls include text boxes, labels, buttons, radio buttons, picture boxes, three grids, tab
' pages, menu items, dialogs, a tooltip and a grid context menu. The state includes Collection
' fields, plotting flags, inertia and radius values, page counters and print-report constants. The
' class is Partial, so the methods that fill and read these fields are in other parts of the same
' class. No field is initialised here, so reference fields start as Nothing, numbers start at zero
' and Booleans start as False until other code assigns them.
Imports System.IO

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class frmMain
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' The two file dialogs are Public and are not declared WithEvents, so no Handles clause can
    ''' attach to their events, and any code holding the form can call them.
    ''' </summary>
    Public dlgOpen As System.Windows.Forms.OpenFileDialog
    Public dlgSave As System.Windows.Forms.SaveFileDialog
    ''' <summary>
    ''' Each WithEvents field lets methods in other parts of this class handle its events through a
    ''' Handles clause. The numeric suffixes are separate fields, not an array, so code that walks,
    ''' for example, forcing loads 0 through 6 must name each field or build its own list.
    ''' </summary>
    Friend WithEvents txtForcingLoads_6 As System.Windows.Forms.TextBox
    Friend WithEvents txtForcingLoads_0 As System.Windows.Forms.TextBox
    Friend WithEvents txtForcingLoads_1 As System.Windows.Forms.TextBox
    Friend WithEvents txtForcingLoads_2 As System.Windows.Forms.TextBox
    Friend WithEvents txtForcingLoads_3 As System.Windows.Forms.TextBox
    Friend WithEvents txtForcingLoads_4 As System.Windows.Forms.TextBox
    Friend WithEvents txtForcingLoads_5 As System.Windows.Forms.TextBox
    Friend WithEvents txtforcingFreq_0 As System.Windows.Forms.TextBox
    Friend WithEvents txtforcingFreq_1 As System.Windows.Forms.TextBox
    Friend WithEvents txtforcingFreq_2 As System.Windows.Forms.TextBox
    Friend WithEvents txtforcingFreq_3 As System.Windows.Forms.TextBox
    Friend WithEvents txtforcingFreq_4 As System.Windows.Forms.TextBox
    Friend WithEvents txtforcingFreq_5 As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Header labels are numbered 0 to 12 but declared out of order, so declaration order says
    ''' nothing about their index or layout.
    ''' </summary>
    Friend WithEvents _lblDynHeader_9 As System.Windows.Forms.Label
    Friend WithEvents _lblDynHeader_8 As System.Windows.Forms.Label
    Friend WithEvents _lblDynHeader_11 As System.Windows.Forms.Label
    Friend WithEvents _lblDynHeader_10 As System.Windows.Forms.Label
    Friend WithEvents _lblDynHeader_7 As System.Windows.Forms.Label
    Friend WithEvents _lblDynHeader_6 As System.Windows.Forms.Label
    Friend WithEvents _lblDynHeader_5 As System.Windows.Forms.Label
    Friend WithEvents _lblDynHeader_4 As System.Windows.Forms.Label
    Friend WithEvents _lblDynHeader_3 As System.Windows.Forms.Label
    Friend WithEvents _lblDynHeader_2 As System.Windows.Forms.Label
    Friend WithEvents _lblDynHeader_0 As System.Windows.Forms.Label
    Friend WithEvents _lblDynHeader_1 As System.Windows.Forms.Label
    ''' <summary>
    ''' Containers such as this panel and the group boxes below own the controls placed on them;
    ''' moving or hiding a container also moves or hides its children.
    ''' </summary>
    Friend WithEvents fraDynamic As System.Windows.Forms.Panel
    Friend WithEvents cmdDataPoint_3 As System.Windows.Forms.Button
    Friend WithEvents cmdDataPoint_1 As System.Windows.Forms.Button
    Friend WithEvents cmdDataPoint_0 As System.Windows.Forms.Button
    Friend WithEvents _lblDynHeader_12 As System.Windows.Forms.Label
    Friend WithEvents Image1 As System.Windows.Forms.PictureBox
    Friend WithEvents _Label21_1 As System.Windows.Forms.Label
    Friend WithEvents _lblDynamic_4 As System.Windows.Forms.Label
    Friend WithEvents _lblDynamic_3 As System.Windows.Forms.Label
    Friend WithEvents _lblDynamic_2 As System.Windows.Forms.Label
    Friend WithEvents _lblDynamic_1 As System.Windows.Forms.Label
    Friend WithEvents _Label20_0 As System.Windows.Forms.Label
    Friend WithEvents _lblDynamic_0 As System.Windows.Forms.Label
    Friend WithEvents _tabMain_TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents cmdUnitsHelp_2 As System.Windows.Forms.Button
    Friend WithEvents cmdSlabModelPlot As System.Windows.Forms.Button
    Friend WithEvents picSlabPlot As System.Windows.Forms.PictureBox
    Friend WithEvents optSlabDims_1 As System.Windows.Forms.RadioButton
    Friend WithEvents optSlabDims_0 As System.Windows.Forms.RadioButton
    Friend WithEvents fraSlabDimensions As System.Windows.Forms.GroupBox
    Friend WithEvents cmdSlabPlot As System.Windows.Forms.Button
    Friend WithEvents txtSlabCoord_7 As System.Windows.Forms.TextBox
    Friend WithEvents txtSlabCoord_6 As System.Windows.Forms.TextBox
    Friend WithEvents txtSlabCoord_5 As System.Windows.Forms.TextBox
    Friend WithEvents txtSlabCoord_4 As System.Windows.Forms.TextBox
    Friend WithEvents txtSlabCoord_3 As System.Windows.Forms.TextBox
    Friend WithEvents txtSlabCoord_2 As System.Windows.Forms.TextBox
    Friend WithEvents txtSlabCoord_1 As System.Windows.Forms.TextBox
    Friend WithEvents txtSlabCoord_0 As System.Windows.Forms.TextBox
    Friend WithEvents Image2 As System.Windows.Forms.PictureBox
    Friend WithEvents _lblSlabCoord_6 As System.Windows.Forms.Label
    Friend WithEvents _lblSlabCoord_5 As System.Windows.Forms.Label
    Friend WithEvents _lblSlabCoord_4 As System.Windows.Forms.Label
    Friend WithEvents _lblSlabCoord_3 As System.Windows.Forms.Label
    Friend WithEvents _lblSlabCoord_2 As System.Windows.Forms.Label
    Friend WithEvents _lblSlabCoord_1 As System.Windows.Forms.Label
    Friend WithEvents _lblSlabCoord_0 As System.Windows.Forms.Label
    Friend WithEvents fraSlabCoords As System.Windows.Forms.GroupBox
    Friend WithEvents txtSoilPropSlab_4 As System.Windows.Forms.TextBox
    Friend WithEvents cmdRunCP2012 As System.Windows.Forms.Button
    Friend WithEvents txtSlabL_3 As System.Windows.Forms.TextBox
    Friend WithEvents txtSlabL_2 As System.Windows.Forms.TextBox
    Friend WithEvents txtSlabL_0 As System.Windows.Forms.TextBox
    Friend WithEvents txtSlabL_1 As System.Windows.Forms.TextBox
    Friend WithEvents txtSoilPropSlab_0 As System.Windows.Forms.TextBox
    Friend WithEvents txtSoilPropSlab_1 As System.Windows.Forms.TextBox
    Friend WithEvents txtSoilPropSlab_2 As System.Windows.Forms.TextBox
    Friend WithEvents txtSoilPropSlab_3 As System.Windows.Forms.TextBox
    Friend WithEvents lblslab_7 As System.Windows.Forms.Label
    Friend WithEvents lblslab_6 As System.Windows.Forms.Label
    Friend WithEvents lblslab_1 As System.Windows.Forms.Label
    Friend WithEvents lblslab_4 As System.Windows.Forms.Label
    Friend WithEvents lblslab_5 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents _Label20_2 As System.Windows.Forms.Label
    Friend WithEvents lblslab_2 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents imgSlabLxLy As System.Windows.Forms.PictureBox
    Friend WithEvents lblslab_0 As System.Windows.Forms.Label
    Friend WithEvents lblslab_3 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents lblBarkanprops_0 As System.Windows.Forms.Label
    Friend WithEvents lblBarkanprops_1 As System.Windows.Forms.Label
    Friend WithEvents lblBarkanprops_2 As System.Windows.Forms.Label
    Friend WithEvents lblBarkanprops_3 As System.Windows.Forms.Label
    Friend WithEvents _tabMain_TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents _lblPiles_6 As System.Windows.Forms.Label
    Friend WithEvents _lblPiles_5 As System.Windows.Forms.Label
    Friend WithEvents _lblPiles_3 As System.Windows.Forms.Label
    Friend WithEvents _lblPiles_2 As System.Windows.Forms.Label
    Friend WithEvents _lblPiles_1 As System.Windows.Forms.Label
    Friend WithEvents _lblPiles_0 As System.Windows.Forms.Label
    Friend WithEvents _lblPiles_4 As System.Windows.Forms.Label
    Friend WithEvents _Label20_3 As System.Windows.Forms.Label
    Friend WithEvents _lblPiles_7 As System.Windows.Forms.Label
    Friend WithEvents _lblPiles_8 As System.Windows.Forms.Label
    Friend WithEvents lblPileGenError As System.Windows.Forms.Label
    Friend WithEvents _lblPiles_17 As System.Windows.Forms.Label
    Friend WithEvents cmdPiles_1 As System.Windows.Forms.Button
    Friend WithEvents cmdPiles_0 As System.Windows.Forms.Button
    Friend WithEvents txtPiles_4 As System.Windows.Forms.TextBox
    Friend WithEvents txtPiles_3 As System.Windows.Forms.TextBox
    Friend WithEvents txtPiles_2 As System.Windows.Forms.TextBox
    Friend WithEvents txtPiles_1 As System.Windows.Forms.TextBox
    Friend WithEvents txtPiles_0 As System.Windows.Forms.TextBox
    Friend WithEvents txtPileData_0 As System.Windows.Forms.TextBox
    Friend WithEvents picPlotPiles As System.Windows.Forms.PictureBox
    Friend WithEvents cmdGeneratePiles As System.Windows.Forms.Button
    Friend WithEvents cmdPilesPlot As System.Windows.Forms.Button
    Friend WithEvents cmdPilesGetProperties As System.Windows.Forms.Button
    Friend WithEvents optPileShape_1 As System.Windows.Forms.RadioButton
    Friend WithEvents optPileShape_0 As System.Windows.Forms.RadioButton
    Friend WithEvents Frame1 As System.Windows.Forms.Panel
    Friend WithEvents cmdRunPiles As System.Windows.Forms.Button
    Friend WithEvents txtPileSoilProps_4 As System.Windows.Forms.TextBox
    Friend WithEvents txtPileSoilProps_3 As System.Windows.Forms.TextBox
    Friend WithEvents txtPileSoilProps_2 As System.Windows.Forms.TextBox
    Friend WithEvents txtPileSoilProps_1 As System.Windows.Forms.TextBox
    Friend WithEvents txtPileSoilProps_0 As System.Windows.Forms.TextBox
    Friend WithEvents _lblPiles_16 As System.Windows.Forms.Label
    Friend WithEvents _lblPiles_15 As System.Windows.Forms.Label
    Friend WithEvents _lblPiles_14 As System.Windows.Forms.Label
    Friend WithEvents _lblPiles_13 As System.Windows.Forms.Label
    Friend WithEvents _lblPiles_12 As System.Windows.Forms.Label
    Friend WithEvents _lblPiles_11 As System.Windows.Forms.Label
    Friend WithEvents _lblPiles_10 As System.Windows.Forms.Label
    Friend WithEvents _lblPiles_9 As System.Windows.Forms.Label
    Friend WithEvents Frame2 As System.Windows.Forms.GroupBox
    Friend WithEvents cmdPilesModelPlot As System.Windows.Forms.Button
    Friend WithEvents cmdUnitsHelp_3 As System.Windows.Forms.Button
    Friend WithEvents _tabMain_TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents cmdPrintResultsDisplay_2 As System.Windows.Forms.Button
    Friend WithEvents cmdPrintResultsDisplay_0 As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents _tabMain_TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents tabMain As System.Windows.Forms.TabControl
    ''' <summary>
    ''' Three DataGridView fields; with the string constants declared further down, this gives one
    ''' constant per grid-like context.
    ''' </summary>
    Friend WithEvents gridMass As System.Windows.Forms.DataGridView
    Friend WithEvents gridDataPoints As System.Windows.Forms.DataGridView
    Friend WithEvents gridPiles As System.Windows.Forms.DataGridView
    ''' <summary>
    ''' Print preview and print dialog instances are shared by every printed report, so the report
    ''' that prints is set by state such as mPrintReportIndex, not by which dialog opens.
    ''' </summary>
    Friend WithEvents PrintPreviewDialog1 As System.Windows.Forms.PrintPreviewDialog
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
    Friend WithEvents mnuSlabWord As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPileAnalysisWord As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuMassPrint As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuMassPrintPreview As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPileGroupPropertiesPrint As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPileGroupPropertiesPrintPreview As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' A ToolStripSeparator only divides menu groups and raises no useful events.
    ''' </summary>
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuRecentFiles As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    ''' <summary>
    ''' A context menu with copy and paste items. The menu is a single instance, so a handler must
    ''' work out which grid it was opened on before it acts.
    ''' </summary>
    Friend WithEvents dgvContextMenuStrip As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents dgvContextCopy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents dgvContextPaste As System.Windows.Forms.ToolStripMenuItem

    ''' <summary>
    ''' Class-level Dim is Private. mUsingGrid is a String that sits beside the three string
    ''' constants below; in VB, comparing it with them as strings depends on the file's Option
    ''' Compare setting.
    ''' </summary>
    Dim mUsingGrid As String
    Const conBASE As String = "BASE"
    Const conPILE As String = "PILE"
    Const conDATAPOINTS As String = "DATAPOINTS"
    ''' <summary>
    ''' Collection here is the Visual Basic Collection, which is indexed from 1, not 0. These fields
    ''' are only declared, so calling Add or Count before a New assignment throws a
    ''' NullReferenceException.
    ''' </summary>
    Dim mcolMassObjects As Collection
    Dim mcolDynamicObjects As Collection

    Dim mcolPileObjects As Collection
    ''' <summary>
    ''' The Boolean flags start as False, so any path that reads them before they are set sees the
    ''' "not yet" state.
    ''' </summary>
    Dim mHaveColPileObjects As Boolean
    Dim mcolDataPoints As Collection

    Dim mcolSlabCoordinates As Collection
    Dim mUseSlabCoordinates As Boolean

    ''' <summary>
    ''' mPlot is a String and mPlotAPI a Boolean, both shared across the whole form instance.
    ''' </summary>
    Dim mPlot As String
    Dim mPlotAPI As Boolean

    ''' <summary>
    ''' All six Double values start at 0.0, so a division by any of them before they are calculated
    ''' gives Infinity or NaN instead of raising an error.
    ''' </summary>
    Dim mPy As Double      'Radius of Gyration Y
    Dim mPx As Double      'Radius of Gyration X
    Dim mPz As Double      'Radius of Gyration Z

    Dim mMyy As Double      'Total Mass Moment of Inertia YY
    Dim mMxx As Double      'Total Mass Moment of Inertia XX
    Dim mMzz As Double      'Total Mass Moment of Inertia ZZ

    ''' <summary>
    ''' These object fields start as Nothing; members must not be read from them until code
    ''' elsewhere in the class has built them.
    ''' </summary>
    Dim mTotalPileGroup As cPileObject

    Dim mTotalMassInertia As cMassObjectSum
    Dim mResultsObject As cResults

    ''' <summary>
    ''' mGravity is a Single. Arithmetic that mixes it with the Double fields widens it to Double,
    ''' but it keeps only about seven significant digits.
    ''' </summary>
    Dim mGravity As Single

    ''' <summary>
    ''' The constant is rounded to four decimals, while 2π is about 6.283185. A value divided by it
    ''' therefore comes out about 2.3 parts per million smaller, and a value multiplied by it about
    ''' the same amount larger.
    ''' </summary>
    Const mTwoPi As Double = 6.2832

    ''' <summary>
    ''' Four more uninitialised VB Collections, indexed from 1 and holding untyped items, so each
    ''' item read back must be cast to its real type.
    ''' </summary>
    Dim mcolNodes As Collection
    Dim mcolMembers As Collection
    Dim mcolInertias As Collection
    Dim mcolShapes As Collection

    ''' <summary>
    ''' Same rules as the other Collection fields: Nothing until assigned, and indexed from 1.
    ''' </summary>
    Dim mcPlottingFaces As Collection

    ''' <summary>
    ''' mCalcDetails is one String for the whole form, so each writer either overwrites or appends
    ''' to whatever an earlier step left in it.
    ''' </summary>
    Dim mCalcDetails As String

    ''' <summary>
    ''' Both fields are typed Object, so every member call on them is late-bound and checked only at
    ''' run time; a misspelt member fails with a run-time exception, not a compile error.
    ''' </summary>
    Dim mobjWord As Object
    Dim mobjDoc As Object
    ''' <summary>
    ''' The value 5 matches the Win32 ShowWindow command of the same name.
    ''' </summary>
    Private Const SW_SHOW As Short = 5

    ''' <summary>
    ''' Because this field is WithEvents, assigning a new cMruList instance detaches the Handles
    ''' methods from the old instance and attaches them to the new one; assigning Nothing stops
    ''' event delivery.
    ''' </summary>
    Friend WithEvents m_MruList As cMruList
    Dim mAppName As String
    Dim mAppVersion As String
    Dim mAppVersionDate As String
    ''' <summary>
    ''' These strings start as Nothing, which VB string concatenation treats as an empty string, so
    ''' composing the about message before they are set raises no error.
    ''' </summary>
    Dim mAppAboutMessage As String 'composited along with the path and file name at run time
    Dim mHelpFile As String
    Dim mRegisteredUser As String
    Dim mHomeDirectory As String

    ''' <summary>
    ''' mSaveDir keeps a directory between calls for the lifetime of the form instance.
    ''' </summary>
    Dim mSaveDir As String

    ''' <summary>
    ''' A flag kept beside the shared print dialogs, so the same printing path can be reached both
    ''' from preview and from printing.
    ''' </summary>
    Dim mIsPrintPreview As Boolean

    ''' <summary>
    ''' Page counters are Short, so their range ends at 32767; going past that raises an
    ''' OverflowException under default overflow checking.
    ''' </summary>
    Dim mPageNumber As Short
    Dim mPageCount As Short

    ''' <summary>
    ''' The four Short constants, 0 to 3, are the values mPrintReportIndex is compared with; an
    ''' index outside 0 to 3 matches none of them.
    ''' </summary>
    Dim mPrintReportIndex As Short
    Const CONprintMass As Short = 0
    Const CONprintPileGroup As Short = 1
    Const CONprintCP2012 As Short = 2
    Const CONprintPileAnalysis As Short = 3

    ''' <summary>
    ''' The client field is Private, not WithEvents, and is Nothing until it is created elsewhere in
    ''' the class.
    ''' </summary>
    Private mClient As SecureOnCloudClient.SOCClient

    Dim mLicenceDataFileName As String

End Class
