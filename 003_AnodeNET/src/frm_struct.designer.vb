Partial Class frm_struct
  Inherits System.Windows.Forms.Form

  Public WithEvents mnuFileOpenanode As System.Windows.Forms.ToolStripMenuItem
  Public WithEvents mnuBar As System.Windows.Forms.ToolStripSeparator
  Public WithEvents mnuFileExit As System.Windows.Forms.ToolStripMenuItem
  Public WithEvents mnuFileM As System.Windows.Forms.ToolStripMenuItem
  Public WithEvents mnu_calc As System.Windows.Forms.ToolStripMenuItem
  Public WithEvents mnu_exit As System.Windows.Forms.ToolStripMenuItem
  Public WithEvents mnuHelp As System.Windows.Forms.ToolStripMenuItem
  Public WithEvents _mnuHelp_2 As System.Windows.Forms.ToolStripSeparator
  Public WithEvents mnuHelpAbout As System.Windows.Forms.ToolStripMenuItem
  Public WithEvents mnuHelpM As System.Windows.Forms.ToolStripMenuItem
  Public WithEvents MainMenu1 As System.Windows.Forms.MenuStrip
  Public WithEvents txt_theta As System.Windows.Forms.TextBox
  Public WithEvents chk_anode As System.Windows.Forms.CheckBox
  Public WithEvents txt_dbl_2 As System.Windows.Forms.TextBox
  Public WithEvents txt_dbl_1 As System.Windows.Forms.TextBox
  Public WithEvents opt_orient_1 As System.Windows.Forms.RadioButton
  Public WithEvents opt_orient_0 As System.Windows.Forms.RadioButton
  Public WithEvents Frame2 As System.Windows.Forms.GroupBox
  Public WithEvents txt_dbl_0 As System.Windows.Forms.TextBox
  Public WithEvents opt_a_1 As System.Windows.Forms.RadioButton
  Public WithEvents opt_a_0 As System.Windows.Forms.RadioButton
  Public WithEvents txt_anode_d As System.Windows.Forms.TextBox
  Public WithEvents Label4 As System.Windows.Forms.Label
  Public WithEvents Label2 As System.Windows.Forms.Label
  Public WithEvents Frame1 As System.Windows.Forms.GroupBox
  Public WithEvents txt_c_2 As System.Windows.Forms.TextBox
  Public WithEvents txt_c_1 As System.Windows.Forms.TextBox
  Public WithEvents txt_c_0 As System.Windows.Forms.TextBox
  Public WithEvents txt_a_in_7 As System.Windows.Forms.TextBox
  Public WithEvents txt_a_in_6 As System.Windows.Forms.TextBox
  Public WithEvents txt_a_in_5 As System.Windows.Forms.TextBox
  Public WithEvents txt_a_in_4 As System.Windows.Forms.TextBox
  Public WithEvents txt_a_in_3 As System.Windows.Forms.TextBox
  Public WithEvents txt_a_in_2 As System.Windows.Forms.TextBox
  Public WithEvents txt_a_in_1 As System.Windows.Forms.TextBox
  Public WithEvents txt_a_in_0 As System.Windows.Forms.TextBox
  Public WithEvents _lbl_general_13 As System.Windows.Forms.Label
  Public WithEvents Label1 As System.Windows.Forms.Label
  Public WithEvents Label6 As System.Windows.Forms.Label
  Public WithEvents _lbl_general_23 As System.Windows.Forms.Label
  Public WithEvents _lbl_general_22 As System.Windows.Forms.Label
  Public WithEvents _lbl_general_21 As System.Windows.Forms.Label
  Public WithEvents mnuFileSaveanode As System.Windows.Forms.ToolStripMenuItem
  Public WithEvents mnuFileOpenFatigueWaves As System.Windows.Forms.ToolStripMenuItem
  Public WithEvents mnuFileSaveFatigueWaves As System.Windows.Forms.ToolStripMenuItem
  Public WithEvents mnuPrint As System.Windows.Forms.ToolStripMenuItem
  Public WithEvents PrintPreviewToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
  Public WithEvents cmd_load_save As System.Windows.Forms.Button
  Public WithEvents cmd_load_restore As System.Windows.Forms.Button
  Public WithEvents cmdViewCalcDetails As System.Windows.Forms.Button

  Public Sub New()
    MyBase.New()
    InitializeComponent()
  End Sub

  ' A caption label and its input box on one row of a group.
  Private Sub AddInput(ByVal parent As Control, ByVal lbl As Label, ByVal caption As String, ByVal txt As TextBox, ByVal y As Integer, ByVal value As String)
    If lbl Is Nothing Then lbl = New Label
    lbl.Text = caption
    lbl.SetBounds(8, y + 3, 250, 18)
    txt.SetBounds(262, y, 90, 20)
    txt.Text = value
    txt.TextAlign = HorizontalAlignment.Right
    parent.Controls.Add(lbl)
    parent.Controls.Add(txt)
  End Sub

  Private Sub InitializeComponent()
    Me.MainMenu1 = New MenuStrip : Me.mnuFileM = New ToolStripMenuItem("&File") : Me.mnuFileOpenanode = New ToolStripMenuItem("&Open anode...")
    Me.mnuFileSaveanode = New ToolStripMenuItem("&Save anode...") : Me.mnuFileOpenFatigueWaves = New ToolStripMenuItem("Open fatigue &waves...")
    Me.mnuFileSaveFatigueWaves = New ToolStripMenuItem("Save fatigue wa&ves...") : Me.mnuPrint = New ToolStripMenuItem("&Print...")
    Me.PrintPreviewToolStripMenuItem = New ToolStripMenuItem("Print pre&view") : Me.mnuBar = New ToolStripSeparator : Me.mnuFileExit = New ToolStripMenuItem("E&xit")
    Me.mnu_calc = New ToolStripMenuItem("&Calculate") : Me.mnu_exit = New ToolStripMenuItem("E&xit")
    Me.mnuHelpM = New ToolStripMenuItem("&Help") : Me.mnuHelp = New ToolStripMenuItem("&Help") : Me._mnuHelp_2 = New ToolStripSeparator : Me.mnuHelpAbout = New ToolStripMenuItem("&About")
    Me.mnuFileM.DropDownItems.AddRange(New ToolStripItem() {mnuFileOpenanode, mnuFileSaveanode, New ToolStripSeparator, mnuFileOpenFatigueWaves, mnuFileSaveFatigueWaves, New ToolStripSeparator, mnuPrint, PrintPreviewToolStripMenuItem, mnuBar, mnuFileExit})
    Me.mnuHelpM.DropDownItems.AddRange(New ToolStripItem() {mnuHelp, _mnuHelp_2, mnuHelpAbout})
    Me.MainMenu1.Items.AddRange(New ToolStripItem() {mnuFileM, mnu_calc, mnu_exit, mnuHelpM})
    Me.PrintDialog1 = New PrintDialog : Me.PrintPreviewDialog1 = New PrintPreviewDialog
    Me.dlgSave = New SaveFileDialog : Me.dlgOpen = New OpenFileDialog

    Me.Frame1 = New GroupBox With {.Text = "Anode"} : Me.Frame1.SetBounds(8, 30, 380, 250)
    Me.opt_a_0 = New RadioButton With {.Text = "Rectangular section", .Checked = True} : Me.opt_a_0.SetBounds(8, 18, 160, 20)
    Me.opt_a_1 = New RadioButton With {.Text = "Round section"} : Me.opt_a_1.SetBounds(180, 18, 160, 20)
    Me.Frame1.Controls.Add(opt_a_0) : Me.Frame1.Controls.Add(opt_a_1)
    Me.txt_a_in_0 = New TextBox : Me.txt_a_in_1 = New TextBox : Me.txt_a_in_2 = New TextBox : Me.txt_a_in_3 = New TextBox
    Me.txt_a_in_4 = New TextBox : Me.txt_a_in_5 = New TextBox : Me.txt_a_in_6 = New TextBox : Me.txt_a_in_7 = New TextBox With {.ReadOnly = True}
    Me.txt_anode_d = New TextBox : Me.Label2 = New Label : Me.Label4 = New Label
    AddInput(Frame1, Nothing, "Length L (mm)", txt_a_in_0, 44, "2500")
    AddInput(Frame1, Nothing, "Width B, across the flow (mm)", txt_a_in_1, 70, "250")
    AddInput(Frame1, Nothing, "Height (mm)", txt_a_in_2, 96, "250")
    AddInput(Frame1, Label2, "Diameter D, round section (mm)", txt_anode_d, 122, "250")
    AddInput(Frame1, Nothing, "Gross mass M (kg)", txt_a_in_3, 148, "400")
    AddInput(Frame1, Label4, "Weight in air (kN)", txt_a_in_7, 174, "")

    Me.Frame2 = New GroupBox With {.Text = "Stand-off cores, welds, doubler plate, member"} : Me.Frame2.SetBounds(396, 30, 380, 370)
    Me.txt_c_0 = New TextBox : Me.txt_c_1 = New TextBox : Me.txt_c_2 = New TextBox
    Me.txt_dbl_0 = New TextBox : Me.txt_dbl_1 = New TextBox : Me.txt_dbl_2 = New TextBox : Me.txt_theta = New TextBox
    AddInput(Frame2, Nothing, "Stand-off h, doubler to anode centre (mm)", txt_a_in_4, 20, "300")
    AddInput(Frame2, Nothing, "Number of cores n", txt_a_in_5, 46, "2")
    AddInput(Frame2, Nothing, "Core outside diameter (mm)", txt_c_0, 72, "114.3")
    AddInput(Frame2, Nothing, "Core wall thickness (mm)", txt_c_1, 98, "8.6")
    AddInput(Frame2, Nothing, "Core yield stress Fy (MPa)", txt_c_2, 124, "355")
    AddInput(Frame2, Nothing, "Fillet weld leg, core and doubler (mm)", txt_a_in_6, 150, "8")
    AddInput(Frame2, Nothing, "Doubler plate thickness (mm)", txt_dbl_0, 176, "20")
    AddInput(Frame2, Nothing, "Doubler length along the member (mm)", txt_dbl_1, 202, "300")
    AddInput(Frame2, Nothing, "Doubler width (mm)", txt_dbl_2, 228, "250")
    Me.opt_orient_0 = New RadioButton With {.Text = "Member horizontal", .Checked = True} : Me.opt_orient_0.SetBounds(8, 258, 250, 20)
    Me.opt_orient_1 = New RadioButton With {.Text = "Member inclined, angle to horizontal (deg)"} : Me.opt_orient_1.SetBounds(8, 284, 250, 20)
    Me.txt_theta.SetBounds(262, 284, 90, 20) : Me.txt_theta.Text = "0" : Me.txt_theta.TextAlign = HorizontalAlignment.Right
    Me.chk_anode = New CheckBox With {.Text = "Include the anode's weight (1 g) in the loads", .Checked = True} : Me.chk_anode.SetBounds(8, 312, 340, 20)
    Me.Frame2.Controls.AddRange(New Control() {opt_orient_0, opt_orient_1, txt_theta, chk_anode})

    Me.Label1 = New Label With {.Text = "Results (utilisation = stress / allowable)", .Font = New Font(Me.Font, FontStyle.Bold)} : Me.Label1.SetBounds(8, 288, 380, 18)
    Me._lbl_general_21 = New Label : Me._lbl_general_21.SetBounds(8, 308, 380, 18)
    Me._lbl_general_22 = New Label : Me._lbl_general_22.SetBounds(8, 328, 380, 18)
    Me._lbl_general_23 = New Label : Me._lbl_general_23.SetBounds(8, 348, 380, 18)
    Me._lbl_general_13 = New Label With {.ForeColor = Color.Red} : Me._lbl_general_13.SetBounds(8, 368, 380, 30)
    Me.cmdViewCalcDetails = New Button With {.Text = "View calculation details"} : Me.cmdViewCalcDetails.SetBounds(8, 404, 180, 24)
    Me.Label6 = New Label With {.Text = "Units: mm, kg, MPa; waves in m and s"} : Me.Label6.SetBounds(396, 408, 380, 18)

    Me.tabLoading = New TabControl : Me.tabLoading.SetBounds(8, 436, 770, 260)
    Me.TabPagePile = New TabPage("Pile driving") : Me.TabPageStorm = New TabPage("Storm") : Me.TabPageFatigue = New TabPage("Wave fatigue")
    Me.tabLoading.TabPages.AddRange(New TabPage() {TabPagePile, TabPageStorm, TabPageFatigue})
    Me.GroupBox1 = New GroupBox With {.Text = "Installation: accelerations while the pile is driven"} : Me.GroupBox1.SetBounds(8, 8, 380, 200)
    Me.txt_pile = New TextBox : Me.txt_accel_0 = New TextBox : Me.txt_accel_1 = New TextBox : Me.txt_accel_4 = New TextBox : Me.txt_DAFmin = New TextBox
    Me.lbl_general_12_load = New Label : Me.lbl_general_22_load = New Label : Me.lbl_general_23_load = New Label
    Me.lbl_general_24_load = New Label : Me.lbl_general_25_load = New Label : Me.lbl_general_26_load = New Label
    AddInput(GroupBox1, lbl_general_12_load, "Pile / member reference", txt_pile, 20, "")
    AddInput(GroupBox1, lbl_general_22_load, "Acceleration along the member (g)", txt_accel_0, 46, "10")
    AddInput(GroupBox1, lbl_general_23_load, "Acceleration along the core axis (g)", txt_accel_1, 72, "2")
    AddInput(GroupBox1, lbl_general_24_load, "Acceleration across the member (g)", txt_accel_4, 98, "2")
    AddInput(GroupBox1, lbl_general_25_load, "Minimum dynamic amplification factor", txt_DAFmin, 124, "1.5")
    Me.lbl_general_26_load.Text = "Force = M g a DAF in each direction" : Me.lbl_general_26_load.SetBounds(8, 154, 360, 18) : Me.GroupBox1.Controls.Add(lbl_general_26_load)
    Me.TabPagePile.Controls.Add(GroupBox1)

    Me.Frame3 = New GroupBox With {.Text = "Storm wave and current (Morison)"} : Me.Frame3.SetBounds(8, 4, 380, 226)
    Me.txt_hydro_0 = New TextBox : Me.txt_hydro_1 = New TextBox : Me.txt_hydro_2 = New TextBox : Me.txt_hydro_3 = New TextBox
    Me.txt_hydro_4 = New TextBox : Me.txt_hydro_5 = New TextBox : Me.txt_hydro_6 = New TextBox : Me.txt_hydro_7 = New TextBox
    Me.lbl_general_1_load = New Label : Me.lbl_general_2_load = New Label : Me.lbl_general_3_load = New Label : Me.lbl_general_8_load = New Label
    Me.lbl_general_9_load = New Label : Me.lbl_general_10_load = New Label : Me.Label1_load = New Label : Me.Label2_0_load = New Label
    AddInput(Frame3, lbl_general_1_load, "Wave height H (m)", txt_hydro_0, 16, "12")
    AddInput(Frame3, lbl_general_2_load, "Wave period T (s)", txt_hydro_1, 41, "13")
    AddInput(Frame3, lbl_general_3_load, "Water depth d (m)", txt_hydro_2, 66, "100")
    AddInput(Frame3, lbl_general_8_load, "Anode depth below still water (m)", txt_hydro_3, 91, "10")
    AddInput(Frame3, lbl_general_9_load, "Current velocity (m/s)", txt_hydro_4, 116, "1")
    AddInput(Frame3, lbl_general_10_load, "Drag coefficient Cd", txt_hydro_5, 141, "1.05")
    AddInput(Frame3, Label1_load, "Inertia coefficient Cm", txt_hydro_6, 166, "2")
    AddInput(Frame3, Label2_0_load, "Seawater density (kg/m3)", txt_hydro_7, 191, "1025")
    Me.Frame4_1_load = New GroupBox With {.Text = "Allowable stresses"} : Me.Frame4_1_load.SetBounds(396, 4, 360, 130)
    Me.txt_allow_SF = New TextBox : Me.txt_chord_A = New TextBox : Me.Label4_load = New Label : Me.Label5_load = New Label
    AddInput(Frame4_1_load, Label4_load, "Allowable stress increase factor", txt_allow_SF, 20, "1.33")
    AddInput(Frame4_1_load, Label5_load, "Basic allowable A, fraction of Fy", txt_chord_A, 46, "0.6")
    Me.Label10_load = New Label With {.Text = "Core: A Fy SF; welds and doubler punching: 0.4 Fy SF"} : Me.Label10_load.SetBounds(8, 76, 340, 36)
    Me.Frame4_1_load.Controls.Add(Label10_load)
    Me.TabPageStorm.Controls.AddRange(New Control() {Frame3, Frame4_1_load})

    Me._Frame5_0 = New GroupBox With {.Text = "Fatigue (DNV curve F, seawater with CP)"} : Me._Frame5_0.SetBounds(8, 8, 380, 80)
    Me.txt_hydro_8 = New TextBox : Me.txt_hydro_9 = New TextBox
    AddInput(_Frame5_0, Nothing, "Design life (years)", txt_hydro_8, 20, "25")
    AddInput(_Frame5_0, Nothing, "Stress concentration factor at the weld", txt_hydro_9, 46, "1.5")
    Me.cmd_fat_wave_enter = New Button With {.Text = "Enter waves and calculate"} : Me.cmd_fat_wave_enter.SetBounds(8, 100, 200, 26)
    Me.cmd_load_save = New Button With {.Text = "Save waves..."} : Me.cmd_load_save.SetBounds(8, 134, 200, 26)
    Me.cmd_load_restore = New Button With {.Text = "Open waves..."} : Me.cmd_load_restore.SetBounds(8, 168, 200, 26)
    Me.grid_fatigue = New DataGridView : Me.grid_fatigue.SetBounds(396, 8, 360, 220)
    Me.grid_fatigue.Columns.Add("H", "H (m)") : Me.grid_fatigue.Columns.Add("T", "T (s)") : Me.grid_fatigue.Columns.Add("occ", "Waves / year")
    Me.TabPageFatigue.Controls.AddRange(New Control() {_Frame5_0, cmd_fat_wave_enter, cmd_load_save, cmd_load_restore, grid_fatigue})

    Me.Controls.AddRange(New Control() {Frame1, Frame2, Label1, _lbl_general_21, _lbl_general_22, _lbl_general_23, _lbl_general_13, cmdViewCalcDetails, Label6, tabLoading, MainMenu1})
    Me.MainMenuStrip = MainMenu1
    Me.ClientSize = New Size(786, 704)
    Me.FormBorderStyle = FormBorderStyle.FixedSingle
    Me.Text = "AnodeNET - anode stand-off check"
  End Sub
End Class
