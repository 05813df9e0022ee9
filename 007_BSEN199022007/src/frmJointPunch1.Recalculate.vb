' Writes the tubular-joint input report into Word, rebuilds the calculation-details text, draws
' the joint sketch and refreshes results when inputs change. InputData parses one numbered text
' box into its module field, redraws the geometry, then calls Recalculate_All. Recalculate_All
' logs the inputs, picks the chord thickness, validates, and only on success runs the code check
' and displays results. mTheta is held in radians throughout and converted to degrees only for
' display, and the can check box both toggles the can inputs and triggers a recalculation.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports System.Math


Partial Public Class frmJointPunch1
    Inherits System.Windows.Forms.Form

#Region " Word "
    ''' <summary>
    ''' Types into the current Word selection in order: a bold heading, a tab-aligned table of chord
    ''' and brace data, an optional can block, then the geometry ratios and any out-of-limit flags.
    ''' </summary>
    Private Sub PrintDesignLoadsWord()
        '======================================================

        With mobjWord.Selection


            .font.Bold = True
            .typetext(vbCrLf & "Member data" & vbCrLf)
            .font.Bold = False


            'set up bar data line
            .Paragraphs.tabstops.Add(position:=50)
            ' Seven stops at 50-point spacing give one column each to the row label, Dia, t, Fy,
            ' P, Mip and Mop.
            .Paragraphs.tabstops.Add(position:=100)
            .Paragraphs.tabstops.Add(position:=150)
            .Paragraphs.tabstops.Add(position:=200)
            .Paragraphs.tabstops.Add(position:=250)
            .Paragraphs.tabstops.Add(position:=300)
            .Paragraphs.tabstops.Add(position:=350)

            .typetext(vbTab & " Dia" & vbTab & " t" & vbTab & " Fy" & vbTab)
            .typetext(" P" & vbTab & " Mip" & vbTab & " Mop" & vbCrLf)

            .typetext(vbTab & "mm" & vbTab & "mm" & vbTab & "MPa" & vbTab)
            .typetext("kN" & vbTab & "kN-m" & vbTab & "kN-m" & vbCrLf)

            .typetext("Chord" & vbTab)
            .typetext(mChordD & vbTab & mChordTnom & vbTab & mChordFy & vbTab)
            ' When mUserSetA is True the chord row ends after Fy, so its load and moment columns
            ' stay blank while the brace row is always printed in full.
            If mUserSetA = False Then
                .typetext(mChordPc & vbTab & mChordMcip & vbTab & mChordMcop & vbCrLf)
            Else
                .typetext(vbCrLf)
            End If
            .typetext("Brace" & vbTab)
            .typetext(mBraceD & vbTab & mBraceT & vbTab & mBraceFy & vbTab)
            .typetext(mBracePb & vbTab & mBraceMbipb & vbTab & mBraceMbopb & vbCrLf & vbCrLf)

            .typetext("Axial load P : compression is positive." & vbCrLf)
            .typetext(vbCrLf)
            If mHaveChordCan = True Then
                .typetext("Chord can used   (mm).")
                .typetext("Can T = " & mChordTcan & vbTab & "Effective total distance Lc = " & mChordCanL & vbCrLf)
                .typetext("r + (1-r)[Tn/Tc]^0.5 = " & Format(mCanFactor, "0.00") & vbCrLf)
                .typetext(vbCrLf)
            End If

            .font.Bold = True
            .typetext("Joint geometry" & vbCrLf)
            .font.Bold = False
            ' mTheta is stored in radians, so 0.7854 prints as 45.0 here.
            .typetext("theta  (deg) = " & Format(mTheta * 180 / mPi, "##0.0") & vbTab)
            .typetext("gap   (mm) = " & Format(mGap, "##0.0") & vbTab)
            .typetext("joint type   = " & mJointType & vbCrLf)

            .typetext("tau    (t/T) = " & Format(mTau, "##0.00") & vbTab)
            .typetext("beta (d/D) = " & Format(mBeta, "##0.00") & vbTab)
            .typetext("gamma (D/2T) = " & Format(mGamma, "##0.00") & vbCrLf & vbCrLf)
            If mBetaInvalid = True Then .typetext("* Beta is outside limits")
            If mGammaInvalid = True Then .typetext("* Gamma is outside limits")
            If mThetaInvalid = True Then .typetext("* Theta is outside limits")

        End With

    End Sub
#End Region

#Region " Excel "

#End Region

#Region "Sheet setup"
    Private Sub Recalculate_All()
        Dim haveError As Boolean
        mCalcDetails = ""
        AddCalcDetails("BS EN ISO 19902:2007 Section 14")
        AddCalcDetails("Chord")
        AddCalcDetails(" dia = " & mChordD & "    Tnom = " & mChordTnom & "   Fyc = " & mChordFy)
        If chkchordCan.CheckState = CheckState.Checked Then AddCalcDetails(" Have can.   Tcan = " & mChordTcan & "    Can eff len. = " & mChordCanL)
        AddCalcDetails("Brace")
        AddCalcDetails(" dia = " & mBraceD & "    T = " & mBraceT & "    Fyb = " & mBraceFy)
        AddCalcDetails(" Theta (deg) = " & Format(mTheta * 180 / mPi, "0.00"))
        AddCalcDetails("Joint type = " & mJointType)
        AddCalcDetails("")
        AddCalcDetails("Chord Pc    = " & mChordPc)
        AddCalcDetails("Chord Mc.ip = " & mChordMcip)
        AddCalcDetails("Chord Mc.op = " & mChordMcop)
        AddCalcDetails("Brace Pb = " & mBracePb)
        AddCalcDetails("Brace Mb.ip = " & mBraceMbipb)
        AddCalcDetails("Brace Mb.op = " & mBraceMbopb)
        ' The can flag decides which thickness the check uses: mChordT becomes the can thickness
        ' when a can is fitted, otherwise the nominal wall thickness.
        If mHaveChordCan = True Then
            AddCalcDetails("Can is used, set T = Tc" & vbCrLf)
            mChordT = mChordTcan
        Else
            mChordT = mChordTnom
        End If

        ' CheckInputData reports through haveError; on error the routine stops before the error
        ' label is cleared and before any results are computed, so stale results are not
        ' refreshed.
        CheckInputData(haveError)

        If haveError = True Then Exit Sub
        Me.lblerror.BackColor = SystemColors.Control
        Me.lblerror.Text = ""
        Me.lblerror.Visible = False

        Call RunCodeCheck()

        Call Display_results()

    End Sub
#End Region

#Region "Draw geometry"
    ''' <summary>
    ''' Draws a schematic into a new bitmap with the origin at the picture centre. The chord is a
    ''' filled rectangle 60% of the width by 25% of the height, and scaleV converts mm of chord
    ''' diameter to pixels. For example, height 200 and chord D 500 give a 50-pixel chord and scaleV
    ''' 0.1, so a 250 mm brace at 90 degrees has a 25-pixel base.
    ''' </summary>
    Private Sub Draw_geometry(ByVal pic As PictureBox)
        Dim bm As Bitmap
        Dim gr As Graphics 'our graphics
        Dim penline As Pen
        Dim pensect As Pen
        Dim chordfont As Font
        Dim offTextX As Int64
        Dim offTextY As Int64
        Dim brush1 As SolidBrush
        Dim brush2 As SolidBrush
        Dim chord As Rectangle
        Dim pts() As Point
        Dim braceL As Double
        Dim braceOff As Double
        Dim offset As Double
        Dim scaleV As Double
        Dim width As Int64
        Dim height As Int64

        ' A zero diameter would make scaleV divide by zero, so the previous picture is left in
        ' place.
        If mChordD = 0 Then Exit Sub
        bm = New Bitmap(pic.Width, pic.Height, Imaging.PixelFormat.Format32bppPArgb)
        gr = Graphics.FromImage(bm)

        gr.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic
        gr.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
        gr.TextRenderingHint = Drawing.Text.TextRenderingHint.AntiAlias

        penline = New Pen(Color.DarkSlateGray, 1.0!)
        pensect = New Pen(Color.Black, 1.0!)

        chordfont = New Font("Arial", 10, FontStyle.Regular)
        brush1 = New SolidBrush(Color.DarkSlateGray)
        brush2 = New SolidBrush(Color.Gray)

        ReDim pts(3)

        width = pic.Width
        height = pic.Height

        gr.TranslateTransform(width / 2, height / 2)

        ' Centres the label horizontally and places it just above 90% of the half-height, below
        ' the chord.
        offTextX = -0.5 * gr.MeasureString("Chord", chordfont).Width
        offTextY = 0.9 * height / 2 - gr.MeasureString("Chord", chordfont).Height

        gr.DrawString("Chord", chordfont, Brushes.Black, offTextX, offTextY)

        'draw chord
        chord.Height = 0.25 * height
        chord.Width = 0.6 * width
        chord.X = (-chord.Width) / 2
        chord.Y = (-chord.Height) / 2
        gr.FillRectangle(brush1, chord)

        scaleV = chord.Height / mChordD

        offset = 0.28 * height

        ' Zero theta would divide by Sin(0) and Tan(0), so the brace collapses to zero width and
        ' zero lean instead.
        If mTheta = 0 Then
            braceL = 0
            braceOff = 0
        Else
            ' An inclined brace cuts a longer footprint on the chord: diameter over Sin(theta), so
            ' 30 degrees doubles it.
            braceL = scaleV * mBraceD / Sin(mTheta)
            ' The top edge sits offset pixels above the chord, shifted sideways by
            ' offset/Tan(theta); at 90 degrees this is close to zero and the brace stands upright.
            braceOff = offset / Tan(mTheta)
        End If
        Try
            pts(0).X = -braceL / 2
            pts(0).Y = chord.Y

            pts(1).X = pts(0).X + braceOff
            pts(1).Y = chord.Y - offset

            pts(2).X = pts(1).X + braceL
            pts(2).Y = chord.Y - offset

            ' Mirroring the first point keeps the footprint centred on the vertical axis.
            pts(3).X = -pts(0).X
            pts(3).Y = chord.Y

            gr.FillPolygon(brush2, pts)

            ' The new bitmap is assigned before the old one is disposed, so the PictureBox never
            ' holds a disposed image.
            Dim oldImage As Image = pic.Image
            pic.Image = bm
            If oldImage IsNot Nothing AndAlso oldImage IsNot bm Then oldImage.Dispose()

        Catch ex As Exception
            ' On failure the unused bitmap is released unless it was already handed to the
            ' PictureBox.
            If pic.Image IsNot bm Then bm.Dispose()
        Finally
            ' GDI objects are released on every path once created; the early exit above happens
            ' before any are made.
            gr.Dispose()
            penline.Dispose()
            pensect.Dispose()
            chordfont.Dispose()
            brush1.Dispose()
            brush2.Dispose()
        End Try
    End Sub
#End Region

    ''' <summary>
    ''' Shows or hides the can thickness and can length inputs to match the box; the Indeterminate
    ''' state changes nothing except triggering the recalculation.
    ''' </summary>
    Private Sub chkchordCan_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkchordCan.CheckStateChanged

        Select Case chkchordCan.CheckState
            Case CheckState.Unchecked
                mHaveChordCan = False
                lblCan_0.Visible = False
                txtInput_3.Visible = False
                lblCan_1.Visible = False
                txtInput_15.Visible = False
            Case CheckState.Checked
                mHaveChordCan = True
                lblCan_0.Visible = True
                txtInput_3.Visible = True
                lblCan_1.Visible = True
                txtInput_15.Visible = True
        End Select
        Call Recalculate_All()

    End Sub



    ''' <summary>
    ''' Each click opens a new non-modal window showing mCalcDetails as last built by
    ''' Recalculate_All.
    ''' </summary>
    Private Sub cmdCalcDetails_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCalcDetails.Click
        Dim frm As New frmCodeData
        With frm
            .Show()
            .BringToFront()
            .txtData.Text = mCalcDetails
            .Text = "Tubular joints data"
        End With

    End Sub


    ''' <summary>
    ''' Sets the MRU list and default gap and factor values before any input arrives; the gap is
    ''' also written to its text box so display and field agree.
    ''' </summary>
    Private Sub frmJointPunch1_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        m_MruList = New cMruList("BSEN19902_MRU", "frmBSEN19902_punch1", mnuFileM, 5)
        Me.Text = "BS EN ISO 19902:2007  14 Tubular joints"
        'set the defaults

        mGap = 75
        mUbrace = 1
        mGammaZj = 1.17
        lblGammaZj.Text = "Ɣ.Zj"
        mGammaRj = 1.05
        mGammaRq = 1.05
        Me.txtCalcDetails.Text = ""

        'set up input data
        Me.txtInput_14.Text = mGap
        Me.lblerror.Visible = False
        Me.mnuResistanceFactors.Text = "Resistance factors"

    End Sub

    ''' <summary>
    ''' Has no Handles clause; it just forwards to the File Exit handler.
    ''' </summary>
    Private Sub mnuExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        mnuFileExit_Click(mnuFileExit, New System.EventArgs())
    End Sub
    Public Sub mnuFileExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuFileExit.Click
        Me.Close()
    End Sub


    ''' <summary>
    ''' Index selects which text box is read. Val takes the leading numeric part of the text and
    ''' yields 0 for non-numeric input, which then reaches validation.
    ''' </summary>
    Private Sub InputData(ByVal Index As Short)

        'Collect input values for re-calcultating
        Select Case Index
            Case 0 : mChordD = Val(txtInput_0.Text)
            Case 1 : mChordTnom = Val(txtInput_1.Text)
            Case 2 : mChordFy = Val(txtInput_2.Text)
            Case 3 : mChordTcan = Val(txtInput_3.Text)
            Case 4 : mChordPc = Val(txtInput_4.Text)
            ' Moments are stored as magnitudes, so their sign is ignored, while axial loads keep
            ' their sign.
            Case 5 : mChordMcip = Math.Abs(Val(txtInput_5.Text))
            Case 6 : mChordMcop = Math.Abs(Val(txtInput_6.Text))

            Case 7 : mBraceD = Val(txtInput_7.Text)
            Case 8 : mBraceT = Val(txtInput_8.Text)
            Case 9 : mBraceFy = Val(txtInput_9.Text)
            Case 10 : mBracePb = Val(txtInput_10.Text)
            Case 11 : mBraceMbipb = Math.Abs(Val(txtInput_11.Text))
            Case 12 : mBraceMbopb = Math.Abs(Val(txtInput_12.Text))


            ' Theta is entered in degrees, capped at 90 with the box rewritten, then converted to
            ' radians; 120 becomes 90 and then about 1.5708.
            Case 13 : mTheta = Val(txtInput_13.Text)
                If mTheta > 90 Then
                    mTheta = 90
                    txtInput_13.Text = 90
                End If
                mTheta = (mPi / 180) * mTheta

            Case 14 : mGap = Val(txtInput_14.Text)
            Case 15 : mChordCanL = Val(txtInput_15.Text)
            Case 16 : mUbrace = Val(txtInput_16.Text)
            Case 17 : mGammaZj = Val(txtInput_17.Text)

            ' Even an unmatched index falls through to the redraw and recalculation below.
            Case Else : MsgBox("Fallthrough in txtInput_change")
        End Select

        Call Draw_geometry(Pic_geom)
        Call Recalculate_All()

    End Sub

End Class
