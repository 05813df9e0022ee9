Option Strict Off
Option Explicit On

Imports System.IO

Partial Public Class frmMain_117
    Inherits System.Windows.Forms.Form

    'Dynamic increase factor on Fy for strain rate effects (mild steel in bending)
    Private Const DIF_FY As Double = 1.2
    ''' <summary>
    ''' Handles the loading and structure tabs and unregisters the licence client on close. Users
    ''' apply a load history, a structure data set and a section in any order. Each apply clears or
    ''' sets its own flag (mLoadingDataApplied, mStructureDataApplied, mSectionDataApplied).
    ''' Whichever of the structure and section applies finds the other flags set and a valid loading
    ''' case starts RunSDOFanalysis. ApplySection builds the elastic and plastic section properties,
    ''' with an optional top cover plate and a dynamic increase on Fy. PlotXY draws to a picture box
    ''' and is shared with the bending moment diagram.
    ''' </summary>
    Private mStructureDataApplied As Boolean

#Region "Form closing"
    Private Sub frmMain_117_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        ' The client is unregistered only when the licence data file exists.
        If File.Exists(mLicenceDataFileName) Then
            Try
                If mClient IsNot Nothing Then mClient.Unregister()
            Catch ex As Exception
                ' After the message, End stops the process at once, without finishing the normal
                ' close.
                MessageBox.Show("FormClosing event. Exception: " & ex.Message, "Licence Client", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End
            End Try
        End If
    End Sub
#End Region

#Region "Loading tab"
    Private Sub optLoad_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles optLoad_0.CheckedChanged, optLoad_1.CheckedChanged, optLoad_2.CheckedChanged, optLoad_3.CheckedChanged, optLoad_4.CheckedChanged, optLoad_5.CheckedChanged, optLoad_6.CheckedChanged, optLoad_7.CheckedChanged, optLoad_8.CheckedChanged, optLoad_9.CheckedChanged, optLoad_10.CheckedChanged, optLoad_11.CheckedChanged
        ' "optLoad_" is 8 characters, so Mid from character 9 gives the index: "optLoad_10" gives
        ' 10. The handler also fires on uncheck, but only the checked button acts.
        If sender.Checked Then SetLoading(CShort(Mid(sender.Name, 9)))
    End Sub

    Private Sub optMass_0_CheckedChanged() Handles optMass_0.CheckedChanged
        If optMass_0.Checked Then SetMassFactors(0)
    End Sub
    Private Sub optMass_1_CheckedChanged() Handles optMass_1.CheckedChanged
        If optMass_1.Checked Then SetMassFactors(1)
    End Sub
    Private Sub optMass_2_CheckedChanged() Handles optMass_2.CheckedChanged
        If optMass_2.Checked Then SetMassFactors(2)
    End Sub
    Private Sub optMass_3_CheckedChanged() Handles optMass_3.CheckedChanged
        If optMass_3.Checked Then SetMassFactors(3)
    End Sub

    Private Sub optGravityEffect_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles optGravityEffect_0.CheckedChanged, optGravityEffect_1.CheckedChanged, optGravityEffect_2.CheckedChanged
        ' "optGravityEffect_" is 17 characters, so the index starts at character 18.
        If sender.Checked Then GravityEffect(CShort(Mid(sender.Name, 18)))
    End Sub

    ''' <summary>Reads the rows of the load table that have a time (t in s, F in kN; stored in N).</summary>
    Private Sub cmdLoadingHistory_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdLoadingHistory.Click
        ' The time and force boxes for each row are paired by array position.
        Dim t() As TextBox = {txtLoadT_1, txtLoadT_2, txtLoadT_3, txtLoadT_4, txtLoadT_5}
        Dim f() As TextBox = {txtLoadF_1, txtLoadF_2, txtLoadF_3, txtLoadF_4, txtLoadF_5}
        Dim i, n As Short
        Dim DataError As Boolean
        ' n is the last non-blank time row, not the count of filled rows. With rows 1, 2 and 4
        ' filled, n = 4 and row 3 is read as time 0.
        For i = 0 To 4
            If Trim(t(i).Text) <> "" Then n = i + 1
        Next
        ' The flag is cleared before validation, so a failed apply leaves the load history marked
        ' as not applied.
        mLoadingDataApplied = False
        If n < 2 Then
            DisplayError(lblErrorLoading, "Enter at least two points")
            Exit Sub
        End If
        ReDim mLoadTimeHistory(n, 2)
        For i = 1 To n
            mLoadTimeHistory(i, 1) = Val(t(i - 1).Text)
            ' Forces are entered in kN and stored in N.
            mLoadTimeHistory(i, 2) = Val(f(i - 1).Text) * 1000
        Next
        CheckLoadingDataArray(DataError)
        ' The run stops here if CheckLoadingDataArray reports a problem through DataError.
        If DataError Then Exit Sub
        ' The duration is the time of the last row.
        mtdur = mLoadTimeHistory(n, 1)
        ' Both extremes start at 0, so mfmax is never below 0 and mfmin never above 0. An
        ' all-positive history gives mfmin = 0.
        mfmax = 0 : mfmin = 0
        For i = 1 To n
            mfmax = Math.Max(mfmax, mLoadTimeHistory(i, 2))
            mfmin = Math.Min(mfmin, mLoadTimeHistory(i, 2))
        Next
        mLoadingDataApplied = True
        Dim x(n - 1), y(n - 1) As Double
        For i = 1 To n
            ' Forces are converted back to kN for the plot.
            x(i - 1) = mLoadTimeHistory(i, 1) : y(i - 1) = mLoadTimeHistory(i, 2) / 1000
        Next
        PlotXY(picLoadHistory, x, y, "Blast load", "t (s)", "F (kN)")
    End Sub

    ''' <summary>Draws y against x with cPlot1X_nY on a picture box and returns the plotter (for its scales).</summary>
    Private Function PlotXY(ByVal pic As PictureBox, ByVal x() As Double, ByVal y() As Double, ByVal title As String, ByVal labelX As String, ByVal labelY As String, Optional ByVal y2() As Double = Nothing) As cPlot1X_nY
        ' A new bitmap matching the picture box's size is drawn and then set as its image.
        Dim bm As New Bitmap(pic.Width, pic.Height)
        Dim g As Graphics = Graphics.FromImage(bm)
        g.Clear(Color.White)
        Dim p As New cPlot1X_nY
        'the plotter draws from index 1: the data go to 1..n+1, index 0 repeats the first point
        x = OneBased(x) : y = OneBased(y)
        If y2 IsNot Nothing Then y2 = OneBased(y2)
        p.PlotObject = g
        p.WidthX = pic.Width
        p.HeightY = pic.Height
        p.BorderX = 0.15
        p.BorderY = 0.15
        p.PlotTitle = title
        p.LabelX = labelX
        p.LabelY = labelY
        p.XaxisPlotTicksPrimary = True : p.YaxisPlotTicksPrimary = True : p.XaxisNumberTicksPrimary = 4
        ' The second series is optional, and the bending moment diagram uses it for the negative
        ' curve.
        p.Xarray = x
        p.Yarray(y)
        If y2 IsNot Nothing Then p.Yarray(y2)
        p.DrawTheGraph()
        pic.Image = bm
        Return p
    End Function

    ''' <summary>
    ''' Returns a copy one longer than the input, with the data at 1 to n and the first value
    ''' repeated at 0: {5, 7} becomes {5, 5, 7}. The input needs at least one element.
    ''' </summary>
    Private Function OneBased(ByVal a() As Double) As Double()
        Dim r(a.Length) As Double
        Array.Copy(a, 0, r, 1, a.Length)
        r(0) = a(0)
        Return r
    End Function

    Private Sub cmdProceed_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdProceed.Click
        ' mLoading below 0 means no support and loading case has been chosen.
        If mLoading < 0 Then
            DisplayError(lblErrorProceed, "Select the supports and loading")
        ElseIf Not mLoadingDataApplied Then
            DisplayError(lblErrorProceed, "Apply the blast load history")
        Else
            DisplayError(lblErrorProceed, "clear")
            ' The second tab is enabled only once both conditions hold, and it is then opened.
            SSTabMain.TabPages(1).Enabled = True
            SSTabMain.SelectedIndex = 1
        End If
    End Sub

    Private Sub DisplaySDOFperiod()
        Dim m As Double = Val(txtUserSDOF_0.Text)
        Dim k As Double = Val(txtUserSDOF_1.Text)
        If m > 0 And k > 0 Then
            ' T = 2π√(m/k). For example, m = 1000 and k = 1e6 give √0.001 = 0.031623, so T =
            ' 0.19869.
            mSDOFperiod = 2 * Math.PI * Math.Sqrt(m / k)
            lblSDOFperiod.Text = "Period T = " & Format(mSDOFperiod, "0.00000") & " s"
            ' The td/T ratio is shown only for a user forcing with a positive duration.
            If mIsUsingForcing And mForcingT > 0 Then
                lblForcingWarning.Text = "td/T = " & Format(mForcingT / mSDOFperiod, "0.000")
            Else
                lblForcingWarning.Text = ""
            End If
        Else
            ' With a non-positive or blank m or k, the period label is cleared. mSDOFperiod and
            ' the forcing label keep their old values.
            lblSDOFperiod.Text = ""
        End If
    End Sub
#End Region

#Region "Structure tab"
    Private Sub cmdApplyStructureData_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdApplyStructureData.Click
        Dim i As Short
        ' StructureInput reads structure inputs 0 to 4 into the form fields before they are
        ' checked.
        For i = 0 To 4
            StructureInput(i)
        Next
        mStructureDataApplied = False
        ' The checks run in order, and only the first failure is reported.
        If mSpan <= 0 Then
            DisplayError(lblErrorStructure, "Span must be > 0")
        ElseIf mMassTotal <= 0 Then
            DisplayError(lblErrorStructure, "Mass must be > 0")
        ElseIf mEyoung <= 0 Then
            DisplayError(lblErrorStructure, "E must be > 0")
        ElseIf mDampingRatio < 0 Or mDampingRatio >= 1 Then
            DisplayError(lblErrorStructure, "Damping must be 0 to 100 %")
        ElseIf mMassPattern < 0 Then
            DisplayError(lblErrorStructure, "Select the mass distribution")
        Else
            DisplayError(lblErrorStructure, "clear")
            mStructureDataApplied = True
            ' The SDOF run starts only when the section and load history are applied and mLoading
            ' lies in 0 to CA_UDL.
            If mSectionDataApplied And mLoadingDataApplied And mLoading >= 0 And mLoading <= CA_UDL Then RunSDOFanalysis()
        End If
    End Sub

    Private Sub cboSection_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cboSection.SelectedIndexChanged
        Dim fname As String = SectionsListBoxSelected(cboSection.Text, dlgOpen)
        Dim err As Boolean
        ' An empty name means no section file was chosen.
        If fname = "" Then Exit Sub
        ReadInputFilePermissableShapes(fname, dlgOpen, "I [ ", err)
        If err Then
            MsgBox("Cannot open file " & fname, MsgBoxStyle.Critical, "File Error")
            Exit Sub
        End If
        LoadSectionsListbox(lstSections)
        ' The first section in the refilled list is selected.
        lstSections.SelectedIndex = 0
    End Sub

    Private Sub cmdHelp_Fy_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdHelp_Fy.Click
        MsgBox("Fy is the static yield stress of the steel (N/mm2)." & vbCrLf & "With strain rate effects it is raised by the dynamic increase factor " & DIF_FY & ".", MsgBoxStyle.Information, "Fy")
    End Sub

    Private Sub cmdApplySectionData_0_Click() Handles cmdApplySectionData_0.Click
        If lstSections.SelectedIndex < 0 Then Exit Sub
        mS = New cSectionProperties
        mS.ID = lstSections.Text
        ' The list index selects the rolled section whose properties are calculated into mS.
        CalculateSectionProps(mS, CShort(lstSections.SelectedIndex))
        mSectionRolled = True
        ApplySection(txtFy_0, chkAddCoverPlate_0, chkStrainEffects_0)
    End Sub

    Private Sub cmdApplySectionData_1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdApplySectionData_1.Click
        Dim D As Double = Val(txtSection_0.Text), B As Double = Val(txtSection_1.Text)
        Dim tf As Double = Val(txtSection_2.Text), tw As Double = Val(txtSection_3.Text)
        ' Depth must exceed both flanges (for example, 300 > 2 × 12), the flange must be at least
        ' as wide as the web, and both thicknesses must be positive.
        If D <= 2 * tf Or B < tw Or tf <= 0 Or tw <= 0 Then
            DisplayError(lblErrorStructure, "Check the section dimensions")
            Exit Sub
        End If
        mS = New cSectionProperties
        mS.ID = "User I " & D & "x" & B
        ' Both flanges are given the same width and thickness.
        mS.SetDimensionsByShape("I", D, B, tf, B, tf, tw)
        mS.radius = Val(txtSection_4.Text)
        mSectionRolled = False
        ApplySection(txtFy_1, chkAddCoverPlate_1, chkStrainEffects_1)
    End Sub

    ''' <summary>
    ''' Section properties from mS, with a cover plate (width txtcoverPlate_0, thickness
    ''' txtcoverPlate_1) on one flange when chosen, and Fy raised for strain rate effects.
    ''' </summary>
    Private Sub ApplySection(ByVal txtFy As TextBox, ByVal chkPlate As CheckBox, ByVal chkStrain As CheckBox)
        mSectionID = Trim(mS.ID)
        mDepth = mS.Depth : mBreadth = mS.Bflange : mTf = mS.Tflange : mtw = mS.tweb : mRadius = mS.radius
        mArea = mS.Area : mIx = mS.Ixx : mIy = mS.Iyy : mZx = mS.Zxx : mZy = mS.Zyy : mSx = mS.Sxx : mSy = mS.Syy
        mJtorsion = mS.Jtorsion : mIw = mS.Iwarping
        ' The bare section values are kept before any cover plate changes mArea and mIx.
        mAreaBasic = mArea : mIxBasic = mIx
        HaveCoverPlate = chkPlate.Checked
        If HaveCoverPlate Then
            ' The plate sizes always come from the txtcoverPlate boxes, whichever section button
            ' called this.
            mPlateWmax = Val(txtcoverPlate_0.Text)
            mPlateT = Val(txtcoverPlate_1.Text)
            mPlateWeff = mPlateWmax
            If mPlateWmax <= 0 Or mPlateT <= 0 Then
                DisplayError(lblErrorStructure, "Enter the cover plate width and thickness")
                ' Returning here leaves mSectionDataApplied unchanged, although the fields above
                ' already hold the bare section.
                Exit Sub
            End If
            'plate on the top flange: elastic properties about the new centroid
            Dim Ap As Double = mPlateWeff * mPlateT
            Dim yp As Double = mDepth + mPlateT / 2
            ' The centroid is measured from the bottom fibre. Example: A = 5000, D = 300 and a 200
            ' × 10 plate (Ap = 2000, yp = 305) give ybar = (750000 + 610000) / 7000 = 194.29.
            Dim ybar As Double = (mArea * mDepth / 2 + Ap * yp) / (mArea + Ap)
            mIx = mIx + mArea * (ybar - mDepth / 2) ^ 2 + mPlateWeff * mPlateT ^ 3 / 12 + Ap * (yp - ybar) ^ 2
            ' The elastic modulus uses the farther fibre: max(194.29, 310 − 194.29 = 115.71) =
            ' 194.29.
            mZx = mIx / Math.Max(ybar, mDepth + mPlateT - ybar)
            'plastic neutral axis moves up d into the web: S = S0 + tw d^2 + Ap (D/2 + tp/2 - d)
            Dim d As Double = Math.Min(Ap / (2 * mtw), mDepth / 2 - mTf)
            mSx = mSx + mtw * d ^ 2 + Ap * (mDepth / 2 + mPlateT / 2 - d)
            mArea = mArea + Ap
        End If
        ' Radii of gyration use the final area, including any plate.
        mRx = Math.Sqrt(mIx / mArea) : mRy = Math.Sqrt(mIy / mArea)
        mFy = Val(txtFy.Text)
        If mFy <= 0 Then
            DisplayError(lblErrorStructure, "Fy must be > 0")
            Exit Sub
        End If
        mStrainEffectsIncluded = chkStrain.Checked
        ' With strain effects, Fy of 275 becomes 330.
        mFyStrain = IIf(mStrainEffectsIncluded, mFy * DIF_FY, mFy)
        ' The elastic and plastic moment capacities come out in N·mm and are shown in kNm.
        mMpx_el = mZx * mFyStrain
        mMpx_pl = mSx * mFyStrain
        DisplayError(lblErrorStructure, "clear")
        lblSectProp_0.Text = mSectionID
        lblSectProp_1.Text = "D = " & Format(mDepth, "0.0") & " mm,  B = " & Format(mBreadth, "0.0") & " mm"
        lblSectProp_2.Text = "tf = " & Format(mTf, "0.0") & " mm,  tw = " & Format(mtw, "0.0") & " mm"
        lblSectProp_3.Text = "A = " & Format(mArea, "0") & " mm2"
        ' mm⁴ are divided by 10⁴ to give cm⁴, and mm³ by 10³ to give cm³.
        lblSectProp_4.Text = "Ix = " & Format(mIx / 10000.0#, "0") & " cm4"
        lblSectProp_5.Text = "Iy = " & Format(mIy / 10000.0#, "0") & " cm4"
        lblSectProp_6.Text = "Zx = " & Format(mZx / 1000, "0.0") & " cm3"
        lblSectProp_7.Text = "Sx = " & Format(mSx / 1000, "0.0") & " cm3"
        lblSectProp_8.Text = "Fy = " & Format(mFyStrain, "0.0") & " N/mm2"
        lblSectProp_9.Text = "Mel = " & Format(mMpx_el / 1000000.0#, "0.0") & " kNm"
        lblSectProp_10.Text = "Mp = " & Format(mMpx_pl / 1000000.0#, "0.0") & " kNm"
        DrawSection()
        mSectionDataApplied = True
        ' Like the structure apply, this starts the SDOF run once the other inputs are ready.
        If mStructureDataApplied And mLoadingDataApplied And mLoading >= 0 And mLoading <= CA_UDL Then RunSDOFanalysis()
    End Sub

    Private Sub DrawSection()
        Dim bm As New Bitmap(picSection.Width, picSection.Height)
        Dim g As Graphics = Graphics.FromImage(bm)
        g.Clear(Color.White)
        Dim h As Double = mDepth + IIf(HaveCoverPlate, mPlateT, 0)
        ' The scale fits 80% of the box to the wider of the flange and plate, and to the total
        ' height.
        Dim s As Double = 0.8 * Math.Min(picSection.Width / Math.Max(mBreadth, mPlateWeff), picSection.Height / h)
        ' y0 is the screen y of the section's bottom, chosen so the section is centred vertically.
        Dim cx As Single = picSection.Width / 2, y0 As Single = (picSection.Height + h * s) / 2
        g.FillRectangle(Brushes.Gray, CSng(cx - mBreadth * s / 2), CSng(y0 - mTf * s), CSng(mBreadth * s), CSng(mTf * s))
        ' The web is drawn at least 1 pixel wide, so a thin web stays visible.
        g.FillRectangle(Brushes.Gray, CSng(cx - mtw * s / 2), CSng(y0 - (mDepth - mTf) * s), CSng(Math.Max(mtw * s, 1)), CSng((mDepth - 2 * mTf) * s))
        g.FillRectangle(Brushes.Gray, CSng(cx - mBreadth * s / 2), CSng(y0 - mDepth * s), CSng(mBreadth * s), CSng(mTf * s))
        If HaveCoverPlate Then g.FillRectangle(Brushes.DarkGray, CSng(cx - mPlateWeff * s / 2), CSng(y0 - h * s), CSng(mPlateWeff * s), CSng(mPlateT * s))
        picSection.Image = bm
    End Sub
#End Region

#Region "Focus helpers without their own handler"
    ''' <summary>
    ''' The Enter handler for txtSection_0 uses the same Got_focus_txt helper as the other section
    ''' boxes.
    ''' </summary>
    Private Sub txtSection_0_Enter(ByVal sender As Object, ByVal e As EventArgs) Handles txtSection_0.Enter
        General1.Got_focus_txt(txtSection_0)
    End Sub
#End Region

End Class
