''' <summary>
''' Lets the user work out the moment factors Cmy and Cmz for a member and writes the chosen ones
''' back to frmMain. The caller first fills in axial force, area, effective lengths and radii
''' through write-only properties. The loaded/unloaded option then chooses between a formula driven
''' by those section values and one driven by two end moments typed into text boxes. Calculate,
''' Cancel and Apply all go through cmdButtonClick, which shares the result fields and the
''' mHaveValidResult flag with the calculation routines, so Apply writes back only after a
''' calculation has succeeded. The Cm option buttons decide whether Cmy, Cmz or both are written.
''' </summary>
Friend Class frmCmFactorsNorsok
	Inherits System.Windows.Forms.Form
	
	 ''' <summary>
	 ''' At most one of these three flags is true at a time. All start False, so Apply reports that
	 ''' no Cm is selected until the user picks an option.
	 ''' </summary>
	 Private mUseCmY As Boolean   '  Use Cmy
     Private mUseCmZ As Boolean  ' Use Cmz
    Private mUseCmBoth As Boolean  'Use both
    ''' <summary>
    ''' True selects the section-based formula in CmTransverseLoad. False selects the end-moment
    ''' formula in CmNoTransverseLoad.
    ''' </summary>
    Private mHaveTransverseLoad As Boolean

    Private mCmy As Double
    ''' <summary>
    ''' Single factor from the end-moment path. It is copied into mCmy and/or mCmz only when Apply
    ''' runs.
    ''' </summary>
    Private mCM As Double
    Private mCmz As Double

    ''' <summary>
    ''' Caller-supplied inputs. They must be set before the loaded option is checked, because
    ''' checking it runs CmTransverseLoad straight away.
    ''' </summary>
    Private mNsd As Double
    Private mArea As Double
    Private mkLy As Double
    Private mkLz As Double
    Private mry As Double
    Private mrz As Double

    Private mMomentEnd1 As Double
    Private mMomentEnd2 As Double

    ''' <summary>
    ''' Set by either calculation routine. It is cleared by Calculate, by switching to unloaded mode
    ''' and by editing the moments in unloaded mode. Apply refuses to write back while it is False.
    ''' </summary>
    Private mHaveValidResult As Boolean

    Private Const mPi As Double = 3.1416
    Private Const mEyoung As Integer = 210000

   
    
    Public WriteOnly Property NcSd() As Double

        Set(ByVal Value As Double)
            mNsd = Value
        End Set

    End Property

    Public WriteOnly Property Area() As Double

        Set(ByVal Value As Double)
            mArea = Value
        End Set

    End Property

    Public WriteOnly Property kLy() As Double

        Set(ByVal Value As Double)
            mkLy = Value
        End Set

    End Property

    Public WriteOnly Property kLz() As Double

        Set(ByVal Value As Double)
            mkLz = Value
        End Set

    End Property

    Public WriteOnly Property iy() As Double

        Set(ByVal Value As Double)
            mry = Value
        End Set

    End Property

    Public WriteOnly Property iz() As Double

        Set(ByVal Value As Double)
            mrz = Value
        End Set

    End Property

   
    ''' <summary>
    ''' Index values 0, 1 and 2 come from the Cancel, Calculate and Apply click handlers. The error
    ''' label is cleared first so that a message from an earlier click does not linger.
    ''' </summary>
    Private Sub cmdButtonClick(ByVal Index As Short)

        DisplayError("CLEAR")

        Select Case Index

            Case 0
                '   Cancel
                Me.Close()

            Case 1

                '   Calculate
                mHaveValidResult = False
                ' In loaded mode the result comes straight from the caller's section values, so no
                ' moments are read or drawn.
                If mHaveTransverseLoad = True Then
                    CmTransverseLoad()
                Else
                    '   Get moments
                    mMomentEnd1 = Val((txtMoments_0.Text))
                    mMomentEnd2 = Val((txtMoments_1.Text))
                    ' Val returns 0 for blank or non-numeric text, so empty boxes also end up
                    ' here. Letting them through would make DrawMoments divide by a zero maximum
                    ' moment.
                    If mMomentEnd1 = 0 And mMomentEnd2 = 0 Then
                        '   Both moments are zero
                        DisplayError("No moments")
                        Beep()
                        Exit Sub
                    End If
                    lblError.Visible = False
                    CmNoTransverseLoad()
                    DrawMoments(picMoments)

                    DisableCalculateButton()

                End If


            Case 2

                '   Apply
                If mHaveValidResult Then
                    ' Select Case True takes the first flag that is true, checked in the order
                    ' both, Cmy, Cmz.
                    Select Case True
                        ' In unloaded mode the single mCM applies to both axes. In loaded mode the
                        ' separately computed mCmy and mCmz are kept.
                        Case mUseCmBoth

                            '   Cm same in both directions, so set both
                            If mHaveTransverseLoad = False Then
                                mCmy = mCM
                                mCmz = mCM
                            End If

                            frmMain.Cmy_N = mCmy
                            frmMain.Cmz_N = mCmz

                            Me.Close()

                        Case mUseCmY

                            '   Use only the Cmy value, set that
                            If mHaveTransverseLoad = False Then mCmy = mCM
                            frmMain.Cmy_N = mCmy
                            Me.Close()

                        Case mUseCmZ

                            '   Use only the Cmz value, set that
                            If mHaveTransverseLoad = False Then mCmz = mCM
                            frmMain.Cmz_N = mCmz
                            Me.Close()

                        Case Else

                            '   No Cm selected yet
                            Beep()
                            DisplayError("No Cm selected")

                    End Select
                Else
                    DisplayError("No valid calculation performed")
                End If
        End Select

        ' This runs after every branch, including Cancel and a refused Apply, so a valid result
        ' keeps Apply usable.
        If mHaveValidResult Then cmdApply.Enabled = True

    End Sub

    ''' <summary>
    ''' Calculate stays disabled until the No option is checked again or the moments are edited;
    ''' editing the moments also clears the result.
    ''' </summary>
    Private Sub DisableCalculateButton()

        '   Have valid result, so disable any more calculations
        cmdCalculate.Enabled = False
        cmdApply.Enabled = True

    End Sub

    ''' <summary>
    ''' Draws the bending-moment diagram as a straight line between the two end moments on a new
    ''' bitmap sized to the picture box, then places that bitmap in the box.
    ''' </summary>
    Private Sub DrawMoments(ByVal pic As PictureBox)

        Dim bmp As Bitmap = New Bitmap(pic.Width, pic.Height, Imaging.PixelFormat.Format32bppPArgb)
        Dim g As Graphics = Graphics.FromImage(bmp)
        g.Clear(Color.White)

        Dim trans As Single
        Dim maxMoment As Double
        Dim absMoment1 As Double
        Dim absMoment2 As Double
        Dim scale As Double
        Dim s1 As Single
        Dim s2 As Single

        Dim mainPen As Pen = New Pen(Color.Black, 0)
        Dim momentsPen As Pen = New Pen(Color.Red, 0)
        Dim minorPen As Pen = New Pen(Color.Red, 0)
        minorPen.DashStyle = Drawing2D.DashStyle.Dash
        Dim deformationPen As Pen = New Pen(Color.Blue, 0)
        Dim font As Font = New Font("Arial", 8, FontStyle.Regular)
        Dim myBrush As SolidBrush = New SolidBrush(Color.Black)

      

        '   Move to zero level in centre of picture box
        g.TranslateTransform(0.1 * bmp.Width, bmp.Height / 2.0)

        ' The origin is already 10% in from the left, so an axis 90% of the width long reaches the
        ' right edge. End 2 sits at x = trans.
        trans = pic.Width * 0.9

        '   Calculate scale, must scale to larger moment to fit in picture box

        absMoment1 = Math.Abs(mMomentEnd1)
        absMoment2 = Math.Abs(mMomentEnd2)
        maxMoment = Math.Max(absMoment1, absMoment2)

        ' The larger end moment is drawn 0.45 of the bitmap height long. maxMoment is nonzero
        ' because both-zero input never gets here.
        scale = 0.45 * bmp.Height / maxMoment

        ' Example: moments 100 and -50 on a box 200 pixels high give scale 0.9, so s1 = 90 and s2
        ' = -45. Because screen y grows downward, the positive moment plots below the axis.
        s1 = scale * mMomentEnd1
        s2 = scale * mMomentEnd2

        '   Draw the moment axis
        g.DrawLine(Pens.Black, 0, 0, trans, 0)
        g.DrawString("1", font, Brushes.Black, 0, 0)
        g.DrawString("2", font, Brushes.Black, trans - 5, 0)

        ' The left vertical, the sloped line between the ends and the right vertical together
        ' outline the linear moment distribution.
        g.DrawLine(momentsPen, 0, 0, 0, s1)
        g.DrawLine(momentsPen, 0, s1, trans, s2)
        g.DrawLine(momentsPen, trans, s2, trans, 0)

        ' The previous bitmap is disposed only after the new one is assigned, so the box never
        ' holds a disposed image.
        Dim oldImage As Image = pic.Image
        pic.Image = bmp
        If oldImage IsNot Nothing Then oldImage.Dispose()

        g.Dispose()
        mainPen.Dispose()
        momentsPen.Dispose()
        minorPen.Dispose()
        deformationPen.Dispose()
        font.Dispose()
        myBrush.Dispose()

    End Sub

    ''' <summary>
    ''' Performs the same mode switch as the two option CheckedChanged handlers, chosen by index.
    ''' Unlike the unloaded handler, it leaves mHaveValidResult unchanged.
    ''' </summary>
    Private Sub optLoaded(ByVal Index As Short)

        Select Case Index

            Case 0
                '   Loaded
                mHaveTransverseLoad = True
                fraMomentPlot.Visible = False
                cmdCalculate.Enabled = False
                CmTransverseLoad()

            Case 1
                '   Unloaded
                mHaveTransverseLoad = False
                fraMomentPlot.Visible = True
                cmdCalculate.Enabled = True
                lblCmTransverseLoad_0.Text = ""
                lblCmTransverseLoad_1.Text = ""

        End Select

    End Sub

    ''' <summary>
    ''' Derives Cm from the ratio of the smaller to the larger end moment as 0.6 plus or minus 0.4
    ''' times that ratio, then clamps the result to the range 0.4 to 0.85.
    ''' </summary>
    Private Sub CmNoTransverseLoad()

        Dim RatioMoments As Double
        Dim AbsRatioMoments As Double

        '   Calculate end moments ratio, being careful not to divide by zero
        If mMomentEnd2 = 0# Then
            ' This branch runs only when end 2 is zero. End 1 is then nonzero because both-zero
            ' input is rejected earlier, so the ratio is 0 and Cm becomes 0.6.
            RatioMoments = mMomentEnd2 / mMomentEnd1
            AbsRatioMoments = Math.Abs(RatioMoments)
        Else
            RatioMoments = mMomentEnd1 / mMomentEnd2
            AbsRatioMoments = Math.Abs(RatioMoments)
        End If

        '   Use the smaller end moment
        If AbsRatioMoments > 1# Then AbsRatioMoments = 1.0 / AbsRatioMoments

        ' A zero ratio has sign 0 and takes the Else branch. Example: moments 50 and 100 give a
        ' ratio of 0.5 and Cm = 0.8. Moments 100 and -50 give -2, which is inverted to 0.5, so Cm
        ' = 0.4.
        If Math.Sign(RatioMoments) = -1 Then   ' single curvature
            mCM = 0.6 - 0.4 * AbsRatioMoments
        Else
            mCM = 0.6 + 0.4 * AbsRatioMoments
        End If

        ' Because the ratio is at most 1, the raw value spans 0.2 to 1.0. Same-sign ratios above
        ' 0.625 hit the 0.85 cap, and opposite-sign ratios above 0.5 are raised to 0.4. The label
        ' notes when a bound was applied.
        If mCM > 0.85 Then
            mCM = 0.85
            lblCmNoTransverseLoad.Text = "Cm (max)= " & Format(mCM, "0.00")
        ElseIf mCM < 0.4 Then
            mCM = 0.4
            lblCmNoTransverseLoad.Text = "Cm (min)= " & Format(mCM, "0.00")
        Else
            lblCmNoTransverseLoad.Text = "Cm = " & Format(mCM, "0.00")
        End If

        mHaveValidResult = True

    End Sub

    ''' <summary>
    ''' Computes Cmy and Cmz from the stress fc and the Euler stress about each axis, fe =
    ''' E·π²/(kL/r)². Each factor is 1 − 0.4·fc/fe, capped at 0.85.
    ''' </summary>
    Private Sub CmTransverseLoad()

        Dim fc As Double
        Dim fey As Double, fez As Double

        fc = mNsd * 1000 / mArea

        '   Calculate Cmyy
        If mkLy > 0 Then
            ' Example: kLy/ry = 100 gives fey ≈ 207.26. With fc = 100, 0.4·100/207.26 ≈ 0.19, so
            ' Cmy ≈ 0.81. Once 0.4·fc/fey reaches 1 the formula would give zero or less, so 0.85
            ' is used instead.
            fey = mEyoung * mPi * mPi / (mkLy / mry) ^ 2
            If 0.4 * fc / fey < 1 Then
                mCmy = Math.Min(1 - 0.4 * fc / fey, 0.85)
            Else
                mCmy = 0.85
            End If
        Else
            mCmy = 0.85
            ' A zero or negative effective length gives no Euler limit. The value -99 is a marker
            ' that the display shows as infinity.
            fey = -99
        End If

        '   Calculate Cmzz
        If mkLz > 0 Then
            fez = mEyoung * mPi * mPi / (mkLz / mrz) ^ 2
            If 0.4 * fc / fez < 1 Then
                mCmz = Math.Min(1 - 0.4 * fc / fez, 0.85)
            Else
                mCmz = 0.85
            End If
        Else
            mCmz = 0.85
            fez = -99
        End If

        ' Tension overrides both axis results after they have been computed, and it still counts
        ' as a valid result.
        If mNsd < 0 Then
            '   In tension, use 0.85
            DisplayError("Tension")
            mCmy = 0.85
            mCmz = 0.85
        End If

        mHaveValidResult = True

        '   Display results
        lblCmTransverseLoad_0.Text = "kLy/ry = " & Format(mkLy / mry, "0.00")
        lblCmTransverseLoad_1.Text = "kLz/rz = " & Format(mkLz / mrz, "0.00")
        If fey < 0 Then
            lblCmTransverseLoad_2.Text = "fey = infinity"
        Else
            lblCmTransverseLoad_2.Text = "fey = " & Format(fey, "0.00")
        End If
        If fez < 0 Then
            lblCmTransverseLoad_3.Text = "fez = infinity"
        Else
            lblCmTransverseLoad_3.Text = "fez = " & Format(fez, "0.00")
        End If

        lblCmTransverseLoad_4.Text = "Cmy = " & Format(mCmy, "0.00")
        lblCmTransverseLoad_5.Text = "Cmz = " & Format(mCmz, "0.00")

    End Sub

    
    ''' <summary>
    ''' The word CLEAR, in any letter case, resets the label instead of showing it. Clearing does
    ''' not hide the label, so callers such as Calculate hide it themselves.
    ''' </summary>
    Private Sub DisplayError(ByRef txt As String)

        If UCase(txt) = "CLEAR" Then
            lblError.BackColor = System.Drawing.SystemColors.Control
            lblError.Text = ""
        Else
            lblError.BackColor = Color.Red
            lblError.Text = txt
            lblError.Visible = True
        End If

    End Sub

    ''' <summary>
    ''' In unloaded mode, edited moments invalidate the last result and allow a new Calculate. Apply
    ''' is enabled in both modes, but it still checks mHaveValidResult and shows an error when no
    ''' valid result exists.
    ''' </summary>
    Private Sub txtMoments_0_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMoments_0.TextChanged
        If Not mHaveTransverseLoad Then
            mHaveValidResult = False
            cmdCalculate.Enabled = True
        End If
        cmdApply.Enabled = True
    End Sub

    ''' <summary>
    ''' Same handling as for the first end moment, applied to the second.
    ''' </summary>
    Private Sub txtMoments_1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMoments_1.TextChanged
        If Not mHaveTransverseLoad Then
            mHaveValidResult = False
            cmdCalculate.Enabled = True
        End If
        cmdApply.Enabled = True
    End Sub

    Private Sub cmdCalculate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCalculate.Click
        cmdButtonClick(1)
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        cmdButtonClick(0)
    End Sub

    Private Sub cmdApply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdApply.Click
        cmdButtonClick(2)
    End Sub

    ''' <summary>
    ''' Loaded mode computes immediately from the caller's values, so Calculate is not needed and
    ''' stays disabled.
    ''' </summary>
    Private Sub optLoaded_0_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optLoaded_0.CheckedChanged
        If optLoaded_0.Checked Then

            '      Loaded
            mHaveTransverseLoad = True
            fraMomentPlot.Visible = False
            cmdCalculate.Enabled = False
            CmTransverseLoad()

        End If
    End Sub

    ''' <summary>
    ''' Because the result is cleared here, Apply needs a new end-moment calculation after switching
    ''' back to unloaded mode.
    ''' </summary>
    Private Sub optLoaded_1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optLoaded_1.CheckedChanged
        If optLoaded_1.Checked Then

            '      Unloaded
            mHaveTransverseLoad = False
            mHaveValidResult = False
            fraMomentPlot.Visible = True
            cmdCalculate.Enabled = True
            lblCmTransverseLoad_0.Text = ""
            lblCmTransverseLoad_1.Text = ""

        End If
    End Sub

    ''' <summary>
    ''' These handlers keep exactly one use flag set. Only the newly checked option acts, so the
    ''' event raised when another option is unchecked changes nothing.
    ''' </summary>
    Private Sub optCm_0_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optCm_0.CheckedChanged
        If optCm_0.Checked Then

            '      Use Cmy
            mUseCmY = True
            mUseCmZ = False
            mUseCmBoth = False

        End If
    End Sub

    Private Sub optCm_1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optCm_1.CheckedChanged
        If optCm_1.Checked Then

            '      Use Cmz
            mUseCmY = False
            mUseCmZ = True
            mUseCmBoth = False

        End If
    End Sub

    Private Sub optCm_2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optCm_2.CheckedChanged
        If optCm_2.Checked Then

            '      Use both
            mUseCmY = False
            mUseCmZ = False
            mUseCmBoth = True

        End If
    End Sub
End Class
