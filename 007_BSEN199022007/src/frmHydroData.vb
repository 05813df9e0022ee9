' A dialog that collects wave and water-depth data, a load factor and optional ring stiffener
' dimensions, checks them, and hands them to frmMain. Each text box's TextChanged handler parses
' its text with Val into a matching field, so the fields always follow what is typed.
' cmdCalcLength can fill the wave length box from depth, height and period, and that box's own
' handler then updates mWaveL. cmdApplyData runs Checkdata on the fields and copies them onto
' frmMain only when no fault is found. The units choice changes only the label suffixes, the
' thickness limit and the conversion used in the wave length calculation.
Option Strict Off
Option Explicit On
Friend Class frmHydroData
	Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Val returns 0 for empty or non-numeric text, so 0 here means "not entered" to Checkdata;
    ''' values are kept in whatever units the labels show and are never converted on storage.
    ''' </summary>
    Dim mWaveL As Double
    Dim mWaveH As Double
    Dim mSWD As Double
    Dim mMemberDepth As Double
    ''' <summary>
    ''' Set to 1.3 on Load and replaced whenever txtGammafG1's text changes.
    ''' </summary>
    Dim mGammafG1 As Double

    Dim mRingSpacing As Double
    ''' <summary>
    ''' Holds "EXT" or "INT" from the ring-type option handlers; stays unset until one of them runs.
    ''' </summary>
    Dim mRingType As String
    Dim mRingTf As Double
    Dim mRingtw As Double
    Dim mRingWebD As Double
    Dim mRingBf As Double

    ''' <summary>
    ''' Set by the two end-force options, reset to False on Load, and passed to
    ''' frmMain.HydroCapForceIsInPd.
    ''' </summary>
    Dim mHydroCapForceIsInPd As Boolean

    ''' <summary>
    ''' Code compares this to "UK" for labels and thickness limits, but to "US" for the feet
    ''' conversion in cmdCalcLength.
    ''' </summary>
    Dim mUnits As String 'UK or US

    Public WriteOnly Property InputUnits() As String
        'This property takes the units as "US" or "UK"
        '(case doesn't matter). It then degrades
        'the screen labels.
        Set(ByVal Value As String)
            'set screen labels...
            mUnits = UCase(Value)
            ' Uppercasing lets "us" or "Uk" match; relabelling right away means the property works
            ' whether it is set before or after the form loads.
            SetScreenForUnits()
        End Set
    End Property

    ''' <summary>
    ''' Only the unit suffixes change, and numbers already typed are not converted, so switching
    ''' units after entry reinterprets them.
    ''' </summary>
    Private Sub SetScreenForUnits()
        'Degrade screen labels as appropriate
        Select Case mUnits
            Case "UK"
                lblGeneral_1.Text = "surface to sea bed   (m)"
                lblGeneral_2.Text = "surface to member    (m)"
                lblGeneral_4.Text = "height    (m)"
                lblGeneral_5.Text = "length    (m)"
                lblGeneral_6.Text = "Ring spacing  (mm)"
                lblGeneral_18.Text = "web depth       (mm)"
                lblGeneral_19.Text = "web thickness (mm)"
                lblGeneral_20.Text = "flange width     (mm)"
                lblGeneral_7.Text = "flange thick.    (mm)"
            ' Any value other than "UK", not just "US", gets the feet and inches labels.
            Case Else
                lblGeneral_1.Text = "surface to sea bed   (ft)"
                lblGeneral_2.Text = "surface to member    (ft)"
                lblGeneral_4.Text = "height    (ft)"
                lblGeneral_5.Text = "length    (ft)"
                lblGeneral_6.Text = "Ring spacing  (in)"
                lblGeneral_18.Text = "web depth       (in)"
                lblGeneral_19.Text = "web thickness (in)"
                lblGeneral_20.Text = "flange width     (in)"
                lblGeneral_7.Text = "flange thick.    (in)"
        End Select
    End Sub

    Private Sub cmdCalcLength_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCalcLength.Click
        'Calculate wave length
        Dim d As Single
        Dim Swh As Single
        Dim Tw As Single
        Dim lw As Single
        Dim mf As Single

        ' All three inputs must be positive before the calculator is built; the first missing one
        ' is reported and nothing is changed.
        If Val(txtInput_0.Text) > 0 Then
            'ok
        Else
            MsgBox("Enter still water depth.", MsgBoxStyle.Critical, "Input missing")
            Exit Sub
        End If
        If Val(txtInput_2.Text) > 0 Then
            'ok
        Else
            MsgBox("Enter wave height.", MsgBoxStyle.Critical, "Input missing")
            Exit Sub
        End If
        If Val(txtPeriod.Text) > 0 Then
            'ok
        Else
            MsgBox("Enter wave period.", MsgBoxStyle.Critical, "Input missing")
            Exit Sub
        End If

        'Calculate the wave data for the input data
        Dim mWaveCalc As New cWaterWaveCalculations

        Swh = Val(txtInput_2.Text)
        Tw = Val(txtPeriod.Text)
        d = Val(txtInput_0.Text)
        ' Feet per metre; the calculator is fed metres, and the period is in seconds so it is
        ' never scaled.
        mf = 3.2808 '3.28 ft = 1m
        ' Example: a US depth of 100 ft becomes 100 / 3.2808 = 30.48 m before it reaches the
        ' calculator.
        If mUnits = "US" Then
            Swh = Swh / mf
            d = d / mf
        End If


        mWaveCalc.WaveHeight = Swh
        mWaveCalc.WavePeriod = Tw
        mWaveCalc.StillWaterDepth = d
        mWaveCalc.CalculateWaveData()

        ' On an input error lw keeps its default 0, so the length box is set to "0" and mWaveL
        ' becomes 0.
        If mWaveCalc.HaveInputDataError Then
            lblTheory.Text = mWaveCalc.InputDataErrorMessage
        Else
            lblTheory.Text = "Theory used is " & mWaveCalc.WaveTheory
            lw = mWaveCalc.WaveLength
        End If

        'Put the new value in the length text box: lw
        If mUnits = "US" Then
            ' Example: a result of 150 m becomes 150 * 3.2808 = 492.12 ft.
            lw = lw * mf
        End If
        ' Rounded to a whole number ("492" above); writing the box raises txtInput_3_TextChanged,
        ' which is how mWaveL receives the result.
        txtInput_3.Text = Format(lw, "0")

        If Val(txtInput_0.Text) > 0 Then
            'ok
        Else
            MsgBox("Enter still water depth.", MsgBoxStyle.Critical, "Input missing")
            Exit Sub
        End If
        If Val(txtInput_2.Text) > 0 Then
            'ok
        Else
            MsgBox("Enter wave height.", MsgBoxStyle.Critical, "Input missing")
            Exit Sub
        End If
        If Val(txtPeriod.Text) > 0 Then
            'ok
        Else
            MsgBox("Enter wave period.", MsgBoxStyle.Critical, "Input missing")
            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' Load runs once per form instance, so these defaults are not reapplied when the kept instance
    ''' is shown again.
    ''' </summary>
    Private Sub frmHydroData_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        mHydroCapForceIsInPd = False
        ' This runs when the form first loads and sets the units to UK, unless a value was given
        ' to InputUnits before then.
        If mUnits = "" Then mUnits = "UK"

        mGammafG1 = 1.3

        SetScreenForUnits()
    End Sub

    Private Sub txtGammafG1_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtGammafG1.TextChanged
        mGammafG1 = Val(txtGammafG1.Text)
    End Sub

    ''' <summary>
    ''' Each rule overwrites mFault, so only the last failing rule is shown; with no wave length and
    ''' no ring spacing, the ring spacing message wins. HaveError is only ever set True, so the
    ''' caller must pass in False.
    ''' </summary>
    Private Sub Checkdata(ByRef HaveError As Boolean)
        'Checks data in fields and also checks that all ring data is provided if at all.
        Dim mFault As String

        'Clear the error box
        lblError.BackColor = System.Drawing.SystemColors.Control
        lblError.Text = ""

        ' Zero or negative in any of these five fields counts as missing.
        If mWaveL <= 0 Then
            mFault = "Wave length not entered."
        ElseIf mWaveH <= 0 Then
            mFault = "Wave height not entered."
        ElseIf mSWD <= 0 Then
            mFault = "Still water depth not entered"
        ElseIf mMemberDepth <= 0 Then
            mFault = "Water depth to member not entered"
        ElseIf mGammafG1 <= 0 Then
            mFault = "Gamma f.G1 is <= 0"
        End If
        Dim MinT As Double = 10
        ' The limit is 10 mm, or 10 / 25.4 ≈ 0.394 in for any non-UK setting; the message still
        ' says mm.
        If mUnits <> "UK" Then MinT = 10 / 25.4
        ' A zero thickness skips this minimum test and is left to the completeness checks below,
        ' e.g. 0.25 in fails here but 0 does not.
        If mRingtw > 0 And mRingtw < MinT Then
            mFault = "Web thickness < 10mm"
        End If
        If mRingTf > 0 And mRingTf < MinT Then
            mFault = "Flange thickness < 10mm"
        End If

        Dim mHaveFlangeData As Boolean
        Dim mHaveWebData As Boolean
        mHaveWebData = False
        mHaveFlangeData = False

        'Now check ring data if supplied:
        If mRingtw > 0 Or mRingWebD > 0 Then
            'web values
            mHaveWebData = True
            If mRingtw <= 0 Or mRingWebD <= 0 Then
                mFault = "Web dimension missing."
            End If
        End If
        ' Same rule for the flange: one dimension given requires both.
        If mRingBf > 0 Or mRingTf > 0 Then
            mHaveFlangeData = True
            If mRingBf <= 0 Or mRingTf <= 0 Then
                mFault = "Flange dimension missing."
            End If
        End If

        ' A flange alone is rejected; a web alone is accepted.
        If mHaveFlangeData = True And mHaveWebData = False Then
            mFault = "You have a flange but no web."
        End If

        ' Any ring dimension at all requires a positive ring spacing.
        If mHaveFlangeData = True Or mHaveWebData = True Then
            'need a ring spacing
            If mRingSpacing <= 0 Then
                mFault = "Ring detected, but no ring spacing entered."
            End If
        End If

        ' When no rule fired, mFault is still unset and Len gives 0, so the cleared label stays
        ' grey.
        If Len(mFault) > 0 Then
            HaveError = True
            lblError.BackColor = System.Drawing.Color.Red
            lblError.Text = mFault
        End If

    End Sub

    ''' <summary>
    ''' Tests Checked so the event raised when this option is cleared does not change the flag.
    ''' </summary>
    Private Sub optEndForce_0_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optEndForce_0.CheckedChanged
        If optEndForce_0.Checked Then
            mHydroCapForceIsInPd = True
        End If
    End Sub

    Private Sub optEndForce_1_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optEndForce_1.CheckedChanged
        If optEndForce_1.Checked Then
            mHydroCapForceIsInPd = False
        End If
    End Sub

    ''' <summary>
    ''' Sets the ring type code that cmdApplyData passes to frmMain.RingType.
    ''' </summary>
    Private Sub optRingType_0_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optRingType_0.CheckedChanged
        'if checked, then external ring
        mRingType = "EXT"
    End Sub

    Private Sub optRingType_1_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optRingType_1.CheckedChanged
        'if checked, then internal ring
        mRingType = "INT"
    End Sub

    ''' <summary>
    ''' HaveError starts False as a new local, which is what Checkdata needs; on a fault the dialog
    ''' stays open with the message shown.
    ''' </summary>
    Private Sub cmdApplyData_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdApplyData.Click
        Dim HaveError As Boolean

        Call Checkdata(HaveError)
        If HaveError = True Then
            Exit Sub
        End If

        ' Values go across in the units the user entered, with no conversion; the main form is
        ' marked as having hydro data and its hydro option is selected.
        With frmMain
            .GammafG1 = mGammafG1

            .WaveLength = mWaveL
            .WaveHeight = mWaveH
            .StillWaterDepth = mSWD
            .MemberDepth = mMemberDepth

            .RingSpacing = mRingSpacing
            .RingType = mRingType
            .RingWebT = mRingtw
            .RingWebD = mRingWebD
            .RingFlangeT = mRingTf
            .RingFlangeB = mRingBf

            .HydroCapForceIsInPd = mHydroCapForceIsInPd
            .HydroDataLoaded = True
            .optHydro_0.Checked = True
        End With

        ' Setting DialogResult ends ShowDialog and keeps the instance, so the entered values are
        ' still there when the dialog is shown again.
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

    ''' <summary>
    ''' frmMain is left untouched, but the fields keep any edits because the instance is reused.
    ''' </summary>
    Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub

    ''' <summary>
    ''' Every input box routes key presses and focus changes to the same three shared helpers in the
    ''' same way.
    ''' </summary>
    Private Sub txtRingInput_4_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtRingInput_4.KeyPress
        KeyPress_TAB(eventArgs)
    End Sub

    Private Sub txtRingInput_4_GotFocus() Handles txtRingInput_4.GotFocus
        Got_focus_txt(txtRingInput_4)
    End Sub

    Private Sub txtRingInput_4_LostFocus() Handles txtRingInput_4.LostFocus
        Lost_focus_txt(txtRingInput_4)
    End Sub

    Private Sub txtRingInput_4_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtRingInput_4.TextChanged
        ' Ring spacing box feeds mRingSpacing, which Checkdata requires once any ring dimension is
        ' given.
        mRingSpacing = Val((txtRingInput_4.Text))
    End Sub

    Private Sub txtRingInput_0_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtRingInput_0.KeyPress
        KeyPress_TAB(eventArgs)
    End Sub

    Private Sub txtRingInput_0_GotFocus() Handles txtRingInput_0.GotFocus
        Got_focus_txt(txtRingInput_0)
    End Sub

    Private Sub txtRingInput_0_LostFocus() Handles txtRingInput_0.LostFocus
        Lost_focus_txt(txtRingInput_0)
    End Sub

    Private Sub txtRingInput_0_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtRingInput_0.TextChanged
        ' Web depth value for the web completeness check.
        mRingWebD = Val((txtRingInput_0.Text))
    End Sub

    Private Sub txtRingInput_1_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtRingInput_1.KeyPress
        KeyPress_TAB(eventArgs)
    End Sub

    Private Sub txtRingInput_1_GotFocus() Handles txtRingInput_1.GotFocus
        Got_focus_txt(txtRingInput_1)
    End Sub

    Private Sub txtRingInput_1_LostFocus() Handles txtRingInput_1.LostFocus
        Lost_focus_txt(txtRingInput_1)
    End Sub

    Private Sub txtRingInput_1_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtRingInput_1.TextChanged
        ' Web thickness, also tested against the minimum thickness in Checkdata.
        mRingtw = Val((txtRingInput_1.Text))
    End Sub

    Private Sub txtRingInput_2_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtRingInput_2.KeyPress
        KeyPress_TAB(eventArgs)
    End Sub

    Private Sub txtRingInput_2_GotFocus() Handles txtRingInput_2.GotFocus
        Got_focus_txt(txtRingInput_2)
    End Sub

    Private Sub txtRingInput_2_LostFocus() Handles txtRingInput_2.LostFocus
        Lost_focus_txt(txtRingInput_2)
    End Sub

    Private Sub txtRingInput_2_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtRingInput_2.TextChanged
        ' Flange width, needed together with flange thickness.
        mRingBf = Val((txtRingInput_2.Text))
    End Sub

    Private Sub txtRingInput_3_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtRingInput_3.KeyPress
        KeyPress_TAB(eventArgs)
    End Sub

    Private Sub txtRingInput_3_GotFocus() Handles txtRingInput_3.GotFocus
        Got_focus_txt(txtRingInput_3)
    End Sub

    Private Sub txtRingInput_3_LostFocus() Handles txtRingInput_3.LostFocus
        Lost_focus_txt(txtRingInput_3)
    End Sub

    Private Sub txtRingInput_3_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtRingInput_3.TextChanged
        ' Flange thickness, also tested against the minimum thickness.
        mRingTf = Val((txtRingInput_3.Text))
    End Sub

    Private Sub txtInput_0_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtInput_0.KeyPress
        KeyPress_TAB(eventArgs)
    End Sub

    Private Sub txtInput_0_GotFocus() Handles txtInput_0.GotFocus
        Got_focus_txt(txtInput_0)
    End Sub

    Private Sub txtInput_0_LostFocus() Handles txtInput_0.LostFocus
        Lost_focus_txt(txtInput_0)
    End Sub

    ''' <summary>
    ''' Still water depth, which cmdCalcLength also reads directly from the box.
    ''' </summary>
    Private Sub txtInput_0_TextChanged() Handles txtInput_0.TextChanged
        mSWD = Val((txtInput_0.Text))
    End Sub

    Private Sub txtInput_1_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtInput_1.KeyPress
        KeyPress_TAB(eventArgs)
    End Sub

    Private Sub txtInput_1_GotFocus() Handles txtInput_1.GotFocus
        Got_focus_txt(txtInput_1)
    End Sub

    Private Sub txtInput_1_LostFocus() Handles txtInput_1.LostFocus
        Lost_focus_txt(txtInput_1)
    End Sub

    Private Sub txtInput_1_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtInput_1.TextChanged
        ' Depth from surface to member, required positive by Checkdata.
        mMemberDepth = Val((txtInput_1.Text))
    End Sub

    Private Sub txtInput_2_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtInput_2.KeyPress
        KeyPress_TAB(eventArgs)
    End Sub

    Private Sub txtInput_2_GotFocus() Handles txtInput_2.GotFocus
        Got_focus_txt(txtInput_2)
    End Sub

    Private Sub txtInput_2_LostFocus() Handles txtInput_2.LostFocus
        Lost_focus_txt(txtInput_2)
    End Sub

    Private Sub txtInput_2_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtInput_2.TextChanged
        ' Wave height, also read from the box by cmdCalcLength.
        mWaveH = Val((txtInput_2.Text))
    End Sub

    Private Sub txtInput_3_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtInput_3.KeyPress
        KeyPress_TAB(eventArgs)
    End Sub

    Private Sub txtInput_3_GotFocus() Handles txtInput_3.GotFocus
        Got_focus_txt(txtInput_3)
    End Sub

    Private Sub txtInput_3_LostFocus() Handles txtInput_3.LostFocus
        Lost_focus_txt(txtInput_3)
    End Sub

    Private Sub txtInput_3_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtInput_3.TextChanged
        ' Filled either by typing or by cmdCalcLength writing its rounded result.
        mWaveL = Val((txtInput_3.Text))
    End Sub

End Class
