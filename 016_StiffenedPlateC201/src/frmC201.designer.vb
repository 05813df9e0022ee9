<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmC201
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
        Me.lstSections = New System.Windows.Forms.ListBox()
        Me.dlgOpen = New System.Windows.Forms.OpenFileDialog()
        Me.Label15 = New System.Windows.Forms.Label()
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
        Me.txtSpan = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txt_Lt = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.lblError = New System.Windows.Forms.Label()
        Me.lblProp2 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.lblProp3 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.lblCC1 = New System.Windows.Forms.Label()
        Me.lblCodeOut1 = New System.Windows.Forms.Label()
        Me.lblCC4 = New System.Windows.Forms.Label()
        Me.lblCC2 = New System.Windows.Forms.Label()
        Me.lblCodeOut2 = New System.Windows.Forms.Label()
        Me.lblCC5 = New System.Windows.Forms.Label()
        Me.lblCC3 = New System.Windows.Forms.Label()
        Me.lblCodeOut3 = New System.Windows.Forms.Label()
        Me.lblCC6 = New System.Windows.Forms.Label()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.mnuFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuExit = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPrintM = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPrint = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPrintPreview = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHelpM = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHelpAbout = New System.Windows.Forms.ToolStripMenuItem()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.lblM1Sd = New System.Windows.Forms.Label()
        Me.txtM1 = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtVshear = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtRatHole = New System.Windows.Forms.TextBox()
        Me.cmdViewCalcs = New System.Windows.Forms.Button()
        Me.dlgPrint = New System.Windows.Forms.PrintDialog()
        Me.dlgPrintPreview = New System.Windows.Forms.PrintPreviewDialog()
        Me.lblPassFail1 = New System.Windows.Forms.Label()
        Me.lblPassFail2 = New System.Windows.Forms.Label()
        Me.lblPassFail3 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.picPlot = New System.Windows.Forms.PictureBox()
        Me.MenuStrip1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.picPlot, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(12, 24)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(77, 13)
        Me.Label15.TabIndex = 20
        Me.Label15.Text = "Select bulb flat"
        '
        'lstSections
        '
        Me.lstSections.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstSections.FormattingEnabled = True
        Me.lstSections.Location = New System.Drawing.Point(15, 40)
        Me.lstSections.Name = "lstSections"
        Me.lstSections.Size = New System.Drawing.Size(98, 212)
        Me.lstSections.TabIndex = 0
        '
        'dlgOpen
        '
        Me.dlgOpen.FileName = "Sect_BulbFlats.dat"
        '
        'lblPlate1
        '
        Me.lblPlate1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPlate1.Location = New System.Drawing.Point(125, 18)
        Me.lblPlate1.Name = "lblPlate1"
        Me.lblPlate1.Size = New System.Drawing.Size(122, 23)
        Me.lblPlate1.TabIndex = 21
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
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(125, 42)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(122, 23)
        Me.Label2.TabIndex = 22
        Me.Label2.Text = "Bulb flat centres  (mm)"
        '
        'txtBFcentres
        '
        Me.txtBFcentres.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBFcentres.Location = New System.Drawing.Point(253, 41)
        Me.txtBFcentres.Name = "txtBFcentres"
        Me.txtBFcentres.Size = New System.Drawing.Size(68, 20)
        Me.txtBFcentres.TabIndex = 2
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(125, 66)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(122, 19)
        Me.Label3.TabIndex = 23
        Me.Label3.Text = "Plate Fy              (MPa)"
        '
        'txtPlateFy
        '
        Me.txtPlateFy.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPlateFy.Location = New System.Drawing.Point(253, 65)
        Me.txtPlateFy.Name = "txtPlateFy"
        Me.txtPlateFy.Size = New System.Drawing.Size(68, 20)
        Me.txtPlateFy.TabIndex = 3
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(125, 89)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(122, 23)
        Me.Label4.TabIndex = 24
        Me.Label4.Text = "Bulb flat Fy         (MPa)"
        '
        'txtBF_Fy
        '
        Me.txtBF_Fy.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBF_Fy.Location = New System.Drawing.Point(253, 88)
        Me.txtBF_Fy.Name = "txtBF_Fy"
        Me.txtBF_Fy.Size = New System.Drawing.Size(68, 20)
        Me.txtBF_Fy.TabIndex = 4
        '
        'Label11
        '
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(125, 113)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(122, 23)
        Me.Label11.TabIndex = 25
        Me.Label11.Text = "Span l                  (mm)"
        '
        'txtSpan
        '
        Me.txtSpan.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSpan.Location = New System.Drawing.Point(253, 112)
        Me.txtSpan.Name = "txtSpan"
        Me.txtSpan.Size = New System.Drawing.Size(68, 20)
        Me.txtSpan.TabIndex = 5
        '
        'Label14
        '
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(125, 139)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(122, 36)
        Me.Label14.TabIndex = 26
        Me.Label14.Text = "lT   (blank = l)       (mm)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "tripping brackets c/c"
        '
        'txt_Lt
        '
        Me.txt_Lt.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_Lt.Location = New System.Drawing.Point(253, 136)
        Me.txt_Lt.Name = "txt_Lt"
        Me.txt_Lt.Size = New System.Drawing.Size(68, 20)
        Me.txt_Lt.TabIndex = 6
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(125, 180)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(98, 13)
        Me.Label12.TabIndex = 27
        Me.Label12.Text = "Design loads (ULS)"
        '
        'lblM1Sd
        '
        Me.lblM1Sd.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblM1Sd.Location = New System.Drawing.Point(125, 199)
        Me.lblM1Sd.Name = "lblM1Sd"
        Me.lblM1Sd.Size = New System.Drawing.Size(122, 45)
        Me.lblM1Sd.TabIndex = 28
        Me.lblM1Sd.Text = "M1,Sd            (kNm)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "+ve for bulb in tension" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "-ve for bulb in comp."
        '
        'txtM1
        '
        Me.txtM1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtM1.Location = New System.Drawing.Point(253, 196)
        Me.txtM1.Name = "txtM1"
        Me.txtM1.Size = New System.Drawing.Size(68, 20)
        Me.txtM1.TabIndex = 7
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(125, 251)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(122, 13)
        Me.Label8.TabIndex = 29
        Me.Label8.Text = "V.Ed   (web)      (kN)"
        '
        'txtVshear
        '
        Me.txtVshear.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVshear.Location = New System.Drawing.Point(253, 248)
        Me.txtVshear.Name = "txtVshear"
        Me.txtVshear.Size = New System.Drawing.Size(68, 20)
        Me.txtVshear.TabIndex = 8
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(125, 275)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(122, 13)
        Me.Label9.TabIndex = 30
        Me.Label9.Text = "Rat hole web loss (mm)"
        '
        'txtRatHole
        '
        Me.txtRatHole.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRatHole.Location = New System.Drawing.Point(253, 272)
        Me.txtRatHole.Name = "txtRatHole"
        Me.txtRatHole.Size = New System.Drawing.Size(68, 20)
        Me.txtRatHole.TabIndex = 9
        '
        'cmdViewCalcs
        '
        Me.cmdViewCalcs.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdViewCalcs.Location = New System.Drawing.Point(15, 266)
        Me.cmdViewCalcs.Name = "cmdViewCalcs"
        Me.cmdViewCalcs.Size = New System.Drawing.Size(98, 25)
        Me.cmdViewCalcs.TabIndex = 10
        Me.cmdViewCalcs.Text = "View calculations"
        Me.cmdViewCalcs.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(6, 23)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(89, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Selected bulb flat"
        '
        'lblProp1
        '
        Me.lblProp1.BackColor = System.Drawing.SystemColors.Control
        Me.lblProp1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProp1.Location = New System.Drawing.Point(140, 23)
        Me.lblProp1.Name = "lblProp1"
        Me.lblProp1.Size = New System.Drawing.Size(80, 13)
        Me.lblProp1.TabIndex = 1
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(6, 44)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(130, 13)
        Me.Label6.TabIndex = 2
        Me.Label6.Text = "Effective plate width (mm)"
        '
        'lblProp2
        '
        Me.lblProp2.BackColor = System.Drawing.SystemColors.Control
        Me.lblProp2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProp2.Location = New System.Drawing.Point(140, 44)
        Me.lblProp2.Name = "lblProp2"
        Me.lblProp2.Size = New System.Drawing.Size(56, 13)
        Me.lblProp2.TabIndex = 3
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(6, 64)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(130, 13)
        Me.Label7.TabIndex = 4
        Me.Label7.Text = "Ixx combined (10^6 mm4)"
        '
        'lblProp3
        '
        Me.lblProp3.BackColor = System.Drawing.SystemColors.Control
        Me.lblProp3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProp3.Location = New System.Drawing.Point(140, 64)
        Me.lblProp3.Name = "lblProp3"
        Me.lblProp3.Size = New System.Drawing.Size(56, 13)
        Me.lblProp3.TabIndex = 5
        '
        'picPlot
        '
        Me.picPlot.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picPlot.Location = New System.Drawing.Point(222, 14)
        Me.picPlot.Name = "picPlot"
        Me.picPlot.Size = New System.Drawing.Size(90, 90)
        Me.picPlot.TabIndex = 6
        Me.picPlot.TabStop = False
        '
        'lblCC1
        '
        Me.lblCC1.AutoSize = True
        Me.lblCC1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCC1.Location = New System.Drawing.Point(11, 20)
        Me.lblCC1.Name = "lblCC1"
        Me.lblCC1.Size = New System.Drawing.Size(190, 13)
        Me.lblCC1.TabIndex = 0
        Me.lblCC1.Text = "Stress  f / (fy/γM)            ="
        '
        'lblCodeOut1
        '
        Me.lblCodeOut1.BackColor = System.Drawing.SystemColors.Control
        Me.lblCodeOut1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCodeOut1.Location = New System.Drawing.Point(215, 20)
        Me.lblCodeOut1.Name = "lblCodeOut1"
        Me.lblCodeOut1.Size = New System.Drawing.Size(40, 13)
        Me.lblCodeOut1.TabIndex = 1
        '
        'lblPassFail1
        '
        Me.lblPassFail1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblPassFail1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPassFail1.ForeColor = System.Drawing.Color.White
        Me.lblPassFail1.Location = New System.Drawing.Point(262, 19)
        Me.lblPassFail1.Name = "lblPassFail1"
        Me.lblPassFail1.Size = New System.Drawing.Size(16, 16)
        Me.lblPassFail1.TabIndex = 2
        '
        'lblCC4
        '
        Me.lblCC4.ForeColor = System.Drawing.Color.DimGray
        Me.lblCC4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCC4.Location = New System.Drawing.Point(22, 37)
        Me.lblCC4.Name = "lblCC4"
        Me.lblCC4.Size = New System.Drawing.Size(290, 13)
        Me.lblCC4.TabIndex = 3
        '
        'lblCC2
        '
        Me.lblCC2.AutoSize = True
        Me.lblCC2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCC2.Location = New System.Drawing.Point(11, 62)
        Me.lblCC2.Name = "lblCC2"
        Me.lblCC2.Size = New System.Drawing.Size(190, 13)
        Me.lblCC2.TabIndex = 4
        Me.lblCC2.Text = "Web shear (rat hole) V / Vrd    ="
        '
        'lblCodeOut2
        '
        Me.lblCodeOut2.BackColor = System.Drawing.SystemColors.Control
        Me.lblCodeOut2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCodeOut2.Location = New System.Drawing.Point(215, 62)
        Me.lblCodeOut2.Name = "lblCodeOut2"
        Me.lblCodeOut2.Size = New System.Drawing.Size(40, 13)
        Me.lblCodeOut2.TabIndex = 5
        '
        'lblPassFail2
        '
        Me.lblPassFail2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblPassFail2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPassFail2.ForeColor = System.Drawing.Color.White
        Me.lblPassFail2.Location = New System.Drawing.Point(262, 61)
        Me.lblPassFail2.Name = "lblPassFail2"
        Me.lblPassFail2.Size = New System.Drawing.Size(16, 16)
        Me.lblPassFail2.TabIndex = 6
        '
        'lblCC5
        '
        Me.lblCC5.ForeColor = System.Drawing.Color.DimGray
        Me.lblCC5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCC5.Location = New System.Drawing.Point(22, 79)
        Me.lblCC5.Name = "lblCC5"
        Me.lblCC5.Size = New System.Drawing.Size(290, 13)
        Me.lblCC5.TabIndex = 7
        '
        'lblCC3
        '
        Me.lblCC3.AutoSize = True
        Me.lblCC3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCC3.Location = New System.Drawing.Point(11, 104)
        Me.lblCC3.Name = "lblCC3"
        Me.lblCC3.Size = New System.Drawing.Size(190, 13)
        Me.lblCC3.TabIndex = 8
        Me.lblCC3.Text = "Torsional buckling (7.5) f / fT  ="
        '
        'lblCodeOut3
        '
        Me.lblCodeOut3.BackColor = System.Drawing.SystemColors.Control
        Me.lblCodeOut3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCodeOut3.Location = New System.Drawing.Point(215, 104)
        Me.lblCodeOut3.Name = "lblCodeOut3"
        Me.lblCodeOut3.Size = New System.Drawing.Size(40, 13)
        Me.lblCodeOut3.TabIndex = 9
        '
        'lblPassFail3
        '
        Me.lblPassFail3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblPassFail3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPassFail3.ForeColor = System.Drawing.Color.White
        Me.lblPassFail3.Location = New System.Drawing.Point(262, 103)
        Me.lblPassFail3.Name = "lblPassFail3"
        Me.lblPassFail3.Size = New System.Drawing.Size(16, 16)
        Me.lblPassFail3.TabIndex = 10
        '
        'lblCC6
        '
        Me.lblCC6.ForeColor = System.Drawing.Color.DimGray
        Me.lblCC6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCC6.Location = New System.Drawing.Point(22, 121)
        Me.lblCC6.Name = "lblCC6"
        Me.lblCC6.Size = New System.Drawing.Size(290, 13)
        Me.lblCC6.TabIndex = 11
        '
        'lblError
        '
        Me.lblError.BackColor = System.Drawing.Color.Red
        Me.lblError.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblError.ForeColor = System.Drawing.Color.White
        Me.lblError.Location = New System.Drawing.Point(360, 312)
        Me.lblError.Name = "lblError"
        Me.lblError.Size = New System.Drawing.Size(277, 23)
        Me.lblError.TabIndex = 11
        Me.lblError.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblError.Visible = False
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFile, Me.mnuPrintM, Me.mnuHelpM})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(650, 24)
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
        Me.mnuPrint.Name = "mnuPrint"
        Me.mnuPrint.Size = New System.Drawing.Size(143, 22)
        Me.mnuPrint.Text = "Print"
        '
        'mnuPrintPreview
        '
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
        Me.dlgPrintPreview.Name = "dlgPrintPreview"
        Me.dlgPrintPreview.Visible = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label15)
        Me.GroupBox1.Controls.Add(Me.lstSections)
        Me.GroupBox1.Controls.Add(Me.lblPlate1)
        Me.GroupBox1.Controls.Add(Me.txtPlateThickness)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.txtBFcentres)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.txtPlateFy)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.txtBF_Fy)
        Me.GroupBox1.Controls.Add(Me.Label11)
        Me.GroupBox1.Controls.Add(Me.txtSpan)
        Me.GroupBox1.Controls.Add(Me.Label14)
        Me.GroupBox1.Controls.Add(Me.txt_Lt)
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.Controls.Add(Me.lblM1Sd)
        Me.GroupBox1.Controls.Add(Me.txtM1)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.txtVshear)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.txtRatHole)
        Me.GroupBox1.Controls.Add(Me.cmdViewCalcs)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(7, 36)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(330, 302)
        Me.GroupBox1.TabIndex = 50
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Input data"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.picPlot)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.lblProp1)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.lblProp2)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.lblProp3)
        Me.GroupBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(345, 36)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(318, 110)
        Me.GroupBox2.TabIndex = 51
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Properties"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.lblCC1)
        Me.GroupBox3.Controls.Add(Me.lblCodeOut1)
        Me.GroupBox3.Controls.Add(Me.lblPassFail1)
        Me.GroupBox3.Controls.Add(Me.lblCC4)
        Me.GroupBox3.Controls.Add(Me.lblCC2)
        Me.GroupBox3.Controls.Add(Me.lblCodeOut2)
        Me.GroupBox3.Controls.Add(Me.lblPassFail2)
        Me.GroupBox3.Controls.Add(Me.lblCC5)
        Me.GroupBox3.Controls.Add(Me.lblCC3)
        Me.GroupBox3.Controls.Add(Me.lblCodeOut3)
        Me.GroupBox3.Controls.Add(Me.lblPassFail3)
        Me.GroupBox3.Controls.Add(Me.lblCC6)
        Me.GroupBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox3.Location = New System.Drawing.Point(345, 152)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(318, 152)
        Me.GroupBox3.TabIndex = 52
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Code checks"
        '
        'frmC201
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(672, 345)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.lblError)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "frmC201"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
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
    Friend WithEvents lblCodeOut1 As System.Windows.Forms.Label
    Friend WithEvents lblCC4 As System.Windows.Forms.Label
    Friend WithEvents lblCC5 As System.Windows.Forms.Label
    Friend WithEvents lblCodeOut2 As System.Windows.Forms.Label
    Friend WithEvents lblCodeOut3 As System.Windows.Forms.Label
    Friend WithEvents lblCC2 As System.Windows.Forms.Label
    Friend WithEvents lblCC3 As System.Windows.Forms.Label
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents mnuFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuExit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents lblM1Sd As System.Windows.Forms.Label
    Friend WithEvents txt_Lt As System.Windows.Forms.TextBox
    Friend WithEvents txtM1 As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtVshear As System.Windows.Forms.TextBox
    Friend WithEvents dlgPrint As System.Windows.Forms.PrintDialog
    Friend WithEvents dlgPrintPreview As System.Windows.Forms.PrintPreviewDialog
    Friend WithEvents mnuPrintM As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPrint As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPrintPreview As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lblCC1 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents lblPassFail1 As System.Windows.Forms.Label
    Friend WithEvents lblPassFail2 As System.Windows.Forms.Label
    Friend WithEvents lblPassFail3 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents picPlot As System.Windows.Forms.PictureBox
    Friend WithEvents mnuHelpM As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHelpAbout As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents txtRatHole As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents lblCC6 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtSpan As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As Label
    Friend WithEvents cmdViewCalcs As Button
End Class
