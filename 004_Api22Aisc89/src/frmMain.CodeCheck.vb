Option Strict Off
Option Explicit On

''' <summary>frmMain's shape filters, the continuous-beam form and the two hydro-data members 007's form sets.</summary>
Partial Friend Class frmMain

    ''' <summary>Set by the hydro-data form; the ISO partial factor has no place in the API WSD check.</summary>
    Public WriteOnly Property GammafG1() As Double
        Set(ByVal value As Double)
        End Set
    End Property

    ''' <summary>True when the capped-end force is already in the axial load: then it is not added.</summary>
    Public WriteOnly Property HydroCapForceIsInPd() As Boolean
        Set(ByVal value As Boolean)
            AddHydrostaticEndForce = Not value
        End Set
    End Property

    ''' <summary>Reruns the check (called by the continuous-beam form after it sets a load).</summary>
    Public Sub RunCodeCheck()
        PassInputData()
    End Sub

    Private Sub ShowShape(ByVal shape As String, ByVal name As String)
        If LoadSectionsListBoxByShape(shape, lstSections, mReverseOrder) = 0 Then
            MsgBox("No " & name & " sections found.", MsgBoxStyle.Information, "Shape not found")
        Else
            mSelectedShape = shape
        End If
    End Sub

    Private Sub cmdShape_I_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdShape_I.Click
        ShowShape("I", "I shape")
    End Sub
    Private Sub cmdShape_C_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdShape_C.Click
        ShowShape("[", "Channel shape")
    End Sub
    Private Sub cmdShape_RHS_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdShape_RHS.Click
        ShowShape("[]", "RHS/HSS shape")
    End Sub
    Private Sub cmdShape_CHS_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdShape_CHS.Click
        ShowShape("O", "CHS/Pipe shape")
    End Sub
    Private Sub cmdShape_All_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdShape_All.Click
        ShowShape("ALL", "")
    End Sub
    Private Sub cmdShape_reverse_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdShape_reverse.Click
        mReverseOrder = Not mReverseOrder
        LoadSectionsListBoxByShape(mSelectedShape, lstSections, mReverseOrder)
    End Sub

    Private Sub cmdContinuousBeam_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdContinuousBeam.Click
        Dim frm As New frmSpanAnalysis
        frm.Show()
        frm.CallingForm = Me
        frm.IsCalledFromExe = True
        frm.Units = "SI"
        frm.fraUnits.Visible = False
        frm.cmdUseMomentValue.Visible = True
        frm.cmdUseShearValue.Visible = True
    End Sub

End Class
