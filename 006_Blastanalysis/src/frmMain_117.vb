Option Strict Off
Option Explicit On

Imports SecureOnCloudClient

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmMain_117
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' ToolTip1 is Public and is not declared WithEvents, so any code holding a reference to the
    ''' form can read or replace it, and a Handles clause cannot be attached to it. The same holds
    ''' for dlgOpen, dlgSave and dlgPrint further down.
    ''' </summary>
    Public ToolTip1 As System.Windows.Forms.ToolTip
    ''' <summary>
    ''' WithEvents lets Handles clauses attach to these controls. Assigning a different control to
    ''' one of these fields detaches the handlers from the old instance and attaches them to the new
    ''' one.
    ''' </summary>
    Friend WithEvents mnuFileExit As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' These menu fields are Friend, so code in the same assembly can reach them but code outside
    ''' it cannot. Each one is Nothing until it is assigned, and a Handles clause that names a field
    ''' has no effect while that field is Nothing.
    ''' </summary>
    Friend WithEvents mnuFileM As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSDOFPrint As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSDOFPrintPreview As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPrintSDOF As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSDOFtablePrint As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSDOFtablePrintPreview As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPrintSDOFtable As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuBeamCheckPrint As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuBeamCheckPrintPreview As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPrintBeamCheck As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAISCPrint As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAISCPrintPreview As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAISC As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPrintCodeCheck As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDuctPrint As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDuctPrintPreview As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPrintDuctility As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPrintM As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuViewDataM As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHelp As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' This field is typed as ToolStripSeparator, not ToolStripMenuItem, so members that exist only
    ''' on menu items, such as Checked or DropDownItems, cannot be used on it. Its Click event is
    ''' still available, because that event is declared on ToolStripItem.
    ''' </summary>
    Friend WithEvents _mnuHelp_2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuHelpAbout As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHelpM As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPrintScreen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEditCopy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEditM As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' A MenuStrip is the container that holds ToolStripMenuItem entries. Which menu item sits
    ''' under which parent is set by the Items and DropDownItems collections, not by the order of
    ''' these field declarations.
    ''' </summary>
    Friend WithEvents MainMenu1 As System.Windows.Forms.MenuStrip
    ''' <summary>
    ''' ShowDialog on these dialogs returns a DialogResult. The chosen file name or printer settings
    ''' are meaningful only when that result is DialogResult.OK.
    ''' </summary>
    Public dlgOpen As System.Windows.Forms.OpenFileDialog
    Public dlgSave As System.Windows.Forms.SaveFileDialog
    Public dlgPrint As System.Windows.Forms.PrintDialog
    Friend WithEvents cmdProceed As System.Windows.Forms.Button
    ''' <summary>
    ''' There are twelve optLoad radio buttons, with suffixes 0 to 11 and no gaps, while the loading
    ''' constants below run only from 0 to 10. No constant therefore shares suffix 11. These are
    ''' separate fields, not a control array, so any link from a suffix to a value must be written
    ''' out explicitly.
    ''' </summary>
    Friend WithEvents optLoad_10 As System.Windows.Forms.RadioButton
    Friend WithEvents optLoad_9 As System.Windows.Forms.RadioButton
    Friend WithEvents optLoad_8 As System.Windows.Forms.RadioButton
    Friend WithEvents optLoad_0 As System.Windows.Forms.RadioButton
    Friend WithEvents optLoad_1 As System.Windows.Forms.RadioButton
    Friend WithEvents optLoad_2 As System.Windows.Forms.RadioButton
    Friend WithEvents optLoad_5 As System.Windows.Forms.RadioButton
    Friend WithEvents optLoad_4 As System.Windows.Forms.RadioButton
    Friend WithEvents optLoad_3 As System.Windows.Forms.RadioButton
    Friend WithEvents optLoad_7 As System.Windows.Forms.RadioButton
    Friend WithEvents optLoad_6 As System.Windows.Forms.RadioButton
    Friend WithEvents optLoad_11 As System.Windows.Forms.RadioButton
    ''' <summary>
    ''' Radio buttons placed in the same container are mutually exclusive: checking one clears the
    ''' others in that parent. Buttons in a different GroupBox form a separate group.
    ''' </summary>
    Friend WithEvents _frageneral_1 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' The six txtUserSDOF boxes expose their contents as String. Under Option Strict Off,
    ''' assigning Text to a Double converts it implicitly using the current culture. For example,
    ''' "1,5" becomes 1.5 where the comma is the decimal separator, and text such as "abc" throws
    ''' InvalidCastException.
    ''' </summary>
    Friend WithEvents txtUserSDOF_0 As System.Windows.Forms.TextBox
    Friend WithEvents txtUserSDOF_1 As System.Windows.Forms.TextBox
    Friend WithEvents txtUserSDOF_2 As System.Windows.Forms.TextBox
    Friend WithEvents txtUserSDOF_3 As System.Windows.Forms.TextBox
    Friend WithEvents txtUserSDOF_4 As System.Windows.Forms.TextBox
    Friend WithEvents cmdUserSDOF As System.Windows.Forms.Button
    Friend WithEvents txtUserSDOF_5 As System.Windows.Forms.TextBox
    Friend WithEvents _lblUserSDOF_0 As System.Windows.Forms.Label
    Friend WithEvents _lblUserSDOF_1 As System.Windows.Forms.Label
    Friend WithEvents _lblUserSDOF_2 As System.Windows.Forms.Label
    Friend WithEvents _lblUserSDOF_3 As System.Windows.Forms.Label
    Friend WithEvents _lblUserSDOF_4 As System.Windows.Forms.Label
    Friend WithEvents lblUserSDOFerror As System.Windows.Forms.Label
    Friend WithEvents _lblUserSDOF_5 As System.Windows.Forms.Label
    Friend WithEvents fraUserSDOF As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' The txtLoadF and txtLoadT boxes come in five pairs with suffixes 1 to 5. Neither set has a
    ''' _0 member, so a loop by suffix has to start at 1.
    ''' </summary>
    Friend WithEvents txtLoadF_5 As System.Windows.Forms.TextBox
    Friend WithEvents txtLoadT_5 As System.Windows.Forms.TextBox
    Friend WithEvents txtLoadF_4 As System.Windows.Forms.TextBox
    Friend WithEvents txtLoadT_4 As System.Windows.Forms.TextBox
    Friend WithEvents txtLoadT_1 As System.Windows.Forms.TextBox
    Friend WithEvents txtLoadF_1 As System.Windows.Forms.TextBox
    Friend WithEvents txtLoadT_2 As System.Windows.Forms.TextBox
    Friend WithEvents txtLoadF_2 As System.Windows.Forms.TextBox
    Friend WithEvents txtLoadT_3 As System.Windows.Forms.TextBox
    Friend WithEvents txtLoadF_3 As System.Windows.Forms.TextBox
    Friend WithEvents cmdLoadingHistory As System.Windows.Forms.Button
    ''' <summary>
    ''' The eight _lblLoad labels are declared in the order 7, 0, 1, 2, 3, 4, 5, 6. Declaration
    ''' order has no effect on where they appear or on tab order; Location, TabIndex and the
    ''' parent's Controls collection decide those.
    ''' </summary>
    Friend WithEvents _lblLoad_7 As System.Windows.Forms.Label
    Friend WithEvents _lblLoad_0 As System.Windows.Forms.Label
    Friend WithEvents _lblLoad_1 As System.Windows.Forms.Label
    Friend WithEvents _lblLoad_2 As System.Windows.Forms.Label
    Friend WithEvents _lblLoad_3 As System.Windows.Forms.Label
    Friend WithEvents _lblLoad_4 As System.Windows.Forms.Label
    Friend WithEvents _lblLoad_5 As System.Windows.Forms.Label
    Friend WithEvents _lblLoad_6 As System.Windows.Forms.Label
    Friend WithEvents lblProceed As System.Windows.Forms.Label
    Friend WithEvents lblErrorLoading As System.Windows.Forms.Label
    Friend WithEvents Frame1 As System.Windows.Forms.GroupBox
    Friend WithEvents lblErrorProceed As System.Windows.Forms.Label
    Friend WithEvents lblInfo As System.Windows.Forms.Label
    Friend WithEvents _frageneral_0 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' The TabControl's TabPages collection decides which control a page belongs to and the order
    ''' in which tabs are shown. The numeric suffix in a page's field name does not.
    ''' </summary>
    Friend WithEvents SSTabMain_TabPage0 As System.Windows.Forms.TabPage
    ''' <summary>
    ''' There are four optMass buttons and four MASS_ string constants. Nothing in the declarations
    ''' ties a button to a constant or to the Short field mMassPattern, so any such mapping must be
    ''' coded.
    ''' </summary>
    Friend WithEvents optMass_3 As System.Windows.Forms.RadioButton
    Friend WithEvents optMass_0 As System.Windows.Forms.RadioButton
    Friend WithEvents optMass_1 As System.Windows.Forms.RadioButton
    Friend WithEvents optMass_2 As System.Windows.Forms.RadioButton
    Friend WithEvents _frageneral_3 As System.Windows.Forms.GroupBox
    Friend WithEvents cmdApplyStructureData As System.Windows.Forms.Button
    Friend WithEvents picSection As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' The eleven lblSectProp labels, suffixes 0 to 10, are declared out of numeric order. As with
    ''' the load labels, that order does not affect layout.
    ''' </summary>
    Friend WithEvents lblSectProp_10 As System.Windows.Forms.Label
    Friend WithEvents lblSectProp_9 As System.Windows.Forms.Label
    Friend WithEvents lblSectProp_3 As System.Windows.Forms.Label
    Friend WithEvents lblSectProp_0 As System.Windows.Forms.Label
    Friend WithEvents lblSectProp_2 As System.Windows.Forms.Label
    Friend WithEvents lblSectProp_1 As System.Windows.Forms.Label
    Friend WithEvents lblSectProp_4 As System.Windows.Forms.Label
    Friend WithEvents lblSectProp_5 As System.Windows.Forms.Label
    Friend WithEvents lblSectProp_6 As System.Windows.Forms.Label
    Friend WithEvents lblSectProp_7 As System.Windows.Forms.Label
    Friend WithEvents lblSectProp_8 As System.Windows.Forms.Label
    Friend WithEvents _frageneral_5 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' There is no txtStructure_2 field, so the txtStructure suffixes are 0, 1, 3 and 4. The
    ''' _lblStructure labels below use 0, 1, 2, 6 and 8, so the label suffixes do not match the text
    ''' box suffixes one for one.
    ''' </summary>
    Friend WithEvents txtStructure_4 As System.Windows.Forms.TextBox
    Friend WithEvents txtStructure_3 As System.Windows.Forms.TextBox
    Friend WithEvents txtStructure_0 As System.Windows.Forms.TextBox
    Friend WithEvents txtStructure_1 As System.Windows.Forms.TextBox
    Friend WithEvents _lblStructure_8 As System.Windows.Forms.Label
    Friend WithEvents _lblStructure_6 As System.Windows.Forms.Label
    Friend WithEvents _lblStructure_0 As System.Windows.Forms.Label
    Friend WithEvents _lblStructure_1 As System.Windows.Forms.Label
    Friend WithEvents _lblStructure_2 As System.Windows.Forms.Label
    Friend WithEvents _frageneral_2 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' There are three optGravityEffect buttons, suffixes 0 to 2. As radio buttons they are
    ''' exclusive only with other buttons that share the same parent container.
    ''' </summary>
    Friend WithEvents optGravityEffect_2 As System.Windows.Forms.RadioButton
    Friend WithEvents optGravityEffect_1 As System.Windows.Forms.RadioButton
    Friend WithEvents optGravityEffect_0 As System.Windows.Forms.RadioButton
    Friend WithEvents _frageneral_4 As System.Windows.Forms.GroupBox
    Friend WithEvents cmdHelp_Fy As System.Windows.Forms.Button
    ''' <summary>
    ''' When nothing is selected in cboSection or lstSections, SelectedIndex is -1. Reading
    ''' Items(SelectedIndex) in that state throws ArgumentOutOfRangeException.
    ''' </summary>
    Friend WithEvents cboSection As System.Windows.Forms.ComboBox
    Friend WithEvents lstSections As System.Windows.Forms.ListBox
    ''' <summary>
    ''' cmdApplySectionData, chkAddCoverPlate, txtFy and chkStrainEffects each come in a _0 and a _1
    ''' copy. These are separate controls, so changing one copy does not update the other unless
    ''' code does it.
    ''' </summary>
    Friend WithEvents cmdApplySectionData_0 As System.Windows.Forms.Button
    Friend WithEvents chkAddCoverPlate_0 As System.Windows.Forms.CheckBox
    Friend WithEvents txtFy_0 As System.Windows.Forms.TextBox
    Friend WithEvents chkStrainEffects_0 As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents _lblgeneral_2 As System.Windows.Forms.Label
    Friend WithEvents _frageneral_7 As System.Windows.Forms.GroupBox
    Friend WithEvents _SSTabSection_TabPage0 As System.Windows.Forms.TabPage
    Friend WithEvents cmdApplySectionData_1 As System.Windows.Forms.Button
    Friend WithEvents chkAddCoverPlate_1 As System.Windows.Forms.CheckBox
    Friend WithEvents txtFy_1 As System.Windows.Forms.TextBox
    Friend WithEvents chkStrainEffects_1 As System.Windows.Forms.CheckBox
    Friend WithEvents _lblSect_4 As System.Windows.Forms.Label
    Friend WithEvents _lblSect_3 As System.Windows.Forms.Label
    Friend WithEvents _lblSect_2 As System.Windows.Forms.Label
    Friend WithEvents _lblSect_1 As System.Windows.Forms.Label
    Friend WithEvents _lblSect_0 As System.Windows.Forms.Label
    Friend WithEvents _lblgeneral_3 As System.Windows.Forms.Label
    Friend WithEvents _frageneral_6 As System.Windows.Forms.GroupBox
    Friend WithEvents _SSTabSection_TabPage1 As System.Windows.Forms.TabPage
    ''' <summary>
    ''' lblgeneral_0 has no leading underscore, unlike _lblgeneral_1 to _lblgeneral_5. Code must use
    ''' each name exactly as declared.
    ''' </summary>
    Friend WithEvents lblgeneral_0 As System.Windows.Forms.Label
    Friend WithEvents Image2 As System.Windows.Forms.PictureBox
    Friend WithEvents _lblgeneral_1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents _frageneral_8 As System.Windows.Forms.GroupBox
    Friend WithEvents _SSTabSection_TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents SSTabSection As System.Windows.Forms.TabControl
    Friend WithEvents lblErrorStructure As System.Windows.Forms.Label
    Friend WithEvents _frageneral_9 As System.Windows.Forms.GroupBox
    Friend WithEvents SSTabMain_TabPage1 As System.Windows.Forms.TabPage
    ''' <summary>
    ''' There are six lblResultsSection labels (0 to 5) and fourteen lblResultsGen labels (0 to 13).
    ''' Each label's Text is independent, so setting one leaves all the others unchanged.
    ''' </summary>
    Friend WithEvents lblResultsSection_0 As System.Windows.Forms.Label
    Friend WithEvents lblResultsSection_1 As System.Windows.Forms.Label
    Friend WithEvents lblResultsSection_2 As System.Windows.Forms.Label
    Friend WithEvents lblResultsSection_3 As System.Windows.Forms.Label
    Friend WithEvents lblResultsSection_4 As System.Windows.Forms.Label
    Friend WithEvents lblResultsSection_5 As System.Windows.Forms.Label
    Friend WithEvents fraSectionData As System.Windows.Forms.GroupBox
    Friend WithEvents lblResultsGen_0 As System.Windows.Forms.Label
    Friend WithEvents lblResultsGen_1 As System.Windows.Forms.Label
    Friend WithEvents lblResultsGen_2 As System.Windows.Forms.Label
    Friend WithEvents lblResultsGen_3 As System.Windows.Forms.Label
    Friend WithEvents lblResultsGen_4 As System.Windows.Forms.Label
    Friend WithEvents lblResultsGen_5 As System.Windows.Forms.Label
    Friend WithEvents lblResultsGen_6 As System.Windows.Forms.Label
    Friend WithEvents lblResultsGen_7 As System.Windows.Forms.Label
    Friend WithEvents lblResultsGen_8 As System.Windows.Forms.Label
    Friend WithEvents lblResultsGen_9 As System.Windows.Forms.Label
    Friend WithEvents lblResultsGen_10 As System.Windows.Forms.Label
    Friend WithEvents lblResultsGen_11 As System.Windows.Forms.Label
    Friend WithEvents lblResultsGen_12 As System.Windows.Forms.Label
    Friend WithEvents lblResultsGen_13 As System.Windows.Forms.Label
    Friend WithEvents fraStructureData As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' lblResultsText runs from 0 to 12 here, and lblResultsText_13 is declared separately near the
    ''' end of the control fields, giving fourteen labels in all.
    ''' </summary>
    Friend WithEvents lblResultsText_12 As System.Windows.Forms.Label
    Friend WithEvents lblResultsText_11 As System.Windows.Forms.Label
    Friend WithEvents lblResultsText_10 As System.Windows.Forms.Label
    Friend WithEvents lblResultsText_0 As System.Windows.Forms.Label
    Friend WithEvents lblResultsText_1 As System.Windows.Forms.Label
    Friend WithEvents lblResultsText_2 As System.Windows.Forms.Label
    Friend WithEvents lblResultsText_3 As System.Windows.Forms.Label
    Friend WithEvents lblResultsText_4 As System.Windows.Forms.Label
    Friend WithEvents lblResultsText_5 As System.Windows.Forms.Label
    Friend WithEvents lblResultsText_6 As System.Windows.Forms.Label
    Friend WithEvents lblResultsText_7 As System.Windows.Forms.Label
    Friend WithEvents lblResultsText_8 As System.Windows.Forms.Label
    Friend WithEvents lblResultsText_9 As System.Windows.Forms.Label
    Friend WithEvents fraResponseData As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' A RichTextBox keeps its content as both Text and Rtf. Assigning Text replaces all content
    ''' with plain text, which drops any earlier formatting.
    ''' </summary>
    Friend WithEvents txtDisplayResults As System.Windows.Forms.RichTextBox
    Friend WithEvents cmdPlotDLF As System.Windows.Forms.Button
    Friend WithEvents cmdViewCalcDetails As System.Windows.Forms.Button
    Friend WithEvents SSTabMain_TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents cmdCopyResult As System.Windows.Forms.Button
    Friend WithEvents cmdCopyForce As System.Windows.Forms.Button
    ''' <summary>
    ''' The items listed in cboPlot are matched against the CBO_ST_ string constants only if some
    ''' code compares them. SelectedItem is Nothing when nothing is chosen.
    ''' </summary>
    Friend WithEvents cboPlot As System.Windows.Forms.ComboBox
    Friend WithEvents fraPlots As System.Windows.Forms.Panel
    Friend WithEvents SSTabMain_TabPage3 As System.Windows.Forms.TabPage
    ''' <summary>
    ''' txtBeamCheckFy is a separate box from txtFy_0 and txtFy_1. Values entered in one are not
    ''' reflected in the others.
    ''' </summary>
    Friend WithEvents chkBeamCheckPhi As System.Windows.Forms.CheckBox
    Friend WithEvents txtBeamCheckFy As System.Windows.Forms.TextBox
    Friend WithEvents cmdBeamcheckviewCalcDetails As System.Windows.Forms.Button
    Friend WithEvents cboBeamShearCheck As System.Windows.Forms.ComboBox
    Friend WithEvents cmdCheckBeamShear As System.Windows.Forms.Button
    Friend WithEvents lstCapacity As System.Windows.Forms.ListBox
    Friend WithEvents cmdViewDuctility As System.Windows.Forms.Button
    Friend WithEvents cmdRunDuctility As System.Windows.Forms.Button
    Friend WithEvents Label19 As System.Windows.Forms.Label
    ''' <summary>
    ''' The _4 to _6 members of lblCodeClause, lblCodeOut and lblPassFail are declared here, and the
    ''' _0 to _3 members further down. Each of the three sets has seven labels, numbered 0 to 6.
    ''' </summary>
    Friend WithEvents lblCodeClause_6 As System.Windows.Forms.Label
    Friend WithEvents lblCodeOut_6 As System.Windows.Forms.Label
    Friend WithEvents lblPassFail_6 As System.Windows.Forms.Label
    Friend WithEvents lblPassFail_5 As System.Windows.Forms.Label
    Friend WithEvents lblPassFail_4 As System.Windows.Forms.Label
    Friend WithEvents lblCodeOut_5 As System.Windows.Forms.Label
    Friend WithEvents lblCodeClause_4 As System.Windows.Forms.Label
    Friend WithEvents lblCodeClause_5 As System.Windows.Forms.Label
    Friend WithEvents lblCodeOut_4 As System.Windows.Forms.Label
    ''' <summary>
    ''' fraDuctilityCheck and fraPlots are Panels, while most other fra fields are GroupBoxes. A
    ''' Panel draws no caption, so setting its Text shows nothing on screen.
    ''' </summary>
    Friend WithEvents fraDuctilityCheck As System.Windows.Forms.Panel
    Friend WithEvents lblBeamTabBlastUP As System.Windows.Forms.Label
    Friend WithEvents lblLine As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    ''' <summary>
    ''' The lblVer103 labels use suffixes 0, 1, 8 and 9, and the lblVer103_h labels use 0 to 2. They
    ''' are separate fields with no array behind them.
    ''' </summary>
    Friend WithEvents lblVer103_9 As System.Windows.Forms.Label
    Friend WithEvents lblVer103_8 As System.Windows.Forms.Label
    Friend WithEvents lblPassFailBeamShear_1 As System.Windows.Forms.Label
    Friend WithEvents lblPassFailBeamShear_0 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents lblBeamCheckTitle As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents lblVer103_0 As System.Windows.Forms.Label
    Friend WithEvents lblVer103_1 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents lblVer103_h_0 As System.Windows.Forms.Label
    Friend WithEvents lblVer103_h_1 As System.Windows.Forms.Label
    Friend WithEvents lblVer103_h_2 As System.Windows.Forms.Label
    ''' <summary>
    ''' _lblBMD_6 is the only field in the lblBMD set. Its suffix does not imply that labels 0 to 5
    ''' exist.
    ''' </summary>
    Friend WithEvents _lblBMD_6 As System.Windows.Forms.Label
    Friend WithEvents fraBMD As System.Windows.Forms.GroupBox
    Friend WithEvents cmdRunCodeCheck As System.Windows.Forms.Button
    Friend WithEvents cmdViewCodeCheck As System.Windows.Forms.Button
    Friend WithEvents lblPassFail_3 As System.Windows.Forms.Label
    Friend WithEvents lblPassFail_2 As System.Windows.Forms.Label
    Friend WithEvents lblPassFail_1 As System.Windows.Forms.Label
    Friend WithEvents lblPassFail_0 As System.Windows.Forms.Label
    Friend WithEvents lblCodeOut_3 As System.Windows.Forms.Label
    Friend WithEvents lblCodeOut_2 As System.Windows.Forms.Label
    Friend WithEvents lblCodeOut_1 As System.Windows.Forms.Label
    Friend WithEvents lblCodeOut_0 As System.Windows.Forms.Label
    Friend WithEvents lblCodeClause_0 As System.Windows.Forms.Label
    Friend WithEvents lblCodeClause_1 As System.Windows.Forms.Label
    Friend WithEvents lblCodeClause_2 As System.Windows.Forms.Label
    Friend WithEvents lblCodeClause_3 As System.Windows.Forms.Label
    Friend WithEvents fraCodeCheck As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' The lbl5950In labels run from 0 to 12, thirteen in all, with _12 declared first.
    ''' </summary>
    Friend WithEvents lbl5950In_12 As System.Windows.Forms.Label
    Friend WithEvents _lblgeneral_5 As System.Windows.Forms.Label
    Friend WithEvents lblCodeError As System.Windows.Forms.Label
    Friend WithEvents lblCodeWarning As System.Windows.Forms.Label
    Friend WithEvents lbl5950In_0 As System.Windows.Forms.Label
    Friend WithEvents lbl5950In_1 As System.Windows.Forms.Label
    Friend WithEvents lbl5950In_2 As System.Windows.Forms.Label
    Friend WithEvents lbl5950In_3 As System.Windows.Forms.Label
    Friend WithEvents lbl5950In_4 As System.Windows.Forms.Label
    Friend WithEvents lbl5950In_5 As System.Windows.Forms.Label
    Friend WithEvents lbl5950In_6 As System.Windows.Forms.Label
    Friend WithEvents lbl5950In_7 As System.Windows.Forms.Label
    Friend WithEvents lbl5950In_8 As System.Windows.Forms.Label
    Friend WithEvents lbl5950In_9 As System.Windows.Forms.Label
    Friend WithEvents lbl5950In_10 As System.Windows.Forms.Label
    Friend WithEvents lbl5950In_11 As System.Windows.Forms.Label
    Friend WithEvents lblWarningResponse As System.Windows.Forms.Label
    Friend WithEvents fraBS5950 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' _SSTabBeamDesign_TabPage1 is the only page field declared for SSTabBeamDesign. The TabPages
    ''' collection still decides its index, so index 1 is not assumed.
    ''' </summary>
    Friend WithEvents _SSTabBeamDesign_TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents SSTabBeamDesign As System.Windows.Forms.TabControl
    Friend WithEvents SSTabMain_TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents SSTabMain As System.Windows.Forms.TabControl
    ''' <summary>
    ''' Unlike dlgPrint, this preview dialog is declared WithEvents. It renders pages from its
    ''' Document property, so a PrintDocument must be assigned before ShowDialog for any page to
    ''' appear.
    ''' </summary>
    Friend WithEvents dlgPrintPreview As System.Windows.Forms.PrintPreviewDialog
    ''' <summary>
    ''' These five menu items are separate from the Print and PrintPreview items above. Each has its
    ''' own Click event.
    ''' </summary>
    Friend WithEvents mnuSDOFMSWord As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSDOFtableMSWord As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuBeamcheckMSWord As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDuctMSWord As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAISCMSWord As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents grdSDOF As System.Windows.Forms.DataGridView
    ''' <summary>
    ''' lblX_0, lblX_1, lblY_0 and lblY_1 share the _0 and _1 suffixes with the offset and scale
    ''' fields further down. Nothing in the declarations links them.
    ''' </summary>
    Friend WithEvents lblX_1 As System.Windows.Forms.Label
    Friend WithEvents lblY_1 As System.Windows.Forms.Label
    Friend WithEvents lblY_0 As System.Windows.Forms.Label
    Friend WithEvents lblX_0 As System.Windows.Forms.Label
    Friend WithEvents _lblgeneral_4 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    ''' <summary>
    ''' If optF_Useforce and optF_Useblast share a parent, checking one clears the other. If they
    ''' sit in different containers, both can be checked at the same time.
    ''' </summary>
    Friend WithEvents optF_Useforce As System.Windows.Forms.RadioButton
    Friend WithEvents optF_Useblast As System.Windows.Forms.RadioButton
    ''' <summary>
    ''' Disabling or hiding pnlForce also disables or hides txtForceT, txtForceF and their labels,
    ''' but only if those controls are its children in the Controls hierarchy.
    ''' </summary>
    Friend WithEvents pnlForce As System.Windows.Forms.Panel
    Friend WithEvents txtForceT As System.Windows.Forms.TextBox
    Friend WithEvents lblForceT As System.Windows.Forms.Label
    Friend WithEvents txtForceF As System.Windows.Forms.TextBox
    Friend WithEvents lblForceF As System.Windows.Forms.Label
    Friend WithEvents lblSDOFperiod As System.Windows.Forms.Label
    Friend WithEvents lblForcingWarning As System.Windows.Forms.Label
    Friend WithEvents lblResultsText_13 As System.Windows.Forms.Label

    'Application information variables
    Private mAppName As String
    Private mAppVersion As String
    Private mAppVersionDate As String
    Private mAppAboutMessage As String
    Private mAppHelpFile As String
    Private mRegisteredUser As String

    ''' <summary>
    ''' Object fields such as this one, mS and mcDuctilityCheck are Nothing until assigned, so any
    ''' member access before that throws a NullReferenceException.
    ''' </summary>
    Private mOsc As cOscillator

    'Is the implementation of SDOF calcs as defined by ASCE correct (or BS)?
    Private mIsASCEosc As Boolean

    'Results of SDOF dynamic analysis
    Private mResponse(,) As Double
    ''' <summary>
    ''' Boolean fields start as False, so mUserSDOF is False until code sets it.
    ''' </summary>
    Private mUserSDOF As Boolean

    ''' <summary>
    ''' mLoadTimeHistory, like the other (,) arrays, is declared without bounds and is Nothing until
    ''' ReDim or assignment. ReDim Preserve can resize only the last dimension; changing the first
    ''' dimension with Preserve throws ArrayTypeMismatchException.
    ''' </summary>
    Private mLoadTimeHistory(,) As Double

    ''' <summary>
    ''' mt1 to mt4 and the fields down to mF1_Biggs are Single, with about 7 significant digits,
    ''' while the structure and response values are Double. A Single widened into Double arithmetic
    ''' keeps its Single rounding; for example, 0.1 stored as Single becomes 0.100000001490116 as a
    ''' Double.
    ''' </summary>
    Private mt3 As Single
    Private mt1 As Single
    Private mt2 As Single
    Private mt4 As Single

    ''' <summary>
    ''' Under Option Strict Off, a Double assigned to one of these Single fields narrows without a
    ''' compile error. A value beyond about 3.4E+38 becomes Infinity rather than throwing.
    ''' </summary>
    Private mfmax As Single
    Private mfmin As Single
    Private mtdur As Single
    Private mtdur_T As Single
    Private mRiseTime_td As Single
    Private mF1_Biggs As Single

    'Forcing function properties
    Private mIsUsingForcing As Boolean

    'Structure Properties
    Private mEyoung As Double
    Private mSpan As Double
    Private mMassTotal As Double
    Private mDampingRatio As Double
    Private mFy As Double
    Private mFyStrain As Double
    ''' <summary>
    ''' mStrainEffectsIncluded and mSectionDataApplied are single Booleans, while chkStrainEffects
    ''' and the section apply buttons come in two copies. Keeping one flag consistent with two
    ''' controls is left to the assigning code.
    ''' </summary>
    Private mStrainEffectsIncluded As Boolean
    Private mSectionDataApplied As Boolean

    Private mS As cSectionProperties
    Private mSectionID As String

    ''' <summary>
    ''' mtw through mtp are Single, while mWebReduction and the fields after it are Double. A Double
    ''' value computed from these dimensions therefore carries Single rounding; for example, 0.1
    ''' read from a Single becomes 0.100000001490116.
    ''' </summary>
    Private mtw As Single
    Private mBreadth As Single
    Private mDepth As Single
    Private mTf As Single
    Private mRadius As Single
    Private mtp As Single
    Private mWebReduction As Double
    Private mWebStiffSpacing As Double
    Private mArea As Double
    Private mAreaBasic As Double
    Private mIy As Double
    Private mIx As Double
    Private mIxBasic As Double
    Private mZx As Double
    Private mZy As Double
    Private mSx As Double
    Private mSy As Double
    Private mRx As Double
    Private mRy As Double
    Private mJtorsion As Double
    Private mIw As Double
    Private mMpx_el As Double
    Private mMpx_pl As Double
    Private mSectionRolled As Boolean

    ''' <summary>
    ''' HaveCoverPlate has no m prefix and is one flag for two check boxes, chkAddCoverPlate_0 and
    ''' chkAddCoverPlate_1. Nothing here keeps the three in agreement.
    ''' </summary>
    Private HaveCoverPlate As Boolean
    ''' <summary>
    ''' The plate fields are Single. Under Option Strict Off, a Double assigned to them narrows
    ''' silently and keeps about 7 significant digits.
    ''' </summary>
    Private mPlateWmax As Single
    Private mPlateT As Single
    Private mPlateWeff As Single

    'Blast Loading
    Private mLoadingDataApplied As Boolean
    Private mMassAsGravityLoad As Boolean
    Private BlastWithGravity As Boolean
    ''' <summary>
    ''' mBlastDirection is a String, meant to be compared with the BL_ constants. Unless Option
    ''' Compare Text is set for the project, = on strings is case-sensitive, so "up" does not equal
    ''' BL_UP.
    ''' </summary>
    Private mBlastDirection As String

    ''' <summary>
    ''' Holds one of the loading mode constants. Being a Short, it accepts -32768 to 32767, and with
    ''' the default overflow checking an out-of-range Integer assigned here raises an
    ''' OverflowException instead of wrapping.
    ''' </summary>
    Private mLoading As Short
    ''' <summary>
    ''' mWstatic through mKlm are Single, while the mRtot and mKe groups below are Double. Mixing
    ''' them in one expression promotes the Single values to Double, but their earlier Single
    ''' rounding remains.
    ''' </summary>
    Private mWstatic As Single
    Private mStatFacReaction1 As Single
    Private mStatFacReaction2 As Single
    Private mKlPlastic As Single
    Private mKlElastic As Single
    Private mKlElastoPlastic As Single
    Private mKl As Single
    ''' <summary>
    ''' mMassPattern is a Short, while the MASS_ constants are Strings. Under Option Strict Off,
    ''' comparing it with "UDL" tries to convert the text to a number and throws
    ''' InvalidCastException.
    ''' </summary>
    Private mMassPattern As Short
    Private mKmPlastic As Single
    Private mKmElastic As Single
    Private mKmElastoPlastic As Single
    Private mKm As Single
    ''' <summary>
    ''' VB identifiers are case-insensitive, so mKElastic and mKelastic would be the same name. The
    ''' unsuffixed mKl, mKm and mKe hold only what code last assigned, and nothing ties them to
    ''' their Plastic, Elastic or ElastoPlastic siblings.
    ''' </summary>
    Private mKlm As Single

    Private mRtotElastoplastic As Double
    Private mRtotElastic As Double
    Private mRtotPlastic As Double

    Private mKePlastic As Double
    Private mKElastic As Double
    Private mKElastoPlastic As Double
    Private mKe As Double

    Private mSDOFmass As Double
    Private mSDOFperiod As Double

    Private mStaticDisplacement As Double
    Private mDyUnitBlast As Double

    ''' <summary>
    ''' The time fields are Double and start at 0. Reading them before an analysis assigns them
    ''' returns 0 rather than raising an error, unlike the array fields, which throw while Nothing.
    ''' </summary>
    Private mTimeToMaxPosResponse As Double
    Private mTimeStepMaxPos As Double
    Private mTimeStepMinNeg As Double
    Private mTimeToMaxResp As Double
    Private mTimeToMinResp As Double
    Private mTimeStepPostNeg As Double

    ''' <summary>
    ''' mMaxDynamicDisplacement and mMinDynamicDisplacement both start at 0. Until assigned, they
    ''' are indistinguishable from a genuine zero result.
    ''' </summary>
    Private mMaxDynamicDisplacement As Double
    Private mMinDynamicDisplacement As Double

    Private mPost_veYieldMaxDisplacement As Double
    Private mPost_veYieldDisplacementDifference As Double
    Private mMaxTotDisplacement As Double
    Private mMinTotDisplacement As Double
    Private mAbsMaxDisplacement As Double

    Private mDeltaSDOFDisplacement As Double
    Private mYieldDisplacementC As Double
    Private mYieldDisplacementT As Double
    Private mPlasticDisplacement As Double
    ''' <summary>
    ''' A ratio stored in these Double fields with a zero divisor gives Infinity (3.0 / 0.0) or NaN
    ''' (0.0 / 0.0) and does not throw. NaN compares False with every value, itself included.
    ''' </summary>
    Private mEffDuctilityPos As Double
    Private mEffDuctilityNeg As Double
    Private mDynDuctilityPos As Double
    Private mDynDuctilityNeg As Double
    Private mMuMaximum As Double

    ''' <summary>
    ''' mResponseType defaults to 0, and the RES_ constants run from 1 to 4. Before assignment it
    ''' therefore matches none of them, and a Select Case over the RES_ constants falls to Case
    ''' Else.
    ''' </summary>
    Private mResponseType As Short
    Private mstrResponseDesc As String

    'Beam Loading
    Private mBeamLoading As String
    ''' <summary>
    ''' mBeamLoading, mBeamMass and mBeamSupports are Strings and are Nothing until assigned.
    ''' mBeamMass is separate from the Short mMassPattern.
    ''' </summary>
    Private mBeamMass As String
    Private mBeamSupports As String

    'Reactions
    Private mMaxDynReaction1 As Double
    Private mMaxDynReaction2 As Double
    Private mMinDynReaction1 As Double
    Private mMinDynReaction2 As Double

    ''' <summary>
    ''' The static, maximum-total and minimum-total reaction fields are plain Doubles. Each holds
    ''' only what code last assigned, and none is recalculated when another changes.
    ''' </summary>
    Private mStatReaction1 As Double
    Private mStatReaction2 As Double
    Private mMaxTotReaction1 As Double
    Private mMaxTotReaction2 As Double
    Private mMinTotReaction1 As Double
    Private mMinTotReaction2 As Double

    'Beam Bending moment diagram preparation
    Private mBMpos(,) As Double
    Private mBMneg(,) As Double
    ''' <summary>
    ''' mBMposPlot and mBMnegPlot are one-dimensional, unlike mBMpos and mBMneg. Copying between the
    ''' two shapes needs explicit indexing, because Array.Copy between arrays of different rank
    ''' throws RankException.
    ''' </summary>
    Private mBMposPlot() As Double
    Private mBMnegPlot() As Double

    ''' <summary>
    ''' mMemberLengthmm and mMemberLengthm are two independent Double fields. Assigning one does not
    ''' update the other.
    ''' </summary>
    Private mMemberLengthmm As Double
    Private mMemberLengthm As Double
    ''' <summary>
    ''' VB array bounds are inclusive: after ReDim a(3, 2), UBound(a, 1) is 3 and a.GetLength(0) is
    ''' 4. A loop For i = 0 To UBound(a, 1) visits four rows.
    ''' </summary>
    Private mUmBlast(,) As Double
    Private mUnBlast(,) As Double
    Private mAmMass(,) As Double
    Private mAnMass(,) As Double
    Private mMemberForcesMass(,) As Double
    Private mMemberForcesUnitBlast(,) As Double
    Private mMemberForcesBlast(,) As Double
    Private mDeflectionsMass(,) As Double
    Private mDeflectionsUnitBlast(,) As Double
    Private mRZ(,) As Double

    Private mReactions(,) As Double
    Private mSprings(,) As Double
    ''' <summary>
    ''' mE_Young and mEyoung are two different Double fields, because the underscore makes the names
    ''' distinct. Setting one leaves the other at its previous value.
    ''' </summary>
    Private mE_Young As Double
    Private mNodeCoords(,) As Double

    'Code Checking
    Private mCodeCheck As Object
    ''' <summary>
    ''' Two separate references of the same type. Rerunning or replacing one leaves the other's
    ''' object and results untouched, unless both fields are assigned the same instance.
    ''' </summary>
    Private mCCRunAISC As cAisc2005RunBLAST
    ''' <summary>
    ''' A cAisc2005RunBLAST field that is never assigned stays Nothing, so any member access on it
    ''' throws NullReferenceException.
    ''' </summary>
    Private mCCRunAISCBeamCheck As cAisc2005RunBLAST
    Private mTensionFlangeRestrained As Boolean

    ''' <summary>
    ''' mCodeToUse and mLastCodeCheck are independent Strings. Comparing them with = is
    ''' case-sensitive under the default Option Compare Binary.
    ''' </summary>
    Private mCodeToUse As String
    Private mLastCodeCheck As String

    ''' <summary>
    ''' The design force and length fields are Doubles starting at 0. Each keeps its value until it
    ''' is reassigned.
    ''' </summary>
    Private mMuy As Double
    Private mPu As Double
    Private mMux As Double
    Private mVu As Double
    Private mLcolX As Double
    Private mLb As Double
    Private mLcolY As Double
    Private mCmx As Double
    Private mCb As Double
    Private mCmy As Double

    Private mBeamCheckCode As String
    ''' <summary>
    ''' mBeamCheckResults is a two-dimensional Double array and is Nothing until ReDim or
    ''' assignment.
    ''' </summary>
    Private mBeamCheckResults(,) As Double

    'Ductility Check
    Private mcDuctilityCheck As cDuctilityCheckFABIG

    'Loading mode constants
    Private Const PP_UDL As Short = 0
    ''' <summary>
    ''' The loading constants run from 0 to 10 with no gaps, eleven values, all Short to match
    ''' mLoading. Because mLoading defaults to 0, it equals PP_UDL before any assignment.
    ''' </summary>
    Private Const PP_CENTRE As Short = 1
    Private Const PP_THIRD As Short = 2
    Private Const PF_UDL As Short = 3
    Private Const PF_CENTRE As Short = 4
    Private Const PF_THIRD As Short = 5
    Private Const FF_UDL As Short = 6
    Private Const FF_CENTRE As Short = 7
    Private Const FF_THIRD As Short = 8
    Private Const CA_END As Short = 9
    Private Const CA_UDL As Short = 10

    'Dynamic Response array constants
    Private Const RA_T As Short = 1
    ''' <summary>
    ''' No RA_ constant has the value 0 or 8: RA_FS is 7 and RA_RN1 is 9. Indexes taken from these
    ''' constants therefore never reach 0 or 8.
    ''' </summary>
    Private Const RA_FT As Short = 2
    Private Const RA_XA As Short = 3
    Private Const RA_XV As Short = 4
    Private Const RA_XD As Short = 5
    Private Const RA_XP As Short = 6
    Private Const RA_FS As Short = 7
    Private Const RA_RN1 As Short = 9
    Private Const RA_RN2 As Short = 10

    'Response types
    Private Const RES_ELASTIC As Short = 1
    ''' <summary>
    ''' The RES_ constants are Short, like mResponseType, so comparing the two involves no
    ''' conversion.
    ''' </summary>
    Private Const RES_ELASTOPLASTIC As Short = 2
    Private Const RES_PLASTIC As Short = 3
    Private Const RES_BOTHPLASTIC As Short = 4

    'String constants
    Private Const CBO_ST_DISP As String = "Displace."
    ''' <summary>
    ''' A match against the CBO_ST_ constants is exact, punctuation included. For example,
    ''' "Displace" without the period does not equal CBO_ST_DISP.
    ''' </summary>
    Private Const CBO_ST_VEL As String = "Velocity"
    Private Const CBO_ST_ACCEL As String = "Accel."
    Private Const CBO_ST_SPRINGF As String = "Spring Force"
    Private Const CBO_ST_REACT As String = "Reactions"
    ''' <summary>
    ''' These are plain String constants rather than an enumeration. A literal typed elsewhere with
    ''' a different spelling still compiles and simply matches none of them.
    ''' </summary>
    Private Const BL_UP As String = "Up"
    Private Const BL_DOWN As String = "Down"
    Private Const BL_HORIZ As String = "Horiz"
    ''' <summary>
    ''' The same rule applies to the mass arrangement text: compare against these constants rather
    ''' than repeating the words.
    ''' </summary>
    Private Const MASS_UDL As String = "UDL"
    Private Const MASS_CENTRAL As String = "Central point"
    Private Const MASS_THIRD As String = "Third points"
    ''' <summary>
    ''' A Private Const is substituted into each place it is used when the code is built. Changing
    ''' one of these texts changes every comparison that uses it, but not literals typed out
    ''' separately.
    ''' </summary>
    Private Const MASS_END As String = "Cant. end"

    'User SDOF properties
    Private mUserSDOFMass As Double
    ''' <summary>
    ''' mUserDampingPercent is separate from mDampingRatio. Any conversion between the two is done
    ''' by whatever code assigns them.
    ''' </summary>
    Private mUserKe As Double
    Private mUserDampingPercent As Double
    Private mUserElasticLoadLimitC As Double
    Private mUserElasticLoadLimitT As Double
    Private mUserTimestep As Double

    ''' <summary>
    ''' mchrMu and mchrDelta are Nothing until assigned. Concatenating with &amp; treats Nothing as
    ''' contributing no characters, so Nothing &amp; "x" gives "x" without an exception.
    ''' </summary>
    Private mchrMu As String
    Private mchrDelta As String

    ''' <summary>
    ''' Declared As Object, so every call on it is resolved at run time, which depends on Option
    ''' Strict Off at the top of this file. A misspelt member or a wrong argument count shows up
    ''' only as a run-time exception when that line executes.
    ''' </summary>
    Private mobjWord As Object
    Private mobjDoc As Object

    ''' <summary>
    ''' These numbers stand in for Word's own enumeration values, which cannot be used by name
    ''' because the Word objects are held as plain Object. Each one must stay equal to the Word
    ''' value it is named after, or the late-bound call receives a different option with no
    ''' compile-time warning.
    ''' </summary>
    Private Const wdPasteMetafilePicture As Integer = 3
    ''' <summary>
    ''' wdGoToPage and wdGoToAbsolute share the value 1. Because both are plain numbers, passing one
    ''' where the other belongs goes undetected.
    ''' </summary>
    Private Const wdGoToPage As Short = 1
    Private Const wdGoToLine As Short = 3
    Private Const wdGoToAbsolute As Short = 1
    Private Const wdGoToRelative As Short = 2
    Private Const wdDoNotSaveChanges As Short = 0
    Private Const wdLine As Short = 5
    Private Const wdParagraph As Short = 4
    Private Const wdExtend As Short = 1
    Private Const wdPageBreak As Short = 7

    'Printing variables
    Private mFooter2 As String
    Private mFooter1 As String
    Private mFooter3 As String
    ''' <summary>
    ''' Each print flag starts as False. They are independent Booleans, so nothing in these
    ''' declarations stops more than one of them being True at the same time.
    ''' </summary>
    Private mPrintBeamCheckResults As Boolean
    Private mPrintSDOFResultTable As Boolean
    Private mPrintSDOFoutput As Boolean
    Private mPrintUserSDOFoutput As Boolean
    Private mIsPrintPreview As Boolean
    ''' <summary>
    ''' Short page counters hold at most 32767. Incrementing past that raises an OverflowException
    ''' under the default integer overflow checking.
    ''' </summary>
    Private mPageNumber As Short
    Private mPageCount As Short

    'SDOF coordinate system
    Private mOffsetX_0 As Single
    ''' <summary>
    ''' The _0 and _1 offset and scale sets are Single and start at 0. A scale of 0 maps every value
    ''' to 0, and dividing a Single by 0 gives Infinity rather than throwing.
    ''' </summary>
    Private mOffsetY_0 As Single
    Private mScaleX_0 As Single
    Private mScaleY_0 As Single

    Private mOffsetX_1 As Single
    Private mOffsetY_1 As Single
    Private mScaleX_1 As Single
    Private mScaleY_1 As Single

    Private mCalcDetails As String

    ''' <summary>
    ''' Win32 ShowWindow command value 5, which activates a window and shows it at its current size
    ''' and position.
    ''' </summary>
    Private Const SW_SHOW As Short = 5

    ''' <summary>
    ''' IsInitializing has no m prefix and starts as False. It stays False unless code sets it.
    ''' </summary>
    Private IsInitializing As Boolean

    ''' <summary>
    ''' Win32 list box message, value &amp;H192 (402), that sets tab stop positions. It is sent to a
    ''' list box through its window handle, and it has an effect only if the list box was created
    ''' with the LBS_USETABSTOPS style.
    ''' </summary>
    Public Const LB_SETTABSTOPS As Int32 = &H192

    'License code variables
    Private mClient As SecureOnCloudClient.SOCClient
    ''' <summary>
    ''' SOCClient comes from the SecureOnCloudClient namespace imported at the top of the file. The
    ''' client field declared above spells the type out in full, even though the Imports line would
    ''' allow the short name.
    ''' </summary>
    Private mLicenceDataFileName As String

End Class
