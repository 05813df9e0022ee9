<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBulbFlat
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmBulbFlat))
        Me.lstSections = New System.Windows.Forms.ListBox()
        Me.dlgOpen = New System.Windows.Forms.OpenFileDialog()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblProp1 = New System.Windows.Forms.Label()
        Me.lblPlate1 = New System.Windows.Forms.Label()
        Me.txtPlateThickness = New System.Windows.Forms.TextBox()
        Me.txtBFcentres = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtPlateFy = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtBF_Fy = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lblError = New System.Windows.Forms.Label()
        Me.lblProp2 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.lblProp3 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.lblProp4 = New System.Windows.Forms.Label()
        Me.lblProp5 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.lblProp6 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.lblProp7 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.lblProp8 = New System.Windows.Forms.Label()
        Me.lblCC2 = New System.Windows.Forms.Label()
        Me.lblProp9 = New System.Windows.Forms.Label()
        Me.lblCC3 = New System.Windows.Forms.Label()
        Me.fraBe_t = New System.Windows.Forms.GroupBox()
        Me.txtCustomB_t = New System.Windows.Forms.TextBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.optCustom = New System.Windows.Forms.RadioButton()
        Me.optDNV_203 = New System.Windows.Forms.RadioButton()
        Me.opt1993 = New System.Windows.Forms.RadioButton()
        Me.optAISC = New System.Windows.Forms.RadioButton()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtOutProps = New System.Windows.Forms.TextBox()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.mnuFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuExit = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPrintM = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPrint = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPrintPreview = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHelpM = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHelpAbout = New System.Windows.Forms.ToolStripMenuItem()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.lblNotes = New System.Windows.Forms.Label()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.picDefn3 = New System.Windows.Forms.PictureBox()
        Me.picDefn1 = New System.Windows.Forms.PictureBox()
        Me.picDefn2 = New System.Windows.Forms.PictureBox()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.txtLe = New System.Windows.Forms.TextBox()
        Me.txtMxx = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtVshear = New System.Windows.Forms.TextBox()
        Me.dlgPrint = New System.Windows.Forms.PrintDialog()
        Me.dlgPrintPreview = New System.Windows.Forms.PrintPreviewDialog()
        Me.cmdAnalyse = New System.Windows.Forms.Button()
        Me.lblCC1 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.lblPassFail1 = New System.Windows.Forms.Label()
        Me.lblPassFail2 = New System.Windows.Forms.Label()
        Me.lblPassFail3 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.picPlot = New System.Windows.Forms.PictureBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.txtRatHole = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.fraBe_t.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MenuStrip1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        CType(Me.picDefn3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picDefn1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picDefn2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage3.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.picPlot, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'lstSections
        '
        Me.lstSections.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstSections.FormattingEnabled = True
        Me.lstSections.Location = New System.Drawing.Point(15, 40)
        Me.lstSections.Name = "lstSections"
        Me.lstSections.Size = New System.Drawing.Size(98, 186)
        Me.lstSections.TabIndex = 0
        '
        'dlgOpen
        '
        Me.dlgOpen.FileName = "Sect_BulbFlats.dat"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(6, 23)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(89, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Selected bulb flat"
        '
        'lblProp1
        '
        Me.lblProp1.BackColor = System.Drawing.SystemColors.Control
        Me.lblProp1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProp1.Location = New System.Drawing.Point(111, 23)
        Me.lblProp1.Name = "lblProp1"
        Me.lblProp1.Size = New System.Drawing.Size(75, 13)
        Me.lblProp1.TabIndex = 2
        '
        'lblPlate1
        '
        Me.lblPlate1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPlate1.Location = New System.Drawing.Point(125, 18)
        Me.lblPlate1.Name = "lblPlate1"
        Me.lblPlate1.Size = New System.Drawing.Size(122, 23)
        Me.lblPlate1.TabIndex = 3
        Me.lblPlate1.Text = "Plate thickness   (mm)"
        '
        'txtPlateThickness
        '
        Me.txtPlateThickness.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPlateThickness.Location = New System.Drawing.Point(253, 17)
        Me.txtPlateThickness.Name = "txtPlateThickness"
        Me.txtPlateThickness.Size = New System.Drawing.Size(68, 20)
        Me.txtPlateThickness.TabIndex = 1
        '
        'txtBFcentres
        '
        Me.txtBFcentres.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBFcentres.Location = New System.Drawing.Point(253, 41)
        Me.txtBFcentres.Name = "txtBFcentres"
        Me.txtBFcentres.Size = New System.Drawing.Size(68, 20)
        Me.txtBFcentres.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(125, 42)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(122, 23)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "Bulb flat centres  (mm)"
        '
        'txtPlateFy
        '
        Me.txtPlateFy.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPlateFy.Location = New System.Drawing.Point(253, 65)
        Me.txtPlateFy.Name = "txtPlateFy"
        Me.txtPlateFy.Size = New System.Drawing.Size(68, 20)
        Me.txtPlateFy.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(125, 66)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(122, 19)
        Me.Label3.TabIndex = 7
        Me.Label3.Text = "Plate Fy              (MPa)"
        '
        'txtBF_Fy
        '
        Me.txtBF_Fy.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBF_Fy.Location = New System.Drawing.Point(253, 88)
        Me.txtBF_Fy.Name = "txtBF_Fy"
        Me.txtBF_Fy.Size = New System.Drawing.Size(68, 20)
        Me.txtBF_Fy.TabIndex = 4
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(125, 89)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(122, 23)
        Me.Label4.TabIndex = 9
        Me.Label4.Text = "Bulb flat Fy         (MPa)"
        '
        'lblError
        '
        Me.lblError.BackColor = System.Drawing.Color.Red
        Me.lblError.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblError.ForeColor = System.Drawing.Color.White
        Me.lblError.Location = New System.Drawing.Point(348, 264)
        Me.lblError.Name = "lblError"
        Me.lblError.Size = New System.Drawing.Size(226, 23)
        Me.lblError.TabIndex = 11
        Me.lblError.Text = "BF Fy     (MPa)"
        Me.lblError.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblProp2
        '
        Me.lblProp2.BackColor = System.Drawing.SystemColors.Control
        Me.lblProp2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProp2.Location = New System.Drawing.Point(111, 44)
        Me.lblProp2.Name = "lblProp2"
        Me.lblProp2.Size = New System.Drawing.Size(56, 13)
        Me.lblProp2.TabIndex = 14
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(6, 44)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(103, 13)
        Me.Label6.TabIndex = 13
        Me.Label6.Text = "Effective plate width"
        '
        'lblProp3
        '
        Me.lblProp3.BackColor = System.Drawing.SystemColors.Control
        Me.lblProp3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProp3.Location = New System.Drawing.Point(111, 64)
        Me.lblProp3.Name = "lblProp3"
        Me.lblProp3.Size = New System.Drawing.Size(56, 13)
        Me.lblProp3.TabIndex = 16
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(6, 64)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(79, 13)
        Me.Label7.TabIndex = 15
        Me.Label7.Text = "Plate thickness"
        '
        'lblProp4
        '
        Me.lblProp4.BackColor = System.Drawing.SystemColors.Control
        Me.lblProp4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProp4.Location = New System.Drawing.Point(189, 39)
        Me.lblProp4.Name = "lblProp4"
        Me.lblProp4.Size = New System.Drawing.Size(33, 13)
        Me.lblProp4.TabIndex = 18
        '
        'lblProp5
        '
        Me.lblProp5.BackColor = System.Drawing.SystemColors.Control
        Me.lblProp5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProp5.Location = New System.Drawing.Point(131, 15)
        Me.lblProp5.Name = "lblProp5"
        Me.lblProp5.Size = New System.Drawing.Size(38, 13)
        Me.lblProp5.TabIndex = 20
        Me.lblProp5.Visible = False
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(38, 15)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(41, 13)
        Me.Label11.TabIndex = 19
        Me.Label11.Text = "At - 1 ="
        Me.Label11.Visible = False
        '
        'lblProp6
        '
        Me.lblProp6.BackColor = System.Drawing.SystemColors.Control
        Me.lblProp6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProp6.Location = New System.Drawing.Point(199, 15)
        Me.lblProp6.Name = "lblProp6"
        Me.lblProp6.Size = New System.Drawing.Size(32, 13)
        Me.lblProp6.TabIndex = 22
        Me.lblProp6.Visible = False
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(114, 15)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(22, 13)
        Me.Label13.TabIndex = 21
        Me.Label13.Text = "2 ="
        Me.Label13.Visible = False
        '
        'lblProp7
        '
        Me.lblProp7.BackColor = System.Drawing.SystemColors.Control
        Me.lblProp7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProp7.Location = New System.Drawing.Point(189, 72)
        Me.lblProp7.Name = "lblProp7"
        Me.lblProp7.Size = New System.Drawing.Size(33, 13)
        Me.lblProp7.TabIndex = 24
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(182, 15)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(22, 13)
        Me.Label15.TabIndex = 23
        Me.Label15.Text = "3 ="
        Me.Label15.Visible = False
        '
        'lblProp8
        '
        Me.lblProp8.BackColor = System.Drawing.SystemColors.Control
        Me.lblProp8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProp8.Location = New System.Drawing.Point(189, 103)
        Me.lblProp8.Name = "lblProp8"
        Me.lblProp8.Size = New System.Drawing.Size(33, 13)
        Me.lblProp8.TabIndex = 26
        '
        'lblCC2
        '
        Me.lblCC2.AutoSize = True
        Me.lblCC2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCC2.Location = New System.Drawing.Point(11, 72)
        Me.lblCC2.Name = "lblCC2"
        Me.lblCC2.Size = New System.Drawing.Size(169, 13)
        Me.lblCC2.TabIndex = 25
        Me.lblCC2.Text = "5.5 Shear (5.10)   V.Ed /Vrd        ="
        '
        'lblProp9
        '
        Me.lblProp9.BackColor = System.Drawing.SystemColors.Control
        Me.lblProp9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProp9.Location = New System.Drawing.Point(155, 16)
        Me.lblProp9.Name = "lblProp9"
        Me.lblProp9.Size = New System.Drawing.Size(49, 13)
        Me.lblProp9.TabIndex = 28
        '
        'lblCC3
        '
        Me.lblCC3.AutoSize = True
        Me.lblCC3.BackColor = System.Drawing.SystemColors.Control
        Me.lblCC3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCC3.Location = New System.Drawing.Point(11, 103)
        Me.lblCC3.Name = "lblCC3"
        Me.lblCC3.Size = New System.Drawing.Size(168, 13)
        Me.lblCC3.TabIndex = 27
        Me.lblCC3.Text = "LTB (DNV-C201, 7.5)  fb / fT      ="
        '
        'fraBe_t
        '
        Me.fraBe_t.Controls.Add(Me.txtCustomB_t)
        Me.fraBe_t.Controls.Add(Me.PictureBox1)
        Me.fraBe_t.Controls.Add(Me.optCustom)
        Me.fraBe_t.Controls.Add(Me.optDNV_203)
        Me.fraBe_t.Controls.Add(Me.opt1993)
        Me.fraBe_t.Controls.Add(Me.optAISC)
        Me.fraBe_t.Location = New System.Drawing.Point(35, 189)
        Me.fraBe_t.Name = "fraBe_t"
        Me.fraBe_t.Size = New System.Drawing.Size(214, 122)
        Me.fraBe_t.TabIndex = 29
        Me.fraBe_t.TabStop = False
        Me.fraBe_t.Text = "Plate effective outstand"
        Me.fraBe_t.Visible = False
        '
        'txtCustomB_t
        '
        Me.txtCustomB_t.Location = New System.Drawing.Point(121, 94)
        Me.txtCustomB_t.Name = "txtCustomB_t"
        Me.txtCustomB_t.Size = New System.Drawing.Size(73, 20)
        Me.txtCustomB_t.TabIndex = 5
        '
        'PictureBox1
        '
        Me.PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(121, 18)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(73, 61)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 4
        Me.PictureBox1.TabStop = False
        '
        'optCustom
        '
        Me.optCustom.AutoSize = True
        Me.optCustom.Location = New System.Drawing.Point(16, 95)
        Me.optCustom.Name = "optCustom"
        Me.optCustom.Size = New System.Drawing.Size(90, 17)
        Me.optCustom.TabIndex = 3
        Me.optCustom.Text = "User set  be/t"
        Me.optCustom.UseVisualStyleBackColor = True
        '
        'optDNV_203
        '
        Me.optDNV_203.AutoSize = True
        Me.optDNV_203.Location = New System.Drawing.Point(16, 69)
        Me.optDNV_203.Name = "optDNV_203"
        Me.optDNV_203.Size = New System.Drawing.Size(76, 17)
        Me.optDNV_203.TabIndex = 2
        Me.optDNV_203.Text = "DNV-C201"
        Me.optDNV_203.UseVisualStyleBackColor = True
        '
        'opt1993
        '
        Me.opt1993.AutoSize = True
        Me.opt1993.Location = New System.Drawing.Point(16, 44)
        Me.opt1993.Name = "opt1993"
        Me.opt1993.Size = New System.Drawing.Size(93, 17)
        Me.opt1993.TabIndex = 1
        Me.opt1993.Text = "BS EN 1993-1"
        Me.opt1993.UseVisualStyleBackColor = True
        '
        'optAISC
        '
        Me.optAISC.AutoSize = True
        Me.optAISC.Checked = True
        Me.optAISC.Location = New System.Drawing.Point(16, 19)
        Me.optAISC.Name = "optAISC"
        Me.optAISC.Size = New System.Drawing.Size(85, 17)
        Me.optAISC.TabIndex = 0
        Me.optAISC.TabStop = True
        Me.optAISC.Text = "AISC 360-10"
        Me.optAISC.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(12, 24)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(77, 13)
        Me.Label5.TabIndex = 30
        Me.Label5.Text = "Select bulb flat"
        '
        'txtOutProps
        '
        Me.txtOutProps.Location = New System.Drawing.Point(6, 5)
        Me.txtOutProps.Multiline = True
        Me.txtOutProps.Name = "txtOutProps"
        Me.txtOutProps.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtOutProps.Size = New System.Drawing.Size(243, 233)
        Me.txtOutProps.TabIndex = 31
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFile, Me.mnuPrintM, Me.mnuHelpM})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(885, 24)
        Me.MenuStrip1.TabIndex = 33
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'mnuFile
        '
        Me.mnuFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem1, Me.mnuExit})
        Me.mnuFile.Name = "mnuFile"
        Me.mnuFile.Size = New System.Drawing.Size(37, 20)
        Me.mnuFile.Text = "File"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(89, 6)
        '
        'mnuExit
        '
        Me.mnuExit.Name = "mnuExit"
        Me.mnuExit.Size = New System.Drawing.Size(92, 22)
        Me.mnuExit.Text = "Exit"
        '
        'mnuPrintM
        '
        Me.mnuPrintM.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuPrint, Me.mnuPrintPreview})
        Me.mnuPrintM.Name = "mnuPrintM"
        Me.mnuPrintM.Size = New System.Drawing.Size(83, 20)
        Me.mnuPrintM.Text = "Print output"
        '
        'mnuPrint
        '
        Me.mnuPrint.Image = CType(resources.GetObject("mnuPrint.Image"), System.Drawing.Image)
        Me.mnuPrint.Name = "mnuPrint"
        Me.mnuPrint.Size = New System.Drawing.Size(143, 22)
        Me.mnuPrint.Text = "Print"
        '
        'mnuPrintPreview
        '
        Me.mnuPrintPreview.Image = CType(resources.GetObject("mnuPrintPreview.Image"), System.Drawing.Image)
        Me.mnuPrintPreview.Name = "mnuPrintPreview"
        Me.mnuPrintPreview.Size = New System.Drawing.Size(143, 22)
        Me.mnuPrintPreview.Text = "Print preview"
        '
        'mnuHelpM
        '
        Me.mnuHelpM.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuHelpAbout})
        Me.mnuHelpM.Name = "mnuHelpM"
        Me.mnuHelpM.Size = New System.Drawing.Size(44, 20)
        Me.mnuHelpM.Text = "Help"
        '
        'mnuHelpAbout
        '
        Me.mnuHelpAbout.Name = "mnuHelpAbout"
        Me.mnuHelpAbout.Size = New System.Drawing.Size(107, 22)
        Me.mnuHelpAbout.Text = "About"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Location = New System.Drawing.Point(608, 40)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(263, 273)
        Me.TabControl1.TabIndex = 34
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.lblNotes)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(255, 247)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Notes"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'lblNotes
        '
        Me.lblNotes.Location = New System.Drawing.Point(6, 7)
        Me.lblNotes.Name = "lblNotes"
        Me.lblNotes.Size = New System.Drawing.Size(246, 239)
        Me.lblNotes.TabIndex = 0
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.picDefn3)
        Me.TabPage2.Controls.Add(Me.picDefn1)
        Me.TabPage2.Controls.Add(Me.picDefn2)
        Me.TabPage2.Controls.Add(Me.fraBe_t)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(255, 247)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Definitions"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'picDefn3
        '
        Me.picDefn3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picDefn3.Image = CType(resources.GetObject("picDefn3.Image"), System.Drawing.Image)
        Me.picDefn3.Location = New System.Drawing.Point(74, 139)
        Me.picDefn3.Name = "picDefn3"
        Me.picDefn3.Size = New System.Drawing.Size(145, 82)
        Me.picDefn3.TabIndex = 36
        Me.picDefn3.TabStop = False
        Me.picDefn3.Visible = False
        '
        'picDefn1
        '
        Me.picDefn1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picDefn1.Image = CType(resources.GetObject("picDefn1.Image"), System.Drawing.Image)
        Me.picDefn1.Location = New System.Drawing.Point(159, 101)
        Me.picDefn1.Name = "picDefn1"
        Me.picDefn1.Size = New System.Drawing.Size(90, 82)
        Me.picDefn1.TabIndex = 35
        Me.picDefn1.TabStop = False
        Me.picDefn1.Visible = False
        '
        'picDefn2
        '
        Me.picDefn2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picDefn2.Image = CType(resources.GetObject("picDefn2.Image"), System.Drawing.Image)
        Me.picDefn2.Location = New System.Drawing.Point(12, 12)
        Me.picDefn2.Name = "picDefn2"
        Me.picDefn2.Size = New System.Drawing.Size(142, 90)
        Me.picDefn2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picDefn2.TabIndex = 34
        Me.picDefn2.TabStop = False
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.txtOutProps)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(255, 247)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Calculations"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'Label14
        '
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(125, 115)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(122, 48)
        Me.Label14.TabIndex = 38
        Me.Label14.Text = "Le                       (mm)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "s" & _
            "pan or tripping brackets c/c"
        '
        'Label16
        '
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(125, 186)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(122, 45)
        Me.Label16.TabIndex = 39
        Me.Label16.Text = "My.Ed            (kNm)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "+ve f" & _
            "or bulb in tension" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "-ve for bulb in comp."
        '
        'txtLe
        '
        Me.txtLe.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLe.Location = New System.Drawing.Point(253, 112)
        Me.txtLe.Name = "txtLe"
        Me.txtLe.Size = New System.Drawing.Size(68, 20)
        Me.txtLe.TabIndex = 5
        '
        'txtMxx
        '
        Me.txtMxx.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMxx.Location = New System.Drawing.Point(253, 183)
        Me.txtMxx.Name = "txtMxx"
        Me.txtMxx.Size = New System.Drawing.Size(68, 20)
        Me.txtMxx.TabIndex = 6
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(125, 238)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(122, 13)
        Me.Label8.TabIndex = 42
        Me.Label8.Text = "V.Ed   (web)      (kN)"
        '
        'txtVshear
        '
        Me.txtVshear.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVshear.Location = New System.Drawing.Point(253, 235)
        Me.txtVshear.Name = "txtVshear"
        Me.txtVshear.Size = New System.Drawing.Size(67, 20)
        Me.txtVshear.TabIndex = 7
        '
        'dlgPrint
        '
        Me.dlgPrint.UseEXDialog = True
        '
        'dlgPrintPreview
        '
        Me.dlgPrintPreview.AutoScrollMargin = New System.Drawing.Size(0, 0)
        Me.dlgPrintPreview.AutoScrollMinSize = New System.Drawing.Size(0, 0)
        Me.dlgPrintPreview.ClientSize = New System.Drawing.Size(400, 300)
        Me.dlgPrintPreview.Enabled = True
        Me.dlgPrintPreview.Icon = CType(resources.GetObject("dlgPrintPreview.Icon"), System.Drawing.Icon)
        Me.dlgPrintPreview.Name = "dlgPrintPreview"
        Me.dlgPrintPreview.Visible = False
        '
        'cmdAnalyse
        '
        Me.cmdAnalyse.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAnalyse.Location = New System.Drawing.Point(15, 252)
        Me.cmdAnalyse.Name = "cmdAnalyse"
        Me.cmdAnalyse.Size = New System.Drawing.Size(98, 25)
        Me.cmdAnalyse.TabIndex = 43
        Me.cmdAnalyse.Text = "Analyse a beam"
        Me.cmdAnalyse.UseVisualStyleBackColor = True
        '
        'lblCC1
        '
        Me.lblCC1.AutoSize = True
        Me.lblCC1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCC1.Location = New System.Drawing.Point(11, 39)
        Me.lblCC1.Name = "lblCC1"
        Me.lblCC1.Size = New System.Drawing.Size(168, 13)
        Me.lblCC1.TabIndex = 44
        Me.lblCC1.Text = "4.6 Stress  (4.14)                         ="
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(125, 167)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(98, 13)
        Me.Label12.TabIndex = 45
        Me.Label12.Text = "Design loads (ULS)"
        '
        'lblPassFail1
        '
        Me.lblPassFail1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblPassFail1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPassFail1.ForeColor = System.Drawing.Color.White
        Me.lblPassFail1.Location = New System.Drawing.Point(231, 38)
        Me.lblPassFail1.Name = "lblPassFail1"
        Me.lblPassFail1.Size = New System.Drawing.Size(16, 16)
        Me.lblPassFail1.TabIndex = 46
        '
        'lblPassFail2
        '
        Me.lblPassFail2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblPassFail2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPassFail2.ForeColor = System.Drawing.Color.White
        Me.lblPassFail2.Location = New System.Drawing.Point(231, 71)
        Me.lblPassFail2.Name = "lblPassFail2"
        Me.lblPassFail2.Size = New System.Drawing.Size(16, 16)
        Me.lblPassFail2.TabIndex = 47
        '
        'lblPassFail3
        '
        Me.lblPassFail3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblPassFail3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPassFail3.ForeColor = System.Drawing.Color.White
        Me.lblPassFail3.Location = New System.Drawing.Point(231, 102)
        Me.lblPassFail3.Name = "lblPassFail3"
        Me.lblPassFail3.Size = New System.Drawing.Size(16, 16)
        Me.lblPassFail3.TabIndex = 49
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txtRatHole)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.lstSections)
        Me.GroupBox1.Controls.Add(Me.lblPlate1)
        Me.GroupBox1.Controls.Add(Me.txtPlateThickness)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.Controls.Add(Me.txtBFcentres)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.cmdAnalyse)
        Me.GroupBox1.Controls.Add(Me.txtPlateFy)
        Me.GroupBox1.Controls.Add(Me.txtVshear)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.txtBF_Fy)
        Me.GroupBox1.Controls.Add(Me.txtMxx)
        Me.GroupBox1.Controls.Add(Me.txtLe)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label16)
        Me.GroupBox1.Controls.Add(Me.Label14)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(7, 36)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(328, 285)
        Me.GroupBox1.TabIndex = 50
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Input data"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.picPlot)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.lblProp1)
        Me.GroupBox2.Controls.Add(Me.lblProp2)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.lblProp3)
        Me.GroupBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(337, 36)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(265, 87)
        Me.GroupBox2.TabIndex = 51
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Properties"
        '
        'picPlot
        '
        Me.picPlot.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picPlot.Location = New System.Drawing.Point(192, 17)
        Me.picPlot.Name = "picPlot"
        Me.picPlot.Size = New System.Drawing.Size(67, 64)
        Me.picPlot.TabIndex = 53
        Me.picPlot.TabStop = False
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox3.Controls.Add(Me.lblProp7)
        Me.GroupBox3.Controls.Add(Me.lblProp4)
        Me.GroupBox3.Controls.Add(Me.lblPassFail3)
        Me.GroupBox3.Controls.Add(Me.Label11)
        Me.GroupBox3.Controls.Add(Me.lblPassFail2)
        Me.GroupBox3.Controls.Add(Me.lblProp5)
        Me.GroupBox3.Controls.Add(Me.lblPassFail1)
        Me.GroupBox3.Controls.Add(Me.Label13)
        Me.GroupBox3.Controls.Add(Me.lblCC1)
        Me.GroupBox3.Controls.Add(Me.lblProp6)
        Me.GroupBox3.Controls.Add(Me.Label15)
        Me.GroupBox3.Controls.Add(Me.lblCC2)
        Me.GroupBox3.Controls.Add(Me.lblProp9)
        Me.GroupBox3.Controls.Add(Me.lblProp8)
        Me.GroupBox3.Controls.Add(Me.lblCC3)
        Me.GroupBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox3.Location = New System.Drawing.Point(337, 129)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(265, 125)
        Me.GroupBox3.TabIndex = 52
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Code checks"
        '
        'txtRatHole
        '
        Me.txtRatHole.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRatHole.Location = New System.Drawing.Point(253, 260)
        Me.txtRatHole.Name = "txtRatHole"
        Me.txtRatHole.Size = New System.Drawing.Size(67, 20)
        Me.txtRatHole.TabIndex = 46
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(125, 263)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(122, 13)
        Me.Label9.TabIndex = 47
        Me.Label9.Text = "Rat hole web loss (mm)"
        '
        'frmBulbFlat
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(885, 363)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.lblError)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "frmBulbFlat"
        Me.fraBe_t.ResumeLayout(False)
        Me.fraBe_t.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        CType(Me.picDefn3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picDefn1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picDefn2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.picPlot, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lstSections As System.Windows.Forms.ListBox
    Friend WithEvents dlgOpen As System.Windows.Forms.OpenFileDialog
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblProp1 As System.Windows.Forms.Label
    Friend WithEvents lblPlate1 As System.Windows.Forms.Label
    Friend WithEvents txtPlateThickness As System.Windows.Forms.TextBox
    Friend WithEvents txtBFcentres As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtPlateFy As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtBF_Fy As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lblError As System.Windows.Forms.Label
    Friend WithEvents lblProp2 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents lblProp3 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents lblProp4 As System.Windows.Forms.Label
    Friend WithEvents lblProp5 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents lblProp6 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents lblProp7 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents lblProp8 As System.Windows.Forms.Label
    Friend WithEvents lblCC2 As System.Windows.Forms.Label
    Friend WithEvents lblProp9 As System.Windows.Forms.Label
    Friend WithEvents lblCC3 As System.Windows.Forms.Label
    Friend WithEvents fraBe_t As System.Windows.Forms.GroupBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents optCustom As System.Windows.Forms.RadioButton
    Friend WithEvents optDNV_203 As System.Windows.Forms.RadioButton
    Friend WithEvents opt1993 As System.Windows.Forms.RadioButton
    Friend WithEvents optAISC As System.Windows.Forms.RadioButton
    Friend WithEvents txtCustomB_t As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtOutProps As System.Windows.Forms.TextBox
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents mnuFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuExit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents lblNotes As System.Windows.Forms.Label
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents picDefn2 As System.Windows.Forms.PictureBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents txtLe As System.Windows.Forms.TextBox
    Friend WithEvents txtMxx As System.Windows.Forms.TextBox
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtVshear As System.Windows.Forms.TextBox
    Friend WithEvents dlgPrint As System.Windows.Forms.PrintDialog
    Friend WithEvents dlgPrintPreview As System.Windows.Forms.PrintPreviewDialog
    Friend WithEvents mnuPrintM As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPrint As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPrintPreview As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdAnalyse As System.Windows.Forms.Button
    Friend WithEvents lblCC1 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents lblPassFail1 As System.Windows.Forms.Label
    Friend WithEvents lblPassFail2 As System.Windows.Forms.Label
    Friend WithEvents lblPassFail3 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents picDefn1 As System.Windows.Forms.PictureBox
    Friend WithEvents picDefn3 As System.Windows.Forms.PictureBox
    Friend WithEvents picPlot As System.Windows.Forms.PictureBox
    Friend WithEvents mnuHelpM As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHelpAbout As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents txtRatHole As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label

End Class
