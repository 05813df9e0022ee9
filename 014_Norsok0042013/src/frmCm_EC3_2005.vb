' Lets the user enter two end moments and an optional span moment for a member, computes a moment
' factor Cm from them, draws the moment diagram and writes Cm back to one of three properties on
' frmMain. ReadInputData fills the shared fields from the text boxes and option buttons, GetCm
' turns them into mCM and mMo, and DrawMoments reads those same fields, so the calls must run in
' that order. Calculate enables Apply, and any edit to an input disables Apply again until the
' next successful calculation.
#Region "Imports"
Imports System.Math
Imports System.Drawing
Imports System.Drawing.SolidBrush
Imports System.Drawing.Graphics
Imports System.Drawing.FontStyle
Imports System.Drawing.Imaging.PixelFormat
#End Region
''' <summary>
''' The three command buttons are routed by index through cmdExit_Click: 0 cancels, 1 calculates and
''' 2 applies.
''' </summary>
Friend Class frmCm_EC3_2005
	Inherits System.Windows.Forms.Form

#Region "Variables"

    '''<summary>Values to calculate the Moment correction facator Cm</summary>
	Private mSpanIsLoaded As Boolean
	''' <summary>
	''' Chooses between the two formula sets in GetCm and between the parabolic and the two-segment
	''' curve in DrawMoments; when it is False, the point-load variants are used.
	''' </summary>
	Private mHaveUDL As Boolean
	Private mHavePointLoad As Boolean
    Private mMomentEnd1 As Double 'moment at end 1 kNm
    Private mMomentEnd2 As Double 'moment at end 2 kNm
    ''' <summary>
    ''' Read from the text box even when that box is hidden; GetCm only rejects a zero value when
    ''' the span is marked as loaded.
    ''' </summary>
    Private mMomentSpan As Double 'moment at spand kNm
    '''<summary>The Moment correction for lateral torsional instability</summary>
	Private mCM As Double
    '''<summary>the additional moment due to deflection in the compression cord</summary>
	Private mMo As Double
#End Region

#Region "Form constructor and destructor"
    '''<summary>Event on which routines are called after the form is initialized</summary>
    Private Sub frmBetaFactors_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Load
        ' Matches the default option state until ReadInputData reads the real option buttons.
        mSpanIsLoaded = True
        ' Apply stays off until a calculation has produced a value in mCM.
        Me.cmdExit_2.Enabled = False

    End Sub
#End Region

#Region "Form Control Routines"
    '''<summary>Handles the cancel, calculate and apply buttons</summary>
	Private Sub cmdExit_Click(ByVal Index As Short)
        ' Only GetCm sets this, and only on the "No span moment" path.
        Dim HaveError As Boolean
        Select Case Index
            Case 0 'cancel
                Me.Close()
            Case 1 'calculate
                ReadInputData()
                ' This all-zero guard also keeps DrawMoments from dividing by zero, because its
                ' scale divides by the largest absolute moment.
                If mMomentEnd1 = 0 And mMomentEnd2 = 0 And mMomentSpan = 0 Then
                    lblError.Text = "No moments"
                    lblError.Visible = True
                    Beep()
                    Exit Sub
                Else
                    lblError.Visible = False
                End If
                '-------------------------- get moment factor ------------------------------
                GetCm(HaveError)
                ' GetCm must succeed before drawing, because it sets mMo, which the drawn curve
                ' uses.
                If HaveError Then
                    Exit Sub
                End If
                DrawMoments(picMoments)
                DisableCalculateButton()

            Case 2 'apply
                ' Select Case True takes the first checked option; if none is checked, nothing is
                ' written but the form still closes.
                Select Case True
                    Case optBeta_0.Checked
                        frmMain.cMlt = mCM
                    Case optBeta_1.Checked
                        frmMain.Cmy = mCM
                    Case optBeta_2.Checked
                        frmMain.Cmz = mCM
                End Select
                Me.Close()
        End Select
    End Sub
    ''' <summary>Disables the calculate button</summary>
    Private Sub DisableCalculateButton()
        Me.cmdExit_1.Enabled = False
        Me.cmdExit_2.Enabled = True
    End Sub
    ''' <summary>Enables the calculate button</summary>
    Private Sub EnableCalculateButton()
        Me.cmdExit_1.Enabled = True
        Me.cmdExit_2.Enabled = False
    End Sub
    ''' <summary>Disables the apply button</summary>
    Private Sub DisableApplyButton()
        Me.cmdExit_2.Enabled = False
    End Sub
    ''' <summary>Draws the bending moment diagram on the member axis</summary>
    ''' <param name="pic">The picturebox to draw to</param>
	Private Sub DrawMoments(ByVal pic As PictureBox)
        ' A new bitmap is built on each call and handed to the picture box at the end, so earlier
        ' diagrams are replaced, not overdrawn.
        Dim b As New Bitmap(pic.Width, pic.Height, Imaging.PixelFormat.Format32bppPArgb)
		Dim L1Plate As Single
        Dim Brush As System.Drawing.SolidBrush
        Dim EndDiff As Single
        Dim fnt As Drawing.Font
        Dim g As Drawing.Graphics = Graphics.FromImage(b)
        Dim mNoOfPoints As Short
        Dim Scale As Double
        Dim x1 As Double
        Dim y1 As Double
        Dim x2 As Double
        Dim y2 As Double
        Dim amatrix(,) As Single
        g.Clear(Drawing.Color.White)
        Dim Pen As New Pen(Drawing.Color.Black, 0)
        Dim pBlue As Pen
        Dim pRed As New Pen(Drawing.Color.Red, 0)
        Dim pReddash As New Pen(Drawing.Color.Red, 0)
        pReddash.DashStyle = Drawing2D.DashStyle.Dash
        pBlue = New Pen(Drawing.Color.Blue, 0)
        ' Set up font and brush for text and coordinate system origin
        fnt = New Drawing.Font("Arial", 8, System.Drawing.FontStyle.Regular)
        Brush = New Drawing.SolidBrush(System.Drawing.Color.Black)
        ' Origin sits at 10% of the width and mid-height; since GDI's y axis points down, positive
        ' moments are drawn below the member axis.
        g.TranslateTransform(0.1 * b.Width, b.Height / 2)
        ' The member spans 80% of the picture width, from end 1 at the origin to end 2.
        L1Plate = pic.Width * 0.8
        x1 = Abs(mMomentEnd1)
        x2 = Abs(mMomentEnd2)
        y1 = Abs(mMomentSpan)
        If x1 > x2 Then
            y2 = x1
        Else
            y2 = x2
        End If
        If y1 > y2 Then
            y2 = y1
        End If
        ' The largest absolute moment maps to a quarter of the width; for example, width 400 and
        ' largest moment 20 give Scale = 100 / 20 = 5, so a 10 kNm moment is drawn 50 px from the
        ' axis.
        Scale = 0.25 * b.Width / y2
        x1 = Scale * mMomentEnd1
        x2 = Scale * mMomentEnd2
        y1 = Scale * mMomentSpan
        g.DrawLine(Pens.Black, 0, 0, L1Plate, 0)
        g.DrawString("1", fnt, Brushes.Black, 0, 0)
        g.DrawString("2", fnt, Brushes.Black, L1Plate - 5, 0)
        '--------------------------- draw based on moments only--------------------
        If mSpanIsLoaded = False Then
            g.DrawLine(pRed, 0, 0, 0, CSng(x1))
            g.DrawLine(pRed, 0, CSng(x1), L1Plate, CSng(x2))
            g.DrawLine(pRed, L1Plate, CSng(x2), L1Plate, 0)
        Else
            g.DrawLine(pReddash, 0, 0, 0, CSng(x1))
            g.DrawLine(pReddash, L1Plate, 0, L1Plate, CSng(x2))
            g.DrawLine(pReddash, 0, CSng(x1), L1Plate, CSng(x2))
            ' --------------------------- draw including deflection correction ----------

            If mHaveUDL = True Then
                ' Column 1 holds positions along the member as fractions of the length, and column
                ' 2 holds 4t(1 - t), for example 4 × 0.1 × 0.9 = 0.36, peaking at 1 at mid-span.
                ReDim amatrix(11, 2)
                amatrix(1, 1) = 0
                amatrix(1, 2) = 0
                amatrix(2, 1) = 0.1
                amatrix(2, 2) = 0.36
                amatrix(3, 1) = 0.2
                amatrix(3, 2) = 0.64
                amatrix(4, 1) = 0.3
                amatrix(4, 2) = 0.84
                amatrix(5, 1) = 0.4
                amatrix(5, 2) = 0.96
                amatrix(6, 1) = 0.5
                amatrix(6, 2) = 1
                amatrix(7, 1) = 0.6
                amatrix(7, 2) = 0.96
                amatrix(8, 1) = 0.7
                amatrix(8, 2) = 0.84
                amatrix(9, 1) = 0.8
                amatrix(9, 2) = 0.64
                amatrix(10, 1) = 0.9
                amatrix(10, 2) = 0.36
                amatrix(11, 1) = 1
                amatrix(11, 2) = 0

                ' Since mMo is the span moment minus the mean end moment, this reduces to Scale ×
                ' mMomentSpan.
                y2 = Scale * ((mMomentEnd1 + mMomentEnd2) / 2 + mMo)
                EndDiff = CSng(x1 - x2)
                ' Ten segments join the eleven table points; each point is the straight chord
                ' between the end ordinates plus the parabola ordinate times y2.
                For mNoOfPoints = 1 To 10
                    Call g.DrawLine(pBlue, CSng(amatrix(mNoOfPoints, 1) * L1Plate), CSng(x1 - amatrix(mNoOfPoints, 1) * EndDiff + amatrix(mNoOfPoints, 2) * y2), CSng(amatrix(mNoOfPoints + 1, 1) * L1Plate), CSng(x1 - amatrix(mNoOfPoints + 1, 1) * EndDiff + amatrix(mNoOfPoints + 1, 2) * y2))
                Next
            Else
                ' For a point load, two straight segments meet at mid-span at the mean end
                ' ordinate plus the scaled mMo, which equals the scaled span moment.
                g.DrawLine(pBlue, 0, CSng(x1), L1Plate / 2, CSng(((x1 + x2) / 2) + 1 * Scale * mMo))
                g.DrawLine(pBlue, CSng(L1Plate / 2), CSng(((x1 + x2) / 2) + 1 * Scale * mMo), L1Plate, CSng(x2))
            End If
        End If

        pic.Image = b
	End Sub
    '''<summary>Calculates Cm as described in BS EN 1993, Annex B</summary>
	Private Sub GetCm(ByRef HaveError As Boolean)
        Dim mDel As Double 'calculation parameters for lateral torisonal buckling
        Dim mAlpha As Double   'alpha in equation for lateral torisonal buckling
        Dim mMoment1 As Double
        Dim mMoment2 As Double
        Dim mMu As Double 'calculation parameters for lateral torisonal buckling
        Dim mPsi As Double 'rato of end moments

        ' The end moment with the larger magnitude becomes mMoment1, so psi below is normally
        ' within -1 to 1; for example, ends 10 and -5 give psi = -5 / 10 = -0.5.
        If Abs(mMomentEnd1) > Abs(mMomentEnd2) Then
            mMoment1 = mMomentEnd1
            mMoment2 = mMomentEnd2
        Else
            mMoment1 = mMomentEnd2
            mMoment2 = mMomentEnd1
        End If
        '--------------------------------- calculate psi -------------------------------
        If mMoment1 = 0 And mMoment2 = 0 Then
            mPsi = 1 'single curvature
        Else
            mPsi = mMoment2 / mMoment1
        End If
        ' The text is set but the label's visibility is left as it is.
        If mPsi < -1 Or mPsi > 1 Then
            lblError.Text = "-1 <= psi >=1"
        Else
            lblError.Text = ""
        End If
        mDel = mMomentSpan 'moment at span
        '--------------------------------- calculate additional moment due to end moments -------------------   
        mMo = mMomentSpan - (mMomentEnd1 + mMomentEnd2) / 2
        '---------------------- Calculate constant moment factor -------------------------
        If Not mSpanIsLoaded Then
            mCM = 0.6 + 0.4 * mPsi
            If mCM < 0.4 Then
                mCM = 0.4
            End If
        Else
            ' A loaded span with zero span moment sets HaveError and stops before mCM or the label
            ' is updated.
            If mDel = 0 Then
                '------------------------ print error and default comp values ------------------
                HaveError = True
                lblError.Text = "No span moment"
                lblError.Visible = True
                Beep()
                Exit Sub
                '------------------------ calculations ------------------
            ElseIf mMoment1 = 0 And mMoment2 = 0 Then
                mMu = 0
                If mHaveUDL Then
                    mCM = 0.95 + 0.05 * mMu
                Else
                    mCM = 0.9 + 0.1 * mMu
                End If
            Else 'Table B.3: alpha h = Mh/Ms where |Mh| <= |Ms|, else alpha s = Ms/Mh
                ' Example: span 20 with larger end 10 gives mu = 0.5, so Cm = 0.95 + 0.025 = 0.975
                ' for a UDL or 0.9 + 0.05 = 0.95 for a point load.
                If Abs(mMoment1) <= Abs(mDel) Then
                    mMu = mMoment1 / mDel 'modification factor for lateral moments
                    If mMu > 0 Then
                        If mHaveUDL Then
                            mCM = 0.95 + 0.05 * mMu
                        Else
                            mCM = 0.9 + 0.1 * mMu
                        End If
                    ElseIf mPsi > 0 Then
                        If mHaveUDL Then
                            mCM = 0.95 + 0.05 * mMu
                        Else
                            mCM = 0.9 + 0.1 * mMu
                        End If
                    Else
                        If mHaveUDL Then
                            mCM = 0.95 + 0.05 * mMu * (1 + 2 * mPsi)
                        Else
                            mCM = 0.9 - 0.1 * mMu * (1 + 2 * mPsi)
                        End If
                    End If
                Else 'span moment smaller than the larger end moment
                    ' Example: span 5 with larger end 10 gives alpha = 0.5 and Cm = 0.2 + 0.4 =
                    ' 0.6; span -5 with ends 10 and 5 gives alpha = -0.5 and psi = 0.5, so Cm =
                    ' 0.1 + 0.4 = 0.5 for a UDL.
                    mAlpha = mDel / mMoment1
                    If mAlpha > 0 Then
                        mCM = 0.2 + 0.8 * mAlpha
                    Else
                        If mPsi > 0 Then
                            If mHaveUDL Then
                                mCM = 0.1 - 0.8 * mAlpha
                            Else
                                mCM = -0.8 * mAlpha
                            End If
                        Else
                            If mHaveUDL Then
                                mCM = 0.1 * (1 - mPsi) - 0.8 * mAlpha
                            Else
                                mCM = 0.2 * (-mPsi) - 0.8 * mAlpha
                            End If
                        End If
                    End If
                    ' This 0.4 floor applies only to the alpha s branch.
                    If mCM < 0.4 Then
                        mCM = 0.4
                    End If
                End If
            End If
        End If
        ' The label only changes when a value was computed; error exits leave the previous Cm
        ' shown.
        Me.lblBeta.Text = "Cm = " & Strings.Format(mCM, "0.00")
    End Sub
    ''' <summary>Changes variables when option buttons are clicked</summary>
    ''' <remarks>0 Yes, 1 No</remarks>
	Private Sub optLoaded(ByVal Index As Short)
        ' Hiding the span box does not clear it, and ReadInputData still reads its value into
        ' mMomentSpan.
        Select Case Index
            Case 0
                mSpanIsLoaded = True
                Me.lblMoments_1.Visible = True
                Me.txtMoments_1.Visible = True
                Me.fraLoadType.Visible = True
            Case 1
                mSpanIsLoaded = False
                Me.lblMoments_1.Visible = False
                Me.txtMoments_1.Visible = False
                Me.fraLoadType.Visible = False
        End Select

        ' A change to the loading state always requires a new calculation before Apply.
        EnableCalculateButton()
        DisableApplyButton()
    End Sub
    ''' <summary>Reads the input data</summary>
	Private Sub ReadInputData()

        ' The option button, not the flag set by optLoaded, decides the loaded state used for the
        ' calculation.
        If optLoaded_0.Checked = True Then
            mSpanIsLoaded = True
        Else
            mSpanIsLoaded = False
        End If
        mHaveUDL = Me.optLoadType_0.Checked
        mHavePointLoad = Me.optLoadType_1.Checked
        ' Val reads the leading number and ignores the rest, so "12abc" gives 12 and non-numeric
        ' text gives 0.
        mMomentEnd1 = Val(Me.txtMoments_0.Text)
        mMomentSpan = Val(Me.txtMoments_1.Text)
        mMomentEnd2 = Val(Me.txtMoments_2.Text)
	End Sub

#End Region
#Region "Form Event Routines"
    ''' <summary>
    ''' Each button handler only forwards its fixed index to cmdExit_Click.
    ''' </summary>
    Private Sub cmdExit_0_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdExit_0.Click
        cmdExit_Click(0)

    End Sub

    Private Sub cmdExit_1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdExit_1.Click
        cmdExit_Click(1)

    End Sub

    Private Sub cmdExit_2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdExit_2.Click
        cmdExit_Click(2)

    End Sub

    Private Sub txtMoments_0_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtMoments_0.TextChanged
        ' Editing any moment asks for a new calculation before Apply.
        EnableCalculateButton()
    End Sub
    Private Sub txtMoments_1_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtMoments_1.TextChanged
        EnableCalculateButton()
    End Sub
    Private Sub txtMoments_2_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtMoments_2.TextChanged
        EnableCalculateButton()
    End Sub

    Private Sub optLoadType_0_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optLoadType_0.CheckedChanged
        EnableCalculateButton()

    End Sub
    Private Sub optLoadType_1_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optLoadType_1.CheckedChanged
        EnableCalculateButton()

    End Sub
    Private Sub optLoaded_0_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optLoaded_0.CheckedChanged
        optLoaded(0)

    End Sub

    Private Sub optLoaded_1_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optLoaded_1.CheckedChanged
        optLoaded(1)

    End Sub
    ''' <summary>
    ''' Changing which frmMain value will receive Cm also disables Apply until the next calculation.
    ''' </summary>
    Private Sub optBeta_0_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optBeta_0.CheckedChanged
        EnableCalculateButton()

    End Sub
    Private Sub optBeta_1_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optBeta_1.CheckedChanged
        EnableCalculateButton()

    End Sub
    Private Sub optBeta_2_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optBeta_2.CheckedChanged
        EnableCalculateButton()

    End Sub
#End Region
End Class
