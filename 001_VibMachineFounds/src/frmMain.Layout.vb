''' <summary>
''' The layout of frmMain: five tabs (masses, dynamic loads, block foundation on soil, piles,
''' results), the menus, the three grids and the error and warning lists under the tabs.
''' </summary>
Partial Friend Class frmMain

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        ToolTip1 = New ToolTip(components)
        Me.SuspendLayout()

        ' Menus
        MainMenu1 = New MenuStrip
        mnuFileOpen = New ToolStripMenuItem("&Open...") : mnuFileSave = New ToolStripMenuItem("&Save...")
        _mnufile_3 = New ToolStripSeparator : mnuExit = New ToolStripMenuItem("E&xit")
        ToolStripMenuItem1 = New ToolStripSeparator : mnuRecentFiles = New ToolStripMenuItem("Recent files")
        mnuFileM = New ToolStripMenuItem("&File", Nothing, New ToolStripItem() {mnuFileOpen, mnuFileSave, _mnufile_3, mnuExit, ToolStripMenuItem1, mnuRecentFiles})
        _mnuEdit_1 = New ToolStripMenuItem("&Copy") : _mnuEdit_2 = New ToolStripMenuItem("&Paste") : _mnuEdit_3 = New ToolStripMenuItem("Select &all")
        mnuEditM = New ToolStripMenuItem("&Edit", Nothing, New ToolStripItem() {_mnuEdit_1, _mnuEdit_2, _mnuEdit_3})
        mnuViewDefinitions = New ToolStripMenuItem("&Definitions")
        Dim mnuViewM As New ToolStripMenuItem("&View", Nothing, New ToolStripItem() {mnuViewDefinitions})
        mnuMassPrint = New ToolStripMenuItem("&Print") : mnuMassPrintPreview = New ToolStripMenuItem("Print pre&view")
        mnuPrintMassM = New ToolStripMenuItem("&Mass and inertia", Nothing, New ToolStripItem() {mnuMassPrint, mnuMassPrintPreview})
        mnuPileGroupPropertiesPrint = New ToolStripMenuItem("&Print") : mnuPileGroupPropertiesPrintPreview = New ToolStripMenuItem("Print pre&view")
        mnuPrintPilesM = New ToolStripMenuItem("Pile &group properties", Nothing, New ToolStripItem() {mnuPileGroupPropertiesPrint, mnuPileGroupPropertiesPrintPreview})
        mnuSlabPrint = New ToolStripMenuItem("&Print") : mnuSlabPrintPreview = New ToolStripMenuItem("Print pre&view") : mnuSlabWord = New ToolStripMenuItem("&Word")
        mnuPrintCP2012M = New ToolStripMenuItem("&Block foundation on soil (CP 2012)", Nothing, New ToolStripItem() {mnuSlabPrint, mnuSlabPrintPreview, mnuSlabWord})
        mnuPileAnalysisPrint = New ToolStripMenuItem("&Print") : mnuPileAnalysisPrintPreview = New ToolStripMenuItem("Print pre&view") : mnuPileAnalysisWord = New ToolStripMenuItem("&Word")
        mnuPrintPileFoundM = New ToolStripMenuItem("Pile &foundation", Nothing, New ToolStripItem() {mnuPileAnalysisPrint, mnuPileAnalysisPrintPreview, mnuPileAnalysisWord})
        mPrintOutputM = New ToolStripMenuItem("&Print", Nothing, New ToolStripItem() {mnuPrintMassM, mnuPrintPilesM, mnuPrintCP2012M, mnuPrintPileFoundM})
        _mnuPlot_0 = New ToolStripMenuItem("Foundation and equipment with &slab") : _mnuPlot_1 = New ToolStripMenuItem("Foundation and equipment with &piles")
        mnuPlotM = New ToolStripMenuItem("P&lot", Nothing, New ToolStripItem() {_mnuPlot_0, _mnuPlot_1})
        mnuHelp = New ToolStripMenuItem("&Help") : _mnuHelp_2 = New ToolStripSeparator : mnuHelpAbout = New ToolStripMenuItem("&About")
        mnuHelpM = New ToolStripMenuItem("&Help", Nothing, New ToolStripItem() {mnuHelp, _mnuHelp_2, mnuHelpAbout})
        MainMenu1.Items.AddRange(New ToolStripItem() {mnuFileM, mnuEditM, mnuViewM, mPrintOutputM, mnuPlotM, mnuHelpM})
        dgvContextCopy = New ToolStripMenuItem("Copy") : dgvContextPaste = New ToolStripMenuItem("Paste")
        dgvContextMenuStrip = New ContextMenuStrip(components)
        dgvContextMenuStrip.Items.AddRange(New ToolStripItem() {dgvContextCopy, dgvContextPaste})

        tabMain = New TabControl With {.Location = New Point(4, 28), .Size = New Size(792, 470)}
        _tabMain_TabPage0 = New TabPage("Foundation and equipment data")
        _tabMain_TabPage1 = New TabPage("Dynamic loads")
        _tabMain_TabPage2 = New TabPage("Block on soil (CP 2012)")
        _tabMain_TabPage3 = New TabPage("Pile foundation")
        _tabMain_TabPage4 = New TabPage("Results")
        tabMain.TabPages.AddRange(New TabPage() {_tabMain_TabPage0, _tabMain_TabPage1, _tabMain_TabPage2, _tabMain_TabPage3, _tabMain_TabPage4})

        ' Tab 0: masses
        Dim p As Control = _tabMain_TabPage0
        Label4 = Lbl(p, "Gravitational acceleration", 8, 10, 150)
        txtGravity = Txt(p, 160, 7, 60)
        cmdUnitsHelp_0 = Btn(p, "Units help", 230, 6, 80)
        lblConstUnits = Lbl(p, "Use one consistent set of units on every tab (see Units help).", 320, 10, 440)
        Label22 = Lbl(p, "Mass objects. Cl.: F foundation, E equipment. L/M: L = Lx Ly Lz are the block's dimensions," & vbCrLf & _
                         "M = Lx Ly Lz are its mass moments of inertia Ixx Iyy Izz. X Y Z: its centre of gravity.", 8, 34, 760, 30)
        gridMass = Grid(p, 8, 66, 768, 190, "Description", "Cl.", "Mass", "L/M", "Lx", "Ly", "Lz", "X", "Y", "Z")
        gridMass.Columns(0).Width = 160
        cmdMass_0 = Btn(p, "Add row", 8, 262, 80)
        cmdMass_3 = Btn(p, "Insert row", 92, 262, 80)
        cmdMass_1 = Btn(p, "Delete row", 176, 262, 80)
        cmdMassGenProps = Btn(p, "Mass properties", 260, 262, 110)
        Frame3 = New GroupBox With {.Text = "Mass properties", .Location = New Point(8, 292), .Size = New Size(768, 146)}
        p.Controls.Add(Frame3)
        Label11 = Lbl(Frame3, "Foundation and equipment together (the printout adds foundation and equipment alone):", 8, 16, 700)
        lblBase = Lbl(Frame3, "", 8, 34, 750, 86)
        Label12 = Lbl(Frame3, "Inertias are about axes through the centre of gravity parallel to X, Y, Z.", 8, 122, 460)
        _Label20_1 = Lbl(Frame3, "", 470, 122, 290)

        ' Tab 1: dynamic loads and data points
        p = _tabMain_TabPage1
        fraDynamic = New Panel With {.Location = New Point(4, 4), .Size = New Size(776, 120)}
        p.Controls.Add(fraDynamic)
        _Label20_0 = Lbl(fraDynamic, "Harmonic loads at the combined centre of gravity:", 4, 4, 400)
        Dim heads() As String = {"Fx", "Fy", "Fz", "Mx", "My", "Mz"}
        Dim hl() As Label = {Nothing, Nothing, Nothing, Nothing, Nothing, Nothing}
        For i As Integer = 0 To 5
            hl(i) = Lbl(fraDynamic, heads(i), 130 + 74 * i, 22, 70)
        Next
        _lblDynHeader_0 = hl(0) : _lblDynHeader_1 = hl(1) : _lblDynHeader_2 = hl(2) : _lblDynHeader_3 = hl(3) : _lblDynHeader_4 = hl(4) : _lblDynHeader_5 = hl(5)
        _lblDynHeader_6 = Lbl(fraDynamic, "Amplitude", 4, 42, 120)
        _lblDynHeader_7 = Lbl(fraDynamic, "Phase (degrees)", 4, 66, 120)
        _lblDynHeader_8 = Lbl(fraDynamic, "Frequency (Hz)", 4, 90, 120)
        Dim tl() As TextBox = New TextBox(17) {}
        For i As Integer = 0 To 17
            tl(i) = Txt(fraDynamic, 130 + 74 * (i Mod 6), 40 + 24 * (i \ 6), 70)
        Next
        txtForcingLoads_0 = tl(0) : txtForcingLoads_1 = tl(1) : txtForcingLoads_2 = tl(2) : txtForcingLoads_3 = tl(3) : txtForcingLoads_4 = tl(4) : txtForcingLoads_5 = tl(5)
        txtForcingLoads_6 = tl(6) : txtForcingLoads_7 = tl(7) : txtForcingLoads_8 = tl(8) : txtForcingLoads_9 = tl(9) : txtForcingLoads_10 = tl(10) : txtForcingLoads_11 = tl(11)
        txtforcingFreq_0 = tl(12) : txtforcingFreq_1 = tl(13) : txtforcingFreq_2 = tl(14) : txtforcingFreq_3 = tl(15) : txtforcingFreq_4 = tl(16) : txtforcingFreq_5 = tl(17)
        _lblDynamic_0 = Lbl(fraDynamic, "Forces: force units", 580, 22, 190)
        _lblDynamic_1 = Lbl(fraDynamic, "Moments: force x length", 580, 42, 190)
        _lblDynamic_2 = Lbl(fraDynamic, "Amplitudes are peak values.", 580, 62, 190)
        _lblDynamic_3 = Lbl(fraDynamic, "Loads of one frequency act", 580, 82, 190)
        _lblDynamic_4 = Lbl(fraDynamic, "together; frequencies add.", 580, 100, 190)
        cmdUnitsHelp_1 = Btn(p, "Units help", 690, 128, 80)
        _lblDynHeader_9 = Lbl(p, "Data points: where the vibration amplitudes are reported.", 8, 132, 420)
        _lblDynHeader_10 = Lbl(p, "Point", 8, 150, 60)
        _lblDynHeader_11 = Lbl(p, "X, Y, Z in the global axes", 70, 150, 300)
        gridDataPoints = Grid(p, 8, 168, 420, 240, "Point", "X", "Y", "Z")
        cmdDataPoint_0 = Btn(p, "Add row", 8, 412, 80)
        cmdDataPoint_3 = Btn(p, "Insert row", 92, 412, 80)
        cmdDataPoint_1 = Btn(p, "Delete row", 176, 412, 80)
        _Label21_1 = Lbl(p, "Axes: X and Y horizontal, Z vertical upwards.", 440, 168, 330)
        _lblDynHeader_12 = Lbl(p, "", 440, 190, 330)
        Image1 = Pic(p, 440, 210, 200, 200)

        ' Tab 2: block foundation on soil
        p = _tabMain_TabPage2
        optSlabDims_0 = Opt(p, "Base by dimensions", 8, 6, 160)
        optSlabDims_1 = Opt(p, "Base by corner coordinates", 8, 26, 200)
        fraSlabDimensions = New GroupBox With {.Text = "Base dimensions", .Location = New Point(8, 48), .Size = New Size(250, 130)}
        p.Controls.Add(fraSlabDimensions)
        lblslab_0 = Lbl(fraSlabDimensions, "Lx", 8, 20, 70) : txtSlabL_0 = Txt(fraSlabDimensions, 80, 18, 60)
        lblslab_1 = Lbl(fraSlabDimensions, "Ly", 8, 44, 70) : txtSlabL_1 = Txt(fraSlabDimensions, 80, 42, 60)
        lblslab_2 = Lbl(fraSlabDimensions, "X centre", 8, 68, 70) : txtSlabL_2 = Txt(fraSlabDimensions, 80, 66, 60)
        lblslab_3 = Lbl(fraSlabDimensions, "Y centre", 8, 92, 70) : txtSlabL_3 = Txt(fraSlabDimensions, 80, 90, 60)
        imgSlabLxLy = Pic(fraSlabDimensions, 150, 18, 90, 90)
        fraSlabCoords = New GroupBox With {.Text = "Base corners (in order round the base)", .Location = New Point(8, 182), .Size = New Size(250, 156)}
        p.Controls.Add(fraSlabCoords)
        _lblSlabCoord_0 = Lbl(fraSlabCoords, "X", 80, 18, 60) : _lblSlabCoord_1 = Lbl(fraSlabCoords, "Y", 150, 18, 60)
        Dim cl() As Label = New Label(3) {}
        Dim ct() As TextBox = New TextBox(7) {}
        For i As Integer = 0 To 3
            cl(i) = Lbl(fraSlabCoords, "Corner " & (i + 1), 8, 38 + 24 * i, 70)
            ct(2 * i) = Txt(fraSlabCoords, 80, 36 + 24 * i, 60)
            ct(2 * i + 1) = Txt(fraSlabCoords, 150, 36 + 24 * i, 60)
        Next
        _lblSlabCoord_2 = cl(0) : _lblSlabCoord_3 = cl(1) : _lblSlabCoord_4 = cl(2) : _lblSlabCoord_5 = cl(3)
        _lblSlabCoord_6 = Lbl(fraSlabCoords, "X, Y in the global axes", 8, 134, 230)
        txtSlabCoord_0 = ct(0) : txtSlabCoord_1 = ct(1) : txtSlabCoord_2 = ct(2) : txtSlabCoord_3 = ct(3)
        txtSlabCoord_4 = ct(4) : txtSlabCoord_5 = ct(5) : txtSlabCoord_6 = ct(6) : txtSlabCoord_7 = ct(7)
        Label5 = Lbl(p, "Barkan soil constants (force/length³)", 270, 6, 260)
        lblslab_4 = Lbl(p, "Cu  (vertical)", 270, 28, 170) : txtSoilPropSlab_0 = Txt(p, 440, 26, 80)
        lblslab_5 = Lbl(p, "Cτ  (horizontal)", 270, 52, 170) : txtSoilPropSlab_1 = Txt(p, 440, 50, 80)
        lblslab_6 = Lbl(p, "Cφ  (rocking)", 270, 76, 170) : txtSoilPropSlab_2 = Txt(p, 440, 74, 80)
        lblslab_7 = Lbl(p, "Cψ  (torsion)", 270, 100, 170) : txtSoilPropSlab_3 = Txt(p, 440, 98, 80)
        Label24 = Lbl(p, "Damping (fraction of critical)", 270, 124, 170) : txtSoilPropSlab_4 = Txt(p, 440, 122, 80)
        cmdUnitsHelp_2 = Btn(p, "Units help", 530, 24, 80)
        Label6 = Lbl(p, "Base springs:", 270, 152, 170)
        lblBarkanprops_0 = Lbl(p, "", 270, 172, 250) : lblBarkanprops_1 = Lbl(p, "", 270, 190, 250)
        lblBarkanprops_2 = Lbl(p, "", 270, 208, 250) : lblBarkanprops_3 = Lbl(p, "", 270, 226, 250)
        Label7 = Lbl(p, "Kz = Cu A, Kx = Ky = Cτ A, Kφ = Cφ I, Kψ = Cψ (Ixx + Iyy)", 270, 248, 340)
        _Label20_2 = Lbl(p, "The springs act at the base: the underside of the lowest foundation block.", 270, 268, 340, 30)
        cmdRunCP2012 = Btn(p, "Run analysis", 270, 304, 110)
        cmdSlabPlot = Btn(p, "Plot base", 8, 344, 90)
        cmdSlabModelPlot = Btn(p, "Model plot", 102, 344, 90)
        picSlabPlot = Pic(p, 620, 6, 160, 160)
        Image2 = Pic(p, 620, 172, 160, 120)

        ' Tab 3: piles
        p = _tabMain_TabPage3
        Frame2 = New GroupBox With {.Text = "Generate a rectangular pile group", .Location = New Point(8, 4), .Size = New Size(250, 200)}
        p.Controls.Add(Frame2)
        _lblPiles_0 = Lbl(Frame2, "X of first pile", 8, 20, 130) : txtPiles_0 = Txt(Frame2, 150, 18, 80)
        _lblPiles_1 = Lbl(Frame2, "Y of first pile", 8, 44, 130) : txtPiles_1 = Txt(Frame2, 150, 42, 80)
        _lblPiles_2 = Lbl(Frame2, "Number along X", 8, 68, 130) : txtPiles_2 = Txt(Frame2, 150, 66, 80)
        _lblPiles_3 = Lbl(Frame2, "Number along Y", 8, 92, 130) : txtPiles_3 = Txt(Frame2, 150, 90, 80)
        _lblPiles_4 = Lbl(Frame2, "Spacing", 8, 116, 130) : txtPiles_4 = Txt(Frame2, 150, 114, 80)
        cmdGeneratePiles = Btn(Frame2, "Generate", 8, 140, 80)
        lblPileGenError = Lbl(Frame2, "", 8, 164, 236, 32)
        lblPileGenError.ForeColor = Color.Red
        Frame1 = New Panel With {.Location = New Point(8, 208), .Size = New Size(250, 50)}
        p.Controls.Add(Frame1)
        optPileShape_0 = Opt(Frame1, "Square", 4, 2, 80)
        optPileShape_1 = Opt(Frame1, "Circular", 90, 2, 80)
        _lblPiles_5 = Lbl(Frame1, "Breadth / diameter", 4, 26, 140) : txtPileData_0 = Txt(Frame1, 150, 24, 80)
        _lblPiles_6 = Lbl(p, "Piles: number, X, Y", 8, 258, 200)
        gridPiles = Grid(p, 8, 276, 250, 134, "Pile", "X", "Y")
        cmdPiles_0 = Btn(p, "Add row", 8, 414, 80)
        cmdPiles_1 = Btn(p, "Delete row", 92, 414, 80)
        _lblPiles_7 = Lbl(p, "Stiffness of one pile", 270, 6, 200)
        _lblPiles_9 = Lbl(p, "kx  horizontal X (force/length)", 270, 28, 200) : txtPileSoilProps_0 = Txt(p, 470, 26, 80)
        _lblPiles_10 = Lbl(p, "ky  horizontal Y (force/length)", 270, 52, 200) : txtPileSoilProps_1 = Txt(p, 470, 50, 80)
        _lblPiles_11 = Lbl(p, "kz  vertical (force/length)", 270, 76, 200) : txtPileSoilProps_2 = Txt(p, 470, 74, 80)
        _lblPiles_12 = Lbl(p, "kr  head rotation (moment/radian)", 270, 100, 200) : txtPileSoilProps_3 = Txt(p, 470, 98, 80)
        _lblPiles_13 = Lbl(p, "Damping (fraction of critical)", 270, 124, 200) : txtPileSoilProps_4 = Txt(p, 470, 122, 80)
        cmdUnitsHelp_3 = Btn(p, "Units help", 560, 24, 80)
        _lblPiles_8 = Lbl(p, "The pile heads are at the base: the underside of the lowest foundation block.", 270, 150, 360, 30)
        _lblPiles_14 = Lbl(p, "Group rocking = kz x (sum of y² or x²) + n kr; torsion = kx sum y² + ky sum x².", 270, 182, 360, 30)
        _lblPiles_15 = Lbl(p, "", 270, 214, 10) : _lblPiles_16 = Lbl(p, "", 270, 214, 10) : _lblPiles_17 = Lbl(p, "", 270, 214, 10)
        _Label20_3 = Lbl(p, "", 270, 214, 10)
        cmdPilesGetProperties = Btn(p, "Group properties", 270, 236, 120)
        cmdRunPiles = Btn(p, "Run analysis", 394, 236, 110)
        cmdPilesPlot = Btn(p, "Plot piles", 270, 266, 90)
        cmdPilesModelPlot = Btn(p, "Model plot", 364, 266, 90)
        picPlotPiles = Pic(p, 600, 230, 180, 180)

        ' Tab 4: results
        p = _tabMain_TabPage4
        Label1 = Lbl(p, "Results and calculation details", 8, 8, 300)
        cmdPrintResultsDisplay_0 = Btn(p, "Print", 500, 4, 80)
        cmdPrintResultsDisplay_2 = Btn(p, "Print preview", 590, 4, 100)
        txtResults = New RichTextBox With {.Location = New Point(8, 32), .Size = New Size(768, 404), .Font = New Font("Courier New", 9), .WordWrap = False}
        p.Controls.Add(txtResults)

        ' Errors and warnings under the tabs
        lbl_lstErrors = Lbl(Me, "Errors", 8, 500, 200)
        lstErrors = New ListBox With {.Location = New Point(8, 516), .Size = New Size(388, 70), .ForeColor = Color.Red}
        Lbl_LstWarnings = Lbl(Me, "Warnings", 404, 500, 200)
        lstWarnings = New ListBox With {.Location = New Point(404, 516), .Size = New Size(388, 70)}
        Me.Controls.Add(lstErrors) : Me.Controls.Add(lstWarnings)

        PrintDialog1 = New PrintDialog With {.UseEXDialog = True}
        PrintPreviewDialog1 = New PrintPreviewDialog
        dlgOpen = New OpenFileDialog With {.Filter = "Foundation files (*.vmf)|*.vmf|All files (*.*)|*.*"}
        dlgSave = New SaveFileDialog With {.Filter = dlgOpen.Filter, .DefaultExt = "vmf"}

        Me.Controls.Add(tabMain)
        Me.Controls.Add(MainMenu1)
        ' Each control is named as its field, for the data files.
        For Each pi As System.Reflection.PropertyInfo In Me.GetType().GetProperties(System.Reflection.BindingFlags.Instance Or System.Reflection.BindingFlags.Public Or System.Reflection.BindingFlags.NonPublic Or System.Reflection.BindingFlags.DeclaredOnly)
            If GetType(Control).IsAssignableFrom(pi.PropertyType) AndAlso pi.GetIndexParameters().Length = 0 Then
                Dim c As Control = CType(pi.GetValue(Me, Nothing), Control)
                If c IsNot Nothing AndAlso Not c Is Me Then c.Name = pi.Name
            End If
        Next
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = MainMenu1
        Me.ClientSize = New Size(800, 592)
        Me.FormBorderStyle = FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Text = "Machine foundation vibration"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    ''' <summary>
    ''' Creates a label at (x, y), relative to the parent it is added to, so a label placed in a
    ''' GroupBox or Panel uses that box's coordinates. The height defaults to 16 pixels, and callers
    ''' pass a larger h for two-line text.
    ''' </summary>
    Private Function Lbl(ByVal parent As Control, ByVal text As String, ByVal x As Integer, ByVal y As Integer, ByVal w As Integer, Optional ByVal h As Integer = 16) As Label
        Lbl = New Label With {.Text = text, .Location = New Point(x, y), .Size = New Size(w, h)}
        parent.Controls.Add(Lbl)
    End Function

    ''' <summary>
    ''' Text boxes get a fixed height of 20 pixels, so rows of fields can sit 24 pixels apart as the
    ''' layout loops place them.
    ''' </summary>
    Private Function Txt(ByVal parent As Control, ByVal x As Integer, ByVal y As Integer, ByVal w As Integer) As TextBox
        Txt = New TextBox With {.Location = New Point(x, y), .Size = New Size(w, 20)}
        parent.Controls.Add(Txt)
    End Function

    ''' <summary>
    ''' Buttons get a fixed height of 24 pixels; only the width varies.
    ''' </summary>
    Private Function Btn(ByVal parent As Control, ByVal text As String, ByVal x As Integer, ByVal y As Integer, ByVal w As Integer) As Button
        Btn = New Button With {.Text = text, .Location = New Point(x, y), .Size = New Size(w, 24)}
        parent.Controls.Add(Btn)
    End Function

    Private Function Opt(ByVal parent As Control, ByVal text As String, ByVal x As Integer, ByVal y As Integer, ByVal w As Integer) As RadioButton
        Opt = New RadioButton With {.Text = text, .Location = New Point(x, y), .Size = New Size(w, 20)}
        parent.Controls.Add(Opt)
    End Function

    ''' <summary>
    ''' The white background and single border keep an empty picture box visible before anything is
    ''' drawn in it.
    ''' </summary>
    Private Function Pic(ByVal parent As Control, ByVal x As Integer, ByVal y As Integer, ByVal w As Integer, ByVal h As Integer) As PictureBox
        Pic = New PictureBox With {.Location = New Point(x, y), .Size = New Size(w, h), .BackColor = Color.White, .BorderStyle = BorderStyle.FixedSingle}
        parent.Controls.Add(Pic)
    End Function

    ''' <summary>
    ''' Adds one text column per heading, each 60 pixels wide. AllowUserToAddRows is off, so
    ''' Rows.Count counts only real rows, which the table readers loop over. Sorting is off, so the
    ''' row order stays as entered.
    ''' </summary>
    Private Function Grid(ByVal parent As Control, ByVal x As Integer, ByVal y As Integer, ByVal w As Integer, ByVal h As Integer, ByVal ParamArray heads() As String) As DataGridView
        Grid = New DataGridView With {.Location = New Point(x, y), .Size = New Size(w, h), .AllowUserToAddRows = False, _
                                      .RowHeadersWidth = 24, .ContextMenuStrip = dgvContextMenuStrip}
        For Each head As String In heads
            ' The column name is the heading without spaces, dots and slashes: "Cl." becomes "Cl"
            ' and "L/M" becomes "LM". The heading itself stays as the header text.
            Grid.Columns.Add(head.Replace(" ", "").Replace(".", "").Replace("/", ""), head)
            Grid.Columns(Grid.Columns.Count - 1).Width = 60
            Grid.Columns(Grid.Columns.Count - 1).SortMode = DataGridViewColumnSortMode.NotSortable
        Next
        parent.Controls.Add(Grid)
    End Function
End Class
