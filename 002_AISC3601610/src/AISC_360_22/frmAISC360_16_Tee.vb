' Lets a user check a steel tee section, with dimensions and design loads typed into text boxes,
' against AISC 360 and shows the section, its properties and pass/fail ratios. Every text change
' stores one value through Input or InputDims and calls RecalculateAll. RecalculateAll validates
' with CheckData, rebuilds the section mS in GenerateSection, redraws picPlot, runs cAISC2022 in
' RunCodeCheck and refreshes the labels in DisplayResults. Entries are kept in display units,
' metric ("UK") or imperial ("US"), and are scaled to inch-kip units by the mcv factors set in
' SetScreenForUnits only when passed to the checker. Printing and the details window read the mS
' and mCC left by the last successful recalculation.
Imports System.Drawing.Drawing2D

Namespace AISC_360_22
Public Class frmAISC360_16_Tee
    ''' <summary>
    ''' Holds the checker from the last RunCodeCheck and is replaced on every run. It stays Nothing
    ''' until input first passes CheckData, and the print and details routines depend on it being
    ''' set.
    ''' </summary>
    Private mCC As cAISC2022
    ''' <summary>
    ''' Passed to cAISC2022 as the design basis. It is LRFD unless the CodeToUse property sets
    ''' another value.
    ''' </summary>
    Private mCodeToUse As String = "LRFD"
    Private IsInitialising As Boolean
    ''' <summary>
    ''' Reads the saved unit choice from the "Toolkit/AISC_Tee" application setting and defaults to
    ''' "UK" when none is stored. Checking a radio button raises its CheckedChanged handler when its
    ''' state changes, which stores mUnits and recalculates.
    ''' </summary>
    Private Sub frmAISC360_Tee_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' The default title is used only when CodeToUse was not set before the form loaded,
        ' because that property fills mTitle itself.
        If String.IsNullOrEmpty(mTitle) Then mTitle = "AISC 360-16 Check Tee section"
        mUnits = GetSetting("Toolkit", "AISC_Tee", "mUnits", "UK")
        If mUnits = "UK" Then
            optUnits_SI.Checked = True
        Else
            optUnits_US.Checked = True
        End If

        ' Blanks the property labels so nothing shows until valid input exists. While Fy is still
        ' zero, CheckData rejects it, so nothing is drawn or checked at start-up.
        ClearSectionProps()
        SetScreenForUnits()
        txtIn_0.Select()


    End Sub
    ''' <summary>
    ''' Copies one design input into its field by index. The effective length about z uses index 10
    ''' rather than 7. Val reads only the leading number, so "12abc" gives 12 and an empty or
    ''' non-numeric box gives 0, which CheckData then rejects where it matters.
    ''' </summary>
    Private Sub Input(index As Short)
        Select Case index
            Case 0 : mFy = Val(txtIn_0.Text)
            Case 1 : mLb = Val(txtIn_1.Text)
            Case 2 : mLcolx = Val(txtIn_Lcx.Text)
            Case 3 : mLcoly = Val(txtIn_Lcy.Text)
            Case 10 : mLcolz = Val(txtIn_Lcz.Text)
            Case 4 : mPu = Val(txtIn_4.Text)
            Case 5 : mMux = Val(txtIn_5.Text)
            Case 6 : mVuy = Val(txtIn_6.Text)
        End Select

        ' Every keystroke in any input box leads to a full validation, redraw and code check.
        RecalculateAll()
    End Sub
    ''' <summary>
    ''' Stores one tee dimension in display units by index: 0 depth, 1 breadth, 2 flange thickness,
    ''' 3 stem thickness.
    ''' </summary>
    Private Sub InputDims(index As Short)
        Select Case index
            Case 0 : mDepth = Val(txtTeeIn_0.Text)
            Case 1 : mBreadth = Val(txtTeeIn_1.Text)
            Case 2 : mTflange = Val(txtTeeIn_2.Text)
            Case 3 : mTstem = Val(txtTeeIn_3.Text)
        End Select

        RecalculateAll()
    End Sub
    ''' <summary>
    ''' The order matters. CheckData runs first so a section is never built from invalid dimensions.
    ''' GenerateSection must run before drawing because DrawSectionBMP reads mS. RunCodeCheck must
    ''' come before DisplayResults, which reads mCC. On invalid input it returns early and the
    ''' previous picture and results stay on screen.
    ''' </summary>
    Private Sub RecalculateAll()

        Dim HaveError As Boolean
        CheckData(HaveError)
        If HaveError Then Return

        GenerateSection()
        ' The old image is kept and disposed only after the new bitmap is assigned, so the picture
        ' box never points at a disposed image while its bitmap memory is still released.
        Dim OldImage As System.Drawing.Image = picPlot.Image
        picPlot.Image = DrawSectionBMP(True, picPlot.Width, picPlot.Height)  'Draw the image
        If OldImage IsNot Nothing Then OldImage.Dispose()
        RunCodeCheck()
        DisplayResults()

    End Sub
    ''' <summary>
    ''' Builds a fresh checker for each run and feeds it the section and loads in inch-kip units.
    ''' </summary>
    Private Sub RunCodeCheck()

        mCC = New cAISC2022

        With mCC
            .DesignBasis_LRFDorASD = mCodeToUse

            ' The section is converted in place to inches when it was built in mm. The checker is
            ' then given this inch-based section.
            If mS.Units <> "inch" Then mS.ConvertUnits("mm_in") : mS.Units = "inch"
            .Section = mS

            ' Each input is multiplied by its factor from SetScreenForUnits. In US mode all
            ' factors are 1.0 and values pass unchanged. In UK mode, for example, a 3000 mm Lb is
            ' sent as 3000 times the mm-to-inch factor.
            .Lb = mLb * mcvL
            .Lcolx = mLcolx * mcvL
            .Lcoly = mLcoly * mcvL
            .Lcolz = mLcolz * mcvL
            .Fy = mFy * mcvF
            .Paxial = mPu * mcvP
            .Mxx = mMux * mcvM
            .Myy = mMuy * mcvM
            .Vshear = mVuy * mcvP

            .InputUnits = mUnits

            .Codecheck()

        End With
        ' Back in UK mode, mS is converted back to mm so DisplayResults and the printouts show
        ' metric properties. In US mode it is left in inches, which are already the display units.
        If mUnits = "US" Then
        Else
            mS.ConvertUnits("in_mm") : mS.Units = "mm"
        End If

    End Sub

    ''' <summary>
    ''' Clears the shown code results because they belong to the previous units. It then sets the
    ''' conversion factors and caption labels for the current mUnits.
    ''' </summary>
    Private Sub SetScreenForUnits()
        ClearCodeResults()

        Dim Convert As cCodeUnitConvert = New cCodeUnitConvert
        Select Case mUnits
            Case "US" : mcvL = 1.0 : mcvA = 1.0 : mcvP = 1.0 : mcvF = 1.0 : mcvM = 1.0
            ' These metric factors turn display values into inch, kip, ksi and kip-in values for
            ' RunCodeCheck. CheckData also uses mcvF to bring Fy back to MPa.
            Case "UK" : mcvL = Convert.mm_inch : mcvA = Convert.mm2_inch2 : mcvP = Convert.kN_kip : mcvF = Convert.MPa_ksi : mcvM = Convert.kNm_kipin

        End Select
        If mUnits = "UK" Then
            lblFy.Text = "Fy                 (MPa)"
            lblEffectiveLengths.Text = "Effective lengths (mm)"
            lblTeeSectionDims.Text = "Section dimensions  (mm)"
            lblDesignLoads.Text = "Design loads  (kN, kNm)"
        Else
            lblFy.Text = "Fy                 (ksi)"
            lblEffectiveLengths.Text = "Effective lengths (inch)"
            lblTeeSectionDims.Text = "Section dimensions  (inch)"
            lblDesignLoads.Text = "Design loads  (kip, kip-in)"
        End If


    End Sub
    ''' <summary>
    ''' Blanks both the caption labels (lblS) and the value labels (lblSect) of the properties
    ''' panel.
    ''' </summary>
    Private Sub ClearSectionProps()

        lblS0.Text = ""
        lblS1.Text = ""
        lblS2.Text = ""
        lblS3.Text = ""
        lblS4.Text = ""
        lblS5.Text = ""
        lblS6.Text = ""
        lblS7.Text = ""
        lblS8.Text = ""
        lblS9.Text = ""
        lblS10.Text = ""
        lblS11.Text = ""
        lblS12.Text = ""
        lblS13.Text = ""

        lblSect_0.Text = ""
        lblSect_1.Text = ""
        lblSect_2.Text = ""
        lblSect_3.Text = ""
        lblSect_4.Text = ""
        lblSect_5.Text = ""
        lblSect_6.Text = ""
        lblSect_7.Text = ""
        lblSect_8.Text = ""
        lblSect_9.Text = ""
        lblSect_10.Text = ""

    End Sub

    ''' <summary>
    ''' Hides the pass/fail markers and blanks every code-check and stress label. DisplayResults
    ''' calls it when all loads are zero, and SetScreenForUnits calls it when the units change.
    ''' </summary>
    Private Sub ClearCodeResults()
        lblPass_Fail_1.Visible = False : lblPass_Fail_2.Visible = False : lblPass_Fail_3.Visible = False
        lblCodeCheck_0.Text = "" : lblCodeCheck_9.Text = ""
        lblCodeCheck_1.Text = "" : lblCodeCheck_10.Text = ""
        lblCodeCheck_2.Text = "" : lblCodeCheck_11.Text = ""
        lblCodeCheck_3.Text = "" : lblCodeCheck_12.Text = ""
        lblCodeCheck_4.Text = "" : lblCodeCheck_13.Text = ""
        lblCodeCheck_5.Text = "" : lblCodeCheck_14.Text = ""
        lblCodeCheck_6.Text = "" : lblCodeCheck_15.Text = ""
        lblCodeCheck_7.Text = ""
        lblCodeCheck_8.Text = ""

        lblStress_0.Text = ""
        lblStress_1.Text = ""
        lblStress_2.Text = ""
        lblStress_3.Text = ""

    End Sub
    ''' <summary>
    ''' Fills the property panel from mS in display units and, when any load is nonzero, the stress
    ''' and ratio panels from mCC.
    ''' </summary>
    Private Sub DisplayResults()

        ' Uses two integer digits in the mantissa, so 12345678 shows as 12.35E+06.
        Dim FormatStr As String = "00.00E+00"
        Dim EqnTxt As String = ""
        lblS0.Text = "Properties"

        lblS1.Text = "Area"
        lblS2.Text = "Ixx"
        lblS3.Text = "Iyy"
        lblS4.Text = "rxx"
        lblS5.Text = "ryy"
        lblS6.Text = "J torsion"
        lblS7.Text = "Elastic moduli"
        lblS8.Text = "Flange"
        lblS9.Text = "Stem"
        lblS10.Text = "Plastic modulus x-x"
        lblS11.Text = "Distance to Elastic neutral axis x--x"
        lblS12.Text = "Top"
        lblS13.Text = "Bottom"

        lblSect_0.Text = Format(mS.Area, "0.0")
        lblSect_1.Text = Format(mS.Ixx, FormatStr)
        lblSect_2.Text = Format(mS.Iyy, FormatStr)
        lblSect_3.Text = Format(mS.rmajor, "0.0")
        lblSect_4.Text = Format(mS.rminor, "0.0")
        lblSect_5.Text = Format(mS.Jtorsion, FormatStr)
        lblSect_6.Text = Format(mS.ZmajorTop, FormatStr)
        lblSect_7.Text = Format(mS.ZmajorBot, FormatStr)
        lblSect_8.Text = Format(mS.Smajor, FormatStr)
        ' xbar is measured from the stem tip, so the flange-side distance is the depth minus xbar.
        ' For example, depth 300 with xbar 220 gives 80.
        lblSect_9.Text = Format(mS.Depth - mS.xbar, "0.0")
        lblSect_10.Text = Format(mS.xbar, "0.0")

        ' Stresses and interaction results are written only when the axial load, moment or shear
        ' is nonzero. With all three zero the earlier results are cleared and left blank.
        If mPu <> 0 Or mMux <> 0 Or mVuy <> 0 Then
            ' Bending stresses are shown with their sign reversed from the values cAISC2022
            ' returns.
            lblStress_0.Text = "Section elastic stresses"
            lblStress_1.Text = "faxial    = " & Format(mCC.FcActual, "0.00")
            lblStress_2.Text = "fbx flange = " & Format(-mCC.FbxTopActual, "0.00")
            lblStress_3.Text = "fbx stem   = " & Format(-mCC.FbxBottomActual, "0.00")

            'Then the general shear results which go into all the equations
            lblCodeCheck_0.Text = "Shear"
            ' ir10 is the shear ratio. DisplayPassFail colours it, or hides the marker when the
            ' checker returns -99.
            lblCodeCheck_3.Text = "Vr/Vc = "
            lblCodeCheck_4.Text = Format(mCC.ir10, "#0.00")
            DisplayPassFail(lblPass_Fail_1, mCC.ir10)


            'Now the bending results
            If mCC.CodeCheckEquation = "H1-1a" Then
                If mMux < 0 Then
                    EqnTxt = "H1-1a - Stem in bending tension"
                Else
                    EqnTxt = "H1-1a - Stem in bending compression"
                End If
            ElseIf mCC.CodeCheckEquation = "H1-1b" Then
                If mMux < 0 Then
                    EqnTxt = "H1-1b - Stem in bending tension"
                Else
                    EqnTxt = "H1-1b - Stem in bending compression"
                End If
            ElseIf mCC.CodeCheckEquation = "H2-1" Then
                If mMux < 0 Then
                    EqnTxt = "H2-1 - Stem in bending tension"
                Else
                    EqnTxt = "H2-1 - Stem in bending compression"
                End If
            End If
            ' The governing ratio is the sum of the two checker terms. For example, 0.45 + 0.38 =
            ' 0.83 is shown as a pass.
            Dim IRAll As Double = mCC.ir1 + mCC.ir2

            lblCodeCheck_5.Text = EqnTxt
            lblCodeCheck_6.Text = Format(mCC.ir1, "#0.00") + " +"
            lblCodeCheck_7.Text = Format(mCC.ir2, "#0.00") + " = "
            lblCodeCheck_8.Text = Format(IRAll, "#0.00")
            DisplayPassFail(lblPass_Fail_2, IRAll)


        Else
            ClearCodeResults()
        End If


    End Sub

    ''' <summary>
    ''' Marks a ratio as a pass or a fail. -99 hides the marker. A value of 1 or less shows an empty
    ''' lime box, so exactly 1.00 passes, and anything above it, such as 1.01, shows a red "X".
    ''' Neither argument is changed, even though both are passed ByRef.
    ''' </summary>
    Private Sub DisplayPassFail(ByRef lbl As Label, ByRef IR As Double)
        If IR = -99 Then
            lbl.Visible = False
            Exit Sub
        End If

        lbl.Visible = True
        If IR <= 1 Then
            lbl.BackColor = System.Drawing.Color.Lime
            lbl.Text = ""
        Else
            lbl.BackColor = System.Drawing.Color.Red
            lbl.Text = "X"
        End If

    End Sub
    ''' <summary>
    ''' Rebuilds mS from the four dimensions on every recalculation, so the section always matches
    ''' the current boxes.
    ''' </summary>
    Private Sub GenerateSection()

        mS = New cSectionProperties

        mS.ID = "UB"
        ' Used as the printed designation. Depth 300, breadth 200, flange 15 and stem 10 give "T
        ' 300x200 15 / 10".
        mS.UserDescription = "T " & mDepth & "x" & mBreadth & " " & mTflange & " / " & mTstem

        ' The properties are generated through the "I" shape call with the stem thickness in the
        ' web position. Shape is then set to "T" afterwards, so the drawing and printing code take
        ' the tee branches.
        mS.SetDimensionsByShape("I", mDepth, mBreadth, mTflange, 0, 0, mTstem)


        ' The units tag follows the current display units because the dimensions were entered in
        ' them. RunCodeCheck reads this tag to decide whether to convert.
        Select Case mUnits
            Case "US" : mS.Units = "inch"
            Case "UK" : mS.Units = "mm"
        End Select
        mS.Shape = "T"

    End Sub
    ''' <summary>
    ''' Clears the error label, then tests the rules in a fixed order and reports only the first one
    ''' broken. HaveError is only ever set to True, so the caller must pass in False.
    ''' </summary>
    Private Sub CheckData(ByRef HaveError As Boolean)
        DisplayError(lblError, "clear")

        Dim Convert As cCodeUnitConvert = New cCodeUnitConvert
        ' This brings Fy to MPa in either unit system. In UK mode the factor cancels, so 355 stays
        ' 355 and passes, while 50 entered in UK mode fails the 100 to 800 range.
        Dim FyMPa As Double = mFy * mcvF / Convert.MPa_ksi
        If FyMPa < 100 Or FyMPa > 800 Then
            DisplayError(lblError, "100 > Fy > 800 MPa")
            HaveError = True

        ElseIf mDepth <= 0 Then
            DisplayError(lblError, "Depth <= 0")
            HaveError = True

        ElseIf mBreadth <= 0 Then
            DisplayError(lblError, "Breadth <= 0")
            HaveError = True

        ElseIf mBreadth <= mTstem Then
            DisplayError(lblError, "Breadth < Stem T")
            HaveError = True

        ElseIf mTflange <= 0 Then
            DisplayError(lblError, "Flange T <= 0")
            HaveError = True

        ElseIf mTflange > mDepth Then
            DisplayError(lblError, "Flange T > Depth")
            HaveError = True

        ElseIf mTstem <= 0 Then
            DisplayError(lblError, "Stem T <= 0")
            HaveError = True

        End If

    End Sub
    ''' <summary>
    ''' Renders the current section into a new bitmap of the given size, which the caller owns and
    ''' must dispose. The origin is moved to the centre, and GDI+ y grows downward, so negative y is
    ''' the top. The section is scaled to fit 60% of whichever dimension limits it.
    ''' </summary>
    Private Function DrawSectionBMP(ByVal printaxes As Boolean, ByVal wid As Integer, ByVal hgt As Integer) As Bitmap
        Dim scl As Single
        Dim secdepth As Single = mS.Depth
        Dim secbflange1 As Single = mS.Bflange1
        Dim sectflange1 As Single = mS.Tflange1
        Dim secbflange2 As Single = mS.Bflange2
        Dim sectflange2 As Single = mS.Tflange2
        Dim sectWeb As Single = mS.tweb
        Dim Width1, Width2, Tflange1, Tflange2, dd, tw, yb, sectxbar, sectybar As Single
        Dim sintheta As Double
        Dim bm As Bitmap = New Bitmap(wid, hgt)
        Dim bt As Graphics = Graphics.FromImage(bm)
        bt.Clear(System.Drawing.Color.White)
        Dim pageSize As New SizeF(wid, hgt)
        Dim cx As Long = wid
        Dim cy As Long = hgt
        Dim Xgc As Single = 0
        Dim Ygc As Single = 0

        bt.TranslateTransform(cx / 2, cy / 2)
        Dim x1, y1, x2, y2, width, height As Single
        Dim dashedPen As New Pen(Color.Black, 0) With {
          .DashStyle = DashStyle.Dash,
          .EndCap = LineCap.ArrowAnchor
    }
        Dim PCG As Pen = New Pen(System.Drawing.Color.Black, 0)
        PCG.DashStyle = DashStyle.Dash

        Dim ArialFont As Font = New Font("Arial", 8, FontStyle.Regular)
        Dim solidBrushRed As SolidBrush = New SolidBrush(Color.Red)
        Dim solidBrushBlack As SolidBrush = New SolidBrush(Color.Black)
        Dim solidBrushRedBorder As SolidBrush = New SolidBrush(Color.Red)
        Dim solidBrushGreenBorder As SolidBrush = New SolidBrush(Color.Green)

        Dim solidBrushWhite As SolidBrush = New SolidBrush(Color.White)
        Dim TxtHgt As Single = ArialFont.GetHeight

        sintheta = 0.6
        'Now set the scale.
        Select Case mS.Shape
            Case "I", "[", "[]", "T"
                ' The scale that fits the depth is compared with the scale that fits the widest
                ' plate, and the smaller one is used. For example, in a 300×200 pixel box with
                ' depth 300 and breadth 200: 0.6·200/300 = 0.4 and 0.6·300/200 = 0.9, so 0.4 is
                ' used and the depth draws 120 pixels tall. CheckData has already ensured the
                ' depth is nonzero.
                scl = sintheta * cy / secdepth
                Dim maxwidth As Single = Math.Max(Math.Max(secbflange1, secbflange2), sectWeb)

                If maxwidth > 0 Then
                    Dim scl1 As Single = sintheta * cx / maxwidth
                    If scl < scl1 Then
                        scl = scl
                    Else
                        scl = scl1
                    End If
                Else
                    scl = scl
                End If

            Case "O" : scl = sintheta * cx / secdepth
        End Select

        'Calculate the dimensions for the object
        dd = scl * secdepth
        Width1 = scl * secbflange1
        Tflange1 = scl * sectflange1
        Width2 = scl * secbflange2
        Tflange2 = scl * sectflange2
        tw = scl * sectWeb
        sectxbar = scl * mS.xbar
        sectybar = scl * mS.ybar

        'Now draw the object(s) and any centroid lines

        Select Case mS.Shape
            Case "I", "[", "T"

                ' For the tee, the stem is drawn as a full-depth bar centred on the origin. The
                ' flange rectangles are then drawn over it, the first flange at the top edge and
                ' the second from Bflange2 and Tflange2 at the bottom edge as mS reports them.
                If mS.Shape = "I" Or mS.Shape = "T" Then
                    x1 = Xgc - tw / 2
                    y1 = Ygc - dd / 2
                    width = tw
                    height = dd
                    Call bt.DrawRectangle(PCG, x1, y1, width, height)
                    Call bt.FillRectangle(solidBrushBlack, x1, y1, width, height)

                Else
                    x1 = Xgc - Width1 / 2
                    y1 = Ygc - dd / 2
                    width = tw
                    height = dd
                    Call bt.DrawRectangle(PCG, x1, y1, width, height)
                    Call bt.FillRectangle(solidBrushBlack, x1, y1, width, height)

                End If
                x1 = Xgc - Width1 / 2
                y1 = Ygc - dd / 2
                width = Width1
                height = Tflange1
                Call bt.DrawRectangle(PCG, x1, y1, width, height)
                Call bt.FillRectangle(solidBrushBlack, x1, y1, width, height)
                x1 = Xgc - Width2 / 2
                y1 = Ygc + dd / 2 - Tflange2
                width = Width2
                height = Tflange2
                Call bt.DrawRectangle(PCG, x1, y1, width, height)
                Call bt.FillRectangle(solidBrushBlack, x1, y1, width, height)

            Case "[]"
                x1 = Xgc - Width1 / 2
                y1 = Ygc - dd / 2
                width = tw
                height = dd
                Call bt.DrawRectangle(Pens.Black, x1, y1, width, height)
                Call bt.FillRectangle(solidBrushBlack, x1, y1, width, height)
                x1 = Xgc + Width1 / 2 - tw
                Call bt.DrawRectangle(Pens.Black, x1, y1, width, height)
                Call bt.FillRectangle(solidBrushBlack, x1, y1, width, height)
                x1 = Xgc - Width1 / 2
                y1 = Ygc - dd / 2
                width = Width1
                height = Tflange1
                Call bt.DrawRectangle(Pens.Black, x1, y1, width, height)
                Call bt.FillRectangle(solidBrushBlack, x1, y1, width, height)

                x1 = Xgc - Width1 / 2
                y1 = Ygc + dd / 2 - Tflange1
                width = Width1
                height = Tflange1
                Call bt.DrawRectangle(Pens.Black, x1, y1, width, height)
                Call bt.FillRectangle(solidBrushBlack, x1, y1, width, height)

            Case "O"
                Dim PCG1 As Pen = New Pen(System.Drawing.Color.Black, 1)
                If secdepth > 2 * sectWeb Then
                    x1 = Xgc - dd / 2
                    y1 = Ygc - dd / 2
                    width = dd
                    height = dd
                    Call bt.DrawEllipse(PCG1, x1, y1, width, height)
                    Call bt.FillEllipse(solidBrushBlack, x1, y1, width, height)

                    x1 = Xgc - dd / 2 + tw
                    y1 = Ygc - dd / 2 + tw
                    width = dd - 2 * tw
                    height = width

                    Call bt.DrawEllipse(PCG1, x1, y1, width, height)
                    Call bt.FillEllipse(solidBrushWhite, x1, y1, width, height)

                Else
                    bt.DrawString("ID>OD", ArialFont, solidBrushRed, 0, 0)
                    ArialFont.Dispose()
                    solidBrushRed.Dispose()
                End If
                PCG1.Dispose()

        End Select

        If printaxes Then
            Select Case mS.Shape
                Case "O"


                    Dim xx As Single = 0.5 * cx - 10

                    bt.DrawString("xx", ArialFont, Brushes.Black, xx - 25, Ygc) 'x-x axis label
                    Dim Yyy As Single = (-0.5 * cx)
                    bt.DrawLine(dashedPen, Xgc, Ygc, Xgc, Yyy)
                    bt.DrawString("  yy", ArialFont, Brushes.Black, Xgc, Yyy) 'y-y axis label

                Case Else
                    ' The neutral axis is drawn xbar pixels above the bottom edge, across the
                    ' middle half of the image, with an "x" label beyond each end.
                    x1 = -0.25 * wid
                    y1 = Ygc + dd / 2 - sectxbar
                    x2 = 0.25 * wid
                    y2 = y1
                    bt.DrawLine(PCG, x1, y1, x2, y2) 'x axis of neutral axis
                    bt.DrawString("x", ArialFont, Brushes.Black, x1 - 5 - TxtHgt, y1 - TxtHgt / 2) 'x-x axis label
                    bt.DrawString("x", ArialFont, Brushes.Black, x2 + 5, y1 - TxtHgt / 2) 'x-x axis label
            End Select

        End If
        ' Releases every pen, brush and font made here. Only the returned bitmap stays alive.
        bt.Dispose() : dashedPen.Dispose() : PCG.Dispose() : ArialFont.Dispose()
        solidBrushRed.Dispose() : solidBrushBlack.Dispose() : solidBrushRedBorder.Dispose()
        solidBrushGreenBorder.Dispose() : solidBrushWhite.Dispose()
        Return bm


    End Function
    ''' <summary>
    ''' Prints or previews a one-page calculation sheet after the user picks a printer.
    ''' </summary>
    Public Sub PrintOutput(ByVal IsPrintPreview As Boolean)

        Dim AA As Double
        Try
            ' Reading mS.Area throws while no section has been built, so this try serves as the
            ' check that a valid section exists.
            AA = mS.Area
        Catch ex As Exception
            DisplayError(lblError, "No section created yet")
            Exit Sub
        End Try

        Dim PrintDoc As Printing.PrintDocument = New Printing.PrintDocument
        ' StandardPrintController prints without the default progress dialog.
        PrintDoc.PrintController = New Printing.StandardPrintController
        If PrintDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            PrintDoc.PrinterSettings.PrinterName = PrintDialog1.PrinterSettings.PrinterName
            ' Margins are in hundredths of an inch. With OriginAtMargins set, drawing coordinates
            ' start at the top-left margin corner.
            PrintDoc.DefaultPageSettings.Margins = New Printing.Margins(40, 10, 15, 10)
            PrintDoc.OriginAtMargins = True
        Else
            PrintDoc.Dispose()
            PrintDoc = Nothing
            Exit Sub
        End If

        ' The handler is attached for this one document and detached after Print or the modal
        ' preview returns, before the document is disposed.
        AddHandler PrintDoc.PrintPage, AddressOf Me.Print_Output
        If IsPrintPreview Then
            PrintPreviewDialog1.Document = PrintDoc
            PrintPreviewDialog1.UseAntiAlias = True
            PrintPreviewDialog1.WindowState = FormWindowState.Maximized
            PrintPreviewDialog1.ShowDialog()
        Else
            PrintDoc.Print()   'ACTUAL COMMAND TO PRINT
        End If


        RemoveHandler PrintDoc.PrintPage, AddressOf Me.Print_Output
        PrintDoc.Dispose()


    End Sub
    ''' <summary>
    ''' Draws the page from fixed column positions, each a tenth of the printable width. A 750-unit
    ''' margin width gives Wt = 75, which puts C5 at Lf + 300. The header helper decides whether the
    ''' page continues. On True, the body starts 180 units down, and on False nothing else is drawn.
    ''' HasMorePages is never set, so only one page is produced.
    ''' </summary>
    Public Sub Print_Output(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs)
        Dim YPos As Single
        If PrintCalcSheetHeaderNET(mRegistereduser, e, False) Then YPos = 180 Else Exit Sub
        Dim Wt As Integer = e.MarginBounds.Width / 10
        Dim Lf = e.MarginBounds.X
        Dim C2 As Single = Lf + Wt
        Dim C3 As Single = Lf + 2 * Wt
        Dim C4 As Single = Lf + 3 * Wt
        Dim C5 As Single = Lf + 4 * Wt
        Dim C6 As Single = Lf + 5 * Wt
        Dim C7 As Single = Lf + 6 * Wt
        Dim C8 As Single = Lf + 7 * Wt
        Dim C9 As Single = Lf + 8 * Wt
        Dim C10 As Single = Lf + 9 * Wt

        Dim PrintFont As Font = New System.Drawing.Font("Courier New", 10, System.Drawing.FontStyle.Regular)
        Dim FontBold As Font = New System.Drawing.Font("Courier New", 10, System.Drawing.FontStyle.Bold)
        Dim LineHeight As Single = PrintFont.GetHeight(e.Graphics)
        Dim pagesize As SizeF = New SizeF(e.MarginBounds.X, e.MarginBounds.Y)
        e.Graphics.DrawString(mTitle, FontBold, Brushes.Black, Lf, YPos)
        YPos += 2 * LineHeight


        ' Each helper draws its block and moves YPos on through its ByRef argument, so the blocks
        ' stack in call order.
        PrintDesignLoads(e, YPos)
        YPos += 2 * LineHeight

        PrintSectionData(e, YPos)
        YPos += 2 * LineHeight

        PrintAISCCodeCheckResults(e, YPos)
        YPos += LineHeight

        YPos += LineHeight


        ' The footer is placed four lines above the bottom margin whatever the body height, so a
        ' long body could run into it.
        YPos = e.MarginBounds.Bottom - 4 * LineHeight

        e.Graphics.DrawString(Footer1, PrintFont, Brushes.Black, Lf, YPos)
        YPos += LineHeight

        e.Graphics.DrawString(Footer2, PrintFont, Brushes.Black, Lf, YPos)
        YPos += LineHeight

        e.Graphics.DrawString(Footer3, PrintFont, Brushes.Black, Lf, YPos)
        PrintFont.Dispose() : FontBold.Dispose()

    End Sub
    ''' <summary>
    ''' Prints the loads as entered, in display units, then the moment values B1_Mux and B1_Muy from
    ''' the checker. It needs mCC from a completed check.
    ''' </summary>
    Private Sub PrintDesignLoads(e As System.Drawing.Printing.PrintPageEventArgs, ByRef y As Single)
        Dim Wt As Integer = e.MarginBounds.Width / 10
        Dim Lf = e.MarginBounds.X
        Dim C2 As Single = Lf + Wt
        Dim C3 As Single = Lf + 2 * Wt
        Dim C4 As Single = Lf + 3 * Wt
        Dim C5 As Single = Lf + 4 * Wt
        Dim C6 As Single = Lf + 5 * Wt
        Dim C7 As Single = Lf + 6 * Wt
        Dim C8 As Single = Lf + 7 * Wt
        Dim C9 As Single = Lf + 8 * Wt
        Dim C10 As Single = Lf + 9 * Wt

        Dim PrintFont As Font = New System.Drawing.Font("Courier New", 10, System.Drawing.FontStyle.Regular)
        Dim FontBold As Font = New System.Drawing.Font("Courier New", 10, System.Drawing.FontStyle.Bold)
        Dim LineHeight As Single = PrintFont.GetHeight(e.Graphics)
        Dim pagesize As SizeF = New SizeF(e.MarginBounds.X, e.MarginBounds.Y)

        Dim Lengthunits, Forceunits, Momentunits As String
        If mUnits = "UK" Then
            Lengthunits = "m" : Forceunits = "kN" : Momentunits = "kN-m"
        Else
            Lengthunits = "ft" : Forceunits = "kip" : Momentunits = "kip-in"

        End If

        y = y + LineHeight
        e.Graphics.DrawString("Design loads ", FontBold, Brushes.Black, Lf, y)
        y = y + LineHeight
        e.Graphics.DrawString(Forceunits, PrintFont, Brushes.Black, C3, y)
        e.Graphics.DrawString(Momentunits, PrintFont, Brushes.Black, C7, y)
        y = y + LineHeight
        e.Graphics.DrawString("Axial load (Pr)  = " & Format(mPu, "##,##0.00"), PrintFont, Brushes.Black, Lf, y)
        e.Graphics.DrawString("Moment x-x (Mrx) = " & Format(mMux, "##,##0.00"), PrintFont, Brushes.Black, C5, y)
        y = y + LineHeight
        ' Only the "O" shape gets the vector-sum wording. Tee sections built here always print the
        ' Vry line.
        If mS.Shape = "O" Then
            e.Graphics.DrawString("Shear (vect sum) = " & Format(mVuy, "##,##0.00"), PrintFont, Brushes.Black, Lf, y)
        Else
            e.Graphics.DrawString("Shear load (Vry) = " & Format(mVuy, "##,##0.00"), PrintFont, Brushes.Black, Lf, y)
        End If
        e.Graphics.DrawString("Moment y-y (Mry) = " & Format(mMuy, "##,##0.00"), PrintFont, Brushes.Black, C5, y)
        y = y + 2 * LineHeight
        e.Graphics.DrawString("Required capacity moments (Chapter C). B2 is taken as zero.", PrintFont, Brushes.Black, Lf, y)
        y = y + LineHeight
        e.Graphics.DrawString("Mr(x) = " & Format(mCC.B1_Mux, "##,##0.00"), PrintFont, Brushes.Black, Lf, y)
        e.Graphics.DrawString("Mr(y) = " & Format(mCC.B1_Muy, "##,##0.00"), PrintFont, Brushes.Black, C5, y)
        e.Graphics.DrawString(Momentunits, PrintFont, Brushes.Black, C7, y)
        PrintFont.Dispose() : FontBold.Dispose()

    End Sub
    ''' <summary>
    ''' Prints the effective lengths as entered, followed by the section properties from mS. In UK
    ''' mode these are in mm because RunCodeCheck converted the section back.
    ''' </summary>
    Private Sub PrintSectionData(e As System.Drawing.Printing.PrintPageEventArgs, ByRef y As Single)
        Dim Wt As Integer = e.MarginBounds.Width / 10
        Dim Lf = e.MarginBounds.X
        Dim C2 As Single = Lf + Wt
        Dim C3 As Single = Lf + 2 * Wt
        Dim C4 As Single = Lf + 3 * Wt
        Dim C5 As Single = Lf + 4 * Wt
        Dim C6 As Single = Lf + 5 * Wt
        Dim C7 As Single = Lf + 6 * Wt
        Dim C8 As Single = Lf + 7 * Wt
        Dim C9 As Single = Lf + 8 * Wt
        Dim C10 As Single = Lf + 9 * Wt

        Dim PrintFont As Font = New System.Drawing.Font("Courier New", 10, System.Drawing.FontStyle.Regular)
        Dim FontBold As Font = New System.Drawing.Font("Courier New", 10, System.Drawing.FontStyle.Bold)
        Dim LineHeight As Single = PrintFont.GetHeight(e.Graphics)
        Dim pagesize As SizeF = New SizeF(e.MarginBounds.X, e.MarginBounds.Y)


        Dim dimunits, areaunits, Inertiaunits, Zunits, yyunits, torsionJunits, wtunits As String
        If mUnits = "UK" Then
            dimunits = "mm" : areaunits = " mm2" : Zunits = " mm3" : Inertiaunits = " mm4" : torsionJunits = " mm6" : yyunits = " MPa"
            wtunits = "w = " & Format(mS.Area / (1000 * 1000) * 7850, "0") & " kg/m"
        Else
            dimunits = "in" : areaunits = " in2" : Zunits = " in3" : Inertiaunits = " in4" : torsionJunits = " in6" : yyunits = " ksi"
            wtunits = "w = " & Format(mS.Area / (12 * 12) * 7.85 * 62.5, "0") & " lb/ft"

        End If


        e.Graphics.DrawString("Effective lengths ", FontBold, Brushes.Black, Lf, y)
        y = y + LineHeight
        e.Graphics.DrawString("Lb = " & mLb, PrintFont, Brushes.Black, Lf, y)
        e.Graphics.DrawString("Lc.x = " & mLcolx, PrintFont, Brushes.Black, C3, y)
        e.Graphics.DrawString("Lc.y = " & mLcoly, PrintFont, Brushes.Black, C5, y)
        e.Graphics.DrawString("Lc.z = " & mLcolz, PrintFont, Brushes.Black, C7, y)

        y = y + 2 * LineHeight
        e.Graphics.DrawString("Section", FontBold, Brushes.Black, Lf, y)

        e.Graphics.DrawString("Fy =" & Format(mFy, "0.0") & yyunits, PrintFont, Brushes.Black, C5, y)
        y = y + LineHeight
        e.Graphics.DrawString("Depth = " & Format(mS.Depth, "0.0"), PrintFont, Brushes.Black, Lf, y)
        e.Graphics.DrawString("Breadth = " & Format(mS.Bflange1, "0.0"), PrintFont, Brushes.Black, C3, y)
        e.Graphics.DrawString("T flange = " & Format(mS.Tflange1, "0.0"), PrintFont, Brushes.Black, C5, y)
        e.Graphics.DrawString("t stem = " & Format(mS.tweb, "0.0"), PrintFont, Brushes.Black, C8, y)
        y = y + LineHeight

        e.Graphics.DrawString("Area = " & Format(mS.Area, "###,### ") & areaunits, PrintFont, Brushes.Black, Lf, y)
        e.Graphics.DrawString("J = " & Format(mS.Jtorsion, "0.00") & Inertiaunits, PrintFont, Brushes.Black, C5, y)

        y = y + LineHeight
        e.Graphics.DrawString("Ix = " & Format(mS.Ixx, "scientific"), PrintFont, Brushes.Black, Lf, y)
        e.Graphics.DrawString("Iy = " & Format(mS.Iyy, "scientific") & Inertiaunits, PrintFont, Brushes.Black, C5, y)
        y = y + 2 * LineHeight
        e.Graphics.DrawString("Elastic Mod x-x flange = " & Format(mS.ZmajorTop, "###,###,###"), PrintFont, Brushes.Black, Lf, y)
        e.Graphics.DrawString("Elastic Mod x-x stem = " & Format(mS.ZmajorBot, "###,###,###"), PrintFont, Brushes.Black, C5, y)

        y = y + LineHeight
        e.Graphics.DrawString("Elastic Mod y-y = " & Format(mS.Zyy, "##,###,###"), PrintFont, Brushes.Black, Lf, y)

        y = y + LineHeight
        e.Graphics.DrawString("Plastic Mod x-x = " & Format(mS.Sxx, "###,###,###") & Zunits, PrintFont, Brushes.Black, Lf, y)
        e.Graphics.DrawString("Plastic mod y-y = " & Format(mS.Syy, "##,###,###") & Zunits, PrintFont, Brushes.Black, C5, y)
        y = y + 2 * LineHeight

        e.Graphics.DrawString("rx = " & Format(mS.rxx, "###0.0 "), PrintFont, Brushes.Black, Lf, y)
        e.Graphics.DrawString("ry = " & Format(mS.ryy, "###0.0 ") & dimunits, PrintFont, Brushes.Black, C5, y)

        y = y + LineHeight
        ' The slenderness ratios divide entered lengths by mS radii, which relies on mS being back
        ' in display units after RunCodeCheck. That keeps both values in mm, or both in inches.
        e.Graphics.DrawString("Lx/rx = " & Format(mLcolx / mS.rxx, "###0.0 "), PrintFont, Brushes.Black, Lf, y)
        e.Graphics.DrawString("Ly/ry = " & Format(mLcoly / mS.ryy, "###0.0 "), PrintFont, Brushes.Black, C5, y)

        y = y + (2 * LineHeight)
        e.Graphics.DrawString("Distances to elastic neutral axis", PrintFont, Brushes.Black, Lf, y)
        y = y + LineHeight
        e.Graphics.DrawString("Top (flange)", PrintFont, Brushes.Black, Lf, y)
        ' Same split as on screen: flange-side distance is depth minus xbar and stem-side distance
        ' is xbar.
        e.Graphics.DrawString(Format(mS.Depth - mS.xbar, "###0.0 "), PrintFont, Brushes.Black, C4, y)
        y = y + LineHeight
        e.Graphics.DrawString("Bottom (stem)", PrintFont, Brushes.Black, Lf, y)
        e.Graphics.DrawString(Format(mS.xbar, "###0.0 "), PrintFont, Brushes.Black, C4, y)
        y = y + 2 * LineHeight
        PrintFont.Dispose() : FontBold.Dispose()

    End Sub

    ''' <summary>
    ''' Prints the governing equation with its formula, the two ratio terms and their sum, then the
    ''' shear ratio and an overall verdict.
    ''' </summary>
    Private Sub PrintAISCCodeCheckResults(e As System.Drawing.Printing.PrintPageEventArgs, ByRef y As Single)
        Dim Wt As Integer = e.MarginBounds.Width / 10
        Dim Lf = e.MarginBounds.X
        Dim C2 As Single = Lf + Wt
        Dim C3 As Single = Lf + 2 * Wt
        Dim C4 As Single = Lf + 3 * Wt
        Dim C5 As Single = Lf + 4 * Wt
        Dim C6 As Single = Lf + 5 * Wt
        Dim C7 As Single = Lf + 6 * Wt
        Dim C8 As Single = Lf + 7 * Wt
        Dim C9 As Single = Lf + 8 * Wt
        Dim C10 As Single = Lf + 9 * Wt

        Dim PrintFont As Font = New System.Drawing.Font("Courier New", 10, System.Drawing.FontStyle.Regular)
        Dim FontBold As Font = New System.Drawing.Font("Courier New", 10, System.Drawing.FontStyle.Bold)
        ' Despite its name, this font is bold and underlined, not italic.
        Dim FontBoldItal As Font = New System.Drawing.Font("Courier New", 10, System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline)

        Dim LineHeight As Single = PrintFont.GetHeight(e.Graphics)
        Dim pagesize As SizeF = New SizeF(e.MarginBounds.X, e.MarginBounds.Y)
        Dim tx1, tx2 As String
        tx1 = Nothing : tx2 = Nothing

        e.Graphics.DrawString("Code check results", FontBold, Brushes.Black, Lf, y)
        y = y + LineHeight

        With mCC

            ' This repeats the equation-to-wording choice in DisplayResults, adding the formula
            ' text. An unrecognised equation leaves both strings Nothing, which prints as empty
            ' text.
            If mCC.CodeCheckEquation = "H1-1a" Then
                If mMux < 0 Then
                    tx1 = "H1-1a - Stem in bending tension"
                Else
                    tx1 = "H1-1a - Stem in bending compression"
                End If
                tx2 = " Pr/Pc + 8/9(Mrx/Mcx) = "
            ElseIf mCC.CodeCheckEquation = "H1-1b" Then

                If mMux < 0 Then
                    tx1 = "H1-1b - Stem in bending tension"
                Else
                    tx1 = "H1-1b - Stem in bending compression"
                End If
                tx2 = " Pr/2.Pc + (Mrx/Mcx) = "
            ElseIf mCC.CodeCheckEquation = "H2-1" Then

                If mMux < 0 Then
                    tx1 = "H2-1 - Stem in bending tension"
                Else
                    tx1 = "H2-1 - Stem in bending compression"
                End If
                tx2 = " fa/Fa + fbw/Fbw  = "

            End If
            e.Graphics.DrawString(tx1, PrintFont, Brushes.Black, Lf, y) : y = y + LineHeight
            e.Graphics.DrawString(tx2, PrintFont, Brushes.Black, Lf, y)
            Dim IRAll As Double = .ir1 + .ir2
            tx1 = Format(.ir1, "#0.00") + " + " + Format(.ir2, "#0.00") + " = " + Format(IRAll, "#0.00")
            e.Graphics.DrawString(tx1, PrintFont, Brushes.Black, C5, y) : y = y + 2 * LineHeight

            e.Graphics.DrawString("Shear.   " & .Vc_eqn, PrintFont, Brushes.Black, Lf, y) : y = y + LineHeight
            e.Graphics.DrawString("Vr/Vc  = " & Format(.ir10, "#0.00"), PrintFont, Brushes.Black, Lf, y)
            y = y + 4 * LineHeight
            ' The section passes only if both the combined ratio and the shear ratio are at most
            ' 1. For example, 0.83 and 0.40 prints "Section O.K. use" followed by the section
            ' description, while 0.83 and 1.05 prints "Section fails".
            If IRAll <= 1 And mCC.ir10 <= 1 Then
                e.Graphics.DrawString("Section O.K.    use  " & mS.UserDescription, FontBoldItal, Brushes.Black, C4, y)
            Else
                e.Graphics.DrawString("Section fails", FontBoldItal, Brushes.Black, C4, y)
            End If

        End With
        PrintFont.Dispose() : FontBold.Dispose() : FontBoldItal.Dispose()

    End Sub


    ''' <summary>
    ''' The word "clear", in any letter case, hides the label. Any other text is shown white on red.
    ''' </summary>
    Private Sub DisplayError(ByRef lbl As Label, ByRef txt As String)
        With lbl
            If txt.ToUpper = "CLEAR" Then
                .Visible = False
            Else
                .Visible = True
                .BackColor = Color.Red
                .ForeColor = Color.White
                .Text = txt
            End If
        End With

    End Sub

    ''' <summary>
    ''' Every input box has four handlers. Enter and Leave pass the box to the shared focus helpers,
    ''' KeyPress goes to KeyPress_TAB, and TextChanged stores the value by index and recalculates.
    ''' </summary>
    Private Sub txtIn_0_Enter() Handles txtIn_0.Enter
        Call Got_focus_txt(txtIn_0)
    End Sub
    Private Sub txtIn_0_Leave() Handles txtIn_0.Leave
        Call Lost_focus_txt(txtIn_0)
    End Sub
    Private Sub txtIn_0_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtIn_0.KeyPress
        KeyPress_TAB(e)
    End Sub

    Private Sub txtIn_0_TextChanged() Handles txtIn_0.TextChanged
        Call Input(0)
    End Sub

    Private Sub txtIn_1_Enter() Handles txtIn_1.Enter
        Call Got_focus_txt(txtIn_1)
    End Sub

    Private Sub txtIn_1_Leave() Handles txtIn_1.Leave
        Call Lost_focus_txt(txtIn_1)
    End Sub

    Private Sub txtIn_1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtIn_1.KeyPress
        KeyPress_TAB(e)
    End Sub

    Private Sub txtIn_1_TextChanged() Handles txtIn_1.TextChanged
        Call Input(1)
    End Sub

    ''' <summary>
    ''' These handlers keep the txtIn_2 names but are bound to txtIn_Lcx, and index 2 maps to
    ''' mLcolx. Likewise the txtIn_3 handlers below are bound to txtIn_Lcy.
    ''' </summary>
    Private Sub txtIn_2_Enter() Handles txtIn_Lcx.Enter
        Call Got_focus_txt(txtIn_Lcx)
    End Sub

    Private Sub txtIn_2_Leave() Handles txtIn_Lcx.Leave
        Call Lost_focus_txt(txtIn_Lcx)
    End Sub

    Private Sub txtIn_2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtIn_Lcx.KeyPress
        KeyPress_TAB(e)
    End Sub

    Private Sub txtIn_2_TextChanged() Handles txtIn_Lcx.TextChanged
        Call Input(2)
    End Sub

    Private Sub txtIn_3_Enter() Handles txtIn_Lcy.Enter
        Call Got_focus_txt(txtIn_Lcy)
    End Sub

    Private Sub txtIn_3_Leave() Handles txtIn_Lcy.Leave
        Call Lost_focus_txt(txtIn_Lcy)
    End Sub

    Private Sub txtIn_3_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtIn_Lcy.KeyPress
        KeyPress_TAB(e)
    End Sub

    Private Sub txtIn_3_TextChanged() Handles txtIn_Lcy.TextChanged
        Call Input(3)
    End Sub
    Private Sub txtIn_Lcz_Enter(sender As Object, e As EventArgs) Handles txtIn_Lcz.Enter
        Call Got_focus_txt(txtIn_Lcz)
    End Sub
    Private Sub txtIn_Lcz_Leave(sender As Object, e As EventArgs) Handles txtIn_Lcz.Leave
        Call Lost_focus_txt(txtIn_Lcz)
    End Sub
    Private Sub txtIn_Lcz_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtIn_Lcz.KeyPress
        KeyPress_TAB(e)
    End Sub
    ''' <summary>
    ''' Lcz uses index 10 in Input, not the next number in sequence.
    ''' </summary>
    Private Sub txtIn_Lcz_TextChanged(sender As Object, e As EventArgs) Handles txtIn_Lcz.TextChanged
        Call Input(10)
    End Sub

    Private Sub txtIn_4_Enter() Handles txtIn_4.Enter
        Call Got_focus_txt(txtIn_4)
    End Sub

    Private Sub txtIn_4_Leave() Handles txtIn_4.Leave
        Call Lost_focus_txt(txtIn_4)
    End Sub

    Private Sub txtIn_4_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtIn_4.KeyPress
        KeyPress_TAB(e)
    End Sub

    Private Sub txtIn_4_TextChanged() Handles txtIn_4.TextChanged
        Call Input(4)
    End Sub

    Private Sub txtIn_5_Enter() Handles txtIn_5.Enter
        Call Got_focus_txt(txtIn_5)
    End Sub

    Private Sub txtIn_5_Leave() Handles txtIn_5.Leave
        Call Lost_focus_txt(txtIn_5)
    End Sub

    Private Sub txtIn_5_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtIn_5.KeyPress
        KeyPress_TAB(e)
    End Sub

    Private Sub txtIn_5_TextChanged() Handles txtIn_5.TextChanged
        Call Input(5)
    End Sub
    Private Sub txtIn_6_Enter() Handles txtIn_6.Enter
        Call Got_focus_txt(txtIn_6)
    End Sub

    Private Sub txtIn_6_Leave() Handles txtIn_6.Leave
        Call Lost_focus_txt(txtIn_6)
    End Sub

    Private Sub txtIn_6_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtIn_6.KeyPress
        KeyPress_TAB(e)
    End Sub

    Private Sub txtIn_6_TextChanged() Handles txtIn_6.TextChanged
        Call Input(6)
    End Sub
    Private Sub txtTeeIn_0_Enter() Handles txtTeeIn_0.Enter
        Call Got_focus_txt(txtTeeIn_0)
    End Sub

    Private Sub txtTeeIn_0_Leave() Handles txtTeeIn_0.Leave
        Call Lost_focus_txt(txtTeeIn_0)
    End Sub

    Private Sub txtTeeIn_0_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTeeIn_0.KeyPress
        KeyPress_TAB(e)
    End Sub

    ''' <summary>
    ''' The tee dimension boxes go through InputDims, whose indices 0 to 3 are depth, breadth,
    ''' flange thickness and stem thickness.
    ''' </summary>
    Private Sub txtTeeIn_0_TextChanged() Handles txtTeeIn_0.TextChanged
        Call InputDims(0)
    End Sub

    Private Sub txtTeeIn_1_Enter() Handles txtTeeIn_1.Enter
        Call Got_focus_txt(txtTeeIn_1)
    End Sub

    Private Sub txtTeeIn_1_Leave() Handles txtTeeIn_1.Leave
        Call Lost_focus_txt(txtTeeIn_1)
    End Sub

    Private Sub txtTeeIn_1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTeeIn_1.KeyPress
        KeyPress_TAB(e)
    End Sub

    Private Sub txtTeeIn_1_TextChanged() Handles txtTeeIn_1.TextChanged
        Call InputDims(1)
    End Sub

    Private Sub txtTeeIn_2_Enter() Handles txtTeeIn_2.Enter
        Call Got_focus_txt(txtTeeIn_2)
    End Sub

    Private Sub txtTeeIn_2_Leave() Handles txtTeeIn_2.Leave
        Call Lost_focus_txt(txtTeeIn_2)
    End Sub

    Private Sub txtTeeIn_2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTeeIn_2.KeyPress
        KeyPress_TAB(e)
    End Sub

    Private Sub txtTeeIn_2_TextChanged() Handles txtTeeIn_2.TextChanged
        Call InputDims(2)
    End Sub

    Private Sub txtTeeIn_3_Enter() Handles txtTeeIn_3.Enter
        Call Got_focus_txt(txtTeeIn_3)
    End Sub

    Private Sub txtTeeIn_3_Leave() Handles txtTeeIn_3.Leave
        Call Lost_focus_txt(txtTeeIn_3)
    End Sub

    Private Sub txtTeeIn_3_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTeeIn_3.KeyPress
        KeyPress_TAB(e)
    End Sub

    Private Sub txtTeeIn_3_TextChanged() Handles txtTeeIn_3.TextChanged
        Call InputDims(3)
    End Sub


    ''' <summary>
    ''' Switching option buttons raises this event for the button being cleared as well. The Checked
    ''' test ensures only the newly checked choice is stored and saved, but both events redraw. The
    ''' entered numbers are not converted, only reinterpreted, so a 300 mm depth becomes 300 inches
    ''' after switching to US.
    ''' </summary>
    Private Sub optUnits_US_CheckedChanged(sender As Object, e As EventArgs) Handles optUnits_US.CheckedChanged
        If optUnits_US.Checked = True Then
            mUnits = "US"
            SaveSetting("Toolkit", "AISC_Tee", "mUnits", mUnits)
        End If
        SetScreenForUnits()
        RecalculateAll()

    End Sub

    ''' <summary>
    ''' Selects metric units, stored as "UK", with the same guard and recalculation as the US
    ''' handler.
    ''' </summary>
    Private Sub optUnits_SI_CheckedChanged(sender As Object, e As EventArgs) Handles optUnits_SI.CheckedChanged
        If optUnits_SI.Checked = True Then
            mUnits = "UK"
            SaveSetting("Toolkit", "AISC_Tee", "mUnits", mUnits)
        End If
        SetScreenForUnits()
        RecalculateAll()
    End Sub

    Private Sub mnuPrint_Click(sender As Object, e As EventArgs) Handles mnuPrint.Click
        PrintOutput(False)
    End Sub

    Private Sub mnuPrintPreview_Click(sender As Object, e As EventArgs) Handles mnuPrintPreview.Click
        PrintOutput(True)
    End Sub

    ''' <summary>
    ''' Opens the calculation text in a new editor window. If no check has run, reading
    ''' mCC.CalculationDetails on Nothing throws. The window, already shown, is then closed and an
    ''' error is displayed.
    ''' </summary>
    Private Sub cmdCalcDetails_Click(sender As Object, e As EventArgs) Handles cmdCalcDetails.Click
        Dim NeffEditor As frmMainTextEditor = New frmMainTextEditor
        Try
            With NeffEditor
                .Show()
                .BringToFront()
                .rtbDoc.Text = mCC.CalculationDetails
            End With
        Catch ex As Exception
            DisplayError(lblError, "No analysis done yet")
            NeffEditor.Close()
            Exit Sub
        End Try

    End Sub
    Private Sub mnuExit_Click(sender As Object, e As EventArgs) Handles mnuExit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' The current section, rebuilt by GenerateSection. It is in display units except while
    ''' RunCodeCheck is using it in inches under UK mode.
    ''' </summary>
    Private mS As cSectionProperties
    ''' <summary>
    ''' Tee dimensions in display units, exactly as typed.
    ''' </summary>
    Private mDepth, mBreadth, mTflange, mTstem As Double
    ''' <summary>
    ''' Strength, lengths and loads in display units. They are converted only when copied into the
    ''' checker.
    ''' </summary>
    Private mFy, mLb, mLcolx, mLcoly, mLcolz, mPu, mMux, mMuy, mVuy As Double

    Private mTitle, mRegistereduser, mUnits As String
    ''' <summary>
    ''' Display-to-inch/kip factors, all 1.0 in US mode.
    ''' </summary>
    Private mcvL, mcvA, mcvP, mcvF, mcvM As Single


    ''' <summary>
    ''' Passed to the print header helper on each page.
    ''' </summary>
    Public WriteOnly Property RegisteredUser As String
        Set(ByVal value As String)
            mRegistereduser = value
        End Set
    End Property
    ''' <summary>
    ''' Sets the design basis and the window title. Any value other than "LRFD" gets the ASD title.
    ''' </summary>
    Public WriteOnly Property CodeToUse As String
        Set(ByVal value As String)
            mCodeToUse = value
            If mCodeToUse = "LRFD" Then
                mTitle = "AISC 360-16 LRFD.  Check Tee section"
            Else
                mTitle = "AISC 360-16 ASD.  Check Tee section"
            End If
            Me.Text = mTitle
        End Set
    End Property


End Class
End Namespace
