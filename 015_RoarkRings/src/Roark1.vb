Option Strict Off
Option Explicit On

Imports System.Drawing.Drawing2D

''' <summary>
''' The program's globals and shared routines (the forms call them unqualified): the licence
''' start, the load combination comb_, the case pictures, the Roark ring solver, the diagrams and
''' the report.
''' Angles run clockwise from 12 o'clock. Loads are in kN, moments in kNm, dimensions in mm.
''' </summary>
Public Module ROARK1

#Region "Globals"
    Public A_2D As Boolean
    ''' <summary>Points round the ring and the angle between them (radians); txt_degrees sets both.</summary>
    Public no_points As Short = 72
    Public step_phase As Double = 2 * Math.PI / 72
    ''' <summary>Cases in comb_, rows 1..array_count: load no, case ID, W, theta, phi, phase (radians).</summary>
    Public array_count As Short
    Public comb_(0, 6) As Double
    Public flag_txt_box As Boolean
    Public warn_calc_beam_factor As Boolean
    Public gSectionShape As String = "15"
    Public RegisteredUser As String = ""
    Public AppHelpFileName As String = "RoarkRings.chm"

    ''' <summary>
    ''' Ring results: hoop force (kN, tension +ve), moment (kNm, +ve gives tension on the inside),
    ''' radial shear (kN), at i * step_phase for i = 0..no_points-1 (Roark), or at node i, angle
    ''' (i-1) * step_phase, for i = 1..no_points (2-D).
    ''' </summary>
    Public axial_tot(), moment_tot(), shear_tot(), torsion_tot() As Double
    Public axial_tot_e(), moment_tot_e(), shear_tot_e() As Double
    ''' <summary>2-D node deflections (mm) and rotations (delta_z, rad).</summary>
    Public delta_x(), delta_y(), delta_z() As Double
    ''' <summary>Stresses at the inner and outer face (MPa, tension +ve), same indices as the forces.</summary>
    Public f_axbi_(), f_axbo_() As Double
    Public Max_moment_kNm, Max_axial, Max_shear As Double

    ''' <summary>Node number and angle (deg) in columns 1, 2 of gNode_Numbers; x, y (mm) in gNode_Array.</summary>
    Public gNode_Numbers(,) As Double
    Public gNode_Array(,) As Double
    ''' <summary>Member i: (i,1) area mm2, (i,2) I mm4, (i,3) start node, (i,4) end node.</summary>
    Public gMember_Array(,) As Double

    Public gcRing As New cRingStiffener
    ''' <summary>The sections used before in this run (1-based).</summary>
    Public gcRingStiffeners As New Collection
#End Region

#Region "Start"
    ''' <summary>Licence check, then the defaults. A refused check ends the program.</summary>
    Public Sub Main()
        Dim OK As Boolean = False
        SecurityCheck(OK)
        ' End stops the process at once, so no form is used without a passed licence check.
        If Not OK Then End

        RegisteredUser = modSecurityCheck.RegisteredUser
        If IO.File.Exists(modSecurityCheck.LicenceDataFileName) Then
            frm_Main.Client = modSecurityCheck.Client
            frm_Main.LicenceDataFileName = modSecurityCheck.LicenceDataFileName
        End If
        AppHelpFileName = IO.Path.Combine(Application.StartupPath, "RoarkRings.chm")
        redim_arrays()
    End Sub

    Public Sub ShowAboutForm()
        DisplayAboutForm(frm_Main, "Roark rings", My.Application.Info.Version.ToString, "2026", _
            "Ring forces and stresses by Roark's formulas (6th edition) or a 2-D frame analysis; pipe saddle supports.", RegisteredUser)
    End Sub

    ''' <summary>Sizes the result arrays for no_points and numbers the nodes round the ring.</summary>
    Public Sub redim_arrays()
        Dim n As Integer = no_points
        If A_2D Then
            ReDim axial_tot(n + 1), moment_tot(n + 1), shear_tot(n + 1), torsion_tot(n)
            ReDim axial_tot_e(n + 1), moment_tot_e(n + 1), shear_tot_e(n + 1)
            ReDim delta_x(n + 1), delta_y(n + 1), delta_z(n + 1)
        Else
            ReDim axial_tot(n), moment_tot(n), shear_tot(n), torsion_tot(n)
            ReDim axial_tot_e(n), moment_tot_e(n), shear_tot_e(n)
            ReDim delta_x(0), delta_y(0), delta_z(0)
        End If
        ReDim f_axbi_(n + 1), f_axbo_(n + 1)
        ReDim gNode_Numbers(n, 2), gNode_Array(n, 2), gMember_Array(n, 4)
        For i As Integer = 1 To n
            gNode_Numbers(i, 1) = i
            gNode_Numbers(i, 2) = (i - 1) * 360.0# / n
            ' Members run clockwise, i to i + 1, but the last one closes the ring from node 1 to
            ' node n: the stiffness solver wants each member's lower-numbered node first.
            gMember_Array(i, 3) = IIf(i = n, 1, i)
            gMember_Array(i, 4) = IIf(i = n, n, i + 1)
        Next i
    End Sub

    Public Sub BuildCombArrayFromCollection(ByVal colLoads As Collection)
        Dim i As Integer = 0
        ReDim comb_(colLoads.Count, 6)
        For Each objLoad As cRoarkLoad In colLoads
            i += 1
            comb_(i, 1) = objLoad.LoadNumber
            comb_(i, 2) = objLoad.LoadCase
            comb_(i, 3) = objLoad.LoadValue
            comb_(i, 4) = objLoad.Theta
            comb_(i, 5) = objLoad.Phi
            comb_(i, 6) = objLoad.Phase
        Next
        array_count = colLoads.Count
    End Sub
#End Region

#Region "Load cases"
    ''' <summary>A force (kN, x right, y up) or couple (kNm, anticlockwise +ve) at an angle on the ring.</summary>
    Public Structure RingLoad
        Dim Angle As Double
        Dim Fx As Double
        Dim Fy As Double
        Dim C As Double
        ''' <summary>0 applied point load, 1 part of a distributed load, 2 reaction, 3 part of a shear flow.</summary>
        Dim Kind As Integer
    End Structure

    Private Const NDIST As Integer = 360

    Private Function Radial(ByVal x As Double, ByVal w As Double, ByVal kind As Integer) As RingLoad
        ' w inward at angle x
        Return New RingLoad With {.Angle = x, .Fx = -w * Math.Sin(x), .Fy = -w * Math.Cos(x), .Kind = kind}
    End Function

    Private Function Vertical(ByVal x As Double, ByVal fy As Double, ByVal kind As Integer) As RingLoad
        Return New RingLoad With {.Angle = x, .Fy = fy, .Kind = kind}
    End Function

    ''' <summary>
    ''' The loads of one case, rotated clockwise by phase, with the reactions that hold it.
    ''' Roark cases (the ring is in equilibrium under loads and reactions):
    '''  2     radial loads W inward at +/-theta, ring resting on a point at the bottom
    '''  5     radial loads W inward at +/-theta from the top and from the bottom
    '''  8     W down at the top, held by radial reactions at +/-theta (90..180)
    '''  9     W down at the top, held by vertical reactions W/2 at +/-theta (90..180)
    '''  12    vertical load w.R.cos(x) over +/-theta, total W = 2.R.w.sin(theta), resting on the bottom
    '''  18    radial pressure from theta to phi, total W, held by tangential shear flow
    '''  19    the ring's own weight W, held by tangential shear flow
    '''  20    W down at the top, held by tangential shear flow
    '''  N20   case N's loads held by tangential shear flow instead of its reactions:
    '''        420 one radial W at theta, 820 radial W at +/-theta, 920 W/2 down at +/-theta,
    '''        1220 as 12, 1820 radial pressure over +/-phi.
    ''' 2-D cases (held by the supports set on frm_calc_forces): 90 radial W at theta, 91 tangential
    ''' W at theta, 92 W down at the top, 93 radial W at +/-theta, 94 W down at +/-theta,
    ''' 95 own weight W.
    ''' </summary>
    Public Function CaseLoads(ByVal caseID As Integer, ByVal W As Double, ByVal theta As Double, ByVal phi As Double, ByVal phase As Double, ByVal R As Double) As List(Of RingLoad)
        Dim L As New List(Of RingLoad)
        Dim shearFlow As Boolean = False
        Dim bottomReaction As Boolean = False
        Dim i As Integer
        Dim x, dx, a, b As Double

        Select Case caseID
            Case 2
                L.Add(Radial(theta, W, 0)) : L.Add(Radial(-theta, W, 0))
                bottomReaction = True
            Case 420
                L.Add(Radial(theta, W, 0))
                shearFlow = True
            Case 5
                L.Add(Radial(theta, W, 0)) : L.Add(Radial(-theta, W, 0))
                L.Add(Radial(Math.PI - theta, W, 0)) : L.Add(Radial(Math.PI + theta, W, 0))
            Case 8
                If Math.Abs(Math.Cos(theta)) > 0.000001 Then
                    L.Add(Vertical(0, -W, 0))
                    Dim rr As Double = -W / (2 * Math.Cos(theta))
                    L.Add(Radial(theta, rr, 2)) : L.Add(Radial(-theta, rr, 2))
                End If
            Case 820
                L.Add(Radial(theta, W, 0)) : L.Add(Radial(-theta, W, 0))
                shearFlow = True
            Case 9
                L.Add(Vertical(0, -W, 0))
                L.Add(Vertical(theta, W / 2, 2)) : L.Add(Vertical(-theta, W / 2, 2))
            Case 920
                L.Add(Vertical(theta, -W / 2, 0)) : L.Add(Vertical(-theta, -W / 2, 0))
                shearFlow = True
            Case 12, 1220
                If Math.Abs(Math.Sin(theta)) > 0.000001 Then
                    dx = 2 * theta / NDIST
                    For i = 0 To NDIST - 1
                        x = -theta + (i + 0.5) * dx
                        L.Add(Vertical(x, -W * Math.Cos(x) / (2 * Math.Sin(theta)) * dx, 1))
                    Next i
                End If
                bottomReaction = (caseID = 12)
                shearFlow = (caseID = 1220)
            Case 18, 1820
                If caseID = 18 Then a = Math.Min(theta, phi) : b = Math.Max(theta, phi) Else a = -phi : b = phi
                If b > a Then
                    dx = (b - a) / NDIST
                    For i = 0 To NDIST - 1
                        L.Add(Radial(a + (i + 0.5) * dx, W / NDIST, 1))
                    Next i
                End If
                shearFlow = True
            Case 19, 95
                dx = 2 * Math.PI / NDIST
                For i = 0 To NDIST - 1
                    L.Add(Vertical((i + 0.5) * dx, -W / NDIST, 1))
                Next i
                shearFlow = (caseID = 19)
            Case 20
                L.Add(Vertical(0, -W, 0))
                shearFlow = True
            Case 90
                L.Add(Radial(theta, W, 0))
            Case 91
                L.Add(New RingLoad With {.Angle = theta, .Fx = W * Math.Cos(theta), .Fy = -W * Math.Sin(theta)})
            Case 92
                L.Add(Vertical(0, -W, 0))
            Case 93
                L.Add(Radial(theta, W, 0)) : L.Add(Radial(-theta, W, 0))
            Case 94
                L.Add(Vertical(theta, -W, 0)) : L.Add(Vertical(-theta, -W, 0))
        End Select

        ' Rotate clockwise by phase
        Dim cp As Double = Math.Cos(phase), sp As Double = Math.Sin(phase)
        For i = 0 To L.Count - 1
            Dim ld As RingLoad = L(i)
            Dim fx As Double = ld.Fx * cp + ld.Fy * sp
            ld.Fy = -ld.Fx * sp + ld.Fy * cp
            ld.Fx = fx
            ld.Angle = ld.Angle + phase
            L(i) = ld
        Next i

        ' Resultant of the loads so far and its moment about the centre
        Dim sx, sy, sc As Double
        For Each ld As RingLoad In L
            sx += ld.Fx : sy += ld.Fy
            sc += R * Math.Sin(ld.Angle) * ld.Fy - R * Math.Cos(ld.Angle) * ld.Fx + ld.C
        Next

        If bottomReaction Then
            ' A point under the ring, straight below the centre in the case's own axes
            L.Add(New RingLoad With {.Angle = Math.PI + phase, .Fx = -sx, .Fy = -sy, .Kind = 2})
        ElseIf shearFlow Then
            ' Tangential shear q(x) = a.sin(x) + b.cos(x) + c per radian along the clockwise
            ' tangent (cos x, -sin x): it resists the resultant (-pi.b, pi.a) = -(sx, sy) and the
            ' couple -2.pi.R.c = -sc.
            a = sy / Math.PI : b = -sx / Math.PI
            Dim c As Double = sc / (2 * Math.PI * R)
            dx = 2 * Math.PI / (2 * NDIST)
            For i = 0 To 2 * NDIST - 1
                x = (i + 0.5) * dx
                Dim q As Double = (a * Math.Sin(x) + b * Math.Cos(x) + c) * dx
                L.Add(New RingLoad With {.Angle = x, .Fx = q * Math.Cos(x), .Fy = -q * Math.Sin(x), .Kind = 3})
            Next i
        End If
        Return L
    End Function
#End Region

#Region "Ring solver"
    ''' <summary>
    ''' Moment M (+ve gives tension on the inside), hoop force N (tension +ve) and radial shear V
    ''' round a closed ring of radius R (m) under a set of loads in equilibrium, at the given
    ''' angles. The ring is cut at the top; the three forces there (M_A, N_A, V_A) make the
    ''' bending energy stationary (no relative rotation or movement at the cut), which is the
    ''' thin-ring theory of Roark's ring formulas (hoop and shear strain neglected).
    ''' </summary>
    Public Sub RingForces(ByVal loads As List(Of RingLoad), ByVal R As Double, ByVal angles() As Double, ByRef M() As Double, ByRef N() As Double, ByRef V() As Double)
        Dim nL As Integer = loads.Count
        Dim ang(nL - 1), px(nL - 1), py(nL - 1), fx(nL - 1), fy(nL - 1), cc(nL - 1) As Double
        Dim i, j, k As Integer
        For i = 0 To nL - 1
            ang(i) = loads(i).Angle Mod (2 * Math.PI)
            If ang(i) < 0 Then ang(i) += 2 * Math.PI
            px(i) = R * Math.Sin(ang(i)) : py(i) = R * Math.Cos(ang(i))
            fx(i) = loads(i).Fx : fy(i) = loads(i).Fy : cc(i) = loads(i).C
        Next i

        ' M(s) = M_A + N_A.p2(s) + V_A.p3(s) + M0(s); Simpson's rule for the three conditions
        Const K_INT As Integer = 2880
        Dim A(2, 3) As Double
        Dim h As Double = 2 * Math.PI / K_INT
        For k = 0 To K_INT
            Dim s As Double = k * h
            Dim wgt As Double = IIf(k = 0 Or k = K_INT, 1, IIf(k Mod 2 = 1, 4, 2)) * h / 3
            Dim p() As Double = {1, -R * (1 - Math.Cos(s)), -R * Math.Sin(s)}
            Dim m0 As Double = LoadMoment(s, R, ang, px, py, fx, fy, cc)
            For i = 0 To 2
                For j = 0 To 2
                    A(i, j) += wgt * p(i) * p(j)
                Next j
                A(i, 3) -= wgt * p(i) * m0
            Next i
        Next k
        ' Gauss elimination
        For i = 0 To 2
            For j = i + 1 To 2
                Dim f As Double = A(j, i) / A(i, i)
                For k = i To 3
                    A(j, k) -= f * A(i, k)
                Next k
            Next j
        Next i
        Dim X(2) As Double
        For i = 2 To 0 Step -1
            X(i) = A(i, 3)
            For j = i + 1 To 2
                X(i) -= A(i, j) * X(j)
            Next j
            X(i) /= A(i, i)
        Next i

        ReDim M(angles.Length - 1), N(angles.Length - 1), V(angles.Length - 1)
        For k = 0 To angles.Length - 1
            Dim s As Double = angles(k) Mod (2 * Math.PI)
            If s < 0 Then s += 2 * Math.PI
            M(k) = X(0) + X(1) * (-R * (1 - Math.Cos(s))) + X(2) * (-R * Math.Sin(s)) + LoadMoment(s, R, ang, px, py, fx, fy, cc)
            ' Force carried at s, averaged either side of a load that sits at s
            Dim Fb(1), Fa(1) As Double
            Fb(0) = X(1) : Fb(1) = X(2) : Fa(0) = X(1) : Fa(1) = X(2)
            For i = 0 To nL - 1
                If ang(i) < s - 0.0000000001 Then
                    Fb(0) -= fx(i) : Fb(1) -= fy(i) : Fa(0) -= fx(i) : Fa(1) -= fy(i)
                ElseIf ang(i) <= s + 0.0000000001 Then
                    Fa(0) -= fx(i) : Fa(1) -= fy(i)
                End If
            Next i
            Dim Fsx As Double = (Fb(0) + Fa(0)) / 2, Fsy As Double = (Fb(1) + Fa(1)) / 2
            N(k) = Fsx * Math.Cos(s) - Fsy * Math.Sin(s)
            V(k) = Fsx * Math.Sin(s) + Fsy * Math.Cos(s)
        Next k
    End Sub

    ''' <summary>Moment at s of the loads between the cut (angle 0) and s: -sum (Pi - Ps) x Wi - sum Ci.</summary>
    Private Function LoadMoment(ByVal s As Double, ByVal R As Double, ByVal ang() As Double, ByVal px() As Double, ByVal py() As Double, ByVal fx() As Double, ByVal fy() As Double, ByVal cc() As Double) As Double
        Dim xs As Double = R * Math.Sin(s), ys As Double = R * Math.Cos(s)
        Dim m As Double = 0
        For i As Integer = 0 To ang.Length - 1
            If ang(i) < s Then
                m -= (px(i) - xs) * fy(i) - (py(i) - ys) * fx(i) + cc(i)
            End If
        Next i
        Return m
    End Function

    ''' <summary>
    ''' The Roark analysis of the combination in comb_ on gcRing: each case's forces at
    ''' i * step_phase (i = 0..no_points-1) are summed into the *_tot arrays; then the maxima and the
    ''' inner and outer face stresses. False when there is no ring section.
    ''' </summary>
    Public Function RoarkAnalysis() As Boolean
        If gcRing Is Nothing OrElse gcRing.RadiusToCentroid <= 0 Then Return False
        Dim R As Double = gcRing.RadiusToCentroid / 1000.0#
        Dim n As Integer = no_points
        Dim angles(n - 1) As Double
        Dim M(), NN(), V() As Double
        Dim i, row As Integer

        ReDim axial_tot(n), moment_tot(n), shear_tot(n), torsion_tot(n)
        ReDim axial_tot_e(n), moment_tot_e(n), shear_tot_e(n)
        ReDim delta_x(0), delta_y(0), delta_z(0)
        For i = 0 To n - 1
            angles(i) = i * step_phase
        Next i
        For row = 1 To UBound(comb_, 1)
            If comb_(row, 2) > 0 Then
                RingForces(CaseLoads(comb_(row, 2), comb_(row, 3), comb_(row, 4), comb_(row, 5), comb_(row, 6), R), R, angles, M, NN, V)
                For i = 0 To n - 1
                    moment_tot(i) += M(i)
                    axial_tot(i) += NN(i)
                    shear_tot(i) += V(i)
                Next i
            End If
        Next row
        SetMaximaAndStresses(0, n - 1)
        RememberSection(gcRing)
        Return True
    End Function

    ''' <summary>Signed largest moment, hoop force and shear, and f_axbi_/f_axbo_ = N/A +/- k.M.c/I.</summary>
    Public Sub SetMaximaAndStresses(ByVal first As Integer, ByVal last As Integer)
        Max_moment_kNm = 0 : Max_axial = 0 : Max_shear = 0
        ReDim f_axbi_(no_points + 1), f_axbo_(no_points + 1)
        With gcRing
            For i As Integer = first To last
                If Math.Abs(moment_tot(i)) > Math.Abs(Max_moment_kNm) Then Max_moment_kNm = moment_tot(i)
                If Math.Abs(axial_tot(i)) > Math.Abs(Max_axial) Then Max_axial = axial_tot(i)
                If Math.Abs(shear_tot(i)) > Math.Abs(Max_shear) Then Max_shear = shear_tot(i)
                If .AreaXSA > 0 And .Icentroidal > 0 Then
                    ' kN to N and kNm to Nmm give MPa with mm dimensions; +ve M is tension inside
                    f_axbi_(i) = axial_tot(i) * 1000 / .AreaXSA + .k_in * moment_tot(i) * 1000000.0# * .c_in / .Icentroidal
                    f_axbo_(i) = axial_tot(i) * 1000 / .AreaXSA - .k_out * moment_tot(i) * 1000000.0# * .c_out / .Icentroidal
                End If
            Next i
        End With
    End Sub
#End Region

#Region "2-D analysis"
    ''' <summary>
    ''' Solves the ring of no_points straight members (gNode_Array, gMember_Array) held at the
    ''' given nodes (pinned or fixed) under the 2-D cases of comb_, each load at its nearest node,
    ''' with the stiffness method. Fills the forces at node i (start of member i), the
    ''' deflections, maxima and stresses. Returns "" or what stopped it.
    ''' </summary>
    Public Function Solve2DRing(ByVal supportNodes As List(Of Integer), ByVal fixedSupports As Boolean, ByVal E As Double) As String
        Dim n As Integer = no_points
        Dim i, k, row As Integer
        If supportNodes.Count = 0 Then Return "Select the support nodes."
        If supportNodes.Count = 1 And Not fixedSupports Then Return "Select a second support node or fixed supports: on one pin the ring can turn."
        If gcRing Is Nothing OrElse gcRing.RadiusToCentroid <= 0 Then Return "No ring section."
        If E <= 0 Then Return "Enter Young's modulus."
        If gNode_Array Is Nothing OrElse UBound(gNode_Array, 1) < n Then Return "No ring nodes: set the section first."

        Dim ND(n, 2), MB(n, 5), Rs(supportNodes.Count, 2) As Double
        For i = 1 To n
            ND(i, 1) = gNode_Array(i, 1) : ND(i, 2) = gNode_Array(i, 2)
            MB(i, 1) = gMember_Array(i, 3) : MB(i, 2) = gMember_Array(i, 4)
            MB(i, 3) = gMember_Array(i, 1) : MB(i, 4) = gMember_Array(i, 2) : MB(i, 5) = 1
        Next i
        For k = 1 To supportNodes.Count
            Rs(k, 1) = supportNodes(k - 1)
            Rs(k, 2) = IIf(fixedSupports, 123, 12)
        Next k

        ' Loads to the nearest node, in N and Nmm
        Dim fx(n), fy(n), mz(n) As Double
        Dim R As Double = gcRing.RadiusToCentroid / 1000.0#
        For row = 1 To UBound(comb_, 1)
            If comb_(row, 2) >= 90 And comb_(row, 2) <= 95 Then
                For Each ld As RingLoad In CaseLoads(comb_(row, 2), comb_(row, 3), comb_(row, 4), comb_(row, 5), comb_(row, 6), R)
                    k = CInt(Math.Round(ld.Angle / step_phase)) Mod n
                    If k < 0 Then k += n
                    fx(k + 1) += ld.Fx * 1000 : fy(k + 1) += ld.Fy * 1000 : mz(k + 1) += ld.C * 1000000.0#
                Next
            End If
        Next row
        Dim loads As New List(Of Double())
        For i = 1 To n
            If fx(i) <> 0 Then loads.Add(New Double() {i, 1, fx(i)})
            If fy(i) <> 0 Then loads.Add(New Double() {i, 2, fy(i)})
            If mz(i) <> 0 Then loads.Add(New Double() {i, 3, mz(i)})
        Next i
        Dim NLD(loads.Count, 3), MLD(0, 14) As Double
        For k = 1 To loads.Count
            NLD(k, 1) = loads(k - 1)(0) : NLD(k, 2) = loads(k - 1)(1) : NLD(k, 3) = loads(k - 1)(2)
        Next k

        Dim SA As New cStiffnessAnalysis
        With SA
            .EYoung = E
            .NumberofNodes = n
            .NumberofMembers = n
            .NumberofSupportReleases = supportNodes.Count
            .NumberofSupportSprings = 0
            .NumberofNodeLoads = loads.Count
            .NumberofMemberLoads = 0
            .PassNodeArray(ND)
            .PassMemberArray(MB)
            .PassSupportReleaseArray(Rs)
            .PassNodeLoadArray(NLD)
            .PassMemberLoadArray(MLD)
            .Solve2D()
        End With
        Dim EF(,), DF(,) As Double
        SA.PassElementForces(EF)
        SA.PassDeflections(DF)

        ReDim axial_tot(n + 1), moment_tot(n + 1), shear_tot(n + 1), torsion_tot(n)
        ReDim axial_tot_e(n + 1), moment_tot_e(n + 1), shear_tot_e(n + 1)
        ReDim delta_x(n + 1), delta_y(n + 1), delta_z(n + 1)
        For i = 1 To n
            ' End forces act on the member. Clockwise member i starts at node i, so there they are
            ' the negative of what the ring carries just clockwise of the node (M +ve tension
            ' inside, N +ve tension); the closing member n runs from node 1 to node n, the other
            ' way round. The _e values are the same from the anticlockwise side of the node.
            If i < n Then
                moment_tot(i) = -EF(i, 3) / 1000000.0# : axial_tot(i) = -EF(i, 1) / 1000 : shear_tot(i) = -EF(i, 2) / 1000
            Else
                moment_tot(i) = -EF(n, 6) / 1000000.0# : axial_tot(i) = EF(n, 4) / 1000 : shear_tot(i) = EF(n, 5) / 1000
            End If
            If i > 1 Then
                moment_tot_e(i) = EF(i - 1, 6) / 1000000.0# : axial_tot_e(i) = EF(i - 1, 4) / 1000 : shear_tot_e(i) = EF(i - 1, 5) / 1000
            Else
                moment_tot_e(i) = EF(n, 3) / 1000000.0# : axial_tot_e(i) = -EF(n, 1) / 1000 : shear_tot_e(i) = -EF(n, 2) / 1000
            End If
            delta_x(i) = DF(i, 1) : delta_y(i) = DF(i, 2) : delta_z(i) = DF(i, 3)
            If Double.IsNaN(moment_tot(i)) Or Double.IsInfinity(moment_tot(i)) Then Return "The ring could not be solved: check the supports."
        Next i
        SetMaximaAndStresses(1, n)
        RememberSection(gcRing)
        Return ""
    End Function
#End Region

    #Region "Files"
    ''' <summary>
    ''' Reads a load file (frm_Main's format: mode line, count, six lines a case, angles in radians)
    ''' into comb_ and sets A_2D from its mode line.
    ''' </summary>
    Public Sub LoadCombinationFromFile(ByVal fname As String)
        Dim lines() As String = IO.File.ReadAllLines(fname)
        A_2D = (Trim(lines(0)) = "A_2D")
        Dim n As Integer = Val(lines(1))
        ReDim comb_(n, 6)
        For i As Integer = 1 To n
            For j As Integer = 1 To 6
                comb_(i, j) = Val(lines(1 + (i - 1) * 6 + j))
            Next j
        Next i
        array_count = n
    End Sub

    ''' <summary>Reads a section file (SectionSave's format) into a new, calculated ring.</summary>
    Public Function ReadSectionFile(ByVal fname As String) As cRingStiffener
        Dim lines() As String = IO.File.ReadAllLines(fname)
        Dim ring As New cRingStiffener
        With ring
            .StiffenerShape = Trim(lines(0))
            .OuterFlangeWidth = Val(lines(1))
            .OuterFlangeThickness = Val(lines(2))
            .WebHeight = Val(lines(3))
            .WebThickness = Val(lines(4))
            .InnerFlangeThickness = Val(lines(5))
            .InnerFlangeWidth = Val(lines(6))
            .OuterRadius = Val(lines(7))
            .Calculate()
        End With
        Return ring
    End Function
#End Region

    #Region "Ring section"
    ''' <summary>Builds gcRing from the section form's seven dimensions and shows its properties.</summary>
    Public Sub SetTheRingObject(ByVal frm As frm_section)
        Dim ring As New cRingStiffener
        With ring
            .StiffenerShape = gSectionShape
            .OuterFlangeWidth = frm.OuterFlangeWidth
            .OuterFlangeThickness = frm.OuterFlangeThickness
            .WebHeight = frm.WebHeight
            .WebThickness = frm.WebThickness
            .InnerFlangeWidth = frm.InnerFlangeWidth
            .InnerFlangeThickness = frm.InnerFlangeThickness
            .OuterRadius = frm.OuterRadius
        End With
        Dim ok As Boolean = ring.Calculate()
        gcRing = ring
        With frm
            If ok Then
                .lbl_sect_area.Text = Format(ring.AreaXSA, "0.0")
                .lbl_sect_I.Text = Format(ring.Icentroidal / 1000000.0#, "0.000")
                .lbl_sect_z_out.Text = Format(ring.Z_out / 1000.0#, "0.0")
                .lbl_sect_z_in.Text = Format(ring.Z_in / 1000.0#, "0.0")
                .lbl_ring_rad.Text = Format(ring.RadiusToCentroid, "0.0")
                .lbl_Rc.Text = Format(ring.R_over_c, "0.00")
                .lbl_k_in.Text = Format(ring.k_in, "0.000")
                .lbl_k_out.Text = Format(ring.k_out, "0.000")
            Else
                .lbl_sect_area.Text = "" : .lbl_sect_I.Text = "" : .lbl_sect_z_out.Text = "" : .lbl_sect_z_in.Text = ""
                .lbl_ring_rad.Text = "" : .lbl_Rc.Text = "" : .lbl_k_in.Text = "" : .lbl_k_out.Text = ""
            End If
        End With
    End Sub

    ''' <summary>Keeps the section of an analysis in the list of sections used before in this run.</summary>
    Public Sub RememberSection(ByVal ring As cRingStiffener)
        For Each r As cRingStiffener In gcRingStiffeners
            If SameSection(r, ring) Then Exit Sub
        Next
        gcRingStiffeners.Add(ring)
    End Sub

    Private Function SameSection(ByVal a As cRingStiffener, ByVal b As cRingStiffener) As Boolean
        Return a.StiffenerShape = b.StiffenerShape And a.OuterRadius = b.OuterRadius And a.OuterFlangeWidth = b.OuterFlangeWidth _
            And a.OuterFlangeThickness = b.OuterFlangeThickness And a.WebHeight = b.WebHeight And a.WebThickness = b.WebThickness _
            And a.InnerFlangeWidth = b.InnerFlangeWidth And a.InnerFlangeThickness = b.InnerFlangeThickness
    End Function

    ''' <summary>Lists the sections used in this run: shape and dimensions.</summary>
    Public Sub LoadPreviousSections(ByVal cbo As ComboBox)
        cbo.Items.Clear()
        For Each r As cRingStiffener In gcRingStiffeners
            cbo.Items.Add("Shape " & r.StiffenerShape & ": R " & r.OuterRadius & ", " & r.OuterFlangeWidth & "x" & r.OuterFlangeThickness & _
                " / " & r.WebHeight & "x" & r.WebThickness & " / " & r.InnerFlangeWidth & "x" & r.InnerFlangeThickness)
        Next
    End Sub

    ''' <summary>Writes the section file SectionRestore reads: the shape, then the seven boxes in order.</summary>
    Public Sub SectionSave(ByVal fname As String)
        Dim FF As Integer = FreeFile()
        FileOpen(FF, fname, OpenMode.Output)
        With gcRing
            PrintLine(FF, .StiffenerShape)
            PrintLine(FF, CStr(.OuterFlangeWidth))
            PrintLine(FF, CStr(.OuterFlangeThickness))
            PrintLine(FF, CStr(.WebHeight))
            PrintLine(FF, CStr(.WebThickness))
            PrintLine(FF, CStr(.InnerFlangeThickness))
            PrintLine(FF, CStr(.InnerFlangeWidth))
            PrintLine(FF, CStr(.OuterRadius))
        End With
        FileClose(FF)
    End Sub
#End Region

#Region "Case pictures"
    ''' <summary>
    ''' Draws a case's loads on the ring (Graphics origin at the ring centre, ring radius = Scale):
    ''' applied loads as long arrows onto the ring, reactions and shear flow as short ones.
    ''' </summary>
    Public Sub DrawCase(ByVal g As Graphics, ByVal pen As Pen, ByVal font As Font, ByVal Scale As Double, ByVal caseID As Integer, ByVal W As Double, ByVal theta As Double, ByVal phi As Double, ByVal phase As Double)
        Dim loads As List(Of RingLoad) = CaseLoads(caseID, IIf(W = 0, 1, W), theta, phi, phase, 1)
        Dim reactPen As Pen = pen.Clone
        reactPen.Color = Color.Blue
        Dim loadPen As Pen = pen.Clone
        loadPen.Color = Color.Red
        Dim nDist As Integer = 0, nFlow As Integer = 0, everyDist As Integer = 1, everyFlow As Integer = 1
        Dim labelled As Boolean = False
        ' About ten arrows a distributed load and sixteen round a shear flow
        For Each ld As RingLoad In loads
            If ld.Kind = 1 Then nDist += 1
            If ld.Kind = 3 Then nFlow += 1
        Next
        everyDist = Math.Max(1, nDist \ 10) : everyFlow = Math.Max(1, nFlow \ 16)
        nDist = 0 : nFlow = 0
        For Each ld As RingLoad In loads
            Dim f As Double = Math.Sqrt(ld.Fx ^ 2 + ld.Fy ^ 2)
            Dim p As New PointF(Scale * Math.Sin(ld.Angle), -Scale * Math.Cos(ld.Angle))
            Dim len As Double
            Dim usePen As Pen = loadPen
            Select Case ld.Kind
                Case 0 : len = 0.45 * Scale
                Case 1 : nDist += 1 : If nDist Mod everyDist <> everyDist \ 2 Then Continue For
                    len = 0.3 * Scale
                Case 2 : len = 0.35 * Scale : usePen = reactPen
                Case 3 : nFlow += 1 : If nFlow Mod everyFlow <> everyFlow \ 2 Then Continue For
                    len = 0.2 * Scale : usePen = reactPen
            End Select
            If f > 0 Then
                ' Arrow head at the ring; the pen's start cap is the arrow
                Dim tail As New PointF(p.X - len * ld.Fx / f, p.Y + len * ld.Fy / f)
                g.DrawLine(usePen, p, tail)
                If Not labelled And ld.Kind <= 1 Then
                    g.DrawString("W", font, Brushes.Red, tail.X, tail.Y)
                    labelled = True
                End If
            ElseIf ld.C <> 0 Then
                g.DrawArc(loadPen, CSng(p.X - 0.2 * Scale), CSng(p.Y - 0.2 * Scale), CSng(0.4 * Scale), CSng(0.4 * Scale), 200, 140)
                g.DrawString("M", font, Brushes.Red, p.X, CSng(p.Y - 0.35 * Scale))
            End If
        Next
    End Sub

    Public Sub picture_2(ByVal g As Graphics, ByVal pen As Pen, ByVal font As Font, ByVal Scale As Double, ByVal sz As SizeF, ByVal W As Double, ByVal theta As Double, ByVal phase As Double)
        DrawCase(g, pen, font, Scale, 2, W, theta, 0, phase)
    End Sub
    Public Sub picture_4(ByVal g As Graphics, ByVal pen As Pen, ByVal font As Font, ByVal Scale As Double, ByVal sz As SizeF, ByVal W As Double, ByVal theta As Double, ByVal phase As Double)
        DrawCase(g, pen, font, Scale, 420, W, theta, 0, phase)
    End Sub
    Public Sub picture_5(ByVal g As Graphics, ByVal pen As Pen, ByVal font As Font, ByVal Scale As Double, ByVal sz As SizeF, ByVal W As Double, ByVal theta As Double, ByVal phase As Double)
        DrawCase(g, pen, font, Scale, 5, W, theta, 0, phase)
    End Sub
    Public Sub picture_8(ByVal g As Graphics, ByVal pen As Pen, ByVal font As Font, ByVal Scale As Double, ByVal sz As SizeF, ByVal W As Double, ByVal theta As Double, ByVal phase As Double)
        DrawCase(g, pen, font, Scale, 8, W, theta, 0, phase)
    End Sub
    Public Sub picture_9(ByVal g As Graphics, ByVal pen As Pen, ByVal font As Font, ByVal Scale As Double, ByVal sz As SizeF, ByVal W As Double, ByVal theta As Double, ByVal phase As Double)
        DrawCase(g, pen, font, Scale, 9, W, theta, 0, phase)
    End Sub
    Public Sub picture_12(ByVal g As Graphics, ByVal pen As Pen, ByVal font As Font, ByVal Scale As Double, ByVal sz As SizeF, ByVal W As Double, ByVal theta As Double, ByVal phase As Double)
        DrawCase(g, pen, font, Scale, 12, W, theta, 0, phase)
    End Sub
    Public Sub picture_18(ByVal g As Graphics, ByVal pen As Pen, ByVal font As Font, ByVal Scale As Double, ByVal sz As SizeF, ByVal W As Double, ByVal theta As Double, ByVal phi As Double, ByVal phase As Double)
        DrawCase(g, pen, font, Scale, 18, W, theta, phi, phase)
    End Sub
    Public Sub picture_19(ByVal g As Graphics, ByVal pen As Pen, ByVal font As Font, ByVal Scale As Double, ByVal sz As SizeF, ByVal W As Double, ByVal phase As Double)
        DrawCase(g, pen, font, Scale, 19, W, 0, 0, phase)
    End Sub
    Public Sub picture_20(ByVal g As Graphics, ByVal pen As Pen, ByVal font As Font, ByVal Scale As Double, ByVal sz As SizeF, ByVal W As Double, ByVal phase As Double)
        DrawCase(g, pen, font, Scale, 20, W, 0, 0, phase)
    End Sub
    Public Sub picture_1220(ByVal g As Graphics, ByVal pen As Pen, ByVal font As Font, ByVal Scale As Double, ByVal sz As SizeF, ByVal W As Double, ByVal theta As Double, ByVal phase As Double)
        DrawCase(g, pen, font, Scale, 1220, W, theta, 0, phase)
    End Sub
    Public Sub picture_1820(ByVal g As Graphics, ByVal pen As Pen, ByVal font As Font, ByVal Scale As Double, ByVal sz As SizeF, ByVal W As Double, ByVal theta As Double, ByVal phi As Double, ByVal phase As Double)
        DrawCase(g, pen, font, Scale, 1820, W, theta, phi, phase)
    End Sub
    Public Sub picture_820(ByVal g As Graphics, ByVal pen As Pen, ByVal font As Font, ByVal Scale As Double, ByVal sz As SizeF, ByVal W As Double, ByVal theta As Double, ByVal phase As Double)
        DrawCase(g, pen, font, Scale, 820, W, theta, 0, phase)
    End Sub
    Public Sub picture_920(ByVal g As Graphics, ByVal pen As Pen, ByVal font As Font, ByVal Scale As Double, ByVal sz As SizeF, ByVal W As Double, ByVal theta As Double, ByVal phase As Double)
        DrawCase(g, pen, font, Scale, 920, W, theta, 0, phase)
    End Sub
    Public Sub picture_90(ByVal g As Graphics, ByVal pen As Pen, ByVal font As Font, ByVal Scale As Double, ByVal sz As SizeF, ByVal W As Double, ByVal theta As Double, ByVal phase As Double)
        DrawCase(g, pen, font, Scale, 90, W, theta, 0, phase)
    End Sub
    Public Sub picture_91(ByVal g As Graphics, ByVal pen As Pen, ByVal font As Font, ByVal Scale As Double, ByVal sz As SizeF, ByVal W As Double, ByVal theta As Double, ByVal phase As Double)
        DrawCase(g, pen, font, Scale, 91, W, theta, 0, phase)
    End Sub
    Public Sub picture_92(ByVal g As Graphics, ByVal pen As Pen, ByVal font As Font, ByVal Scale As Double, ByVal sz As SizeF, ByVal W As Double, ByVal phase As Double)
        DrawCase(g, pen, font, Scale, 92, W, 0, 0, phase)
    End Sub
    Public Sub picture_93(ByVal g As Graphics, ByVal pen As Pen, ByVal font As Font, ByVal Scale As Double, ByVal sz As SizeF, ByVal W As Double, ByVal theta As Double, ByVal phase As Double)
        DrawCase(g, pen, font, Scale, 93, W, theta, 0, phase)
    End Sub
    Public Sub picture_94(ByVal g As Graphics, ByVal pen As Pen, ByVal font As Font, ByVal Scale As Double, ByVal sz As SizeF, ByVal W As Double, ByVal theta As Double, ByVal phase As Double)
        DrawCase(g, pen, font, Scale, 94, W, theta, 0, phase)
    End Sub
    Public Sub picture_95(ByVal g As Graphics, ByVal pen As Pen, ByVal font As Font, ByVal Scale As Double, ByVal sz As SizeF, ByVal W As Double, ByVal phase As Double)
        DrawCase(g, pen, font, Scale, 95, W, 0, 0, phase)
    End Sub

    Private Function NewRingBitmap(ByVal w As Integer, ByVal h As Integer, ByRef g As Graphics) As Bitmap
        Dim bmp As New Bitmap(Math.Max(w, 1), Math.Max(h, 1), System.Drawing.Imaging.PixelFormat.Format32bppPArgb)
        g = Graphics.FromImage(bmp)
        g.Clear(Color.White)
        g.SmoothingMode = SmoothingMode.AntiAlias
        g.TextRenderingHint = Drawing.Text.TextRenderingHint.AntiAlias
        g.TranslateTransform(w / 2, h / 2)
        g.DrawEllipse(Pens.Black, CSng(-w / 4), CSng(-w / 4), CSng(w / 2), CSng(w / 2))
        Return bmp
    End Function

    ''' <summary>The ring with every case of comb_ drawn on it.</summary>
    Public Function DrawCombinationBMP(ByVal w As Integer, ByVal h As Integer) As Image
        Dim g As Graphics = Nothing
        Dim bmp As Bitmap = NewRingBitmap(w, h, g)
        Dim pen As New Pen(Color.Black, 1)
        pen.CustomStartCap = New AdjustableArrowCap(4, 6)
        Dim font As New Font("Arial", 8, FontStyle.Regular)
        For row As Integer = 1 To UBound(comb_, 1)
            If comb_(row, 2) > 0 Then DrawCase(g, pen, font, w / 4, comb_(row, 2), comb_(row, 3), comb_(row, 4), comb_(row, 5), comb_(row, 6))
        Next row
        g.Dispose()
        Return bmp
    End Function
#End Region

#Region "Diagrams"
    ''' <summary>Index range and angle of the results: 0..n-1 at i.step (Roark) or 1..n at (i-1).step (2-D).</summary>
    Private Sub ResultRange(ByRef first As Integer, ByRef last As Integer)
        If A_2D Then first = 1 : last = no_points Else first = 0 : last = no_points - 1
    End Sub

    Public Function ResultAngle(ByVal i As Integer) As Double
        If A_2D Then Return (i - 1) * step_phase Else Return i * step_phase
    End Function

    ''' <summary>A polar diagram: values drawn out from the ring (+ve outward, or inward with sign -1), the largest at w/5.</summary>
    Private Function DrawPolarBMP(ByVal values() As Double, ByVal w As Integer, ByVal h As Integer, ByVal units As String, Optional ByVal sign As Integer = 1) As Image
        Dim g As Graphics = Nothing
        Dim bmp As Bitmap = NewRingBitmap(w, h, g)
        Dim first, last, i As Integer
        If values Is Nothing Then Return bmp
        ResultRange(first, last)
        last = Math.Min(last, UBound(values))
        Dim vmax As Double = 0, imax As Integer = first
        For i = first To last
            If Math.Abs(values(i)) > Math.Abs(vmax) Then vmax = values(i) : imax = i
        Next i
        If vmax = 0 Or last <= first Then Return bmp
        Dim r0 As Double = w / 4, k As Double = (w / 5) / Math.Abs(vmax)
        Dim pts(last - first + 1) As PointF
        For i = first To last
            Dim a As Double = ResultAngle(i), r As Double = r0 + sign * k * values(i)
            pts(i - first) = New PointF(r * Math.Sin(a), -r * Math.Cos(a))
            g.DrawLine(Pens.LightGray, CSng(r0 * Math.Sin(a)), CSng(-r0 * Math.Cos(a)), pts(i - first).X, pts(i - first).Y)
        Next i
        pts(last - first + 1) = pts(0)
        g.DrawLines(New Pen(Color.Blue, 2), pts)
        Dim font As New Font("Arial", 8, FontStyle.Regular)
        g.DrawString("max " & Format(vmax, "0.000") & " " & units & " at " & Format(ResultAngle(imax) * 180 / Math.PI, "0") & Chr(176), font, Brushes.Black, CSng(-w / 2 + 2), CSng(h / 2 - 16))
        g.Dispose()
        Return bmp
    End Function

    Public Function DrawBendingMomentBMP(ByVal w As Integer, ByVal h As Integer) As Image
        ' +ve M is tension inside: drawn inward, on the tension side, as the results form's note says
        Return DrawPolarBMP(moment_tot, w, h, "kNm", -1)
    End Function

    Public Function DrawShearForceBMP(ByVal w As Integer, ByVal h As Integer) As Image
        Return DrawPolarBMP(shear_tot, w, h, "kN")
    End Function

    Public Function DrawAxialforceBMP(ByVal w As Integer, ByVal h As Integer) As Image
        Return DrawPolarBMP(axial_tot, w, h, "kN")
    End Function

    ''' <summary>2-D only: the deflected ring (deflections magnified) drawn over the picture's image.</summary>
    Public Sub DrawDeflectedShape(ByVal pic As PictureBox)
        If Not A_2D Or pic.Image Is Nothing Or delta_x Is Nothing Then Exit Sub
        If UBound(delta_x) < no_points Or gNode_Array Is Nothing Then Exit Sub
        Dim dmax As Double = 0, i As Integer
        For i = 1 To no_points
            dmax = Math.Max(dmax, Math.Sqrt(delta_x(i) ^ 2 + delta_y(i) ^ 2))
        Next i
        If dmax = 0 Then Exit Sub
        Dim r0 As Double = pic.Image.Width / 4
        Dim R As Double = gcRing.RadiusToCentroid
        If R <= 0 Then Exit Sub
        Dim k As Double = 0.15 * R / dmax
        Dim pts(no_points) As PointF
        For i = 1 To no_points
            Dim x As Double = (gNode_Array(i, 1) + k * delta_x(i)) * r0 / R
            Dim y As Double = (gNode_Array(i, 2) + k * delta_y(i)) * r0 / R
            pts(i - 1) = New PointF(pic.Image.Width / 2 + x, pic.Image.Height / 2 - y)
        Next i
        pts(no_points) = pts(0)
        Using g As Graphics = Graphics.FromImage(pic.Image)
            g.SmoothingMode = SmoothingMode.AntiAlias
            Dim p As New Pen(Color.Green, 1)
            p.DashStyle = DashStyle.Dash
            g.DrawLines(p, pts)
        End Using
        pic.Refresh()
    End Sub
#End Region

#Region "Report"
    ''' <summary>The report of the section, the loads and the forces and stresses round the ring.</summary>
    Public Function GeneralReportText() As String
        Dim s As New System.Text.StringBuilder
        Dim first, last, i As Integer
        s.AppendLine(IIf(A_2D, "Ring forces by 2-D frame analysis", "Ring forces by Roark's formulas for stress and strain, 6th edition"))
        s.AppendLine()
        s.AppendLine(gcRing.CalculationDetails)
        s.AppendLine("Loads (angles in degrees, clockwise from 12 o'clock)")
        s.AppendLine("No" & vbTab & "Case" & vbTab & "W" & vbTab & "Theta" & vbTab & "Phi" & vbTab & "Phase")
        For i = 1 To UBound(comb_, 1)
            If comb_(i, 2) > 0 Then
                s.AppendLine(comb_(i, 1) & vbTab & comb_(i, 2) & vbTab & comb_(i, 3) & vbTab & Format(comb_(i, 4) * 180 / Math.PI, "0.0") & vbTab & _
                    Format(comb_(i, 5) * 180 / Math.PI, "0.0") & vbTab & Format(comb_(i, 6) * 180 / Math.PI, "0.0"))
            End If
        Next i
        s.AppendLine()
        s.AppendLine("Maximum moment (kNm) = " & Format(Max_moment_kNm, "0.000"))
        s.AppendLine("Maximum hoop force (kN) = " & Format(Max_axial, "0.000"))
        s.AppendLine("Maximum shear (kN) = " & Format(Max_shear, "0.000"))
        s.AppendLine()
        s.AppendLine("Angle" & vbTab & "M (kNm)" & vbTab & "N (kN)" & vbTab & "V (kN)" & vbTab & "f_in (MPa)" & vbTab & "f_out (MPa)")
        ResultRange(first, last)
        If moment_tot IsNot Nothing Then
            For i = first To Math.Min(last, UBound(moment_tot))
                s.AppendLine(Format(ResultAngle(i) * 180 / Math.PI, "0.0") & vbTab & Format(moment_tot(i), "0.000") & vbTab & Format(axial_tot(i), "0.000") & vbTab & _
                    Format(shear_tot(i), "0.000") & vbTab & Format(f_axbi_(i), "0.00") & vbTab & Format(f_axbo_(i), "0.00"))
            Next i
        End If
        Return s.ToString
    End Function

    ''' <summary>Writes the report as an RTF file (one paragraph a line).</summary>
    Public Sub WriteReport(ByVal fname As String)
        Dim body As String = GeneralReportText().Replace("\", "\\").Replace("{", "\{").Replace("}", "\}").Replace(vbTab, "\tab ").Replace(vbCrLf, "\par" & vbCrLf)
        IO.File.WriteAllText(fname, "{\rtf1\ansi\deff0{\fonttbl{\f0 Courier New;}}\f0\fs18" & vbCrLf & body & "}")
    End Sub

    ''' <summary>Saves the report of loads and forces in the documents folder and shows it.</summary>
    Public Sub print_gen_rpt_to_RTF()
        Dim folder As String = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
        If folder = "" Then folder = IO.Path.GetTempPath()
        Dim fname As String = IO.Path.Combine(folder, "RoarkRings report.rtf")
        WriteReport(fname)
        Dim frm As New frmRingData
        With frm
            .txtData.Text = "Saved as " & fname & vbCrLf & vbCrLf & GeneralReportText()
            .Text = "Results"
            .ShowDialog()
        End With
    End Sub

    ''' <summary>Opens the von Mises check of the flange tubular.</summary>
    Public Sub LoadformSectionStresses()
        frm_vonmises.Show()
    End Sub
#End Region

End Module
