' Collects hydrostatic pressure, a load factor, a cap-force choice and ring stiffener dimensions,
' then copies them onto frmMain when the user applies. Ring sizes, pressure and load factor go
' into form-level fields through their TextChanged handlers as the user types. Apply re-reads
' pressure and factor, runs Checkdata, and writes to frmMain only if no error is found.
' cmdAPI_Click can fill the pressure box from wave inputs, and that box's TextChanged handler then
' updates mHydroPressure.
Option Strict Off
Option Explicit On
Friend Class frmHydroData
	Inherits System.Windows.Forms.Form
	
    ''' <summary>
    ''' Holds "INT" or "EXT". Load sets it to "INT" and the ring-type option buttons overwrite it.
    ''' </summary>
    Dim mRingType As String
    ''' <summary>
    ''' The five ring dimensions are filled from txtRingInput_0 to _4. Checkdata clamps any
    ''' non-positive value to zero in place.
    ''' </summary>
    Dim mRingSpacing As Single
    Dim mRingtw As Single
    Dim mRingWebD As Single
    Dim mRingTf As Single
    Dim mRingBf As Single
    ''' <summary>
    ''' Kept unfactored. It is multiplied by mHydroLoadFactor only when it is written to frmMain.
    ''' </summary>
    Dim mHydroPressure As Double
    Dim mHydroLoadFactor As Double
    ''' <summary>
    ''' False when optCapForce_0 is checked and True otherwise, set only on Apply.
    ''' </summary>
    Dim mHydroCapForceInNsd As Boolean
    Dim mHydroCapForce As Double
	
	
    ''' <summary>
    ''' Used only to turn the wavelength into a wave number.
    ''' </summary>
    Const mPi As Double = 3.14159265
	''' <summary>
	''' Turns still water depth, member depth, wave height and period into a pressure head, then
	''' into a whole-number pressure in txtHydroPresUnfact. Each input must be positive, and the
	''' member must not lie below the seabed.
	''' </summary>
	Private Sub cmdAPI_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdAPI.Click

        Dim P10 As Double, MWLwave As Double
        Dim StillWaterDepth As Double, DepthToMember As Double
        Dim WaveHeight As Double, WavePeriod As Double
        Dim WaveNumber As Double
        Dim ExpAD As Double
        Dim ExpD As Double
        Dim Cosh2A As Double, CoshD As Double

        StillWaterDepth = Val(txtAPI_0.Text)
        DepthToMember = Val(txtAPI_1.Text)
        WaveHeight = Val(txtAPI_2.Text)
        WavePeriod = Val(txtAPI_3.Text)

        ' The empty Then branch sends zero, negative and non-numeric text to the message, because
        ' Val returns 0 for text it cannot read.
        If StillWaterDepth > 0 Then
        Else
            ' Error - reqd data missing or corrupt
            MsgBox("Enter still water depth.", MsgBoxStyle.Critical, "Input missing")
            Exit Sub
        End If
        If DepthToMember > 0 Then
            ' This runs only after DepthToMember is known to be positive. A depth equal to the
            ' still water depth puts the member at the seabed and is allowed.
            If DepthToMember > StillWaterDepth Then
                ' Error - member can't be below the seabed!
                MsgBox("The member is below the seabed !", MsgBoxStyle.Critical, "Wave input data error")
                Exit Sub
            End If
        Else
            ' Error - reqd data missing or corrupt
            MsgBox("Enter depth to member.", MsgBoxStyle.Critical, "Input missing")
            Exit Sub
        End If
        If WaveHeight > 0 Then
        Else
            ' Error - reqd data missing or corrupt
            MsgBox("Enter wave height.", MsgBoxStyle.Critical, "Input missing")
            Exit Sub
        End If
        If WavePeriod > 0 Then
        Else
            ' Error - reqd data missing or corrupt
            MsgBox("Enter wave period.", MsgBoxStyle.Critical, "Input missing")
            Exit Sub
        End If

        Dim WaterWaveCalc As cWaterWaveCalculations
        Dim LambdaW As Double
        WaterWaveCalc = New cWaterWaveCalculations

        WaterWaveCalc.WaveHeight = WaveHeight
        WaterWaveCalc.WavePeriod = WavePeriod
        WaterWaveCalc.StillWaterDepth = StillWaterDepth
        WaterWaveCalc.CalculateWaveData()
        ' When the calculator reports an input error, its message replaces the theory text in the
        ' label, and LambdaW is not assigned.
        If WaterWaveCalc.HaveInputDataError Then
            lblTheory.Text = WaterWaveCalc.InputDataErrorMessage
        Else
            lblTheory.Text = "Theory used is " & WaterWaveCalc.WaveTheory
            LambdaW = WaterWaveCalc.WaveLength
        End If

        ' Wave number k = 2π/L. For example, L = 200 gives k ≈ 0.031416.
        WaveNumber = 2 * mPi / LambdaW
        ExpAD = Math.Exp(WaveNumber * (StillWaterDepth - DepthToMember))
        ExpD = Math.Exp(WaveNumber * StillWaterDepth)
        ' Cosh is built from exponentials. Cosh2A is cosh of k times the height of the member
        ' above the seabed, and CoshD is cosh(kd). With d = 100, member depth 10 and k = 0.031416,
        ' these are cosh(2.827) ≈ 8.48 and cosh(3.142) ≈ 11.59.
        Cosh2A = (ExpAD + 1 / ExpAD) / 2
        CoshD = (ExpD + 1 / ExpD) / 2
        ' Head equals member depth plus half the wave height, scaled by the decay ratio. Using the
        ' numbers above with H = 10, the head is 10 + 5 × 0.732 ≈ 13.66.
        MWLwave = DepthToMember + (WaveHeight / 2) * (Cosh2A / CoshD)

getapi_end:
        ' No On Error statement precedes this line in the method, so it only ends any error
        ' handling that is in effect.
        On Error GoTo 0

        ' Use the API method to calculate the pressure from wave
        P10 = MWLwave * 10.05 '   sea-water density (Environmental Conditions and Environmental Loads, Norsok N-003Sd , 3.3.2, 1.3)

        ' Put the pressure in the correct control
        txtHydroPresUnfact.Text = Format(P10, "0")

    End Sub

    ''' <summary>
    ''' Index 0 cancels and 1 applies. The ring fields are already updated by the TextChanged
    ''' handlers before this runs, so Cancel leaves them holding the edited values. Setting
    ''' DialogResult ends ShowDialog and keeps the instance, so those values stay on it for the next
    ''' time it is shown.
    ''' </summary>
    Private Sub cmdExit_Click(ByVal Index As Short)

        Dim HaveError As Boolean
        Dim Ref As frmMain

        Select Case Index
            Case 0
                ' Escape with no change.
                Me.DialogResult = System.Windows.Forms.DialogResult.Cancel

            Case 1

                ' Get the data from this form to the module levl variables.
                mHydroLoadFactor = Val(txtLoadFactor.Text)
                ' Both values are read again from the text boxes here, so Checkdata sees exactly
                ' what is shown, even for text not yet seen by the TextChanged handlers.
                mHydroPressure = Val(txtHydroPresUnfact.Text)

                ' Check data
                Call Checkdata(HaveError)
                ' Leaving without setting DialogResult keeps the dialog open so the user can
                ' correct the input.
                If HaveError Then Exit Sub

                ' The cap force counts as included in Nsd unless the first cap-force option is
                ' selected.
                If optCapForce_0.Checked = True Then
                    mHydroCapForceInNsd = False
                Else
                    mHydroCapForceInNsd = True
                End If

                ' Define a couple of reference to thew corresponding variables in the calling form - frmMain.
                Ref = frmMain

                ' Now apply the data to the hydrostatic data in frmMain.
                Ref.RingSpacing = mRingSpacing
                Ref.RingType = mRingType
                Ref.RingWebT = mRingtw
                Ref.RingWebD = mRingWebD
                Ref.RingFlangeT = mRingTf
                Ref.RingFlangeB = mRingBf

                ' frmMain receives the factored pressure, for example 137 × 1.3 = 178.1.
                Ref.HydrostaticPressure = mHydroPressure * mHydroLoadFactor
                Ref.HydrostaticCapForceInNsd = mHydroCapForceInNsd

                ' Selects the hydrostatic option on the main form so the applied data takes effect
                ' there.
                Ref.optHydro_0.Checked = True

                ' Release reference.
                Ref = Nothing

                ' Setting OK ends ShowDialog, which returns OK to the caller.
                Me.DialogResult = System.Windows.Forms.DialogResult.OK

        End Select

    End Sub

    Private Sub frmHydroData_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        ' Runs on each load. It matches "INT" to optRingType_1, which sets the same value whenever
        ' it becomes checked.
        mRingType = "INT"

    End Sub

    ''' <summary>
    ''' Each failed check overwrites ErrorMessage, so only the last failure is shown. The clamping
    ''' of ring values to zero stays in the fields. HaveError is only ever set to True here, so the
    ''' caller must pass in False.
    ''' </summary>
    Private Sub Checkdata(ByRef HaveError As Boolean)
        ' Routine to ensure that sufficient data has beeen entered
        Dim ErrorMessage As String, NeedFlange As Boolean, NeedWeb As Boolean

        ' These two checks come first, so any ring error found below replaces their message.
        If mHydroPressure <= 0 Then ErrorMessage = "Hydrostatic pressure not set"
        If mHydroLoadFactor <= 0 Then ErrorMessage = "Hydrostatic load factor not set"

        If mRingtw > 0 Then
        Else
            mRingtw = 0
        End If

        If mRingWebD > 0 Then
        Else
            mRingWebD = 0
        End If

        If mRingTf > 0 Then
        Else
            mRingTf = 0
        End If

        If mRingBf > 0 Then
        Else
            mRingBf = 0
        End If

        If mRingSpacing > 0 Then
        Else
            mRingSpacing = 0
        End If

        ' Do we need a web?
        NeedWeb = False : NeedFlange = False
        ' A web is wanted once either dimension is positive, and then both web thickness and web
        ' depth must be positive.
        If mRingtw > 0 Or mRingWebD > 0 Then
            NeedWeb = True
            If mRingtw <= 0 Or mRingWebD <= 0 Then
                ' We have a ring but no web thickness.
                ErrorMessage = "Web dimension missing."
            End If
        End If
        ' The flange follows the same rule: either dimension asks for a flange, and then both must
        ' be given.
        If mRingBf > 0 Or mRingTf > 0 Then
            NeedFlange = True
            If mRingBf <= 0 Or mRingTf <= 0 Then
                ' We have a ring but no flagne thickness.
                ErrorMessage = "Flange dimension missing."
            End If
        End If
        ' A flange is accepted only on top of a web.
        If NeedFlange And Not NeedWeb Then
            ErrorMessage = "You have a flange but no web."
        End If
        ' Any web or flange needs a positive spacing.
        If NeedFlange Or NeedWeb Then
            If mRingSpacing <= 0 Then
                ' We have a ring but no spacing
                ErrorMessage = "Ring detected, but no ring spacing entered."
            End If
        End If
        ' A spacing with no web is rejected, so a ring is either complete or has all dimensions at
        ' zero.
        If mRingSpacing > 0 Then
            If Not NeedWeb Then
                ' We have a spacing but no web or flange data
                ErrorMessage = "Ring detected but no web or flange dimensions."
            End If
        End If

        ' An unset String has length 0 here, so no message means no error.
        If Len(ErrorMessage) > 0 Then
            HaveError = True
            MsgBox(ErrorMessage, MsgBoxStyle.Critical, "Data missing")
        End If

    End Sub

    Private Sub txtHydroPresUnfact_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtHydroPresUnfact.Enter

        Call Got_focus_txt(txtHydroPresUnfact)

    End Sub

    Private Sub txtHydroPresUnfact_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtHydroPresUnfact.Leave

        Call Lost_focus_txt(txtHydroPresUnfact)

    End Sub

    Private Sub txtHydroPresUnfact_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtHydroPresUnfact.TextChanged
        ' Fires both when the user types and when cmdAPI_Click writes the computed pressure.
        mHydroPressure = Val(txtHydroPresUnfact.Text)
    End Sub

    Private Sub txtLoadFactor_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLoadFactor.Enter
        Call Got_focus_txt(txtLoadFactor)
    End Sub

    Private Sub txtLoadFactor_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLoadFactor.Leave
        Call Lost_focus_txt(txtLoadFactor)
    End Sub

    Private Sub txtLoadFactor_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtLoadFactor.TextChanged
        ' A blank or non-numeric factor becomes 0, which Checkdata rejects.
        mHydroLoadFactor = Val(txtLoadFactor.Text)
    End Sub

	Private Sub optCapForce_0_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optCapForce_0.CheckedChanged
		
		' The first option hides the cap-load box and shows Frame5, and the second option does the
		' reverse.
		If optCapForce_0.Checked = True Then
			txtCapLoad.Visible = False
			Frame5.Visible = True
		End If
		
	End Sub
	
	Private Sub optCapForce_1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optCapForce_1.CheckedChanged
		If optCapForce_1.Checked = True Then
			txtCapLoad.Visible = True
			' Moves focus to the cap-load box, which is now visible, so the user can type straight
			' away.
			txtCapLoad.Focus()
			Frame5.Visible = False
		End If
	End Sub
	
	Private Sub optRingType_0_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optRingType_0.CheckedChanged
        If optRingType_0.Checked = True Then
            ' optRingType_0 selects an external ring and optRingType_1 an internal one.
            mRingType = "EXT"
        End If
	End Sub
	
	Private Sub optRingType_1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optRingType_1.CheckedChanged
        If optRingType_1.Checked = True Then
            mRingType = "INT"
        End If
	End Sub
	
	Private Sub txtRingInput_4_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtRingInput_4.KeyPress
		' Each ring and API input passes its key presses to KeyPress_TAB.
		Call KeyPress_TAB(e)
	End Sub
	
	Private Sub txtRingInput_4_GotFocus() Handles txtRingInput_4.GotFocus
		Call Got_focus_txt(txtRingInput_4)
	End Sub
	
	Private Sub txtRingInput_4_LostFocus() Handles txtRingInput_4.LostFocus
		Call Lost_focus_txt(txtRingInput_4)
	End Sub
	
	Private Sub txtRingInput_4_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtRingInput_4.TextChanged
        ' Ring spacing comes from txtRingInput_4.
        mRingSpacing = Val(txtRingInput_4.Text)
    End Sub

	Private Sub txtRingInput_0_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtRingInput_0.KeyPress
		Call KeyPress_TAB(e)
	End Sub
	
	Private Sub txtRingInput_0_GotFocus() Handles txtRingInput_0.GotFocus
		Call Got_focus_txt(txtRingInput_0)
	End Sub
	
	Private Sub txtRingInput_0_LostFocus() Handles txtRingInput_0.LostFocus
		Call Lost_focus_txt(txtRingInput_0)
	End Sub
	
	Private Sub txtRingInput_0_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtRingInput_0.TextChanged
        ' Web depth comes from txtRingInput_0.
        mRingWebD = Val(txtRingInput_0.Text)
    End Sub

	Private Sub txtRingInput_1_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtRingInput_1.KeyPress
		Call KeyPress_TAB(e)
	End Sub
	
	Private Sub txtRingInput_1_GotFocus() Handles txtRingInput_1.GotFocus
		Call Got_focus_txt(txtRingInput_1)
	End Sub
	
	Private Sub txtRingInput_1_LostFocus() Handles txtRingInput_1.LostFocus
		Call Lost_focus_txt(txtRingInput_1)
	End Sub
	
	Private Sub txtRingInput_1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtRingInput_1.TextChanged
        ' Web thickness comes from txtRingInput_1.
        mRingtw = Val(txtRingInput_1.Text)
    End Sub

	Private Sub txtRingInput_2_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtRingInput_2.KeyPress
		Call KeyPress_TAB(e)
	End Sub
	
	Private Sub txtRingInput_2_GotFocus() Handles txtRingInput_2.GotFocus
		Call Got_focus_txt(txtRingInput_2)
	End Sub
	
	Private Sub txtRingInput_2_LostFocus() Handles txtRingInput_2.LostFocus
		Call Lost_focus_txt(txtRingInput_2)
	End Sub
	
	Private Sub txtRingInput_2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtRingInput_2.TextChanged
        ' Flange breadth comes from txtRingInput_2.
        mRingBf = Val(txtRingInput_2.Text)
    End Sub

	Private Sub txtRingInput_3_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtRingInput_3.KeyPress
		Call KeyPress_TAB(e)
	End Sub
	
	Private Sub txtRingInput_3_GotFocus() Handles txtRingInput_3.GotFocus
		Call Got_focus_txt(txtRingInput_3)
	End Sub
	
	Private Sub txtRingInput_3_LostFocus() Handles txtRingInput_3.LostFocus
		Call Lost_focus_txt(txtRingInput_3)
	End Sub
	
	Private Sub txtRingInput_3_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtRingInput_3.TextChanged
        ' Flange thickness comes from txtRingInput_3.
        mRingTf = Val(txtRingInput_3.Text)
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        ' Index 0 is the cancel path of cmdExit_Click.
        Call cmdExit_Click(0)
    End Sub

    Private Sub cmdApply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdApply.Click
        ' Index 1 is the validate-and-apply path of cmdExit_Click.
        Call cmdExit_Click(1)
    End Sub

    ''' <summary>
    ''' The API wave inputs have no TextChanged handlers. They are read only when cmdAPI is clicked.
    ''' </summary>
    Private Sub txtAPI_0_Enter() Handles txtAPI_0.Enter
        Call Got_focus_txt(txtAPI_0)
    End Sub

    Private Sub txtAPI_0_Leave() Handles txtAPI_0.Leave
        Call Lost_focus_txt(txtAPI_0)
    End Sub

    Private Sub txtAPI_0_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtAPI_0.KeyPress
        Call KeyPress_TAB(e)
    End Sub

    Private Sub txtAPI_1_Enter() Handles txtAPI_1.Enter
        Call Got_focus_txt(txtAPI_1)
    End Sub

    Private Sub txtAPI_1_Leave() Handles txtAPI_1.Leave
        Call Lost_focus_txt(txtAPI_1)
    End Sub

    Private Sub txtAPI_1_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtAPI_1.KeyPress
        Call KeyPress_TAB(e)
    End Sub

    Private Sub txtAPI_2_Enter() Handles txtAPI_2.Enter
        Call Got_focus_txt(txtAPI_2)
    End Sub

    Private Sub txtAPI_2_Leave() Handles txtAPI_2.Leave
        Call Lost_focus_txt(txtAPI_2)
    End Sub

    Private Sub txtAPI_2_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtAPI_2.KeyPress
        Call KeyPress_TAB(e)
    End Sub

    Private Sub txtAPI_3_Enter() Handles txtAPI_3.Enter
        Call Got_focus_txt(txtAPI_3)
    End Sub

    Private Sub txtAPI_3_Leave() Handles txtAPI_3.Leave
        Call Lost_focus_txt(txtAPI_3)
    End Sub

    Private Sub txtAPI_3_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtAPI_3.KeyPress
        Call KeyPress_TAB(e)
    End Sub

End Class
