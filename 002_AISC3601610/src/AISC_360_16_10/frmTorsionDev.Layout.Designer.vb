Namespace AISC_360_16_10
Partial Class frmTorsionDev

    Private mTop10Expanded As Boolean
    Private mFlexPointsExpanded As Boolean
    Private mResultsExpanded As Boolean

    Private Function Lbl(ByVal parent As Control, ByVal x As Integer, ByVal y As Integer, ByVal w As Integer, Optional ByVal text As String = "") As Label
        Dim l As New Label
        l.Location = New Point(x, y) : l.Size = New Size(w, 16) : l.Text = text
        parent.Controls.Add(l)
        Return l
    End Function

    Private Function Txt(ByVal parent As Control, ByVal x As Integer, ByVal y As Integer) As TextBox
        Dim t As New TextBox
        t.Location = New Point(x, y) : t.Size = New Size(70, 20)
        parent.Controls.Add(t)
        Return t
    End Function

    Private Function Cmd(ByVal parent As Control, ByVal x As Integer, ByVal y As Integer, ByVal w As Integer, ByVal text As String) As Button
        Dim b As New Button
        b.Location = New Point(x, y) : b.Size = New Size(w, 24) : b.Text = text
        parent.Controls.Add(b)
        Return b
    End Function

    Private Function Opt(ByVal parent As Control, ByVal x As Integer, ByVal y As Integer, ByVal w As Integer, ByVal text As String) As RadioButton
        Dim o As New RadioButton
        o.Location = New Point(x, y) : o.Size = New Size(w, 18) : o.Text = text
        parent.Controls.Add(o)
        Return o
    End Function

    Private Function Col(ByVal header As String) As DataGridViewTextBoxColumn
        Return New DataGridViewTextBoxColumn With {.HeaderText = header, .SortMode = DataGridViewColumnSortMode.Automatic}
    End Function

    Private Function Grid(ByVal parent As Control, ByVal x As Integer, ByVal y As Integer, ByVal w As Integer, ByVal h As Integer, ByVal cols() As DataGridViewTextBoxColumn) As DataGridView
        Dim g As New DataGridView
        g.Location = New Point(x, y) : g.Size = New Size(w, h)
        g.Columns.AddRange(cols)
        parent.Controls.Add(g)
        Return g
    End Function

    ''' <summary>A plain sketch of a load case: the member, its supports and the torque.</summary>
    Private Function CaseImage(ByVal n As Integer) As Bitmap
        Dim b As New Bitmap(150, 100)
        Using g As Graphics = Graphics.FromImage(b)
            g.Clear(Color.White)
            If n = 0 Then
                g.DrawString("Select a case", Me.Font, Brushes.Black, 10, 40)
                Return b
            End If
            g.DrawLine(New Pen(Color.Black, 3), 20, 50, 130, 50)
            Dim left As String = If(n = 1 Or n = 2 Or n = 3 Or n = 4 Or n = 10, "P", "F")
            Dim right As String = If(n = 1 Or n = 7 Or n = 8, "", If(n = 2, "W", If(n = 5 Or n = 6, "F", "P")))
            For Each s As Object() In New Object() {New Object() {left, 20}, New Object() {right, 130}}
                Dim x As Integer = s(1)
                Select Case CStr(s(0))
                    Case "P" : g.FillPolygon(Brushes.Gray, New Point() {New Point(x, 52), New Point(x - 7, 64), New Point(x + 7, 64)})
                    Case "F", "W" : g.FillRectangle(Brushes.Gray, x - 3, 35, 6, 30)
                End Select
            Next
            Select Case n
                Case 3, 5 : g.DrawEllipse(Pens.Red, 65, 40, 20, 20)
                Case 1, 2, 7 : g.DrawEllipse(Pens.Red, 120, 40, 20, 20)
                Case 10 : g.DrawPolygon(Pens.Red, New Point() {New Point(20, 45), New Point(130, 45), New Point(130, 25)})
                Case Else : g.DrawRectangle(Pens.Red, 20, 30, 110, 15)
            End Select
            g.DrawString("Case " & n, Me.Font, Brushes.Black, 5, 78)
        End Using
        Return b
    End Function

    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.SuspendLayout()
        Me.Font = New Font("Microsoft Sans Serif", 8.25!)
        Me.ClientSize = New Size(1000, 680)
        Me.Name = "frmTorsionDev"
        Me.Text = "AISC 360-16 Torsion DG9"
        Me.ToolTip1 = New ToolTip(components)
        Me.dlgOpen = New OpenFileDialog
        Me.dlgSave = New SaveFileDialog With {.Filter = "All files (*.*)|*.*"}
        Me.dlgPrint = New PrintDialog
        Me.dlgPrintPreview = New PrintPreviewDialog
        Me.ContextMenuStrip1 = New ContextMenuStrip(components)
        Me.imgListLoadCases = New ImageList(components) With {.ImageSize = New Size(150, 100), .ColorDepth = ColorDepth.Depth24Bit}
        For n As Integer = 0 To 10
            imgListLoadCases.Images.Add(CaseImage(n))
        Next
        Me.ImageList_IR = New ImageList(components)

        ' ---- menus ----
        Me.MainMenu1 = New MenuStrip
        Me.mnuFileM = New ToolStripMenuItem("&File")
        Me.mnuOpen = New ToolStripMenuItem("&Open")
        Me.mnuSave = New ToolStripMenuItem("&Save")
        Me.ToolStripMenuItem1 = New ToolStripSeparator
        Me.mnufileExit = New ToolStripMenuItem("E&xit")
        Me.ToolStripMenuItem2 = New ToolStripSeparator
        Me.mnuMRU = New ToolStripMenuItem("Recent files") With {.Enabled = False}
        mnuFileM.DropDownItems.AddRange(New ToolStripItem() {mnuOpen, mnuSave, ToolStripMenuItem1, mnufileExit, ToolStripMenuItem2, mnuMRU})
        Me.mnuprintM = New ToolStripMenuItem("&Print")
        Me.mnuPrint = New ToolStripMenuItem("&Print")
        Me.mnuPrintPreview = New ToolStripMenuItem("Print pre&view")
        mnuprintM.DropDownItems.AddRange(New ToolStripItem() {mnuPrint, mnuPrintPreview})
        Me.mnuFactors = New ToolStripMenuItem("Set factors")
        Me.mnu_calc = New ToolStripMenuItem("&Calculator")
        Me.mnuConvert = New ToolStripMenuItem("&Units converter")
        Me.mnuHelpM = New ToolStripMenuItem("&Help")
        Me.mnuHelp = New ToolStripMenuItem("&Help")
        Me._mnuHelp_2 = New ToolStripSeparator
        Me.mnuHelpAbout = New ToolStripMenuItem("&About")
        mnuHelpM.DropDownItems.AddRange(New ToolStripItem() {mnuHelp, _mnuHelp_2, mnuHelpAbout})
        MainMenu1.Items.AddRange(New ToolStripItem() {mnuFileM, mnuprintM, mnuFactors, mnu_calc, mnuConvert, mnuHelpM})

        Me.TabControl1 = New TabControl With {.Location = New Point(0, 26), .Size = New Size(1000, 654)}
        Me.TabPage1 = New TabPage("Input")
        Me.TabPage2 = New TabPage("Results")
        TabControl1.TabPages.AddRange(New TabPage() {TabPage1, TabPage2})

        ' ---- section ----
        Me.fraSection = New GroupBox With {.Text = "Section", .Location = New Point(8, 4), .Size = New Size(330, 370)}
        TabPage1.Controls.Add(fraSection)
        Me.cboSectionFile = New ComboBox With {.Location = New Point(8, 18), .Size = New Size(150, 21), .DropDownStyle = ComboBoxStyle.DropDownList}
        Me.cboSections = New ComboBox With {.Location = New Point(164, 18), .Size = New Size(158, 21), .DropDownStyle = ComboBoxStyle.DropDownList}
        fraSection.Controls.Add(cboSectionFile) : fraSection.Controls.Add(cboSections)
        Me.cmdShape_I = Cmd(fraSection, 8, 44, 50, "I")
        Me.cmdShape_C = Cmd(fraSection, 60, 44, 50, "[")
        Me.cmdShape_CHS = Cmd(fraSection, 112, 44, 50, "O") : cmdShape_CHS.Enabled = False
        Me.cmdShape_RHS = Cmd(fraSection, 164, 44, 50, "[]") : cmdShape_RHS.Enabled = False
        Me.cmdShape_All = Cmd(fraSection, 216, 44, 50, "All") : cmdShape_All.Enabled = False
        Me.cmdShape_reverse = Cmd(fraSection, 268, 44, 54, "Reverse")
        Me.cmdUserSection = Cmd(fraSection, 8, 72, 102, "User section")
        Me.cmdViewSection = Cmd(fraSection, 112, 72, 102, "View section")
        Me.cmdDisplaySectProps = Cmd(fraSection, 216, 72, 106, "Properties")
        Me.Label23 = Lbl(fraSection, 8, 102, 60, "Section:")
        Me.lblsection = Lbl(fraSection, 70, 102, 252)
        Me.Label26 = Lbl(fraSection, 8, 120, 60, "Shape:")
        Me.Lbl_sec_data_19 = Lbl(fraSection, 70, 120, 252)
        Me._lblLine_4 = Lbl(fraSection, 8, 138, 314) : _lblLine_4.BorderStyle = BorderStyle.Fixed3D : _lblLine_4.Height = 2
        Dim names As String() = {"d", "bf", "tf", "tw", "A", "Ix", "Iy", "Sx", "Sy", "J", "Cw", "rx", "ry"}
        Dim secLabels(12) As Label
        For i As Integer = 0 To 12
            Lbl(fraSection, 8 + (i Mod 2) * 160, 144 + (i \ 2) * 18, 30, names(i))
            secLabels(i) = Lbl(fraSection, 40 + (i Mod 2) * 160, 144 + (i \ 2) * 18, 120)
        Next
        Me.Lbl_sec_data_0 = secLabels(0) : Me.Lbl_sec_data_1 = secLabels(1) : Me.Lbl_sec_data_2 = secLabels(2)
        Me.Lbl_sec_data_3 = secLabels(3) : Me.Lbl_sec_data_4 = secLabels(4) : Me.Lbl_sec_data_5 = secLabels(5)
        Me.Lbl_sec_data_6 = secLabels(6) : Me.Lbl_sec_data_7 = secLabels(7) : Me.Lbl_sec_data_8 = secLabels(8)
        Me.Lbl_sec_data_9 = secLabels(9) : Me.Lbl_sec_data_10 = secLabels(10) : Me.Lbl_sec_data_11 = secLabels(11)
        Me.Lbl_sec_data_12 = secLabels(12)
        Me._lblLine_5 = Lbl(fraSection, 8, 268, 314) : _lblLine_5.BorderStyle = BorderStyle.Fixed3D : _lblLine_5.Height = 2
        Lbl(fraSection, 8, 276, 40, "Wno") : Me.lblWn2 = Lbl(fraSection, 50, 276, 110)
        Lbl(fraSection, 168, 276, 40, "e0") : Me.lblEo = Lbl(fraSection, 210, 276, 110)
        Lbl(fraSection, 8, 294, 40, "Sw,f") : Me.lblSw2 = Lbl(fraSection, 50, 294, 110)
        Lbl(fraSection, 168, 294, 40, "Sw,w") : Me.lblSw3 = Lbl(fraSection, 210, 294, 110)
        Me.imgShape_0 = New PictureBox With {.Location = New Point(8, 318), .Size = New Size(40, 40), .Image = CaseImage(0)}
        Me.imgShape_1 = New PictureBox With {.Location = New Point(52, 318), .Size = New Size(40, 40), .Visible = False}
        Me.imgShape_2 = New PictureBox With {.Location = New Point(96, 318), .Size = New Size(40, 40), .Visible = False}
        Me.imgShape_3 = New PictureBox With {.Location = New Point(140, 318), .Size = New Size(40, 40), .Visible = False}
        fraSection.Controls.AddRange(New Control() {imgShape_0, imgShape_1, imgShape_2, imgShape_3})
        imgShape_0.Visible = False

        ' ---- steel, code and member ----
        Me.Frame1 = New GroupBox With {.Text = "Steel and member", .Location = New Point(8, 378), .Size = New Size(330, 244)}
        TabPage1.Controls.Add(Frame1)
        Me.lstSteel = New ListBox With {.Location = New Point(8, 18), .Size = New Size(120, 56)}
        Me.lstSteelGrade = New ListBox With {.Location = New Point(8, 78), .Size = New Size(120, 82)}
        Frame1.Controls.Add(lstSteel) : Frame1.Controls.Add(lstSteelGrade)
        Me.Label30 = Lbl(Frame1, 136, 18, 50, "Grade:") : Me.lblGrade = Lbl(Frame1, 190, 18, 132)
        Me.lblGeneral_0 = Lbl(Frame1, 136, 38, 50, "Fy:") : Me.lbl_Fy = Lbl(Frame1, 190, 38, 60)
        Me._lblGeneral_1 = Lbl(Frame1, 250, 38, 72)
        Me.lbl_Fy_set = Lbl(Frame1, 136, 60, 80, "or set Fy") : lbl_Fy_set.Enabled = False
        Me.txt_Fy = Txt(Frame1, 220, 58)
        Me.cmdReset = Cmd(Frame1, 220, 82, 70, "Reset") : cmdReset.Visible = False
        Me._lblLine_0 = Lbl(Frame1, 136, 112, 186) : _lblLine_0.BorderStyle = BorderStyle.Fixed3D : _lblLine_0.Height = 2
        Me.Panel1 = New Panel With {.Location = New Point(136, 118), .Size = New Size(186, 20)}
        Frame1.Controls.Add(Panel1)
        Me.optDesignLRFD = Opt(Panel1, 0, 0, 80, "LRFD")
        Me.optDesignASD = Opt(Panel1, 90, 0, 80, "ASD")
        optDesignLRFD.Checked = True
        Me.optUnits_0 = Opt(Frame1, 136, 140, 80, "US")
        Me.optUnits_1 = Opt(Frame1, 226, 140, 90, "Metric")
        Me._lblLine_1 = Lbl(Frame1, 8, 166, 314) : _lblLine_1.BorderStyle = BorderStyle.Fixed3D : _lblLine_1.Height = 2
        Me.Label1 = Lbl(Frame1, 8, 176, 120, "Cb (F1-1)")
        Me.txtInput_0 = Txt(Frame1, 130, 174)
        Me._lblGeneral_3 = Lbl(Frame1, 8, 200, 120, "Lb  unbraced length")
        Me.txt_Lb_LTB = Txt(Frame1, 130, 198)
        Me._lblGeneral_4 = Lbl(Frame1, 204, 200, 60)
        Me.lblGeneral_7 = Lbl(Frame1, 8, 222, 314, "Bending strength to chapter F (Lb, Cb); torsion to DG9")
        Me._lblLine_2 = Lbl(Frame1, 0, 0, 0) : Me._lblLine_3 = Lbl(Frame1, 0, 0, 0)
        Me.lblBeamLength = Lbl(Frame1, 270, 200, 50)

        ' ---- torsion load ----
        Me.fraTorsionLoads = New GroupBox With {.Text = "Torsion load case", .Location = New Point(345, 4), .Size = New Size(330, 370)}
        TabPage1.Controls.Add(fraTorsionLoads)
        Me.ColumnHeader1 = New ColumnHeader With {.Text = "Case", .Width = 300}
        Me.ColumnHeader2 = New ColumnHeader With {.Text = "", .Width = 0}
        Me.lsvLoadCases = New ListView With {.Location = New Point(8, 18), .Size = New Size(314, 150), .MultiSelect = False, .HideSelection = False}
        lsvLoadCases.Columns.AddRange(New ColumnHeader() {ColumnHeader1, ColumnHeader2})
        fraTorsionLoads.Controls.Add(lsvLoadCases)
        Me.picLoadcase = New PictureBox With {.Location = New Point(8, 174), .Size = New Size(150, 100), .BorderStyle = BorderStyle.FixedSingle}
        fraTorsionLoads.Controls.Add(picLoadcase)
        Me.lblLoadCase = Lbl(fraTorsionLoads, 164, 174, 158, "Select a load case")
        Me.lblSelectedCase = Lbl(fraTorsionLoads, 164, 194, 158)
        Me.lblTorque = Lbl(fraTorsionLoads, 8, 284, 130, "T  torque")
        Me.txtTorque = Txt(fraTorsionLoads, 140, 282)
        Me.lbl_L = Lbl(fraTorsionLoads, 8, 308, 130, "L  span")
        Me.txtSpan = Txt(fraTorsionLoads, 140, 306)
        Me.lblAlphaL = Lbl(fraTorsionLoads, 8, 332, 130, "a  (load at aL)")
        Me.txtAlphaL = Txt(fraTorsionLoads, 140, 330)
        txtAlphaL.Text = "0.5"

        ' ---- check points and running ----
        Me.Label4 = Lbl(TabPage1, 682, 8, 300, "Check points (z from the left support, Mx, Vy)")
        Me.Column1 = Col("z") : Me.Column2 = Col("Mx") : Me.Column3 = Col("Vy")
        Me.dgvFlexPoints = Grid(TabPage1, 682, 60, 300, 161, New DataGridViewTextBoxColumn() {Column1, Column2, Column3})
        Me.btnDGVdelete = Cmd(TabPage1, 682, 30, 145, "Delete selected rows")
        Me.btnRunCheck = Cmd(TabPage1, 837, 30, 145, "Run check")
        Me.Label3 = Lbl(TabPage1, 682, 230, 300, "Bending from a 2D beam analysis")
        Me.btnRun2Danalysis = Cmd(TabPage1, 682, 250, 98, "Run 2D analysis")
        Me.btnAnalyse2D = Cmd(TabPage1, 784, 250, 98, "Check 2D") : btnAnalyse2D.Enabled = False
        Me.btnHelp2D = Cmd(TabPage1, 886, 250, 96, "Help 2D")
        Me.Label2 = Lbl(TabPage1, 682, 282, 300)
        Me.lblPhiNonstandard = Lbl(TabPage1, 682, 300, 300) : lblPhiNonstandard.ForeColor = Color.Red
        Me.fraMessages = New GroupBox With {.Text = "Messages", .Location = New Point(682, 320), .Size = New Size(300, 150)}
        TabPage1.Controls.Add(fraMessages)
        Me.lbl_lstErrors = Lbl(fraMessages, 8, 16, 140, "Errors")
        Me.Lbl_LstWarnings = Lbl(fraMessages, 152, 16, 140, "Warnings")
        Me.lstErrors = New ListBox With {.Location = New Point(8, 34), .Size = New Size(140, 108), .HorizontalScrollbar = True}
        Me.lstWarnings = New ListBox With {.Location = New Point(152, 34), .Size = New Size(140, 108), .HorizontalScrollbar = True}
        fraMessages.Controls.Add(lstErrors) : fraMessages.Controls.Add(lstWarnings)

        ' ---- results ----
        Me.Label5 = Lbl(TabPage2, 8, 62, 400, "Ten highest interaction ratios (click to expand)")
        Me.DataGridViewTextBoxColumn1 = Col("z") : Me.DataGridViewTextBoxColumn2 = Col("") : Me.DataGridViewTextBoxColumn3 = Col("")
        Me.DataGridViewTextBoxColumn4 = Col("") : Me.DataGridViewTextBoxColumn5 = Col("") : Me.DataGridViewTextBoxColumn6 = Col("")
        Me.dgvTop10 = Grid(TabPage2, 8, 82, 400, 179, New DataGridViewTextBoxColumn() {DataGridViewTextBoxColumn1, DataGridViewTextBoxColumn2, DataGridViewTextBoxColumn3, DataGridViewTextBoxColumn4, DataGridViewTextBoxColumn5, DataGridViewTextBoxColumn6})
        Me.Column4 = Col("z") : Me.Column5 = Col("") : Me.Column6 = Col("") : Me.Column9 = Col("") : Me.Column7 = Col("") : Me.Column8 = Col("")
        Me.dgvResults = Grid(TabPage2, 8, 416, 400, 206, New DataGridViewTextBoxColumn() {Column4, Column5, Column6, Column9, Column7, Column8})
        dgvTop10.AllowUserToAddRows = False : dgvResults.AllowUserToAddRows = False
        Lbl(TabPage2, 8, 396, 400, "All check points (click to expand)")
        Me.txtCalcDetails = New TextBox With {.Location = New Point(420, 8), .Size = New Size(560, 614), .Multiline = True, .ScrollBars = ScrollBars.Both, .WordWrap = False, .Font = New Font("Courier New", 8)}
        TabPage2.Controls.Add(txtCalcDetails)

        Me.Controls.Add(TabControl1)
        Me.Controls.Add(MainMenu1)
        Me.MainMenuStrip = MainMenu1
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

End Class
End Namespace
