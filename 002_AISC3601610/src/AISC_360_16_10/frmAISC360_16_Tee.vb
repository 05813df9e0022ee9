' Windows form that checks a steel tee section, sized by the user, against AISC 360-16 in LRFD or
' ASD, and shows and prints the results. Each edit in a text box stores its value in a field
' through Input or InputDims, which call RecalculateAll. RecalculateAll runs CheckData to
' validate, GenerateSection to rebuild mS, DrawSectionBMP to redraw the picture, RunCodeCheck to
' run a fresh cAISC2016 and DisplayResults to fill the labels. The unit system in mUnits is saved
' between sessions and picks the mcv factors that scale form values before they reach the check.
' Printing reuses the same fields and the last mCC, so it reflects the most recent accepted
' recalculation.
Option Strict Off
Option Explicit On

Namespace AISC_360_16_10
Public Class frmAISC360_16_Tee

#Region "Variables"

    ''' <summary>
    ''' Replaced by a new instance on every RunCodeCheck and stays Nothing until the first input set
    ''' passes CheckData; cmdCalcDetails_Click catches the exception that reading it then raises.
    ''' </summary>
    Dim mCC As cAISC2016                      'Main code check module

    '--Code variables
    Dim mCodeToUse As String = "LRFD"
    Dim IsInitialising As Boolean

    ''' <summary>
    ''' Rebuilt by GenerateSection on every accepted recalculation; RunCodeCheck switches its length
    ''' units to inch around the check and back again.
    ''' </summary>
    Dim mS As cSectionProperties

    '--Main inputs
    Dim mDepth As Double
    Dim mBreadth As Double
    Dim mTflange As Double
    Dim mTstem As Double

    ''' <summary>
    ''' Material, length and load inputs, also in form units, each set by Input from its own text
    ''' box.
    ''' </summary>
    Dim mFy As Double           'Steel grade
    Dim mLb As Double           'Unbraced length
    Dim mLcolx As Double           'Column length about x-x
    Dim mLcoly As Double           'Column length about y-y
    Dim mLcolz As Double
    Dim mPu As Double           'Axial load
    Dim mMux As Double           'Bending moment
    Dim mMuy As Double
    Dim mVuy As Double

    '--Titles
    Dim mTitle As String
    ''' <summary>
    ''' Passed to the print header routine when a page is printed; set from outside through
    ''' RegisteredUser.
    ''' </summary>
    Dim mRegistereduser As String

    '--Units
    Dim mUnits As String

    '--Units conversion
    Dim mcvL As Single
    Dim mcvA As Single
    Dim mcvP As Single
    Dim mcvF As Single
    Dim mcvM As Single

#End Region

#Region "Properties set from main menu"

    '*******************************************************************************************************
    '** Set registered user
    '*******************************************************************************************************
    WriteOnly Property RegisteredUser() As String
        Set(ByVal Value As String)
            mRegistereduser = Value
        End Set
    End Property

    '*******************************************************************************************************
    '** Set code to be used
    '*******************************************************************************************************
    WriteOnly Property CodeToUse() As String
        Set(ByVal Value As String)
            ' Also retitles the form at once, so it can be set before or after the form is shown.
            mCodeToUse = Value
            ' Any value other than "LRFD" gets the ASD title.
            If mCodeToUse = "LRFD" Then
                mTitle = "AISC 360-16 LRFD.  Check Tee section"
            Else
                mTitle = "AISC 360-16 ASD.  Check Tee section"
            End If
            Me.Text = mTitle
        End Set
    End Property

#End Region

#Region "Form level code"

    ''' <summary>
    ''' Restores the last unit system, ticks the matching radio button, blanks the property labels,
    ''' prepares unit labels and factors, then puts the cursor in the Fy box.
    ''' </summary>
    Private Sub frmAISC360_Tee_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        ' Load runs when the form is first shown. A title set earlier through CodeToUse is kept;
        ' this one is used only when none was set.
        If String.IsNullOrEmpty(mTitle) Then mTitle = "AISC 360-16 Check Tee section"

        '---Get last settings of unit system
        mUnits = GetSetting("Toolkit", "AISC_Tee", "mUnits", "UK")

        '---Set units based on last settings
        If mUnits = "UK" Then
            ' Setting Checked raises CheckedChanged when the state actually changes, so the unit
            ' handlers can run from here, save the setting and attempt a recalculation, which
            ' stops at the Fy check while Fy is blank.
            optUnits_SI.Checked = True
        Else
            optUnits_US.Checked = True
        End If

        ClearSectionProps()

        ' Called here as well, so the labels and conversion factors match mUnits even when the
        ' radio button was already checked and raised no event.
        SetScreenForUnits()

        txtIn_0.Select()        'Set focus to Fy

    End Sub

#End Region

#Region "Inputs and outputs"

    '------------------------------------------------------------------------------------------
    'Set input value of variables
    '------------------------------------------------------------------------------------------
    Private Sub Input(ByVal index As Short)

        ' Val reads the leading number and ignores the rest, so "" gives 0 and "12abc" gives 12,
        ' and it always takes a period as the decimal point. Index 10 belongs to the Lcz box; the
        ' order of the cases has no effect. An index that matches no case changes no field but
        ' still recalculates, and every keystroke reruns the whole check.
        Select Case index
            Case 0
                mFy = Val(Me.txtIn_0.Text)
            Case 1
                mLb = Val(Me.txtIn_1.Text)
            Case 2
                mLcolx = Val(Me.txtIn_Lcx.Text)
            Case 3
                mLcoly = Val(Me.txtIn_Lcy.Text)
            Case 10
                mLcolz = Val(Me.txtIn_Lcz.Text)
            Case 4
                mPu = Val(Me.txtIn_4.Text)
            Case 5
                mMux = Val(Me.txtIn_5.Text)
            Case 6
                mVuy = Val(Me.txtIn_6.Text)
        End Select
        RecalculateAll()
    End Sub
    '------------------------------------------------------------------------------------------
    'Set input value of variables
    '------------------------------------------------------------------------------------------
    Private Sub InputDims(ByVal index As Short)

        ' Same pattern for the four tee dimensions, indexes 0 to 3 for depth, breadth, flange
        ' thickness and stem thickness.
        Select Case index
            Case 0
                mDepth = Val(Me.txtTeeIn_0.Text)
            Case 1
                mBreadth = Val(Me.txtTeeIn_1.Text)
            Case 2
                mTflange = Val(Me.txtTeeIn_2.Text)
            Case 3
                mTstem = Val(Me.txtTeeIn_3.Text)
        End Select
        RecalculateAll()
    End Sub
    '-------------------------------------------------------------------
    'Recalculate all
    '-------------------------------------------------------------------
    Private Sub RecalculateAll()
        ' HaveError starts False and only CheckData can set it. On an input error nothing is
        ' cleared, so the previous picture, properties and results stay on screen beside the red
        ' message.
        Dim HaveError As Boolean

        'Check data and generate section if OK
        CheckData(HaveError)
        If HaveError = True Then Exit Sub

        ' GenerateSection must run before the drawing and the check because both read mS, and
        ' RunCodeCheck must come before DisplayResults, which reads its ratios and stresses from
        ' the new mCC.
        GenerateSection()

        ' The old bitmap is held until the new one is assigned and is only then disposed, so the
        ' picture box never shows a disposed image.
        Dim OldImage As System.Drawing.Image = picPlot.Image
        picPlot.Image = DrawSectionBMP(True, picPlot.Width, picPlot.Height)
        If OldImage IsNot Nothing Then OldImage.Dispose()

        'Do design
        RunCodeCheck()

        'Print results screen
        DisplayResults()

    End Sub

#End Region

#Region "Code check"

    '---------------------------------------------------------------------
    'Run code check
    '---------------------------------------------------------------------
    Private Sub RunCodeCheck()
        ' A fresh check object each time, so no result from earlier inputs can carry over into
        ' this one.
        mCC = New cAISC2016

        With mCC
            ' With CodeToUse never set, this is "LRFD", the field's initial value.
            .DesignBasis_LRFDorASD = mCodeToUse
            'Convert units back to inches if necessary
            If mS.Units <> "inch" Then
                ' In UK mode GenerateSection built mS in mm, so it is converted to inches here and
                ' converted back after Codecheck; in US mode it is already tagged "inch" and is
                ' left alone.
                mS.ConvertUnits("mm_in")
                mS.Units = "inch"
            End If
            .Section = mS
            ' Form values are multiplied by the factors from SetScreenForUnits. In US mode every
            ' factor is 1, so, for example, Lb = 120 reaches the check as 120.
            .Lb = mLb * mcvL      'From form
            .Lcolx = mLcolx * mcvL
            .Lcoly = mLcoly * mcvL
            .Lcolz = mLcolz * mcvL
            .Fy = mFy * mcvF      'From form
            .Paxial = mPu * mcvP   'From form
            .Mxx = mMux * mcvM
            .Myy = mMuy * mcvM
            ' Shear is scaled by the force factor mcvP, the same factor as the axial load.
            .Vshear = mVuy * mcvP
            .InputUnits = mUnits
            ' All inputs are assigned before Codecheck runs; DisplayResults and the print routines
            ' later read the results back from mCC.
            .Codecheck()
        End With

        'Convert back to mm
        If mUnits <> "US" Then
            ' In US mode mS stays in inches. In UK mode it returns to mm, so the screen and
            ' printout show millimetre values that match the typed dimensions.
            mS.ConvertUnits("in_mm")
            mS.Units = "mm"
        End If

    End Sub

#End Region

#Region "Section handling"

    '-------------------------------------------------------------------------------------------------
    'Set screen titles and conversion factors for unit system
    '-------------------------------------------------------------------------------------------------
    Private Sub SetScreenForUnits()

        '---Clear code result labels and section properties
        ClearCodeResults()

        ' Results are cleared first because the factors and labels are about to change. For US all
        ' five factors are 1.0; for UK they come from cCodeUnitConvert. Any other mUnits value
        ' leaves the factors as they were.
        Dim cs As New cCodeUnitConvert

        Select Case mUnits
            Case "US"
                mcvL = 1.0#
                mcvA = 1.0#
                mcvP = 1.0#
                mcvF = 1.0#
                mcvM = 1.0#
            Case "UK"
                mcvL = cs.mm_inch
                mcvA = cs.mm2_inch2
                mcvP = cs.kN_kip
                mcvF = cs.MPa_ksi
                mcvM = cs.kNm_kipin
        End Select

        '---Set labels
        If mUnits = "UK" Then
            ' Only the captions change; the numbers already typed are not converted and are read
            ' in the new units at the next recalculation.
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
    '-----------------------------------------------------------------------------------------
    'Clear section properties
    '-----------------------------------------------------------------------------------------
    Private Sub ClearSectionProps()

        ' Blanks both the captions lblS0 to lblS13 and the values lblSect_0 to lblSect_10;
        ' DisplayResults refills both sets together.
        Me.lblS0.Text = ""
        Me.lblS1.Text = ""
        Me.lblS2.Text = ""
        Me.lblS3.Text = ""
        Me.lblS4.Text = ""
        Me.lblS5.Text = ""
        Me.lblS6.Text = ""
        Me.lblS7.Text = ""
        Me.lblS8.Text = ""
        Me.lblS9.Text = ""
        Me.lblS10.Text = ""
        Me.lblS11.Text = ""
        Me.lblS12.Text = ""
        Me.lblS13.Text = ""
        Me.lblSect_0.Text = ""
        Me.lblSect_1.Text = ""
        Me.lblSect_2.Text = ""
        Me.lblSect_3.Text = ""
        Me.lblSect_4.Text = ""
        Me.lblSect_5.Text = ""
        Me.lblSect_6.Text = ""
        Me.lblSect_7.Text = ""
        Me.lblSect_8.Text = ""
        Me.lblSect_9.Text = ""
        Me.lblSect_10.Text = ""

    End Sub

#End Region

#Region "Results screen"

    '----------------------------------------------------------------------------------------
    'Clear code result labels and colours
    '----------------------------------------------------------------------------------------
    Private Sub ClearCodeResults()

        ' Hides all three pass/fail markers and blanks the result and stress labels; used when the
        ' units change and when no load is applied.
        With Me
            .lblPass_Fail_1.Visible = False
            .lblPass_Fail_2.Visible = False
            .lblPass_Fail_3.Visible = False
            .lblCodeCheck_0.Text = ""
            .lblCodeCheck_1.Text = ""
            .lblCodeCheck_2.Text = ""
            .lblCodeCheck_3.Text = ""
            .lblCodeCheck_4.Text = ""
            .lblCodeCheck_5.Text = ""
            .lblCodeCheck_6.Text = ""
            .lblCodeCheck_7.Text = ""
            .lblCodeCheck_8.Text = ""
            .lblCodeCheck_9.Text = ""
            .lblCodeCheck_10.Text = ""
            .lblCodeCheck_11.Text = ""
            .lblCodeCheck_12.Text = ""
            .lblCodeCheck_13.Text = ""
            .lblCodeCheck_14.Text = ""
            .lblCodeCheck_15.Text = ""
            lblStress_0.Text = ""
            lblStress_1.Text = ""
            lblStress_2.Text = ""
            lblStress_3.Text = ""
        End With
    End Sub
    '-----------------------------------------------------------------------------------------
    'Display code check results
    '-----------------------------------------------------------------------------------------
    Private Sub DisplayResults()
        ' Section properties are shown whenever a section was generated, even with no load. The
        ' exponent format is used for large quantities such as second moments and moduli, and
        ' "0.0" for area, radii and distances.
        Dim fmt As String = "00.00E+00"
        Dim tot_combined As Double
        Dim CheckDescription As String = ""

        Me.lblS0.Text = "Properties"
        Me.lblS1.Text = "Area"
        Me.lblS2.Text = "Ixx"
        Me.lblS3.Text = "Iyy"
        Me.lblS4.Text = "rxx"
        Me.lblS5.Text = "ryy"
        Me.lblS6.Text = "J torsion"
        Me.lblS7.Text = "Elastic moduli"
        Me.lblS8.Text = "Flange"
        Me.lblS9.Text = "Stem"
        Me.lblS10.Text = "Plastic modulus x-x"
        Me.lblS11.Text = "Distance to Elastic neutral axis x--x"
        Me.lblS12.Text = "Top"
        Me.lblS13.Text = "Bottom"
        ' Values pair with captions by position: area, Ixx, Iyy, two radii, the torsion constant,
        ' the elastic moduli at flange and stem, Smajor under the plastic modulus caption, then
        ' the distances to the neutral axis from top and bottom.
        Me.lblSect_0.Text = Format(mS.Area, "0.0")
        Me.lblSect_1.Text = Format(mS.Ixx, fmt)
        Me.lblSect_2.Text = Format(mS.Iyy, fmt)
        Me.lblSect_3.Text = Format(mS.rmajor, "0.0")
        Me.lblSect_4.Text = Format(mS.rminor, "0.0")
        Me.lblSect_5.Text = Format(mS.Jtorsion, fmt)
        Me.lblSect_6.Text = Format(mS.ZmajorTop, fmt)
        Me.lblSect_7.Text = Format(mS.ZmajorBot, fmt)
        Me.lblSect_8.Text = Format(mS.Smajor, fmt)
        ' xbar is measured up from the stem tip, so the flange-side distance is Depth - xbar; for
        ' example Depth 300 and xbar 220 show 80 at the top and 220 at the bottom.
        Me.lblSect_9.Text = Format(mS.Depth - mS.xbar, "0.0")
        Me.lblSect_10.Text = Format(mS.xbar, "0.0")

        ' Stresses and ratios are only written when some load is non-zero. Otherwise the earlier
        ' results are cleared.
        If mPu <> 0.0# Or mMux <> 0.0# Or mVuy <> 0.0# Then

            lblStress_0.Text = "Section elastic stresses"
            ' The flange and stem bending stresses are displayed with the opposite sign to the
            ' values read from mCC.
            lblStress_1.Text = "faxial    = " & Format(mCC.FcActual, "0.00")
            lblStress_2.Text = "fbx flange = " & Format(-mCC.FbxTopActual, "0.00")
            lblStress_3.Text = "fbx stem   = " & Format(-mCC.FbxBottomActual, "0.00")

            lblCodeCheck_0.Text = "Shear"
            lblCodeCheck_3.Text = "Vr/Vc = "
            ' ir10 is the shear ratio shown as Vr/Vc; DisplayPassFail colours its marker.
            lblCodeCheck_4.Text = Format(mCC.ir10, "#0.00")
            DisplayPassFail(lblPass_Fail_1, mCC.ir10)

            ' Only the equation name and the sign of mMux choose the text. A negative moment reads
            ' as stem in tension and zero or positive as stem in compression; for example H1-1b
            ' with Mux = -20 gives "H1-1b - Stem in bending tension". Any other equation name
            ' leaves the description blank.
            If mCC.CodeCheckEquation = "H1-1a" Then
                If mMux < 0.0# Then
                    CheckDescription = "H1-1a - Stem in bending tension"
                Else
                    CheckDescription = "H1-1a - Stem in bending compression"
                End If
            ElseIf mCC.CodeCheckEquation = "H1-1b" Then
                If mMux < 0.0# Then
                    CheckDescription = "H1-1b - Stem in bending tension"
                Else
                    CheckDescription = "H1-1b - Stem in bending compression"
                End If
            ElseIf mCC.CodeCheckEquation = "H2-1" Then
                If mMux < 0.0# Then
                    CheckDescription = "H2-1 - Stem in bending tension"
                Else
                    CheckDescription = "H2-1 - Stem in bending compression"
                End If
            End If
            ' The combined ratio is the sum of the two terms shown, for example 0.45 + 0.30 =
            ' 0.75, which gets a lime marker.
            tot_combined = mCC.ir1 + mCC.ir2

            lblCodeCheck_5.Text = CheckDescription
            lblCodeCheck_6.Text = Format(mCC.ir1, "#0.00") & " +"
            lblCodeCheck_7.Text = Format(mCC.ir2, "#0.00") & " = "
            lblCodeCheck_8.Text = Format(tot_combined, "#0.00")
            DisplayPassFail(lblPass_Fail_2, tot_combined)

        Else
            ClearCodeResults()
        End If
    End Sub
    '-----------------------------------------------------------------------------------------
    'Set pass or fail label
    '-----------------------------------------------------------------------------------------
    Private Sub DisplayPassFail(ByRef lbl As Label, ByRef IR As Double)
        ' -99 is taken as "no result" and hides the marker. Otherwise a ratio of exactly 1.00
        ' still passes in lime, and anything above it, such as 1.01, shows a red X.
        If IR = -99.0# Then
            lbl.Visible = False
        Else
            lbl.Visible = True
            If IR <= 1.0# Then
                lbl.BackColor = Color.Lime
                lbl.Text = ""
            Else
                lbl.BackColor = Color.Red
                lbl.Text = "X"
            End If
        End If
    End Sub
#End Region

#Region "Check sect"

    '----------------------------------------------------------------------------------------
    'Generate section
    '----------------------------------------------------------------------------------------
    Private Sub GenerateSection()

        '---Generate section using class functions
        mS = New cSectionProperties
        ' mS is replaced on every call, so nothing from the previous dimensions carries over.
        mS.ID = "UB"
        ' Joins the raw inputs, so 300, 200, 15 and 10 give "T 300x200 15 / 10" in the form's
        ' units; the printout repeats this text when the section passes.
        mS.UserDescription = "T " & mDepth & "x" & mBreadth & " " & mTflange & " / " & mTstem
        mS.SetDimensionsByShape("I", mDepth, mBreadth, mTflange, 0.0#, 0.0#, mTstem)
        '---Set units
        Select Case mUnits
            ' The units tag follows mUnits, and RunCodeCheck uses it to decide whether to convert
            ' to inches.
            Case "US"
                mS.Units = "inch"
            Case "UK"
                mS.Units = "mm"
        End Select

        mS.Shape = "T"

    End Sub

#End Region

#Region "Data entry check "

    '------------------------------------------------------------------------------------------
    'Check data
    '------------------------------------------------------------------------------------------
    Private Sub CheckData(ByRef HaveError As Boolean)

        ' Any previous message is cleared first, so correcting an input removes the red label.
        ' HaveError is only ever set to True here, so the caller must pass it in as False.
        DisplayError(Me.lblError, "clear")

        ' The checks run in this order and only the first failure is reported. The Fy limits apply to
        ' Fy in MPa, whatever the units typed. A blank Fy reads as 0, so this is the first
        ' message on an empty form.
        If mFy * mcvF * 6.895 < 100.0# Or mFy * mcvF * 6.895 > 800.0# Then
            ' In US mode mcvF is 1, so Fy = 50 is checked as 50 × 6.895 = 344.75 MPa and passes,
            ' while Fy = 10 gives 68.95 and is rejected.
            DisplayError(Me.lblError, "100 > Fy > 800 MPa")
            HaveError = True
            Exit Sub
        ElseIf mDepth <= 0.0# Then
            DisplayError(Me.lblError, "Depth <= 0")
            HaveError = True
            Exit Sub
        ElseIf mBreadth <= 0.0# Then
            DisplayError(Me.lblError, "Breadth <= 0")
            HaveError = True
            Exit Sub
        ElseIf mBreadth <= mTstem Then
            ' A breadth equal to the stem thickness is rejected too, because the test is <=. A
            ' blank stem (0) with a positive breadth passes this test and is caught later by the
            ' Stem T <= 0 test.
            DisplayError(Me.lblError, "Breadth < Stem T")
            HaveError = True
            Exit Sub
        ElseIf mTflange <= 0.0# Then
            DisplayError(Me.lblError, "Flange T <= 0")
            HaveError = True
            Exit Sub
        ElseIf mTflange > mDepth Then
            ' A flange exactly as thick as the depth is accepted; only a thicker one is rejected,
            ' for example Depth 10 with a flange of 12.
            DisplayError(Me.lblError, "Flange T > Depth")
            HaveError = True
            Exit Sub
        ElseIf mTstem <= 0.0# Then
            DisplayError(Me.lblError, "Stem T <= 0")
            HaveError = True
            Exit Sub
        End If

    End Sub
    '------------------------------------------------------------------------------------------------------------------------
    '* Draw section standard view
    '------------------------------------------------------------------------------------------------------------------------
    Private Function DrawSectionBMP(ByVal printaxes As Boolean, ByVal wid As Integer, _
                                    ByVal hgt As Integer) As System.Drawing.Bitmap

        ' Returns a new bitmap of the requested size with the section drawn to scale about its
        ' centre and, when printaxes is True, the x-x axis through the elastic neutral axis. The
        ' caller owns the returned bitmap; the graphics object and the shared pens, brushes and
        ' font are disposed before returning.
        Dim bmp As System.Drawing.Bitmap
        Dim grfx As System.Drawing.Graphics

        Dim myPENParcel As System.Drawing.Pen
        Dim myPENParcel0 As System.Drawing.Pen
        Dim myFont As System.Drawing.Font

        Dim myBrushAxes As System.Drawing.SolidBrush
        Dim myBrushSect As System.Drawing.SolidBrush
        Dim myBrushYield As System.Drawing.SolidBrush
        Dim myBrushElastic As System.Drawing.SolidBrush
        Dim myBrushKey As System.Drawing.SolidBrush

        Dim myPaper As System.Drawing.SizeF
        Dim scalef As Single
        Dim box As Single
        Dim boxBreadth As Single
        Dim maxBreadth As Single
        Dim area As Double

        Dim d, b, tf, e, hf, tw As Single
        Dim h, w As Single
        Dim wid1, hgt1, hgt1e, wid1tw As Single
        Dim xbarScaled, ybarScaled As Single
        Dim textH As Single
        Dim wscreen As Long
        Dim hscreen As Long

        Dim col1 As Single
        Dim col6 As Single
        Dim col10 As Single
        Dim row1 As Single
        Dim row9 As Single
        Dim row10 As Single
        Dim row11 As Single
        Dim row15 As Single

        '------Section dimensions
        d = mS.Depth
        ' Dimensions are read from mS in the form's units, because drawing runs before
        ' RunCodeCheck converts anything; only their proportions matter after scaling.
        b = mS.Bflange1
        tf = mS.Tflange1
        e = mS.Bflange2
        hf = mS.Tflange2
        tw = mS.tweb     'Web thickness

        '-----set-up the Drawing Surface and Graphics Object
        bmp = New System.Drawing.Bitmap(wid, hgt)
        grfx = System.Drawing.Graphics.FromImage(bmp)
        grfx.Clear(System.Drawing.Color.White)

        myPaper = New System.Drawing.SizeF(wid, hgt)
        wscreen = wid   'Define the screen width for drawing paper size
        hscreen = hgt

        ' With the origin moved to the bitmap centre just below, (0,0) is the middle of the
        ' picture and y grows downward, so row1 - h / 2 is the top edge of the section.
        row1 = 0        'Centre row of the bitmap
        col1 = 0        'Centre column of the bitmap

        '------Origin at centre of bitmap
        grfx.TranslateTransform(wscreen / 2, hscreen / 2)

        '------Define pens etc.
        myPENParcel = New System.Drawing.Pen(System.Drawing.Color.Black, 0.0!)
        ' A pen width of 0 draws one-pixel lines at any scale; the arrow-capped dashed pen is used
        ' only for the y-y axis of round shapes.
        myPENParcel.DashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        myPENParcel.EndCap = System.Drawing.Drawing2D.LineCap.ArrowAnchor
        myPENParcel0 = New System.Drawing.Pen(System.Drawing.Color.Black, 0.0!)
        myPENParcel0.DashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        myFont = New System.Drawing.Font("Arial", 8, System.Drawing.FontStyle.Regular)
        myBrushAxes = New System.Drawing.SolidBrush(System.Drawing.Color.Red)
        myBrushSect = New System.Drawing.SolidBrush(System.Drawing.Color.Black)
        myBrushYield = New System.Drawing.SolidBrush(System.Drawing.Color.Red)
        myBrushElastic = New System.Drawing.SolidBrush(System.Drawing.Color.Green)
        myBrushKey = New System.Drawing.SolidBrush(System.Drawing.Color.White)
        ' Font line height, used to centre the "x" labels vertically on the axis line and to keep
        ' the left label clear of it.
        textH = myFont.GetHeight()

        '----Proportion of the screen used by the section
        area = 0.6

        '-----Scale factor
        Select Case mS.Shape
            ' The section fits within 60% of both height and width, and the smaller factor wins. A
            ' 300 by 200 tee in a 300-wide, 200-high bitmap gives 0.6 × 200 / 300 = 0.4 by depth
            ' and 0.6 × 300 / 200 = 0.9 by breadth, so scalef = 0.4 and the tee is drawn 120 by 80
            ' pixels.
            Case "I", "[", "[]", "T"
                box = area * hscreen / d           'Scale to fit the depth
                ' The widest of the two flanges and the stem sets the width. A zero maximum falls
                ' back to the depth factor instead of dividing by zero.
                maxBreadth = Math.Max(Math.Max(b, e), tw)
                If maxBreadth > 0 Then
                    boxBreadth = area * wscreen / maxBreadth     'Scale to fit the widest part
                    If box < boxBreadth Then
                        scalef = box
                    Else
                        scalef = boxBreadth
                    End If
                Else
                    scalef = box
                End If
            Case "O"
                scalef = area * wscreen / d
        End Select

        '--------Scaled dimensions
        h = scalef * d              'Overall depth
        w = scalef * b              'Overall breadth
        wid1 = scalef * tf          'Flange T
        hgt1 = scalef * e           'Bottom bulb breadth
        hgt1e = scalef * hf         'Bottom bulb T
        wid1tw = scalef * tw        'Stem T
        xbarScaled = scalef * mS.xbar
        ybarScaled = scalef * mS.ybar

        '---- Draw shape
        Select Case mS.Shape
            Case "I", "[", "T"
                ' For a tee the stem is a rectangle the full depth of the section, centred
                ' horizontally; the top flange drawn next covers its upper part.
                If mS.Shape = "I" Or mS.Shape = "T" Then
                    '------Stem, centred
                    col6 = col1 - wid1tw / 2
                    ' row10 and row11 hold a width and a height here, not row positions, for the
                    ' DrawRectangle and FillRectangle calls.
                    row9 = row1 - h / 2         '1/2 depth
                    row10 = wid1tw
                    row11 = h
                    'Draw outer rectangle
                    grfx.DrawRectangle(myPENParcel0, col6, row9, row10, row11)
                    'Fill rectangle
                    grfx.FillRectangle(myBrushSect, col6, row9, row10, row11)
                Else
                    '------Web at the left edge '[ channel'
                    col6 = col1 - w / 2
                    row9 = row1 - h / 2         '1/2 depth
                    row10 = wid1tw
                    row11 = h
                    'Draw outer rectangle
                    grfx.DrawRectangle(myPENParcel0, col6, row9, row10, row11)
                    'Fill rectangle
                    grfx.FillRectangle(myBrushSect, col6, row9, row10, row11)
                End If

                '------Top flange
                col6 = col1 - w / 2
                ' The top flange spans the full scaled breadth w, centred, starting at the top
                ' edge of the section.
                row9 = row1 - h / 2
                row10 = w
                row11 = wid1
                'Draw
                grfx.DrawRectangle(myPENParcel0, col6, row9, row10, row11)
                'Fill
                grfx.FillRectangle(myBrushSect, col6, row9, row10, row11)

                '------Bottom flange
                col6 = col1 - hgt1 / 2
                ' The bottom flange sits with its lower edge on the bottom edge of the section and
                ' uses the second flange width and thickness read from mS.
                row9 = row1 + h / 2 - hgt1e
                row10 = hgt1
                row11 = hgt1e
                'Draw rectangle
                grfx.DrawRectangle(myPENParcel0, col6, row9, row10, row11)
                'Fill rectangle
                grfx.FillRectangle(myBrushSect, col6, row9, row10, row11)
            Case "[]"
                'One end
                col6 = col1 - w / 2      'X coord of left hand side
                row9 = row1 - h / 2         '1/2 depth
                row10 = wid1tw
                row11 = h
                'Draw
                grfx.DrawRectangle(System.Drawing.Pens.Black, col6, row9, row10, row11)
                'Fill
                grfx.FillRectangle(myBrushSect, col6, row9, row10, row11)

                'Other end
                col6 = col1 + w / 2 - wid1tw
                'Draw
                grfx.DrawRectangle(System.Drawing.Pens.Black, col6, row9, row10, row11)
                'Fill
                grfx.FillRectangle(myBrushSect, col6, row9, row10, row11)

                'Top flange
                col6 = col1 - w / 2
                row9 = row1 - h / 2
                row10 = w
                row11 = wid1
                'Draw rectangle
                grfx.DrawRectangle(System.Drawing.Pens.Black, col6, row9, row10, row11)
                'Fill rectangle
                grfx.FillRectangle(myBrushSect, col6, row9, row10, row11)

                'Bottom flange
                col6 = col1 - w / 2      'X coord of left hand side
                row9 = row1 + h / 2 - wid1
                row10 = w
                row11 = wid1
                'Draw
                grfx.DrawRectangle(System.Drawing.Pens.Black, col6, row9, row10, row11)
                'Fill
                grfx.FillRectangle(myBrushSect, col6, row9, row10, row11)

            Case "O"
                Dim mypen As Pen = New Pen(Color.Black, 1.0!)       'Shape outline
                If d > 2 * tw Then
                    '------Outside bdy
                    col6 = col1 - h / 2
                    row9 = row1 - h / 2
                    row10 = h
                    row11 = h
                    grfx.DrawEllipse(mypen, col6, row9, row10, row11)
                    grfx.FillEllipse(myBrushSect, col6, row9, row10, row11)

                    '------Inside bdy
                    col6 = col1 - h / 2 + wid1tw
                    row9 = row1 - h / 2 + wid1tw
                    row10 = h - 2 * wid1tw
                    row11 = row10
                    'Draw
                    grfx.DrawEllipse(mypen, col6, row9, row10, row11)
                    'Fill
                    grfx.FillEllipse(myBrushKey, col6, row9, row10, row11)
                Else
                    grfx.DrawString("ID>OD", myFont, myBrushAxes, 0.0!, 0.0!)
                    myFont.Dispose()
                    myBrushAxes.Dispose()
                End If
        End Select

        '------Draw in the axes for the section: x-x horizontal
        '                                          y-y vertical
        If printaxes = True Then
            Select Case mS.Shape
                Case "O"
                    'x-x axis label
                    col10 = (0.5 * wscreen - 10)
                    grfx.DrawString("xx", myFont, System.Drawing.Brushes.Black, col10 - 25, row1)

                    'y-y axis
                    row15 = (-0.5 * wscreen)
                    grfx.DrawLine(myPENParcel, col1, row1, col1, row15)
                    grfx.DrawString("  yy", myFont, System.Drawing.Brushes.Black, col1, row15)

                Case Else
                    'x-x axis through the elastic neutral axis
                    col6 = (-0.25 * wid)
                    ' The axis lies xbar above the bottom edge (row1 + h / 2), matching
                    ' DisplayResults, where xbar is the stem-side distance. It spans the middle
                    ' half of the bitmap, from -wid / 4 to +wid / 4.
                    row9 = row1 + h / 2 - xbarScaled
                    col10 = (0.25 * wid)
                    row15 = row9
                    grfx.DrawLine(myPENParcel0, col6, row9, col10, row15)
                    ' Each label sits 5 pixels beyond its end of the axis; the left one is shifted
                    ' a further text height so its text stays clear of the line.
                    grfx.DrawString("x", myFont, System.Drawing.Brushes.Black, col6 - 5 - textH, row9 - textH / 2)
                    grfx.DrawString("x", myFont, System.Drawing.Brushes.Black, col10 + 5, row9 - textH / 2)
            End Select
        End If
        ' Drawing is finished, so the drawing objects are released here; the bitmap itself is
        ' returned for the caller to own.
        grfx.Dispose() : myPENParcel.Dispose() : myPENParcel0.Dispose() : myFont.Dispose() : myBrushAxes.Dispose()
        myBrushSect.Dispose() : myBrushYield.Dispose() : myBrushElastic.Dispose() : myBrushKey.Dispose()

        Return bmp

    End Function

#End Region

#Region "Print section"

    ''' <summary>
    ''' Prints or previews a one-page calc sheet. Reading mS.Area throws while mS is still Nothing,
    ''' which lasts until an input set first passes CheckData, and the Catch turns that into a
    ''' message instead of a print job.
    ''' </summary>
    Public Sub PrintOutput(ByVal IsPrintPreview As Boolean)
        Dim X As Double
        Dim fd_print As Printing.PrintDocument

        Try
            X = mS.Area
        Catch ex As Exception
            DisplayError(lblError, "No section created yet")
            Exit Sub
        End Try

        'Create print document
        fd_print = New Printing.PrintDocument
        'Set up standard print controler
        fd_print.PrintController = New Printing.StandardPrintController
        ' Cancelling the printer dialog drops the document and returns; nothing is printed or
        ' previewed.
        If PrintDialog1.ShowDialog = System.Windows.Forms.DialogResult.OK Then
            fd_print.PrinterSettings.PrinterName = PrintDialog1.PrinterSettings.PrinterName

            'Margins in hundredths of an inch
            fd_print.DefaultPageSettings.Margins = New Printing.Margins(40, 10, 15, 10)

            'The origin is set to the page margins if true, or to the top left corner of the printable area if false.
            fd_print.OriginAtMargins = True

        Else
            fd_print = Nothing
            Exit Sub
        End If

        ' If the General1 prompt returns False, the job stops here after the printer has been
        ' chosen.
        If Not General1.AskCalcSheetData() Then Exit Sub
        'Add handler
        AddHandler fd_print.PrintPage, AddressOf Print_Output

        ' Print_Output draws the page whenever the document asks for one, both for the preview
        ' dialog, which is shown modally, and for Print.
        If IsPrintPreview = True Then
            PrintPreviewDialog1.Document = fd_print
            PrintPreviewDialog1.UseAntiAlias = True
            PrintPreviewDialog1.WindowState = FormWindowState.Maximized
            PrintPreviewDialog1.ShowDialog()
        Else
            fd_print.Print()
        End If

        'tidy up
        RemoveHandler fd_print.PrintPage, AddressOf Print_Output
        ' The handler is removed and the document disposed after either path, because ShowDialog
        ' and Print both return only when their pages are done.
        fd_print.Dispose()

    End Sub

    ''' <summary>
    ''' Lays the page out from top to bottom: title, loads, section data and code check. Each helper
    ''' takes y by reference and advances it; a three-line footer follows at the foot of the page.
    ''' </summary>
    Public Sub Print_Output(ByVal sender As System.Object, _
    ByVal e As System.Drawing.Printing.PrintPageEventArgs)

        Dim tabstp As Integer
        Dim myFont As Font
        Dim printFontCode As Font

        Dim lineheight As Single
        Dim sizeF As SizeF
        Dim col1 As Integer
        Dim col2, col3, col4, col5 As Single
        Dim col6, col7, col8, col9, col10 As Single

        Dim y As Single

        'Print headers and get starting y position
        If Not General1.PrintCalcSheetHeaderNET(mRegistereduser, e, False) Then Exit Sub

        ' A fixed starting height below the header that the General1 routine has just drawn.
        y = 180.0!

        '----------Set fonts, column headings, etc.
        tabstp = e.MarginBounds.Width / 10
        ' The page is split into ten equal columns tabstp apart. tabstp is an Integer, so Width /
        ' 10 rounds to the nearest whole number with ties to even: a width of 745 gives 74, 755
        ' gives 76, and 750 gives 75, which puts col5 at X + 300.
        col1 = e.MarginBounds.X
        col2 = col1 + tabstp
        col3 = col1 + 2 * tabstp
        col4 = col1 + 3 * tabstp
        col5 = col1 + 4 * tabstp
        col6 = col1 + 5 * tabstp
        col7 = col1 + 6 * tabstp
        col8 = col1 + 7 * tabstp
        col9 = col1 + 8 * tabstp
        col10 = col1 + 9 * tabstp

        myFont = New Font("Courier New", 10, FontStyle.Regular)
        printFontCode = New Font("Courier New", 10, FontStyle.Bold)

        lineheight = myFont.GetHeight(e.Graphics)

        sizeF = New SizeF(e.MarginBounds.X, CSng(e.MarginBounds.Y))

        '----print document identifier
        e.Graphics.DrawString(mTitle, printFontCode, System.Drawing.Brushes.Black, col1, y)

        y = y + 2 * lineheight
        '--------Print design loads
        PrintDesignLoads(e, y)

        y = y + 2 * lineheight
        'Display section data
        PrintSectionData(e, y)

        y = y + 2 * lineheight
        '-----------------------------------------------------
        'Output summary of code check
        PrintAISCCodeCheckResults(e, y)

        y = y + lineheight
        y = y + lineheight
        '-----------------------------------------------------
        'Print footer
        y = e.MarginBounds.Bottom - 4 * lineheight
        ' The footer is placed from the bottom margin, four lines up, not from y.
        e.Graphics.DrawString(General1.Footer1, myFont, System.Drawing.Brushes.Black, col1, y)
        y = y + lineheight
        e.Graphics.DrawString(General1.Footer2, myFont, System.Drawing.Brushes.Black, col1, y)
        y = y + lineheight
        e.Graphics.DrawString(General1.Footer3, myFont, System.Drawing.Brushes.Black, col1, y)
        myFont.Dispose() : printFontCode.Dispose()

    End Sub

    ''' <summary>
    ''' Prints the loads as typed, in the form's units, then the required moments read from
    ''' mCC.B1_Mux and B1_Muy. The column grid is recomputed the same way as in Print_Output.
    ''' </summary>
    Private Sub PrintDesignLoads(ByVal e As Printing.PrintPageEventArgs, ByRef y As Single)
        Dim tabstp As Integer
        Dim myFont As Font
        Dim FntB As Font
        Dim lineheight As Single
        Dim sizeF As SizeF
        Dim col1 As Integer
        Dim col2, col3, col4, col5 As Single
        Dim col6, col7, col8, col9, col10 As Single
        Dim fine As String
        Dim force As String
        Dim large As String

        tabstp = e.MarginBounds.Width / 10
        col1 = e.MarginBounds.X
        col2 = col1 + tabstp
        col3 = col1 + 2 * tabstp
        col4 = col1 + 3 * tabstp
        col5 = col1 + 4 * tabstp
        col6 = col1 + 5 * tabstp
        col7 = col1 + 6 * tabstp
        col8 = col1 + 7 * tabstp
        col9 = col1 + 8 * tabstp
        col10 = col1 + 9 * tabstp

        myFont = New Font("Courier New", 10, FontStyle.Regular)
        FntB = New Font("Courier New", 10, FontStyle.Bold)

        lineheight = myFont.GetHeight(e.Graphics)

        sizeF = New SizeF(e.MarginBounds.X, CSng(e.MarginBounds.Y))

        ' The single-line If runs all three assignments before Else when UK is selected, and the
        ' three after it otherwise.
        If mUnits = "UK" Then fine = "m" : force = "kN" : large = "kN-m" Else fine = "ft" : force = "kip" : large = "kip-in"

        y = y + lineheight
        e.Graphics.DrawString("Design loads ", FntB, System.Drawing.Brushes.Black, col1, y)

        y = y + lineheight
        ' The unit captions are printed once, over the force column and the moment column, rather
        ' than after each value.
        e.Graphics.DrawString(force, myFont, System.Drawing.Brushes.Black, col3, y)
        e.Graphics.DrawString(large, myFont, System.Drawing.Brushes.Black, col7, y)

        y = y + lineheight
        e.Graphics.DrawString("Axial load (Pr)  = " & Format(mPu, "##,##0.00"), myFont, System.Drawing.Brushes.Black, col1, y)
        e.Graphics.DrawString("Moment x-x (Mrx) = " & Format(mMux, "##,##0.00"), myFont, System.Drawing.Brushes.Black, col5, y)

        y = y + lineheight
        If mS.Shape = "O" Then
            e.Graphics.DrawString("Shear (vect sum) = " & Format(mVuy, "##,##0.00"), myFont, System.Drawing.Brushes.Black, col1, y)
        Else
            e.Graphics.DrawString("Shear load (Vry) = " & Format(mVuy, "##,##0.00"), myFont, System.Drawing.Brushes.Black, col1, y)
        End If
        e.Graphics.DrawString("Moment y-y (Mry) = " & Format(mMuy, "##,##0.00"), myFont, System.Drawing.Brushes.Black, col5, y)

        y = y + 2 * lineheight
        e.Graphics.DrawString("Required capacity moments (Chapter C). B2 is taken as zero.", myFont, System.Drawing.Brushes.Black, col1, y)
        y = y + lineheight
        ' These values come from mCC and so belong to the last check that ran; they match the
        ' current inputs only if the last recalculation passed CheckData.
        e.Graphics.DrawString("Mr(x) = " & Format(mCC.B1_Mux, "##,##0.00"), myFont, System.Drawing.Brushes.Black, col1, y)
        e.Graphics.DrawString("Mr(y) = " & Format(mCC.B1_Muy, "##,##0.00"), myFont, System.Drawing.Brushes.Black, col5, y)
        e.Graphics.DrawString(large, myFont, System.Drawing.Brushes.Black, col7, y)
        myFont.Dispose() : FntB.Dispose()

    End Sub

    ''' <summary>
    ''' Prints lengths and Fy as typed, then dimensions and properties read from mS, which in UK
    ''' mode is back in millimetres after RunCodeCheck.
    ''' </summary>
    Private Sub PrintSectionData(ByVal e As Printing.PrintPageEventArgs, ByRef y As Single)
        Dim tabstp As Integer
        Dim myFont As Font
        Dim FntB As Font
        Dim lineheight As Single
        Dim sizeF As SizeF
        Dim col1 As Integer
        Dim col2, col3, col4, col5 As Single
        Dim col6, col7, col8, col9, col10 As Single
        Dim lgth, aunits, nunits, iunits, sunits, wunits As String
        Dim wt As String

        tabstp = e.MarginBounds.Width / 10
        col1 = e.MarginBounds.X
        col2 = col1 + tabstp
        col3 = col1 + 2 * tabstp
        col4 = col1 + 3 * tabstp
        col5 = col1 + 4 * tabstp
        col6 = col1 + 5 * tabstp
        col7 = col1 + 6 * tabstp
        col8 = col1 + 7 * tabstp
        col9 = col1 + 8 * tabstp
        col10 = col1 + 9 * tabstp

        myFont = New Font("Courier New", 10, FontStyle.Regular)
        FntB = New Font("Courier New", 10, FontStyle.Bold)

        lineheight = myFont.GetHeight(e.Graphics)

        sizeF = New SizeF(e.MarginBounds.X, CSng(e.MarginBounds.Y))

        '----Print section properties
        If mUnits = "UK" Then
            ' Unit suffixes chosen by mUnits; they match mS because RunCodeCheck leaves it in mm
            ' for UK and in inches for US.
            lgth = "mm" : aunits = " mm2" : nunits = " mm3" : iunits = " mm4" : sunits = " mm6" : wunits = " MPa"
            wt = "w = " & Format((mS.Area / 1000 ^ 2) * 7850, "0") & " kg/m"
        Else
            lgth = "in" : aunits = " in2" : nunits = " in3" : iunits = " in4" : sunits = " in6" : wunits = " ksi"
            wt = "w = " & Format(mS.Area / 144 * 7.85 * 62.5, "0") & " lb/ft"
        End If

        e.Graphics.DrawString("Effective lengths ", FntB, System.Drawing.Brushes.Black, col1, y)
        y = y + lineheight
        ' The effective lengths are printed without a format, so they appear as the default
        ' Double-to-string conversion gives them, for example 3000 as "3000".
        e.Graphics.DrawString("Lb = " & mLb, myFont, System.Drawing.Brushes.Black, col1, y)
        e.Graphics.DrawString("Lc.x = " & mLcolx, myFont, System.Drawing.Brushes.Black, col3, y)
        e.Graphics.DrawString("Lc.y = " & mLcoly, myFont, System.Drawing.Brushes.Black, col5, y)
        e.Graphics.DrawString("Lc.z = " & mLcolz, myFont, System.Drawing.Brushes.Black, col7, y)

        y = y + 2 * lineheight
        e.Graphics.DrawString("Section", FntB, System.Drawing.Brushes.Black, col1, y)
        e.Graphics.DrawString("Fy =" & Format(mFy, "0.0") & wunits, myFont, System.Drawing.Brushes.Black, col5, y)

        y = y + lineheight
        e.Graphics.DrawString("Depth = " & Format(mS.Depth, "0.0"), myFont, System.Drawing.Brushes.Black, col1, y)
        e.Graphics.DrawString("Breadth = " & Format(mS.Bflange1, "0.0"), myFont, System.Drawing.Brushes.Black, col3, y)
        e.Graphics.DrawString("T flange = " & Format(mS.Tflange1, "0.0"), myFont, System.Drawing.Brushes.Black, col5, y)
        e.Graphics.DrawString("t stem = " & Format(mS.tweb, "0.0"), myFont, System.Drawing.Brushes.Black, col8, y)

        y = y + lineheight
        e.Graphics.DrawString("Area = " & Format(mS.Area, "###,### ") & aunits, myFont, System.Drawing.Brushes.Black, col1, y)
        e.Graphics.DrawString("J = " & Format(mS.Jtorsion, "0.00") & iunits, myFont, System.Drawing.Brushes.Black, col5, y)

        y = y + lineheight
        ' "scientific" is the named exponential format of Format, so 12345 prints as 1.23E+04.
        e.Graphics.DrawString("Ix = " & Format(mS.Ixx, "scientific"), myFont, System.Drawing.Brushes.Black, col1, y)
        e.Graphics.DrawString("Iy = " & Format(mS.Iyy, "scientific") & iunits, myFont, System.Drawing.Brushes.Black, col5, y)

        y = y + 2 * lineheight
        e.Graphics.DrawString("Elastic Mod x-x flange = " & Format(mS.ZmajorTop, "###,###,###"), myFont, System.Drawing.Brushes.Black, col1, y)
        e.Graphics.DrawString("Elastic Mod x-x stem = " & Format(mS.ZmajorBot, "###,###,###"), myFont, System.Drawing.Brushes.Black, col5, y)

        y = y + lineheight
        e.Graphics.DrawString("Elastic Mod y-y = " & Format(mS.Zyy, "##,###,###"), myFont, System.Drawing.Brushes.Black, col1, y)

        y = y + lineheight
        e.Graphics.DrawString("Plastic Mod x-x = " & Format(mS.Sxx, "###,###,###") & nunits, myFont, System.Drawing.Brushes.Black, col1, y)
        e.Graphics.DrawString("Plastic mod y-y = " & Format(mS.Syy, "##,###,###") & nunits, myFont, System.Drawing.Brushes.Black, col5, y)

        y = y + 2 * lineheight
        e.Graphics.DrawString("rx = " & Format(mS.rxx, "###0.0 "), myFont, System.Drawing.Brushes.Black, col1, y)
        e.Graphics.DrawString("ry = " & Format(mS.ryy, "###0.0 ") & lgth, myFont, System.Drawing.Brushes.Black, col5, y)

        y = y + lineheight
        ' The slenderness ratios divide the typed effective lengths by the radii of gyration, both
        ' in the form's length unit; 3000 mm over 30 mm prints 100.0.
        e.Graphics.DrawString("Lx/rx = " & Format(mLcolx / mS.rxx, "###0.0 "), myFont, System.Drawing.Brushes.Black, col1, y)
        e.Graphics.DrawString("Ly/ry = " & Format(mLcoly / mS.ryy, "###0.0 "), myFont, System.Drawing.Brushes.Black, col5, y)

        y = y + 2 * lineheight
        e.Graphics.DrawString("Distances to elastic neutral axis", myFont, System.Drawing.Brushes.Black, col1, y)
        y = y + lineheight
        e.Graphics.DrawString("Top (flange)", myFont, System.Drawing.Brushes.Black, col1, y)
        ' Same split as on screen: Depth - xbar to the flange face, xbar to the stem tip.
        e.Graphics.DrawString(Format(mS.Depth - mS.xbar, "###0.0 "), myFont, System.Drawing.Brushes.Black, col4, y)
        y = y + lineheight
        e.Graphics.DrawString("Bottom (stem)", myFont, System.Drawing.Brushes.Black, col1, y)
        e.Graphics.DrawString(Format(mS.xbar, "###0.0 "), myFont, System.Drawing.Brushes.Black, col4, y)

        y = y + 2 * lineheight
        myFont.Dispose() : FntB.Dispose()
    End Sub

    ''' <summary>
    ''' Prints the governing interaction equation with its formula text, the two ratio terms and
    ''' their sum, the shear result and an overall verdict.
    ''' </summary>
    Private Sub PrintAISCCodeCheckResults(ByVal e As Printing.PrintPageEventArgs, ByRef y As Single)
        Dim tabstp As Integer
        Dim myFont As Font
        Dim FntB As Font
        Dim FntBU As Font
        Dim lineheight As Single
        Dim sizeF As SizeF
        Dim col1 As Integer
        Dim col2, col3, col4, col5 As Single
        Dim col6, col7, col8, col9, col10 As Single
        Dim CodeCheck As String = Nothing
        Dim tot_combined As Double
        Dim txt2 As String = Nothing

        tabstp = e.MarginBounds.Width / 10
        col1 = e.MarginBounds.X
        col2 = col1 + tabstp
        col3 = col1 + 2 * tabstp
        col4 = col1 + 3 * tabstp
        col5 = col1 + 4 * tabstp
        col6 = col1 + 5 * tabstp
        col7 = col1 + 6 * tabstp
        col8 = col1 + 7 * tabstp
        col9 = col1 + 8 * tabstp
        col10 = col1 + 9 * tabstp

        myFont = New Font("Courier New", 10, FontStyle.Regular)
        FntB = New Font("Courier New", 10, FontStyle.Bold)
        FntBU = New Font("Courier New", 10, FontStyle.Bold Or FontStyle.Underline)

        lineheight = myFont.GetHeight(e.Graphics)

        sizeF = New SizeF(e.MarginBounds.X, CSng(e.MarginBounds.Y))

        '--------Print AISC code check results
        e.Graphics.DrawString("Code check results", FntB, System.Drawing.Brushes.Black, col1, y)
        y = y + lineheight

        With mCC
            ' Same equation and moment-sign rules as DisplayResults, with the matching formula
            ' text added for each equation.
            If mCC.CodeCheckEquation = "H1-1a" Then
                If mMux < 0.0# Then
                    CodeCheck = "H1-1a - Stem in bending tension"
                Else
                    CodeCheck = "H1-1a - Stem in bending compression"
                End If
                txt2 = " Pr/Pc + 8/9(Mrx/Mcx) = "

            ElseIf mCC.CodeCheckEquation = "H1-1b" Then
                If mMux < 0.0# Then
                    CodeCheck = "H1-1b - Stem in bending tension"
                Else
                    CodeCheck = "H1-1b - Stem in bending compression"
                End If
                txt2 = " Pr/2.Pc + (Mrx/Mcx) = "

            ElseIf mCC.CodeCheckEquation = "H2-1" Then
                If mMux < 0.0# Then
                    CodeCheck = "H2-1 - Stem in bending tension"
                Else
                    CodeCheck = "H2-1 - Stem in bending compression"
                End If
                txt2 = " fa/Fa + fbw/Fbw  = "
            End If

            e.Graphics.DrawString(CodeCheck, myFont, System.Drawing.Brushes.Black, col1, y)
            y = y + lineheight
            e.Graphics.DrawString(txt2, myFont, System.Drawing.Brushes.Black, col1, y)

            ' The terms and their sum print on one line, for example "0.52 + 0.31 = 0.83".
            tot_combined = .ir1 + .ir2
            CodeCheck = Format(.ir1, "#0.00") & " + " & Format(.ir2, "#0.00") _
                & " = " & Format(tot_combined, "#0.00")
            e.Graphics.DrawString(CodeCheck, myFont, System.Drawing.Brushes.Black, col5, y)

            y = y + lineheight * 2
            e.Graphics.DrawString("Shear.   " & .Vc_eqn, myFont, System.Drawing.Brushes.Black, col1, y)
            y = y + lineheight
            e.Graphics.DrawString("Vr/Vc  = " & Format(.ir10, "#0.00"), myFont, System.Drawing.Brushes.Black, col1, y)

            y = y + 4 * lineheight

            ' The section passes only if both the combined ratio and the shear ratio are at most
            ' 1. Combined 0.83 with shear 1.05 prints "Section fails". On success the line repeats
            ' the UserDescription built in GenerateSection.
            If tot_combined <= 1.0# And mCC.ir10 <= 1 Then
                e.Graphics.DrawString("Section O.K.    use  " & mS.UserDescription, FntBU, System.Drawing.Brushes.Black, col4, y)
            Else
                e.Graphics.DrawString("Section fails", FntBU, System.Drawing.Brushes.Black, col4, y)
            End If

        End With
        myFont.Dispose() : FntB.Dispose() : FntBU.Dispose()

    End Sub

#End Region

#Region "Auxiliary functions"

    ''' <summary>
    ''' The text "clear" in any letter case hides the label; any other text shows it in white on
    ''' red. Each call overwrites the text, so only the latest message is visible.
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

#End Region

#Region "Enter exit events for input  controls "

    ''' <summary>
    ''' Each input box wires the same four events: Enter and Leave go to the shared focus helpers,
    ''' KeyPress goes to KeyPress_TAB, and TextChanged goes to Input with the box's index. The form
    ''' therefore recalculates on every change of text, including changes made in code.
    ''' </summary>
    Private Sub txtIn_0_Enter() Handles txtIn_0.Enter
        Got_focus_txt(Me.txtIn_0)
    End Sub

    Private Sub txtIn_0_Leave() Handles txtIn_0.Leave
        Lost_focus_txt(Me.txtIn_0)
    End Sub
    Private Sub txtIn_0_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtIn_0.KeyPress
        KeyPress_TAB(e)
    End Sub
    Private Sub txtIn_0_TextChanged() Handles txtIn_0.TextChanged
        Input(0)
    End Sub

    Private Sub txtIn_1_Enter() Handles txtIn_1.Enter
        Got_focus_txt(txtIn_1)
    End Sub

    Private Sub txtIn_1_Leave() Handles txtIn_1.Leave
        Lost_focus_txt(txtIn_1)
    End Sub
    Private Sub txtIn_1_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtIn_1.KeyPress
        KeyPress_TAB(e)
    End Sub
    Private Sub txtIn_1_TextChanged() Handles txtIn_1.TextChanged
        Input(1)
    End Sub

    Private Sub txtIn_Lcx_Enter() Handles txtIn_Lcx.Enter
        Got_focus_txt(txtIn_Lcx)
    End Sub

    Private Sub txtIn_Lcx_Leave() Handles txtIn_Lcx.Leave
        Lost_focus_txt(txtIn_Lcx)
    End Sub
    Private Sub txtIn_Lcx_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtIn_Lcx.KeyPress
        KeyPress_TAB(e)
    End Sub
    Private Sub txtIn_Lcx_TextChanged() Handles txtIn_Lcx.TextChanged
        Input(2)
    End Sub
    Private Sub txtIn_Lcy_Enter() Handles txtIn_Lcy.Enter
        Got_focus_txt(txtIn_Lcy)
    End Sub

    Private Sub txtIn_Lcy_Leave() Handles txtIn_Lcy.Leave
        Lost_focus_txt(txtIn_Lcy)
    End Sub
    Private Sub txtIn_Lcy_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtIn_Lcy.KeyPress
        KeyPress_TAB(e)
    End Sub
    Private Sub txtIn_Lcy_TextChanged() Handles txtIn_Lcy.TextChanged
        Input(3)
    End Sub
    Private Sub txtIn_Lcz_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtIn_Lcz.Enter
        Got_focus_txt(txtIn_Lcz)

    End Sub
    Private Sub txtIn_Lcz_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtIn_Lcz.Leave
        Lost_focus_txt(txtIn_Lcz)

    End Sub
    Private Sub txtIn_Lcz_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtIn_Lcz.KeyPress
        KeyPress_TAB(e)

    End Sub
    ''' <summary>
    ''' Lcz feeds Input(10), the index under which Input reads mLcolz.
    ''' </summary>
    Private Sub txtIn_Lcz_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtIn_Lcz.TextChanged
        Input(10)

    End Sub
    Private Sub txtIn_4_Enter() Handles txtIn_4.Enter
        Got_focus_txt(Me.txtIn_4)
    End Sub

    Private Sub txtIn_4_Leave() Handles txtIn_4.Leave
        Lost_focus_txt(Me.txtIn_4)
    End Sub
    Private Sub txtIn_4_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtIn_4.KeyPress
        KeyPress_TAB(e)
    End Sub
    Private Sub txtIn_4_TextChanged() Handles txtIn_4.TextChanged
        Input(4)
    End Sub

    Private Sub txtIn_5_Enter() Handles txtIn_5.Enter
        Got_focus_txt(Me.txtIn_5)
    End Sub

    Private Sub txtIn_5_Leave() Handles txtIn_5.Leave
        Lost_focus_txt(Me.txtIn_5)
    End Sub
    Private Sub txtIn_5_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtIn_5.KeyPress
        KeyPress_TAB(e)
    End Sub
    Private Sub txtIn_5_TextChanged() Handles txtIn_5.TextChanged
        Input(5)
    End Sub

    Private Sub txtIn_6_Enter() Handles txtIn_6.Enter
        Got_focus_txt(Me.txtIn_6)
    End Sub

    Private Sub txtIn_6_Leave() Handles txtIn_6.Leave
        Lost_focus_txt(Me.txtIn_6)
    End Sub
    Private Sub txtIn_6_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtIn_6.KeyPress
        KeyPress_TAB(e)
    End Sub
    Private Sub txtIn_6_TextChanged() Handles txtIn_6.TextChanged
        Input(6)
    End Sub

    ''' <summary>
    ''' The tee dimension boxes go through InputDims instead of Input, with indexes 0 to 3.
    ''' </summary>
    Private Sub txtTeeIn_0_Enter() Handles txtTeeIn_0.Enter
        Got_focus_txt(txtTeeIn_0)
    End Sub

    Private Sub txtTeeIn_0_Leave() Handles txtTeeIn_0.Leave
        Lost_focus_txt(txtTeeIn_0)
    End Sub
    Private Sub txtTeeIn_0_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTeeIn_0.KeyPress
        KeyPress_TAB(e)
    End Sub
    Private Sub txtTeeIn_0_TextChanged() Handles txtTeeIn_0.TextChanged
        InputDims(0)
    End Sub

    Private Sub txtTeeIn_1_Enter() Handles txtTeeIn_1.Enter
        Got_focus_txt(txtTeeIn_1)
    End Sub

    Private Sub txtTeeIn_1_Leave() Handles txtTeeIn_1.Leave
        Lost_focus_txt(txtTeeIn_1)
    End Sub
    Private Sub txtTeeIn_1_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTeeIn_1.KeyPress
        KeyPress_TAB(e)
    End Sub
    Private Sub txtTeeIn_1_TextChanged() Handles txtTeeIn_1.TextChanged
        InputDims(1)
    End Sub

    Private Sub txtTeeIn_2_Enter() Handles txtTeeIn_2.Enter
        Got_focus_txt(txtTeeIn_2)
    End Sub

    Private Sub txtTeeIn_2_Leave() Handles txtTeeIn_2.Leave
        Lost_focus_txt(txtTeeIn_2)
    End Sub
    Private Sub txtTeeIn_2_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTeeIn_2.KeyPress
        KeyPress_TAB(e)
    End Sub
    Private Sub txtTeeIn_2_TextChanged() Handles txtTeeIn_2.TextChanged
        InputDims(2)
    End Sub

    Private Sub txtTeeIn_3_Enter() Handles txtTeeIn_3.Enter
        Got_focus_txt(txtTeeIn_3)
    End Sub

    Private Sub txtTeeIn_3_Leave() Handles txtTeeIn_3.Leave
        Lost_focus_txt(txtTeeIn_3)
    End Sub
    Private Sub txtTeeIn_3_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTeeIn_3.KeyPress
        KeyPress_TAB(e)
    End Sub
    Private Sub txtTeeIn_3_TextChanged() Handles txtTeeIn_3.TextChanged
        InputDims(3)
    End Sub

#End Region

#Region "Radio buttons and menu"

    '-----------------------------------------------------------------------------------------
    'Change units
    '-----------------------------------------------------------------------------------------
    Private Sub optUnits_US_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optUnits_US.CheckedChanged

        ' CheckedChanged fires for the button being checked and for the one being unchecked, so a
        ' switch runs both handlers. Only the newly checked one stores and saves mUnits; the other
        ' leaves it alone. So whichever order they fire in, the last recalculation uses the new
        ' unit system. Typed values are not converted: a depth of 300 typed in mm is read as 300
        ' inches after switching.
        If optUnits_US.Checked Then
            mUnits = "US"
            SaveSetting("Toolkit", "AISC_Tee", "mUnits", mUnits)
        End If
        SetScreenForUnits()

        RecalculateAll()     'Generate section and redo analysis

    End Sub
    '-----------------------------------------------------------------------------------------
    'Change units
    '-----------------------------------------------------------------------------------------
    Private Sub optUnits_SI_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optUnits_SI.CheckedChanged

        ' Mirror of the US handler for the UK setting, including the second setup and
        ' recalculation when this button is unchecked.
        If optUnits_SI.Checked Then
            mUnits = "UK"
            SaveSetting("Toolkit", "AISC_Tee", "mUnits", mUnits)
        End If
        SetScreenForUnits()

        RecalculateAll()     'Generate section and redo analysis

    End Sub
    Private Sub mnuPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPrint.Click

        PrintOutput(False)

    End Sub
    Private Sub mnuPrintPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPrintPreview.Click

        PrintOutput(True)

    End Sub
    Private Sub cmdCalcDetails_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCalcDetails.Click
        ' The editor is shown before its text is filled, so when mCC is still Nothing the
        ' exception comes after the editor opened, and the Catch has to close it again.
        Dim frmEdit As New frmMainTextEditor

        Try

            With frmEdit
                .Show()
                .BringToFront()
                .rtbDoc.Text = mCC.CalculationDetails
            End With
        Catch
            DisplayError(lblError, "No analysis done yet")
            frmEdit.Close()
        End Try

    End Sub

    Private Sub mnuExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuExit.Click
        Me.Close()
    End Sub

#End Region

End Class
End Namespace
