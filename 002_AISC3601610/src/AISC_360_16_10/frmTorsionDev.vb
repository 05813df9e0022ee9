' Declares the controls and working state of a Windows Forms window for torsion checks on steel
' sections: a section picker with shape filter buttons, an ASD or LRFD choice, torsion load
' inputs, a check point grid, load case list, result grids, and file, print and help menus. The
' constructor and Dispose bracket the form's lifetime: the constructor builds the controls with
' IsInitialising raised, and Dispose releases the designer component container before the base
' form tears down. The many module-level fields hold design inputs, factors, unit conversions and
' analysis results that persist between user actions on the same form instance.
Namespace AISC_360_16_10
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTorsionDev
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        ' Only an explicit Dispose call passes True; from a finalizer, other managed objects may
        ' already be finalized, so the container is left alone then.
        If Disposing Then
            ' components stays Nothing when no container-owned component was created, so the guard
            ' avoids a NullReferenceException.
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' Runs whatever Disposing is, so the base form always releases its own handle and child
        ' controls.
        MyBase.Dispose(Disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Public fields here can be reached from outside the assembly, unlike the Friend fields below.
    ''' </summary>
    Public ToolTip1 As System.Windows.Forms.ToolTip
    ''' <summary>
    ''' WithEvents means any Handles clause for this field follows the object assigned to it;
    ''' assigning a new item moves those handlers to it.
    ''' </summary>
    Public WithEvents mnufileExit As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuFileM As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuFactors As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuPrint As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuprintM As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnu_calc As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuConvert As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuHelp As System.Windows.Forms.ToolStripMenuItem
    Public dlgOpen As System.Windows.Forms.OpenFileDialog
    Public dlgSave As System.Windows.Forms.SaveFileDialog
    Friend WithEvents Lbl_sec_data_1 As System.Windows.Forms.Label
    Friend WithEvents Lbl_sec_data_2 As System.Windows.Forms.Label
    Friend WithEvents Lbl_sec_data_3 As System.Windows.Forms.Label
    Friend WithEvents Lbl_sec_data_4 As System.Windows.Forms.Label
    Friend WithEvents mnuPrintPreview As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents dlgPrint As System.Windows.Forms.PrintDialog
    Friend WithEvents dlgPrintPreview As System.Windows.Forms.PrintPreviewDialog
    Friend WithEvents mnuOpen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSave As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuMRU As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents optDesignASD As System.Windows.Forms.RadioButton
    Friend WithEvents optDesignLRFD As System.Windows.Forms.RadioButton
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmdShape_CHS As System.Windows.Forms.Button
    Friend WithEvents cmdShape_RHS As System.Windows.Forms.Button
    Friend WithEvents cmdShape_C As System.Windows.Forms.Button
    Friend WithEvents cmdShape_I As System.Windows.Forms.Button
    Friend WithEvents cmdShape_All As System.Windows.Forms.Button
    Friend WithEvents cmdShape_reverse As System.Windows.Forms.Button
    Friend WithEvents cboSections As System.Windows.Forms.ComboBox
    Friend WithEvents Lbl_sec_data_11 As System.Windows.Forms.Label
    Friend WithEvents Lbl_sec_data_5 As System.Windows.Forms.Label
    Friend WithEvents Lbl_sec_data_9 As System.Windows.Forms.Label
    Friend WithEvents Lbl_sec_data_8 As System.Windows.Forms.Label
    Friend WithEvents Lbl_sec_data_7 As System.Windows.Forms.Label
    Friend WithEvents Lbl_sec_data_6 As System.Windows.Forms.Label
    Friend WithEvents Lbl_sec_data_10 As System.Windows.Forms.Label
    Friend WithEvents Lbl_sec_data_0 As System.Windows.Forms.Label
    Friend WithEvents Lbl_sec_data_12 As System.Windows.Forms.Label
    Friend WithEvents lblSw2 As System.Windows.Forms.Label
    Friend WithEvents lblWn2 As System.Windows.Forms.Label
    Friend WithEvents lblEo As System.Windows.Forms.Label
    Friend WithEvents lblSw3 As System.Windows.Forms.Label
    Friend WithEvents fraSection As System.Windows.Forms.GroupBox
    Friend WithEvents fraTorsionLoads As System.Windows.Forms.GroupBox
    Friend WithEvents txtAlphaL As System.Windows.Forms.TextBox
    Friend WithEvents txtTorque As System.Windows.Forms.TextBox
    Friend WithEvents lblTorque As System.Windows.Forms.Label
    Friend WithEvents lbl_L As System.Windows.Forms.Label
    Friend WithEvents txtSpan As System.Windows.Forms.TextBox
    Friend WithEvents btnRunCheck As System.Windows.Forms.Button
    Friend WithEvents txtCalcDetails As System.Windows.Forms.TextBox
    Friend WithEvents dgvFlexPoints As System.Windows.Forms.DataGridView
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents btnDGVdelete As System.Windows.Forms.Button
    Friend WithEvents lblPhiNonstandard As System.Windows.Forms.Label
    Friend WithEvents lsvLoadCases As System.Windows.Forms.ListView
    Friend WithEvents imgListLoadCases As System.Windows.Forms.ImageList
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents picLoadcase As System.Windows.Forms.PictureBox
    Friend WithEvents lblLoadCase As System.Windows.Forms.Label
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvResults As System.Windows.Forms.DataGridView
    Friend WithEvents ImageList_IR As System.Windows.Forms.ImageList
    Friend WithEvents lblSelectedCase As System.Windows.Forms.Label
    Friend WithEvents cmdUserSection As System.Windows.Forms.Button
    Friend WithEvents btnRun2Danalysis As System.Windows.Forms.Button
    Friend WithEvents btnAnalyse2D As System.Windows.Forms.Button
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents dgvTop10 As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents btnHelp2D As System.Windows.Forms.Button
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents lblAlphaL As System.Windows.Forms.Label
    Friend WithEvents Column4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column9 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column8 As System.Windows.Forms.DataGridViewTextBoxColumn

#Region "Declarations"

    ''' <summary>
    ''' True only while InitializeComponent runs in the constructor, so any handler that reads it
    ''' can tell property changes made during setup from later user actions.
    ''' </summary>
    Dim IsInitialising As Boolean

    ''' <summary>
    ''' Declared WithEvents, so events it raises reach handlers with Handles clauses; it is Nothing
    ''' until assigned.
    ''' </summary>
    Friend WithEvents m_MruList As cMruList

    ''' <summary>
    ''' mS and mCC start as Nothing and must be assigned before any member is called on them.
    ''' </summary>
    Dim mS As cSectionProperties
    Dim mCC As cAISC2016
    ''' <summary>
    ''' Unlike mS and mCC, this object exists as soon as the form is constructed.
    ''' </summary>
    Dim mSectPropsData As New cSectionPropertiesData
    ''' <summary>
    ''' Typed Object, so calls made on it are late-bound and resolved only at run time.
    ''' </summary>
    Dim mCrun As Object
    Dim mTitle As String
    Dim mSectionDataFile As String
    Dim mUserSectionCancelled As Boolean
    Dim mLoadingForm As Boolean
    ''' <summary>
    ''' Single keeps about seven significant digits, which bounds the precision of Fy and the other
    ''' Single inputs below.
    ''' </summary>
    Dim mFy As Single
    Dim mGrade As String
    Dim mIsUserFy As Boolean


    Private mCb As Single
    Private mCmx As Single
    Private mCmy As Single
    Private mLb As Single
    Private mLcolx As Single
    Private mLcoly As Single
    Private mLcolz As Single
    Private mG5_Lv As Single
    ''' <summary>
    ''' These loads are Double, so they keep more precision than the Single length and factor fields
    ''' above.
    ''' </summary>
    Private mMuy As Double
    Private mPu As Double
    Private mMux As Double
    Private mVuy As Double

    Private mIsRolled As Boolean
    Private mIsWelded As Boolean
    Private mDesignMethod As String
    Private mSteelThicknessCode As String
    Private mLoadUnits As String
    ''' <summary>
    ''' Stored as Single; a value that stays 0 would zero out any product that uses it.
    ''' </summary>
    Private mcvL As Single
    Private mcvA As Single
    Private mcvP As Single
    Private mcvF As Single
    Private mcvM As Single
    '--phi factors
    Private mPhiNonstandard As Boolean = False
    Private mOmegaNonstandard As Boolean = False
    Private mPhi_t As Single
    Private mPhi_c As Single
    Private mPhi_b As Single
    Private mPhi_v As Single
    '---omega factors
    Private mOmega_t As Single
    Private mOmega_c As Single
    Private mOmega_b As Single
    Private mOmega_v As Single


    Private mAppName As String
    Private mAppVersion As String
    Private mAppVersionDate As String
    Private mAppAboutMessage As String
    Private mAppHelpFileName As String
    Private mRegisteredUser As String
    Private mDaysRemaining As Integer
    Private mAppHomeDirectory As String
    Private mDLLdetails As String

    ''' <summary>
    ''' Starts at "ALL" with normal order until reassigned.
    ''' </summary>
    Private mSelectedShape As String = "ALL"
    Private mReverseOrder As Boolean = False
    ''' <summary>
    ''' Explicitly Nothing, so a client object must be assigned before any of its members are used.
    ''' </summary>
    Private mClient As SecureOnCloudClient.SOCClient = Nothing
    Private mLicenceDataFileName As String
    Private mAtorsionConst As Double

    Private mSpanTorsion As Double
    Private mLoadCase As Integer
    Private mLoadCaseDesc As String
    Private mTorque As Double
    Private mAlphaL As Double

    ''' <summary>
    ''' Visual Basic Collection objects index from 1, not 0; both stay Nothing until created.
    ''' </summary>
    Private mcolCheckPoints As Collection
    Private mcolIRTopTen As Collection
    ''' <summary>
    ''' Two-dimensional and Nothing until sized with ReDim or assigned, so reading it earlier
    ''' throws.
    ''' </summary>
    Private mAnalysisArray(,) As Double

    Private mE_Young As Double
    Private mG_shear As Double
    Private mCalcDetails As String
    ''' <summary>
    ''' Defaults to True.
    ''' </summary>
    Private mUseCheckPointsTable As Boolean = True

    ''' <summary>
    ''' Bitmaps hold unmanaged GDI+ resources, so each one assigned here needs disposing when
    ''' replaced.
    ''' </summary>
    Private mImageLoading As Bitmap


    Dim mImageSF As System.Drawing.Bitmap
    Dim mImageBM As System.Drawing.Bitmap
    ''' <summary>
    ''' Kept as one-character strings so they can be joined straight into label and report text with
    ''' &amp;.
    ''' </summary>
    Dim mchrOmega As String = "Ω"
    Dim mchrPhi As String = "Φ"
    Dim mchrtau As String = "τ"
    Dim mchrSigma As String = "σ"
    Dim mchrTheta As String = "Ɵ"
    Dim mchrAlpha As String = "α"

#End Region

    ''' <summary>
    ''' DebuggerNonUserCode makes the debugger step over this constructor by default.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        ' A Visual Basic constructor must call the base constructor as its first statement.
        MyBase.New()
        ' Raised before InitializeComponent, so events fired while the designer sets control
        ' properties already see True.
        IsInitialising = True
        InitializeComponent()
        ' Cleared only after InitializeComponent returns; if it throws, the half-built form is
        ' never handed back to the caller.
        IsInitialising = False
    End Sub

End Class
End Namespace
