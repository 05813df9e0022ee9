' Collects tubular-joint geometry, material and load inputs from sixteen text boxes and the
' joint-type option buttons into form fields, and redraws and recalculates whenever any value
' changes. The clause routines compute the strength factors, chord action factors and can factor
' and append each result to a running calculation log in mCalcDetails. Input checks report through
' one label, red for errors and yellow for warnings, so whichever message is set last is the one
' shown. Inputs are saved and loaded as a fixed-order text file of one value per line. Loading
' writes each value back into its text box, so the TextChanged handlers parse and recalculate once
' per line read.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Friend Class frmNorsokPunch
	Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Sets the title and a default gap of 75 mm. Writing the gap into its box raises TextChanged,
    ''' so InputData(14) parses it back into mGap and a first redraw and recalculation already
    ''' happen during load. The label is hidden here, and no other code in this class hides it
    ''' again.
    ''' </summary>
    Private Sub frmJointPunch1_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        m_MruList = New cMruList("NorsokPunch", "frmNsok_punch1", mnuFileM, 5)
        mTitle = "Norsok N-004 Rev3 2013  6.4 Tubular joints"
        Me.Text = mTitle
        mGap = 75 ' mm
        txtInput_14.Text = mGap
        Me.lblerror.Visible = False
    End Sub

    Private Sub mnuFileExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuFileExit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Parses the box chosen by Index (0 to 15, matching txtInput_0 to txtInput_15) into its field,
    ''' then redraws and recalculates. Val reads the leading number and gives 0 for empty or
    ''' non-numeric text, so "12abc" becomes 12 and a cleared box becomes 0. CheckInputData reports
    ''' a zero in the dimensions it checks as incomplete data.
    ''' </summary>
    Private Sub InputData(ByVal Index As Short)
        'Update:   25/11/11

        Select Case Index
            Case 0 'chord D
                mChordD = Val(txtInput_0.Text)
                '----------------------------------------------------------------------
            Case 1 'chord t
                mChordTnom = Val(txtInput_1.Text)
                '----------------------------------------------------------------------
            Case 2 'chord fy
                mChordFy = Val(txtInput_2.Text)
                '----------------------------------------------------------------------
            Case 3 'chord tcan
                mChordTcan = Val(txtInput_3.Text)
                '----------------------------------------------------------------------
            Case 4 'chord axial
                mChordAx = Val(txtInput_4.Text)
                '----------------------------------------------------------------------
            Case 5 'chord in plane bending
                mChordMip = Val(txtInput_5.Text)
                '----------------------------------------------------------------------
            Case 6 'chord out of plane bending
                ' This moment is stored as a magnitude, so -250 becomes 250. The chord in-plane
                ' moment and the axial loads keep their sign.
                mChordMop = Math.Abs(Val(txtInput_6.Text))
                '----------------------------------------------------------------------
            Case 7 'brace D
                mBraceD = Val(txtInput_7.Text)
                '----------------------------------------------------------------------
            Case 8 'brace t
                mBraceT = Val(txtInput_8.Text)
                '----------------------------------------------------------------------
            Case 9 'brace fy
                mBraceFy = Val(txtInput_9.Text)
                '----------------------------------------------------------------------
            Case 10 'brace axial
                mBraceAx = Val(txtInput_10.Text)
                '----------------------------------------------------------------------
            Case 11 'brace in-plane
                mBraceMip = Math.Abs(Val(txtInput_11.Text))
                '----------------------------------------------------------------------
            Case 12 'brace out of plane 
                mBraceMop = Math.Abs(Val(txtInput_12.Text))
                '----------------------------------------------------------------------
            Case 13 'theta ' angle deg
                mTheta = Val(txtInput_13.Text)
                ' Angles above 90 degrees are capped, and the box is rewritten so it shows the
                ' value actually used; that raises TextChanged, which reads 90 and recalculates.
                If mTheta > 90 Then
                    mTheta = 90
                    txtInput_13.Text = 90
                    ' The nested TextChanged call has already converted 90 to radians, redrawn and
                    ' recalculated, and it has overwritten the 90 set just above. Leaving here
                    ' avoids a second conversion of a value that is already in radians.
                    Exit Sub
                End If
                ' Converts degrees to radians for all later use, so 45 becomes about 0.785.
                ' CheckDataValidity and SaveDataFile convert back to degrees.
                mTheta = mPi / 180 * mTheta
                '----------------------------------------------------------------------
            Case 14 'brace gap
                mGap = Val(txtInput_14.Text)
                '----------------------------------------------------------------------
            Case 15 ' chord can length
                mChordCanL = Val(txtInput_15.Text)
                '----------------------------------------------------------------------
            Case Else
                ' Only an index outside 0 to 15 reaches this case; each TextChanged handler passes
                ' its own box number.
                MsgBox("Fallthrough in InputData")
        End Select

        'update geometry picture
        Draw_geometry(Pic_geom)
        ' This runs on every keystroke in any box, including partial entries: "-" reads as 0 and
        ' "1." reads as 1.
        Recalculate_All()
    End Sub

    ''' <summary>
    ''' The flags are reset first so that results from an earlier call don't carry over. Because the
    ''' checks form an ElseIf chain, only the first out-of-range parameter is flagged and warned
    ''' about. For example, beta 0.15 with gamma 60 flags beta only and leaves mGammaInvalid False.
    ''' Theta is compared in degrees after converting mTheta back from radians. When all three are
    ''' in range, nothing here clears an earlier message.
    ''' </summary>
    Private Sub CheckDataValidity()
        ' see Norsok Guidelines fro N-004, G.5.2.3

        mBetaInvalid = False
        mGammaInvalid = False
        mThetaInvalid = False

        If mBeta < 0.2 Or mBeta > 1 Then
            mBetaInvalid = True
            DisplayWarning("beta is outside validity range, see 6.4.3.1    Beta = " & Format(mBeta, "0.00"))
        ElseIf mGamma < 10 Or mGamma > 50 Then
            mGammaInvalid = True
            DisplayWarning("gamma is outside validity range, see 6.4.3.1    Gamma = " & Format(mGamma, "0.00"))
        ElseIf mTheta * 180 / mPi < 30 Or mTheta * 180 / mPi > 90 Then
            mThetaInvalid = True
            DisplayWarning("theta is outside validity range, see 6.4.3.1    Theta = " & Format(mTheta * 180 / mPi, "0.00"))
        Else
        End If
    End Sub

    ''' <summary>
    ''' Only appends the text plus CRLF to mCalcDetails; the log keeps growing until something
    ''' resets it. The routine never modifies the ByRef argument.
    ''' </summary>
    Private Sub AddCalcDetails(ByRef t As String)
        'Update:   09/02/11

        mCalcDetails = mCalcDetails & t & vbCrLf
    End Sub

    ''' <summary>
    ''' The first group checks chord, can and brace dimensions and stops at the first missing item,
    ''' then the method returns early. Every later check runs in turn, and each failure overwrites
    ''' the label. If Fy is zero and the chord is smaller than the brace, only "Chord dia &lt; Brace
    ''' dia" stays visible.
    ''' </summary>
    Private Sub CheckInputData(ByRef HaveError As Boolean)

        HaveError = False
        If mChordD = 0 Or mChordTnom = 0 Then
            DisplayError("Chord data incomplete")
            HaveError = True
        Else
            If mHaveChordCan Then
                'can
                If mChordTcan = 0 Then
                    DisplayError("Chord can data incomplete")
                    HaveError = True
                End If
            End If
            If Not HaveError Then
                If mBraceD = 0 Or mBraceT = 0 Then
                    DisplayError("Brace data incomplete")
                    HaveError = True
                End If
            End If
        End If
        ' The remaining checks compare and divide dimensions, so they run only once the dimension
        ' set is complete.
        If HaveError Then Exit Sub

        ' mTheta is in radians here. It is 0 when the angle box is empty or reads as zero.
        If (mTheta = 0) Then
            DisplayError("Brace angle not entered")
            HaveError = True
        End If
        ' mJointType stays empty until an option button is checked or a data file supplies it.
        If mJointType = "" Then
            DisplayError("Joint type not selected")
            HaveError = True
        End If
        If mChordFy <= 0 Then
            DisplayError("Chord Fy  <= zero")
            HaveError = True
        End If
        If mBraceFy <= 0 Then
            DisplayError("Brace Fy <= zero")
            HaveError = True
        End If
        If mChordD < mBraceD Then
            DisplayError("Chord dia < Brace dia")

            HaveError = True
        End If
        ' The limit is inclusive. For example, D 1000 with t 8 gives 125 and is rejected, while t
        ' 10 gives 100 and passes.
        If mChordD / mChordT >= 120 Then
            DisplayError("Chord D/t >120, cannot calculate fm")

            HaveError = True
        End If

    End Sub

    ''' <summary>
    ''' Shows white text on red. DisplayWarning uses the same label in yellow, so the later of the
    ''' two calls decides what the user sees.
    ''' </summary>
    Private Sub DisplayError(ByRef t As String)
        'Update:   07/02/11

        Me.lblerror.Visible = True
        Me.lblerror.BackColor = System.Drawing.Color.Red
        Me.lblerror.ForeColor = System.Drawing.Color.White
        Me.lblerror.Text = t

    End Sub

    Private Sub DisplayWarning(ByRef t As String)
        'Update:   16/07/11

        Me.lblerror.Visible = True
        Me.lblerror.BackColor = System.Drawing.Color.Yellow
        Me.lblerror.ForeColor = System.Drawing.Color.Black
        Me.lblerror.Text = t

    End Sub

    ''' <summary>
    ''' Computes the chord action factors for axial, axial tension, in-plane and out-of-plane
    ''' loading from the chord stresses mChordfa, mChordfip and mChordfop and from mChordFy. a1, a3
    ''' and a4 are shared by every joint type. a2, a5 and a6 (axial) and a8, a9 and a10 (tension)
    ''' depend on the joint type and, for X joints, on mBeta. The stresses and mBeta must be set
    ''' before this runs. The factors are appended to the log.
    ''' </summary>
    Private Sub c6_4_3_4_chordQf()
        'Update:   22/23/11

        Dim a1 As Double
        Dim a2 As Double
        Dim a3 As Double
        Dim a4 As Double
        Dim a5 As Double
        Dim a6 As Double
        Dim a8 As Double
        Dim a9 As Double
        Dim a10 As Double
        Dim x As Double
        Dim re As String

        re = "6.4.3.4 Chord Qf"
        AddCalcDetails(re)

        'initialise constants
        a1 = 0.2 : a3 = 0.0 : a4 = 0.4

        ' There is no Case Else. For any other joint type, a2 to a10 keep their default of 0, and
        ' the axial and tension factors reduce to 1.
        Select Case mJointType

            Case "K"

                a2 = 0.2 : a5 = 0.2 : a6 = 0.3
                a8 = a2 : a9 = a5 : a10 = a6

            Case "T/Y"

                a2 = 0.3 : a5 = 0.0 : a6 = 0.8
                a8 = a2 : a9 = a5 : a10 = a6

            Case "X", "X with"

                ' For beta up to 0.9 the coefficients are fixed. Above 0.9, the pairs passed start
                ' at beta 0.9 with the same values as the fixed branch (0.2 and 0.5, or 0.0 and
                ' 0.4) and end at beta 1.0 with -0.2 and 0.2 (or 0.2 and 0.2).
                If mBeta <= 0.9 Then
                    a2 = 0.2 : a5 = 0.0 : a6 = 0.5
                Else
                    a2 = LinearInterp(0.9, 0.2, 1.0, -0.2, mBeta)
                    a5 = 0.0
                    a6 = LinearInterp(0.9, 0.5, 1.0, 0.2, mBeta)
                End If

                If mBeta <= 0.9 Then
                    a8 = 0.0 : a9 = 0.0 : a10 = 0.4
                Else
                    a8 = LinearInterp(0.9, 0.0, 1.0, 0.2, mBeta)
                    a9 = 0.0
                    a10 = LinearInterp(0.9, 0.4, 1.0, 0.2, mBeta)
                End If

        End Select

        'in plane and out of plane bending--assume the same
        x = (-mChordfa / mChordFy) ^ 2 + (mChordfip ^ 2 + mChordfop ^ 2) / (1.62 * mChordFy ^ 2)
        ' x holds (fa/Fy)^2 + (fip^2 + fop^2)/(1.62·Fy^2). mChord_A is its square root, while the
        ' Qf expressions use x itself. For example, fa = -100, Fy = 355 and no bending give x ≈
        ' 0.0793 and A ≈ 0.282.
        mChord_A = Math.Sqrt(x)

        'axial loading
        'in plane and out of plane bending
        mQfax = 1 + a2 * -mChordfa / mChordFy - a5 * mChordfip / (1.62 * mChordFy) - a6 * x
        ' The linear terms negate mChordfa, so a positive chord axial stress reduces the factor.
        ' For T/Y, with a8 = 0.3, a10 = 0.8, fa/Fy = 0.2 and no bending, x = 0.04 and Qfa ten = 1
        ' - 0.06 - 0.032 = 0.908.
        mQfaxt = 1 + a8 * -mChordfa / mChordFy - a9 * mChordfip / (1.62 * mChordFy) - a10 * x
        ' The in-plane and out-of-plane factors use the shared coefficients. With a3 = 0 they
        ' reduce to 1 + 0.2·(-fa/Fy) - 0.4·x.
        mQfip = 1 + a1 * -mChordfa / mChordFy - a3 * mChordfip / (1.62 * mChordFy) - a4 * x
        mQfop = 1 + a1 * -mChordfa / mChordFy - a3 * mChordfip / (1.62 * mChordFy) - a4 * x

        ' Only a note is logged here; the stresses used above are whatever values were already in
        ' the fields.
        If mHaveChordCan Then
            re = "Qf calculated using chord can properties"
            AddCalcDetails(re)
        End If

        re = "Qfa  = " & Format(mQfax, "0.000")
        AddCalcDetails(re)
        re = "Qfa ten  = " & Format(mQfaxt, "0.000")
        AddCalcDetails(re)
        re = "Qfip = " & Format(mQfip, "0.000")
        AddCalcDetails(re)
        re = "Qfop = " & Format(mQfop, "0.000")
        AddCalcDetails(re)
        re = vbCrLf : AddCalcDetails(re)

    End Sub


    ''' <summary>
    ''' Computes mQbeta, the gap factor mQgap and the tension, compression, in-plane and
    ''' out-of-plane strength factors, logging each. The method reads mBeta, mGamma, mGap and the
    ''' chord and brace dimensions, so those must be set first.
    ''' </summary>
    Private Sub c6_4_3_3_strength_Qu()
        'update  09/02/11

        Dim c1 As Double        'GV ratio
        Dim c2 As Double        'Qg gap tension
        Dim c3 As Double        'Qg gap compression

        Dim t1 As String

        t1 = "6.4.3.3 Strength factor Qu"
        AddCalcDetails(t1)

        t1 = "Table 6-3"
        AddCalcDetails(t1)

        'Qbeta
        If mBeta <= 0.6 Then
            mQbeta = 1.0
        Else
            mQbeta = 0.3 / (mBeta * (1.0 - 0.833 * mBeta))
        End If
        t1 = "Qbeta = " & Format(mQbeta, "0.0000")
        AddCalcDetails(t1)

        'Qg
        c1 = mGap / mChordD
        ' c1 is gap over chord diameter, and negative gaps are accepted. c2 starts as the
        ' thickness ratio times the yield ratio, and the next assignment to c2 scales it with
        ' gamma.
        c2 = mBraceT / mChordT * mBraceFy / mChordFy

        ' Gap 75 and D 1000 give 2.8·0.075 = 0.21, then 0.2·0.79^3 + 1 ≈ 1.099. For large gaps the
        ' cubed term turns negative: g/D of 0.5 gives about 0.987, and Math.Max lifts this to 1.
        c3 = Math.Max(1 + 0.2 * (1 - (2.8 * mGap / mChordD)) ^ 3, 1)
        c2 = 0.13 + 0.65 * c2 * mGamma ^ 0.5

        ' Values of c1 between -0.05 and 0.05 blend c2 and c3. With the defaults (gap 75, D 1000),
        ' c1 = 0.075, so mQgap = c3 ≈ 1.099.
        If c1 >= 0.05 Then
            mQgap = c3
        ElseIf c1 <= -0.05 Then
            mQgap = c2
        Else
            mQgap = LinearInterp(-0.05, c2, 0.05, c3, c1)
        End If

        t1 = "Qg    gap = " & mGap
        AddCalcDetails(t1)
        t1 = "g/D = " & Format(c1, "0.000") & "     Qg for g/T > 0.05 = " & Format(c3, "0.000") & "     Qg for g/T < -0.05 = " & Format(c2, "0.000")
        AddCalcDetails(t1)
        t1 = "Qg  =  " & Format(mQgap, "0.000")
        AddCalcDetails(t1)

        ' K joints use the same expression for tension and compression. For T/Y with beta 0.5 and
        ' gamma 20, QuT = 15 and QuC = 2.8 + 36·0.5^1.6 ≈ 14.68.
        Select Case mJointType
            Case "K"
                mQuT = Math.Min(16 + 1.2 * mGamma, 40) * mBeta ^ 1.2 * mQgap
                mQuC = Math.Min(16 + 1.2 * mGamma, 40) * mBeta ^ 1.2 * mQgap

            Case "T/Y"
                mQuT = 30 * mBeta
                mQuC = 2.8 + Math.Min(20 + 0.8 * mGamma, 36) * mBeta ^ 1.6

            Case "X", "X with"

                mQuT = 6.4 * mGamma ^ (0.6 * mBeta ^ 2)
                mQuC = (2.8 + (12.0 + 0.1 * mGamma) * mBeta) * mQbeta

            ' A joint type other than K, T/Y, X or "X with" read from a file ends up here, and
            ' End stops the whole program.
            Case Else
                MsgBox("Fall through in Qu, sub Calc_member_cap")
                End
        End Select

        ' These two factors apply to every joint type. Beta 0.5 and gamma 20 give Quip =
        ' 19·0.5^1.2 ≈ 8.27 and Quop = 2.5 + 8.5·0.5^2.6 ≈ 3.90.
        mQuip = (5 + 0.7 * mGamma) * mBeta ^ 1.2
        mQuop = 2.5 + (4.5 + 0.2 * mGamma) * mBeta ^ 2.6

        t1 = "Qu T  =  " & Format(mQuT, "0.000")
        AddCalcDetails(t1)

        t1 = "Qu C  =  " & Format(mQuC, "0.000")
        AddCalcDetails(t1)

        t1 = "Qu ip =  " & Format(mQuip, "0.000")
        AddCalcDetails(t1)

        t1 = "Qu op =  " & Format(mQuop, "0.000") & vbCrLf
        AddCalcDetails(t1)

    End Sub

    ''' <summary>
    ''' Logs the joint type and the can flag. Only for "T/Y" and "X" with a can, it multiplies
    ''' mNrd_C and mNrd_T by the can factor in place. In every other case mCanFactor is set to 1.
    ''' Because the scaling is in place, the basic resistances must be freshly set before each call,
    ''' or the factor is applied twice.
    ''' </summary>
    Private Sub c6_4_3_5_XY_cans()
        'add details for XY joints
        'update 14/07/11

        Dim x As Double
        Dim t1 As String

        t1 = "Joint type = " & mJointType
        AddCalcDetails(t1)
        t1 = "Chord can = " & mHaveChordCan & vbCrLf
        AddCalcDetails(t1)

        If mJointType = "T/Y" Or mJointType = "X" Then

            t1 = "6.4.3.5 Design axial resistance for X & Y joints with cans"
            AddCalcDetails(t1)
            t1 = "Basic axial resistances"
            AddCalcDetails(t1)

            t1 = "N.Rd (C) = " & Format(mNrd_C, "0.000")
            AddCalcDetails(t1)
            t1 = "N.Rd (T) = " & Format(mNrd_T, "0.000")
            AddCalcDetails(t1)

            If mHaveChordCan Then
                'r factor
                If mBeta <= 0.9 Then
                    x = mChordCanL / (2.5 * mChordD)
                Else
                    x = (4.0 * mBeta - 3.0) * mChordCanL / (1.5 * mChordD)
                End If
                ' The cap matters because the can factor is r + (1 - r)·(Tn/Tcan)^2. With r = 0.8,
                ' Tn 20 and Tcan 40 the factor is 0.8 + 0.2·0.25 = 0.85. With r = 1 the factor is
                ' 1 whatever the thicknesses. CheckInputData rejects a zero can thickness when a
                ' can is present.
                If x > 1 Then
                    t1 = " r > 1. Let r = 1"
                    AddCalcDetails(t1)
                    x = 1
                End If
                'can factor
                mCanFactor = x + (1.0 - x) * (mChordTnom / mChordTcan) ^ 2

                'details
                t1 = "r = " & Format(x, "0.000") & "  Tn/Tc = " & Format(mChordTnom / mChordT, "0.00")
                AddCalcDetails(t1)
                t1 = "Chord length Lc = " & mChordCanL
                AddCalcDetails(t1)
                t1 = "Can factor = " & Format(mCanFactor, "0.000") & vbCrLf
                AddCalcDetails(t1)

                'can net capacity
                mNrd_T = mNrd_T * mCanFactor
                mNrd_C = mNrd_C * mCanFactor

                t1 = "Can axial resistances (= Basic resistance * can factor)"
                AddCalcDetails(t1)
                t1 = "N.Rd (C) = " & Format(mNrd_C, "0.000")
                AddCalcDetails(t1)
                t1 = "N.Rd (T) = " & Format(mNrd_T, "0.000") & vbCrLf
                AddCalcDetails(t1)

            Else
                t1 = "No can specified"
                AddCalcDetails(t1)

                mCanFactor = 1

            End If
        Else
            ' K and "X with" joints get a factor of 1 and no can section in the log.
            mCanFactor = 1
        End If

    End Sub

    ''' <summary>
    ''' Writes the path, a heading and the joint type, then the sixteen values in box order 0 to 15,
    ''' one per line. OpenDataFile reads them back in exactly this order. Parsed fields are saved,
    ''' not the box text, so a box showing -250 for a moment taken as a magnitude saves as 250.
    ''' </summary>
    Private Sub SaveDataFile(ByRef fname As String)
        'update   14/07/11

        Dim inhand As Short
        inhand = FreeFile()
        FileOpen(inhand, fname, OpenMode.Output)
        PrintLine(inhand, fname)
        PrintLine(inhand, "NORSOK N-004 r3 2013 punch input")
        PrintLine(inhand, mJointType)

        PrintLine(inhand, mChordD)
        PrintLine(inhand, mChordTnom)
        PrintLine(inhand, mChordFy)
        PrintLine(inhand, mChordTcan)
        PrintLine(inhand, mChordAx)
        PrintLine(inhand, mChordMip)
        PrintLine(inhand, mChordMop)

        PrintLine(inhand, mBraceD)
        PrintLine(inhand, mBraceT)
        PrintLine(inhand, mBraceFy)
        PrintLine(inhand, mBraceAx)
        PrintLine(inhand, mBraceMip)
        PrintLine(inhand, mBraceMop)

        ' Theta is saved in degrees with one decimal, so 45.04 saves as "45.0". Loading it through
        ' the angle box converts it back to radians.
        PrintLine(inhand, Format(mTheta * 180 / mPi, "0.0"))

        PrintLine(inhand, mGap)
        PrintLine(inhand, mChordCanL)

        FileClose(inhand)
        ' The title and the recent-file list change only after the file has been written and
        ' closed.
        Me.Text = mTitle & "  :: " & fname

        m_MruList.Add(fname)

    End Sub

    ''' <summary>
    ''' Picking an entry from the recent-file menu loads it through the same path as File Open.
    ''' </summary>
    Private Sub m_MruList_OpenFile(ByVal file_name As String) Handles m_MruList.OpenFile
        OpenDataFile(file_name)
    End Sub

    ''' <summary>
    ''' Skips the path and heading lines and takes the joint type from the third line. Each later
    ''' line is written into its text box. Every assignment raises TextChanged, so the form
    ''' recalculates after each line, partly with old values until the last line is read.
    ''' </summary>
    Private Sub OpenDataFile(ByRef fname As String)
        'update   14/07/11

        Dim inhand As Short
        Dim myline As String

        inhand = FreeFile()
        FileOpen(inhand, fname, OpenMode.Input)
        Try
        ' Any exception inside the Try, such as reading past the end of a short file, shows the
        ' error label. Boxes already filled keep their new values, the title and recent list stay
        ' unchanged, and Finally still closes the file.
        myline = LineInput(inhand) 'File name FN is first record
        myline = LineInput(inhand) 'This is a free text heading
        myline = LineInput(inhand) 'This should be the joint type
        ' mJointType is assigned directly from the file. Checking an option button below raises
        ' CheckedChanged, which may set the type again and recalculate. Text matching no case
        ' leaves the buttons as they were.
        mJointType = myline

        Select Case mJointType

            Case "K" : Me.optJoint_0.Checked = True
            Case "T/Y" : Me.optJoint_1.Checked = True
            Case "X" : Me.optJoint_2.Checked = True
            Case "X with" : Me.optJoint_3.Checked = True

        End Select

        myline = LineInput(inhand)
        Me.txtInput_0.Text = myline
        myline = LineInput(inhand)
        Me.txtInput_1.Text = myline
        myline = LineInput(inhand)
        Me.txtInput_2.Text = myline
        myline = LineInput(inhand)
        Me.txtInput_3.Text = myline
        myline = LineInput(inhand)
        Me.txtInput_4.Text = myline
        myline = LineInput(inhand)
        Me.txtInput_5.Text = myline
        myline = LineInput(inhand)
        Me.txtInput_6.Text = myline
        myline = LineInput(inhand)
        Me.txtInput_7.Text = myline
        myline = LineInput(inhand)
        Me.txtInput_8.Text = myline
        myline = LineInput(inhand)
        Me.txtInput_9.Text = myline
        myline = LineInput(inhand)
        Me.txtInput_10.Text = myline
        myline = LineInput(inhand)
        Me.txtInput_11.Text = myline
        myline = LineInput(inhand)
        Me.txtInput_12.Text = myline
        myline = LineInput(inhand)
        Me.txtInput_13.Text = myline
        myline = LineInput(inhand)
        Me.txtInput_14.Text = myline
        myline = LineInput(inhand)
        Me.txtInput_15.Text = myline

        Me.Text = mTitle & "  :: " & fname

        m_MruList.Add(fname)
        Catch ex As Exception
            DisplayError("Data file could not be read")
        Finally
            FileClose(inhand)
        End Try

    End Sub

    ''' <summary>
    ''' Changing the selection also raises CheckedChanged on the button being cleared. The Checked
    ''' test makes only the newly selected button set the type and recalculate.
    ''' </summary>
    Private Sub optJoint_0_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optJoint_0.CheckedChanged
        If Me.optJoint_0.Checked Then
            mJointType = "K"
            Recalculate_All()
        End If
    End Sub
    Private Sub optJoint_1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optJoint_1.CheckedChanged
        If Me.optJoint_1.Checked Then
            mJointType = "T/Y"
            Recalculate_All()
        End If
    End Sub
    Private Sub optJoint_2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optJoint_2.CheckedChanged
        If Me.optJoint_2.Checked Then
            mJointType = "X"
            Recalculate_All()
        End If
    End Sub
    Private Sub optJoint_3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optJoint_3.CheckedChanged
    End Sub

    ''' <summary>
    ''' Cancelling the dialog leaves the current inputs untouched.
    ''' </summary>
    Private Sub mnuFileOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileOpen.Click
        With dlgOpen
            .Title = "Open existing load data file"
            .Filter = "All files (*.*)|*.*"
            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                OpenDataFile(.FileName)

            End If
        End With

    End Sub
    Private Sub mnuFileSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileSave.Click
        With Me.dlgSave
            .Title = "Save load data"
            ' A file is written only when the user confirms a name.
            If .ShowDialog = Windows.Forms.DialogResult.OK Then SaveDataFile(.FileName)
        End With
    End Sub
    Private Sub mnuHelpAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelpAbout.Click
        DisplayAboutForm(Me, frmMain.AppName, frmMain.AppVersion, frmMain.AppVersionDate, frmMain.AppAboutMessage, frmMain.RegisteredUser)
    End Sub

    Private Sub mnuPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPrint.Click
        ' Print passes False and Print Preview passes True to the same output routine.
        PrintOutput(False)
    End Sub

    Private Sub mnuPrintPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPrintPreview.Click
        PrintOutput(True)
    End Sub

    Private Sub mnuPrintMSWord_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPrintMSWord.Click
        PrintOutputWord()
    End Sub


    ''' <summary>
    ''' All sixteen boxes share the same KeyPress handling.
    ''' </summary>
    Private Sub txtInput_0_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtInput_0.KeyPress
        KeyPress_TAB(e)
    End Sub
    Private Sub txtInput_1_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtInput_1.KeyPress
        KeyPress_TAB(e)
    End Sub
    Private Sub txtInput_2_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtInput_2.KeyPress
        KeyPress_TAB(e)
    End Sub
    Private Sub txtInput_3_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtInput_3.KeyPress
        KeyPress_TAB(e)
    End Sub
    Private Sub txtInput_4_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtInput_4.KeyPress
        KeyPress_TAB(e)
    End Sub
    Private Sub txtInput_5_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtInput_5.KeyPress
        KeyPress_TAB(e)
    End Sub
    Private Sub txtInput_6_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtInput_6.KeyPress
        KeyPress_TAB(e)
    End Sub
    Private Sub txtInput_7_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtInput_7.KeyPress
        KeyPress_TAB(e)
    End Sub
    Private Sub txtInput_8_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtInput_8.KeyPress
        KeyPress_TAB(e)
    End Sub
    Private Sub txtInput_9_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtInput_9.KeyPress
        KeyPress_TAB(e)
    End Sub
    Private Sub txtInput_10_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtInput_10.KeyPress
        KeyPress_TAB(e)
    End Sub
    Private Sub txtInput_11_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtInput_11.KeyPress
        KeyPress_TAB(e)
    End Sub
    Private Sub txtInput_12_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtInput_12.KeyPress
        KeyPress_TAB(e)
    End Sub
    Private Sub txtInput_13_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtInput_13.KeyPress
        KeyPress_TAB(e)
    End Sub
    Private Sub txtInput_14_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtInput_14.KeyPress
        KeyPress_TAB(e)
    End Sub
    Private Sub txtInput_15_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtInput_15.KeyPress
        KeyPress_TAB(e)
    End Sub

    ''' <summary>
    ''' Each box passes its own number, which must match the Case for that box in InputData.
    ''' </summary>
    Private Sub txtInput_0_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtInput_0.TextChanged
        InputData(0)
    End Sub

    Private Sub txtInput_1_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtInput_1.TextChanged
        InputData(1)
    End Sub

    Private Sub txtInput_2_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtInput_2.TextChanged
        InputData(2)
    End Sub

    Private Sub txtInput_3_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtInput_3.TextChanged
        InputData(3)
    End Sub

    Private Sub txtInput_4_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtInput_4.TextChanged
        InputData(4)
    End Sub

    Private Sub txtInput_5_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtInput_5.TextChanged
        InputData(5)
    End Sub

    Private Sub txtInput_6_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtInput_6.TextChanged
        InputData(6)
    End Sub

    Private Sub txtInput_7_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtInput_7.TextChanged
        InputData(7)
    End Sub

    Private Sub txtInput_8_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtInput_8.TextChanged
        InputData(8)
    End Sub

    Private Sub txtInput_9_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtInput_9.TextChanged
        InputData(9)
    End Sub

    Private Sub txtInput_10_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtInput_10.TextChanged
        InputData(10)
    End Sub

    Private Sub txtInput_11_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtInput_11.TextChanged
        InputData(11)
    End Sub

    Private Sub txtInput_12_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtInput_12.TextChanged
        InputData(12)
    End Sub

    Private Sub txtInput_13_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtInput_13.TextChanged
        InputData(13)
    End Sub

    Private Sub txtInput_14_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtInput_14.TextChanged
        InputData(14)
    End Sub

    Private Sub txtInput_15_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtInput_15.TextChanged
        InputData(15)
    End Sub

    ''' <summary>
    ''' One handler serves Enter for all sixteen boxes, and the next serves Leave, passing the box
    ''' as sender.
    ''' </summary>
    Private Sub txtInput_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtInput_0.Enter, txtInput_1.Enter, txtInput_2.Enter, txtInput_3.Enter, txtInput_4.Enter, txtInput_5.Enter, txtInput_6.Enter, txtInput_7.Enter, txtInput_8.Enter, txtInput_9.Enter, txtInput_10.Enter, txtInput_11.Enter, txtInput_12.Enter, txtInput_13.Enter, txtInput_14.Enter, txtInput_15.Enter
        Got_focus_txt(sender)
    End Sub

    Private Sub txtInput_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtInput_0.Leave, txtInput_1.Leave, txtInput_2.Leave, txtInput_3.Leave, txtInput_4.Leave, txtInput_5.Leave, txtInput_6.Leave, txtInput_7.Leave, txtInput_8.Leave, txtInput_9.Leave, txtInput_10.Leave, txtInput_11.Leave, txtInput_12.Leave, txtInput_13.Leave, txtInput_14.Leave, txtInput_15.Leave
        Lost_focus_txt(sender)
    End Sub


    Private Sub cmdHelp_Mip_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdHelp_Mip.Click
        Dim msg As String
        ' The chord in-plane moment is the one load kept with its sign (see InputData).
        msg = "Chord in-plane moment Mip keeps its sign (6.4.3.4, chord action factor Qf)." & vbNewLine & vbNewLine
        msg = msg & "+ve : the moment puts the chord in compression at the joint footprint" & vbNewLine
        msg = msg & "        (the chord face where the braces meet it)." & vbNewLine
        msg = msg & "-ve : the moment puts the chord in tension at the joint footprint." & vbNewLine & vbNewLine
        msg = msg & "The chord and brace out-of-plane moments and the brace in-plane moment" & vbNewLine
        msg = msg & "are taken as magnitudes. Axial loads: compression is positive."
        MsgBox(msg, MsgBoxStyle.Information, "Help")
    End Sub

End Class
