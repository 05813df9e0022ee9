Option Strict Off
Option Explicit On

Imports System.Drawing
Imports System.Windows.Forms

''' <summary>
''' Web yielding and web crippling of an I section under a concentrated load (kip, in, ksi inside):
''' AISC ASD 1989 K1.3 (K1-2, K1-3: R/(tw (N + 5k or 2.5k)) &lt;= 0.66 Fy) and K1.4 (K1-4, K1-5); or
''' AISC 360 J10.2 and J10.3 (ASD, Omega 1.50 / 2.00, or LRFD, phi 1.00 / 0.75, switched by
''' mnuSetFactors). k = Tflange + radius. Load and bearing length in kN and mm when Units_US_UK is "UK".
''' </summary>
Public Class frmAISCwebCrushing
    Inherits Form

    ''' <summary>
    ''' WithEvents lets the Handles clause on mnuSetFactors_Click bind to this item. The text boxes
    ''' are not declared WithEvents, so their handlers are attached with AddHandler in the
    ''' constructor.
    ''' </summary>
    Public WithEvents mnuSetFactors As ToolStripMenuItem
    Public txtLoad, txtN As TextBox
    Public WithEvents optInterior, optEnd As RadioButton
    Public lblYield, lblCrippling, lblRatio, lblPassFail, lblK As Label
    Private mS As cSectionProperties
    Private mFy As Double
    Private mUnits As String = "US"
    Private mCode As String = "1989"
    Private mLRFD As Boolean
    ''' <summary>
    ''' Hold the last computed web yielding and web crippling strengths in kip, with the ASD or LRFD
    ''' factor already applied. They are public so a caller can read them after any recalculation.
    ''' </summary>
    Public Ryield, Rcripple As Double

    Public Sub New()
        MyBase.New()
        Dim menu As New MenuStrip
        ' CheckOnClick flips Checked before Click runs, so mnuSetFactors_Click reads the new state
        ' into mLRFD.
        mnuSetFactors = New ToolStripMenuItem("Use LRFD factors (360)") With {.CheckOnClick = True}
        menu.Items.Add(mnuSetFactors)
        Dim l1 As New Label With {.Text = "Load R (kN; US kip)"} : l1.SetBounds(8, 34, 200, 17)
        txtLoad = New TextBox With {.TextAlign = HorizontalAlignment.Right} : txtLoad.SetBounds(212, 32, 80, 20)
        Dim l2 As New Label With {.Text = "Bearing length N (mm; US in)"} : l2.SetBounds(8, 60, 200, 17)
        txtN = New TextBox With {.TextAlign = HorizontalAlignment.Right} : txtN.SetBounds(212, 58, 80, 20)
        optInterior = New RadioButton With {.Text = "Load farther than d from the member end", .Checked = True} : optInterior.SetBounds(8, 84, 300, 20)
        optEnd = New RadioButton With {.Text = "Load at the member end"} : optEnd.SetBounds(8, 106, 300, 20)
        lblK = New Label : lblK.SetBounds(8, 134, 380, 17)
        lblYield = New Label : lblYield.SetBounds(8, 154, 380, 17)
        lblCrippling = New Label : lblCrippling.SetBounds(8, 174, 380, 17)
        lblRatio = New Label : lblRatio.SetBounds(8, 194, 300, 17)
        lblPassFail = New Label : lblPassFail.SetBounds(310, 194, 70, 17)
        Me.Controls.AddRange(New Control() {l1, txtLoad, l2, txtN, optInterior, optEnd, lblK, lblYield, lblCrippling, lblRatio, lblPassFail, menu})
        Me.MainMenuStrip = menu
        AddHandler txtLoad.TextChanged, AddressOf Input_Changed
        AddHandler txtN.TextChanged, AddressOf Input_Changed
        ' Enter and Leave on each box pass that box to the shared focus helpers.
        AddHandler txtLoad.Enter, Sub(s, e) Got_focus_txt(txtLoad)
        AddHandler txtLoad.Leave, Sub(s, e) Lost_focus_txt(txtLoad)
        AddHandler txtN.Enter, Sub(s, e) Got_focus_txt(txtN)
        AddHandler txtN.Leave, Sub(s, e) Lost_focus_txt(txtN)
        Me.ClientSize = New Size(400, 220)
        Me.FormBorderStyle = FormBorderStyle.FixedSingle
        Me.Text = "Web yielding and crippling"
    End Sub

    ''' <summary>
    ''' Each of these setters recalculates at once. The order they are set in does not matter,
    ''' because Calculate shows nothing until both Section and a positive Fy are present.
    ''' </summary>
    Public WriteOnly Property Units_US_UK() As String
        Set(ByVal value As String)
            mUnits = UCase(value)
            Calculate()
        End Set
    End Property
    Public WriteOnly Property Section() As cSectionProperties
        Set(ByVal value As cSectionProperties)
            mS = value
            Calculate()
        End Set
    End Property
    ''' <summary>Web yield stress, ksi.</summary>
    Public WriteOnly Property Fy() As Double
        Set(ByVal value As Double)
            mFy = value
            Calculate()
        End Set
    End Property
    ''' <summary>"1989" (ASD 9th edition, chapter K) or "360" (chapter J10).</summary>
    Public WriteOnly Property DesignCode_1989_360() As String
        Set(ByVal value As String)
            mCode = value
            Calculate()
        End Set
    End Property

    Private Sub Input_Changed(ByVal sender As Object, ByVal e As EventArgs)
        Calculate()
    End Sub
    Private Sub opt_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles optInterior.CheckedChanged, optEnd.CheckedChanged
        Calculate()
    End Sub
    Private Sub mnuSetFactors_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuSetFactors.Click
        mLRFD = mnuSetFactors.Checked
        Calculate()
    End Sub

    Private Sub Calculate()
        Dim uk As Boolean = (mUnits = "UK")
        Me.Text = "Web yielding and crippling, AISC " & If(mCode = "360", "360 J10 " & If(mLRFD, "LRFD", "ASD"), "ASD 1989 K1")
        lblYield.Text = "" : lblCrippling.Text = "" : lblRatio.Text = "" : lblPassFail.Text = "" : lblK.Text = ""
        ' Guard against missing input. Until a section is set and Fy is above zero, the labels
        ' stay blank, and Ryield and Rcripple keep their last values.
        If mS Is Nothing Or mFy <= 0 Then Exit Sub
        ' The section is worked in inches. Any section unit other than "inch" is taken as mm and
        ' divided by 25.4.
        Dim f As Double = If(mS.Units = "inch", 1.0, 1 / 25.4)
        Dim d As Double = mS.Depth * f, tw As Double = mS.tweb * f, tf As Double = mS.Tflange * f, k As Double = (mS.Tflange + mS.radius) * f
        ' UK input is converted to kip and inch for the formulas. For example, 100 kN / 4.448222 =
        ' 22.48 kip, and 100 mm / 25.4 = 3.937 in.
        Dim R As Double = Val(txtLoad.Text) / If(uk, 4.448222, 1.0)
        Dim N As Double = Val(txtN.Text) / If(uk, 25.4, 1.0)
        Dim interior As Boolean = optInterior.Checked
        ' c is the crippling bracket shared by K1-4, K1-5, J10-4 and J10-5a. For example, N/d =
        ' 0.2 and tw/tf = 0.5 give 1 + 3·0.2·0.3536 = 1.212.
        Dim c As Double = (1 + 3 * (N / d) * (tw / tf) ^ 1.5)
        If mCode = "360" Then
            ' E is in ksi, to match Fy.
            Dim E As Double = 29000
            Ryield = mFy * tw * (If(interior, 5 * k, 2.5 * k) + N)                                            'J10-2, J10-3
            If interior Then
                Rcripple = 0.8 * tw ^ 2 * c * Math.Sqrt(E * mFy * tf / tw)                                    'J10-4
            ElseIf N / d <= 0.2 Then
                Rcripple = 0.4 * tw ^ 2 * c * Math.Sqrt(E * mFy * tf / tw)                                    'J10-5a
            Else
                Rcripple = 0.4 * tw ^ 2 * (1 + (4 * N / d - 0.2) * (tw / tf) ^ 1.5) * Math.Sqrt(E * mFy * tf / tw)   'J10-5b
            End If
            ' LRFD multiplies by phi (1.00 yielding, 0.75 crippling). ASD divides by Omega (1.50,
            ' 2.00).
            If mLRFD Then
                Ryield *= 1.0 : Rcripple *= 0.75
            Else
                Ryield /= 1.5 : Rcripple /= 2.0
            End If
        Else
            Ryield = 0.66 * mFy * tw * (If(interior, 5 * k, 2.5 * k) + N)                                     'K1-2, K1-3
            ' With Fy in ksi and tw, tf in inches, these constants give the 1989 allowable load
            ' directly in kip, with no further safety factor.
            Rcripple = If(interior, 67.5, 34.0) * tw ^ 2 * c * Math.Sqrt(mFy * tf / tw)                       'K1-4, K1-5
        End If
        ' Results go back to kN for UK. The k line stays in inches in both unit systems.
        Dim cf As Double = If(uk, 4.448222, 1.0), u As String = If(uk, " kN", " kip")
        lblK.Text = "d = " & Format(d, "0.000") & "  tw = " & Format(tw, "0.000") & "  tf = " & Format(tf, "0.000") & "  k = " & Format(k, "0.000") & " in"
        lblYield.Text = "Web yielding: allowable R = " & Format(Ryield * cf, "0.0") & u
        lblCrippling.Text = "Web crippling: allowable R = " & Format(Rcripple * cf, "0.0") & u
        ' With no positive load, only the strengths are shown and the ratio and pass/fail stay
        ' blank.
        If R <= 0 Then Exit Sub
        ' The smaller of the two strengths governs the check.
        Dim ratio As Double = R / Math.Min(Ryield, Rcripple)
        lblRatio.Text = "R / allowable = " & Format(ratio, "0.000")
        lblPassFail.Text = If(ratio <= 1, "PASS", "FAIL")
        lblPassFail.BackColor = If(ratio <= 1, Color.LightGreen, Color.Red)
    End Sub

End Class
