Friend Class cStiffnessAnalysis
    Sub New()
        Debug.Print("cStiffnessAnalysis initialized at " & Now())

    End Sub


    Private mE_Young As Double
    ''' <summary>
    ''' These counts are set through the properties. Solve2D loops to them rather than to the array
    ''' bounds, so each must match the rows passed in. Loops over 3 x NN use Short counters, so NN
    ''' must stay below 10,923.
    ''' </summary>
    Private NN, NM, NR, Ns, nl, ML As Short
    Private ND(,) As Double
    Private MB(,) As Double
    Private Rs(,) As Double
    Private SP(,) As Double
    Private NLD(,) As Double
    Private MLD(,) As Double

    Private FR() As Double
    Private EST(,) As Double
    Private EFR() As Double
    Private Tp() As Double
    Private ElemForces(,) As Double
    Private Axial(,) As Double
    Private ShearF(,) As Double
    Private BendM(,) As Double
    Private Delta_X() As Double
    Private Delta_Y() As Double
    Private Delta_RZ() As Double
    Private Deflections(,) As Double
    Private React_2D(,) As Double
    Private React_spr(,) As Double
    '

    Private Sub WriteAnalysisArrays()


    End Sub

    Private Sub SetUpLoadArrays()

    End Sub

    ' Calculates the end releases
    Private Sub MemRelease(ByRef t As Short, ByRef k1 As Integer, ByRef k2 As Integer, ByRef k3 As Integer, ByRef k4 As Integer, ByRef k5 As Integer, ByRef k6 As Integer, ByRef k7 As Integer, ByRef k8 As Integer)

        ' clean up first
        k1 = 0
        ' All eight are cleared first because the types below set only some of them.
        k2 = 0
        k3 = 0
        k4 = 0
        k5 = 0
        k6 = 0
        k7 = 0
        k8 = 0

        'Choose memebr support type from the three below
        Select Case t
            Case 1 ' both ends fixed.
                k1 = 12
                k2 = 6
                k3 = 6
                k4 = 4
                k5 = -6
                k6 = 2
                k7 = -6
                k8 = 4

            Case 2 'One end hinged other end fixed.
                k1 = 3
                k2 = 3
                k4 = 3
                k5 = -3

            Case 3

                k1 = 3
                k3 = 3
                k7 = -3
                k8 = 3
        End Select

    End Sub

    '
    '
    '  SOLUTION SECTION 1
    '
    '  Calculates the structure stiffness matrix,
    '              joint loading vector and
    '              adds the support spring stiffness into the
    '              structure stiffness matrix
    '
    '
    '  Solve the structure stiffness matrix and insert final
    '  values of the joint loading vector into it.
    '
    '  Calculate the member forces
    '
    '               Element stiffness array  (Total DOF = 6)
    '               EST[j1,j2]
    '                   j1 = 1 or 2 or 3 or 4 or 5 or 6
    '                   j2 = 1 or 2 or 3 or 4, or 5 or 6
    '  Notion   A^B = A raised to the power B.
    '
    '   TP[] = End displacements and end forces of the element
    '          in element coordinates.



    Sub Solve2D()

        Dim BB(), DD(,), SR(,) As Double
        Dim Fa, Fb, Fc, Fd, Fe, Fk, Fl, Ld, Fn As Double
        Dim Na, Nb, a1, c, i As Double
        Dim k, L, K1, K2, K3, K4, K5, K6, K7, K8 As Integer

        Dim a, Mmax, E1, Z As Double
        Dim sg1, sg2, sgAx, LoadType, LoadDir As Double
        Dim m, mt, t, y, ts, mNRs, Nj2, MMK1 As Short


        ' Start analysis

        '====================================================
        '  Calculate the structure stiffness matrix
        '             Joint loading array FR[]
        '             Solution of the matrix
        '             Finding the value of the displacement values
        '
        '  Note:
        '  DD[] = Reduced structure stiffness matrix stored in band form.
        '         Its size depends on the number of free degrees of freedom,
        '         i.e. the structure joints without the support restraints.

        ' EST[6,6] = Element stiffness array for a frame member
        ReDim EST(6, 6)    ' temporary storage of the element stiffness matrix.
        '
        ' EFR[6] = Degree of freedom numbers of the member ends
        ReDim EFR(6)
        ' Tp(1..6) hold the end displacements in global axes. Tp(7..12) hold the end forces:
        ' axial, shear and moment at the start, then at the end.
        ReDim Tp(12)    ' End deflections and forces for members   work array
        ReDim ElemForces(NM, 6)   ' Member end forces
        ReDim Axial(NM, 2)      ' 0= member number, 1= force at J_start, 2= force at J_end
        ReDim ShearF(NM, 2)     ' 0= member number, 1= force at J_start, 2= force at J_end
        ReDim BendM(NM, 2)      ' 0= member number, 1= moment at J_start, 2= moment at J_end
        '
        ' Calculate the elements deflections


        ReDim Delta_X(NN)   ' Detlection along the x direction
        ReDim Delta_Y(NN)   ' Detlection along the y direction
        ReDim Delta_RZ(NN)  ' Detlection in rotation along z direction

        ReDim Deflections(NN, 3)  '   Delta-X, Delta-Y, Delta-RZ
        ReDim React_2D(NR, 3)    '   NodeNo.,   SupportReaction -X, SupportReaction -Y, SupportReaction -Z
        ReDim React_spr(Ns, 3)    '   NodeNo.,   SupportReaction -X, SupportReaction -Y, SupportReaction -Z

        '=====================================================

        '------------------------------------------------------------------------------
        ' Identify the degrees of freedom       FR[ ,]
        ' and load the structure stiffness matrix
        '------------------------------------------------------------------------------

        Dim b As Double
        ' Initialize the joint loading array    ... FR[NN * 3]
        ReDim FR(3 * NN)
        '
        For t = 1 To 3 * NN
            FR(t) = 0.0#
        Next t

        ' Assign support releases
        For ts = 1 To NR
            ' get the restrained directions, one digit each
            mt = Rs(ts, 2)
            Do
                ' Each decimal digit of Rs(ts, 2) restrains one direction of node Rs(ts, 1): 1 =
                ' X, 2 = Y, 3 = rotation. For example, node 4 with code 12 marks FR(11) and
                ' FR(10).
                y = ((3 * Rs(ts, 1)) - 3 + (mt Mod 10))
                FR(y) = 1
                mt = mt \ 10  ' Divide the base and clear the remainder
            Loop Until mt <= 0 ' No more entries
        Next ts
        ' Free dofs will be allocated and numbered from 1...
        '
        Dim FreeDof As Short
        '
        FreeDof = 0
        ' Restrained entries hold the marker 1 and are reset to 0; free ones are numbered 1, 2,
        ' 3... in node order. Each FR(mt) is read before it is overwritten, so the marker never
        ' clashes with free number 1. For example, two nodes with node 1 coded 12 give FR = 0, 0,
        ' 1, 2, 3, 4.
        For mt = 1 To (3 * NN)
            If FR(mt) <> 1.0# Then
                FreeDof = FreeDof + 1
                FR(mt) = FreeDof
            Else
                FR(mt) = 0.0#
            End If
        Next mt

        ReDim DD(FreeDof, FreeDof)      ' DD[] is the reduced structural stiffness matrix
        ReDim BB(FreeDof)        ' BB[] Storage matrix for the resultant force matrix
        '
        ' Set up the stiffness matrix but store it in a temporary array DD[]
        For L = 1 To FreeDof
            For K = 1 To FreeDof
                DD(L, K) = 0.0
            Next K          'cycle through the K columns
            BB(L) = 0.0   'storage  for the resultant force matrix
        Next L
        '  Determine the values of the structure stiffness matrix
        '  Z = band width
        Z = 0
        For m = 1 To NM         ' Cycle through all the members
            '  MB[m,1] = Start node, MB[m,2] = End node,
            '  MB[m,3] = A, MB[m,4] = I, MB[m,5] = End release type,
            '  MB[m,6] = Length of member m,.
            '  MB[m,7] = Cosine of the angle.
            '  MB[m,8] = Sine of the angle.
            '
            Na = MB(m, 1)     ' Start node
            Nb = MB(m, 2)     ' End node

            ' Length and direction cosines are stored back into MB(m, 6..8) here. The member-load
            ' and force-recovery loops below read them, so this loop must run first. Two nodes at
            ' the same point give a zero length and non-finite cosines.
            MB(m, 6) = Math.Sqrt((ND(Nb, 1) - ND(Na, 1)) ^ 2 + (ND(Nb, 2) - ND(Na, 2)) ^ 2)
            MB(m, 7) = (ND(Nb, 1) - ND(Na, 1)) / MB(m, 6)
            MB(m, 8) = (ND(Nb, 2) - ND(Na, 2)) / MB(m, 6)

            Fa = MB(m, 3)     'MBm3' Area of cross section
            Fb = MB(m, 4)     'MBm4' Moment of inertia
            Fk = MB(m, 6)     'MBm6' Length of member    
            Fl = MB(m, 7)     'MBm7 ' cos Theda
            Ld = MB(m, 8)     'MBm8' sin Theda
            MMK1 = MB(m, 5)

            '------------------------------------------------------------------------------
            '
            MemRelease(MMK1, K1, K2, K3, K4, K5, K6, K7, K8)
            '
            EST(1, 1) = (mE_Young * Fa * Fl ^ 2 / Fk) + (K1 * mE_Young * Fb * Ld ^ 2 / (Fk ^ 3))
            EST(1, 2) = (mE_Young * Fa * Ld * Fl / Fk) - (K1 * mE_Young * Fb * Ld * Fl / (Fk ^ 3))
            EST(1, 3) = (-K2) * mE_Young * Fb * Ld / (Fk ^ 2)
            EST(1, 4) = -EST(1, 1)
            EST(1, 5) = -EST(1, 2)
            EST(1, 6) = (-K3) * mE_Young * Fb * Ld / (Fk ^ 2)
            EST(2, 2) = (mE_Young * Fa * Ld ^ 2 / Fk) + (K1 * mE_Young * Fb * Fl ^ 2 / Fk ^ 3)
            EST(2, 3) = K2 * mE_Young * Fb * Fl / (Fk ^ 2)
            EST(2, 4) = -EST(1, 2)
            EST(2, 5) = -EST(2, 2)
            EST(2, 6) = K3 * mE_Young * Fb * Fl / (Fk ^ 2)
            EST(3, 3) = K4 * mE_Young * Fb / Fk
            EST(3, 4) = -K5 * mE_Young * Fb * Ld / (Fk ^ 2)
            EST(3, 5) = K5 * mE_Young * Fb * Fl / (Fk ^ 2)
            EST(3, 6) = K6 * mE_Young * Fb / Fk
            EST(4, 4) = EST(1, 1)
            EST(4, 5) = EST(1, 2)
            EST(4, 6) = -K7 * mE_Young * Fb * Ld / (Fk ^ 2)
            EST(5, 5) = EST(2, 2)
            EST(5, 6) = K7 * mE_Young * Fb * Fl / (Fk ^ 2)
            EST(6, 6) = K8 * mE_Young * Fb / Fk

            '------------------------------------------------------------------------------
            EFR(1) = FR((3 * Na) - 2)
            EFR(2) = FR((3 * Na) - 1)
            EFR(3) = FR(3 * Na)
            EFR(4) = FR((3 * Nb) - 2)
            EFR(5) = FR((3 * Nb) - 1)
            EFR(6) = FR(3 * Nb)
            '
            ' Accumulate sets of local stiffness array for all elements.
            For t = 1 To 6
                If (EFR(t) <> 0.0#) Then
                    For y = t To 6
                        If (EFR(y) <> 0.0#) Then
                            Fk = EFR(t)
                            ' The column is 1 or more only while the end node's free DOFs are
                            ' numbered after the start node's, so members are expected with the
                            ' lower-numbered node first. Z ends as the widest band; for example, a
                            ' member from node 1 to node 2 with all six DOFs free gives columns up
                            ' to 6.
                            mNRs = ((EFR(y) - Fk) + 1.0#)
                            If (mNRs > Z) Then
                                Z = mNRs
                            End If
                            ' Storage is banded and upper triangular: the row is the lower DOF
                            ' number and the column is EFR(y) - EFR(t) + 1, so column 1 is the
                            ' diagonal. Only EST entries with y >= t are filled or read. Fk is
                            ' reused here as the row index; the member length stays in MB(m, 6).
                            DD(Fk, mNRs) = (DD(Fk, mNRs) + EST(t, y))
                        End If
                    Next y
                End If
            Next t
        Next m


        '------------------------------------------------------------------------------
        ' Supports
        '------------------------------------------------------------------------------


        If (Ns <> 0) Then
            '  SUPPORT SPRING LOOP

            For t = 1 To Ns     ' Cycle through all spring - support
                y = (3 * SP(t, 1)) - 3 + SP(t, 2)
                mt = FR(y)
                ' A spring adds its stiffness on the diagonal (band column 1). SP(t, 2) picks X, Y
                ' or rotation as in the restraint code. On a restrained direction FR gives 0, so
                ' the stiffness lands in row 0, which the solver never reads.
                DD(mt, 1) = (DD(mt, 1) + SP(t, 3))
                ' This code adds the value of the support spring table into the reduced structure stiffness matrix of the structure
            Next t

        End If

        For t = 1 To nl
            ' Evaluate the joint loading vector
            y = ((3 * NLD(t, 1)) - 3 + NLD(t, 2))
            y = FR(y)
            ' Added, not assigned: loads on the same node and direction sum. The member loads
            ' below also add into BB. A load on a
            ' restrained direction goes to BB(0) and shows up only when it is subtracted in the
            ' support reactions below.
            BB(y) = BB(y) + NLD(t, 3)       ' Add the nodal loading into the loading matrix
        Next t

        For t = 1 To ML
            Na = MLD(t, 1)
            Nb = MLD(t, 2)

            ' Cycle throuh the members to find member key
            For m = 1 To NM

                If (MB(m, 1) = Na) Then
                    If (MB(m, 2) = Nb) Then
                        y = m
                    End If
                End If
            Next m
            '
            ' Trapezoidal load: Fa at the start of the load, rising by b over the loaded length c
            Fa = MLD(t, 4)
            b = (MLD(t, 5) - Fa)
            a1 = MLD(t, 6)
            c = MLD(t, 7)

            Fk = MB(y, 6)
            Fl = MB(y, 7)
            Ld = MB(y, 8)

            ' Distances from the load to the member ends
            Fc = Fk - a1 - c
            Fd = a1 + c
            Fe = c + Fc

            ' MLD(t, 3) = 1 selects a load distributed from a1 to a1 + c; any other value treats
            ' Fa as a concentrated load at a1. Results go to MLD(t, 8..13): shear and moment at
            ' the start, shear and moment at the end, then axial at the start and the end.
            LoadType = MLD(t, 3)

            If (LoadType = 1) Then
                ' Perpedicular to the axis
                'Compute fixed-end reactions due to perpendicular loads.


                ' Conditionally set sign constants
                LoadDir = MLD(t, 14)

                If (LoadDir = 1) Then
                    If (Ld > 0.0) Then
                        sg1 = Ld ^ 2
                        sg2 = -sg1
                        sgAx = (-Ld) * Fl
                    Else
                        sg1 = -Ld ^ 2
                        sg2 = -(sg1)
                        sgAx = Ld * Fl
                    End If
                    ' For a horizontal member Ld is 0, so the product is zero and this override
                    ' sends the whole load along the axis. For example, Fl = 1 gives sg1 = 0 and
                    ' sgAx = -1.
                    If (Fl = 1.0#) Then
                        sgAx = -1.0#
                    ElseIf (Fl = -1.0#) Then
                        sgAx = 1.0#
                    End If
                ElseIf (LoadDir = 2) Then
                    If (Fl > 0.0) Then
                        sg1 = (-Fl ^ 2)
                        sg2 = (-sg1)
                        sgAx = (-Ld) * Fl
                    Else
                        sg1 = (Fl ^ 2)
                        sg2 = (-sg1)
                        sgAx = (Ld * Fl)
                    End If
                    If (Ld = 1.0#) Then
                        sgAx = -1.0
                    ElseIf (Ld = -1.0#) Then
                        sgAx = 1.0#
                    End If
                ElseIf (LoadDir = 3) Then
                    sg1 = 0.0#
                    sg2 = 0.0#
                    sgAx = -1.0#
                Else
                    sg1 = -1.0#
                    sg2 = 1.0#
                    sgAx = 0.0#
                End If
                '
                ' Reaction A and its moment Ma
                MLD(t, 9) = Fa / 12.0# / Fk ^ 2.0# * (Fe ^ 3.0# * (4.0# * Fk - 3.0# * Fe) - Fc ^ 3.0# * (4.0# * Fk - 3.0# * Fc)) + b / 60.0# / c / Fk ^ 2.0# * (Fc ^ 3.0# * (15.0# * Fc * Fk - 20.0# * Fe * Fk - 12.0# * Fc ^ 2.0# + 15.0# * Fc * Fe) + Fe ^ 4.0# * (5.0# * Fk - 3.0# * Fe))
                MLD(t, 9) = sg1 * (MLD(t, 9))

                ' Reaction C and its moment Mc
                MLD(t, 11) = Fa / 12.0# / Fk ^ 2.0# * (Fd ^ 3.0# * (4.0# * Fk - 3.0# * Fd) - a1 ^ 3.0# * (4.0# * Fk - 3.0# * a1)) + b / 60.0# / c / Fk ^ 2.0# * (Fd ^ 3.0# * (15.0# * Fd * Fk - 20.0# * a1 * Fk - 12.0# * Fd ^ 2.0# + 15.0# * a1 * Fd) + a1 ^ 4.0# * (5.0# * Fk - 3.0# * a1))
                MLD(t, 11) = sg2 * (MLD(t, 11))

                ' Shear reactions at A and C
                MLD(t, 8) = (sg1 * (Fa * c * (c / 2.0 + Fc) + b / 2.0 * c * (c / 3.0# + Fc)) + MLD(t, 9) + MLD(t, 11)) / Fk
                ' The two end shears share the total load, which is the mean intensity times c.
                ' For example, 2 rising to 4 over c = 5 gives (2 + 1) x 5 = 15.
                MLD(t, 10) = sg1 * (Fa + b / 2.0) * c - MLD(t, 8)

                'Returning the centroid of area from the end of the member
                i = (Fa * c * (Fc + c / 2.0) + b * c / 2.0 * (Fc + c / 3.0)) / (Fa * c + b * c / 2.0)

                MLD(t, 12) = sgAx * (Fa * c + b * c / 2.0) * i / Fk
                ' The axial part is split by the lever rule: W·i/L at the start and W·(L - i)/L at
                ' the end. With W = 15, L = 10, i = 5.22 that gives 7.83 and 7.17 before the sgAx
                ' sign.
                MLD(t, 13) = MLD(t, 12) * (Fk - i) / i
                '

            Else
                'Compute fixed-end reactions due to axial loads.
                LoadType = MLD(t, 14)
                If (LoadType = 1) Then
                    sg1 = Ld
                    sg2 = -(sg1)
                    sgAx = (-Fl)
                    Mmax = 0.0#
                ElseIf (LoadType = 2) Then
                    sg1 = -(Fl)
                    sg2 = -(sg1)
                    sgAx = -(Ld)
                    Mmax = 0.0#
                ElseIf (LoadType = 3) Then
                    sg1 = 0.0#
                    sg2 = 0.0#
                    sgAx = -1.0#
                    Mmax = 0.0#
                ElseIf (LoadType = 4) Then
                    sg1 = -1.0#
                    sg2 = -(sg1)
                    sgAx = 0.0#
                    Mmax = 0.0#
                Else
                    sg1 = 0.0#
                    sg2 = 0.0#
                    sgAx = 0.0#
                    Mmax = 1.0#
                End If
                ' Fixed-end moments for a point load are Fa·a1·Fc²/L² and Fa·Fc·a1²/L²; for
                ' example, Fa = 10, L = 10, a1 = 4 give 14.4 and 9.6. Fc = L - a1 - c, so c must
                ' be zero for the point to sit at a1.
                MLD(t, 9) = sg1 * (Fa * a1 * (Fc / Fk) ^ 2) + Mmax * (Fa / Fk ^ 2 * (4 * a1 * Fk - Fk ^ 2 - 3 * a1 ^ 2))
                MLD(t, 11) = sg2 * Fa * Fc * (a1 / Fk) ^ 2 + Mmax * (Fa / Fk ^ 2 * (2 * a1 * Fk - 3 * a1 ^ 2))
                MLD(t, 8) = ((sg1 * (Fa * Fc)) + MLD(t, 9) + MLD(t, 11) + (Mmax * Fa)) / Fk
                MLD(t, 10) = ((sg1 * Fa) - MLD(t, 8))
                MLD(t, 12) = (sgAx * ((Fa * Fc) / Fk))
                MLD(t, 13) = (sgAx * ((Fa * a1) / Fk))
                '
            End If
            '
            ' Adjust the fixed-end reactions for the member end releases
            Select Case MB(y, 5)
                Case 1
                    ' both ends fixed
                Case 2
                    MLD(t, 8) = MLD(t, 8) - 1.5 * MLD(t, 11) / Fk
                    MLD(t, 10) = MLD(t, 10) + 1.5 * MLD(t, 11) / Fk
                    MLD(t, 9) = MLD(t, 9) - MLD(t, 11) / 2.0#
                    MLD(t, 11) = 0.0#
                Case Else
                    MLD(t, 8) = MLD(t, 8) - 1.5 * MLD(t, 9) / Fk
                    MLD(t, 10) = MLD(t, 10) + 1.5 * MLD(t, 9) / Fk
                    MLD(t, 11) = MLD(t, 11) - MLD(t, 9) / 2.0#
                    MLD(t, 9) = 0.0#
                    If (MB(y, 5) <> 3) Then
                        MLD(t, 8) = MLD(t, 8) - MLD(t, 11) / Fk
                        MLD(t, 10) = MLD(t, 10) + MLD(t, 11) / Fk
                        MLD(t, 11) = 0.0#
                    End If
            End Select
            '
            y = FR(((3 * Na) - 2))
            If (y <> 0) Then
                ' Equivalent joint loads are the fixed-end forces negated and turned to global
                ' axes: X = -(N·cos - V·sin) and Y = -(N·sin + V·cos), with the moment negated.
                ' Restrained DOFs (FR = 0) are skipped. The fixed-end forces are added back to the
                ' member forces later.
                BB(y) = BB(y) + (MLD(t, 8) * Ld) - (MLD(t, 12) * Fl)
            End If
            '
            y = FR(((3 * Na) - 1))
            If (y <> 0) Then
                BB(y) = BB(y) - (MLD(t, 8) * Fl) - (MLD(t, 12) * Ld)
            End If
            '
            y = FR((3 * Na))
            If (y <> 0) Then
                BB(y) = BB(y) - MLD(t, 9)
            End If
            '
            y = FR((3 * Nb) - 2)
            If (y <> 0) Then
                BB(y) = BB(y) + (MLD(t, 10) * Ld) - (MLD(t, 13) * Fl)
            End If
            '
            y = FR((3 * Nb) - 1)
            If (y <> 0) Then
                BB(y) = BB(y) - (MLD(t, 10) * Fl) - (MLD(t, 13) * Ld)
            End If
            '
            y = FR((3 * Nb))
            If (y <> 0) Then
                BB(y) = BB(y) - MLD(t, 11)
            End If
        Next t


        '------------------------------------------------------------------------------
        ' Solve by triangulariziing and find the displacements
        '------------------------------------------------------------------------------
        E1 = Z
        '  Triangularize the structure stiffness matrix

        For t = 1 To FreeDof
            ' Near the bottom the band is cut so elimination stays inside FreeDof rows. For
            ' example, FreeDof = 10 and Z = 4 give E1 = 3 at row 8, 2 at row 9 and 1 at row 10.
            If (t > FreeDof - Z + 1.0#) Then
                E1 = (FreeDof - t) + 1
            End If
            '------------------------------------------------------------------------------
            ' <Solve the equations>=
            a = DD(t, 1)
            If (a = 0.0#) Then GoTo Solve_Err
            On Error GoTo Solve_Err
            ' Normalize the equation by the diagonal coefficient
            For y = 1 To E1
                DD(t, y) = DD(t, y) / a
            Next
            On Error GoTo 0
            '------------------------------------------------------------------------------
            BB(t) = (BB(t) / a)

            If (E1 <> 1.0#) Then
                ' <Eliminate the unknowns>=
                '------------------------------------------------------------------------------
                For m = 2 To E1
                    Nj2 = (t + m) - 1
                    ' The row was divided by its pivot just above, so multiplying back by a
                    ' recovers the original coefficient. By symmetry this is also entry (Nj2, t)
                    ' of the lower triangle, which the band never stores.
                    Fn = (DD(t, m) * a)
                    '
                    For y = m To E1
                        mNRs = (y - m) + 1
                        DD(Nj2, mNRs) = (DD(Nj2, mNRs) - (Fn * DD(t, y)))
                    Next
                    ' Modify the joint loads
                    BB(Nj2) = (BB(Nj2) - (Fn * BB(t)))
                Next m
            End If
        Next t

        '------------------------------------------------------------------------------
        ' backward substistiture
        '------------------------------------------------------------------------------


        For t = 1 To (FreeDof - 1)
            m = t
            ' Row FreeDof - t depends on at most Z - 1 later unknowns; with Z = 4, row 5 of 10
            ' uses BB(6) to BB(8). Row FreeDof was already finished by the forward pass.
            If (t > (Z - 1.0#)) Then
                m = Z - 1.0#
            End If
            ' backsubstitute all previous values
            For y = 1 To m
                BB(FreeDof - t) = BB(FreeDof - t) - (DD(FreeDof - t, y + 1) * BB(((FreeDof - t) + y)))
            Next
        Next t
        '------------------------------------------------------------------------------
        ' Calculate Node deflections 
        '------------------------------------------------------------------------------

        For t = 1 To NN
            For y = 1 To 3
                a = FR((3 * t) + y - 3)
                If (a = 0) Then
                    If (y = 1) Then Delta_X(t) = 0.0
                    If (y = 2) Then Delta_Y(t) = 0.0
                    If (y = 3) Then Delta_RZ(t) = 0.0

                Else
                    ' Deflections are rounded to Single here. Member forces below read BB directly
                    ' and keep full Double precision, while spring reactions use these rounded
                    ' values.
                    If (y = 1) Then Delta_X(t) = CSng(BB(a))
                    If (y = 2) Then Delta_Y(t) = CSng(BB(a))
                    If (y = 3) Then Delta_RZ(t) = CSng(BB(a))

                End If
            Next
            Deflections(t, 1) = Delta_X(t)
            Deflections(t, 2) = Delta_Y(t)
            Deflections(t, 3) = Delta_RZ(t)

        Next t


        '------------------------------------------------------------------------------
        ' Un-released support reactions section
        '------------------------------------------------------------------------------

        For t = 1 To NR
            ' Columns 3 to 5 are accumulated below; clearing them lets Solve2D run again on the
            ' same input without adding to the old reactions.
            Rs(t, 3) = 0.0#
            Rs(t, 4) = 0.0#
            Rs(t, 5) = 0.0#
        Next t

        '
        For m = 1 To NM           ' CYCLE THROUGH EACH MEMBER
            ' MB[m,1] = Start node, MB[m,2] = End node,
            ' MB[m,3] = A, MB[m,4] = I,
            ' MB[m,6] = Length of member,
            ' MB[m,7] = Cosine of the angle.
            ' MB[m,8] = Sine of the angle.

            Fa = MB(m, 3)     'beam cross section area
            Fb = MB(m, 4)     'moment of inertia
            Fk = MB(m, 6)
            Fl = MB(m, 7)
            Ld = MB(m, 8)

            ' read the end displacements of the member
            t = ((3 * MB(m, 1)) - 3)
            For a = 1 To 6
                y = FR(t + a)
                If (y = 0) Then
                    Tp(a) = 0.0     ' Restrained direction
                Else
                    Tp(a) = BB(y)
                End If
                If (a = 3) Then
                    ' After the start node's three DOFs the offset jumps, so t + a gives 3 x end -
                    ' 2 to 3 x end for a = 4..6. For example, end node 5 gives 13, 14 and 15.
                    t = ((3 * MB(m, 2)) - 6)
                End If
            Next a
            '
            MMK1 = MB(m, 5)
            MemRelease(MMK1, K1, K2, K3, K4, K5, K6, K7, K8)

            ' Find element forces from the end displacements
            ' Relationship between axial stiffness and element forces
            ' F = AE/l|Delta ... from it relative stiffness is derived.
            Tp(7) = Fa * mE_Young * (((Tp(1) - Tp(4)) * Fl) + ((Tp(2) - Tp(5)) * Ld)) / Fk

            ' Relationship between flexural stiffness and element forces


            Tp(8) = (K1 * mE_Young * Fb * (((Tp(4) - Tp(1)) * Ld) + ((Tp(2) - Tp(5)) * Fl))) / (Fk ^ 3)
            Tp(8) = Tp(8) + (mE_Young * Fb * ((K2 * Tp(3)) + (K3 * Tp(6))) / (Fk ^ 2))
            Tp(9) = (((((-K2) * Tp(1)) - (K5 * Tp(4))) * Ld) + (((K2 * Tp(2)) + (K5 * Tp(5))) * Fl))
            Tp(9) = (mE_Young * Fb * ((Tp(9) / (Fk ^ 2)) + (((K4 * Tp(3)) + (K6 * Tp(6))) / Fk)))

            Tp(10) = -Tp(7)
            Tp(11) = -Tp(8)
            ' End forces follow from equilibrium of the unloaded member. Member loads are
            ' superposed after this, since their fixed-end values already balance the load.
            Tp(12) = -Tp(9) + (Fk * Tp(8))

            ' Add distributed load effects
            If (ML <> 0) Then
                For t = 1 To ML
                    If (MB(m, 1) = MLD(t, 1)) Then
                        If (MB(m, 2) = MLD(t, 2)) Then

                            ' Every member load with the same start and end node is added, so
                            ' several loads on one member sum.
                            Tp(7) = (Tp(7) + MLD(t, 12))
                            Tp(8) = (Tp(8) + MLD(t, 8))
                            Tp(9) = (Tp(9) + MLD(t, 9))

                            Tp(10) = (Tp(10) + MLD(t, 13))
                            Tp(11) = (Tp(11) + MLD(t, 10))
                            Tp(12) = (Tp(12) + MLD(t, 11))

                        End If

                    End If
                Next t

            End If
            '
            If (Math.Abs(Tp(9)) < (10 ^ -10)) Then Tp(9) = 0.0#
            If (Math.Abs(Tp(12)) < (10 ^ -10)) Then Tp(12) = 0.0#

            '
            ' Assign values for Axial and ElemForces array
            Axial(m, 0) = m
            ShearF(m, 0) = m
            BendM(m, 0) = m

            Axial(m, 1) = Tp(7)
            ShearF(m, 1) = Tp(8)
            BendM(m, 1) = Tp(9)

            Axial(m, 2) = Tp(10)
            ShearF(m, 2) = Tp(11)
            BendM(m, 2) = Tp(12)

            ElemForces(m, 1) = Tp(7)
            ElemForces(m, 2) = Tp(8)
            ElemForces(m, 3) = Tp(9)

            ElemForces(m, 4) = Tp(10)
            ElemForces(m, 5) = Tp(11)
            ElemForces(m, 6) = Tp(12)

            ' Resolve the element end forces into the global coordinate system
            For t = 1 To NR
                y = 7
                If (MB(m, 1) <> Rs(t, 1)) Then
                    y = 10

                    If (MB(m, 2) <> Rs(t, 1)) Then

                        GoTo Nt

                    End If
                End If


                ' Local axial N and shear V become global X = N·cos - V·sin and Y = N·sin + V·cos.
                ' The start set (Tp 7..9) is used when the support is the start node, otherwise
                ' the end set (Tp 10..12). Members that do not touch the support skip to Nt.
                Rs(t, 3) = (Rs(t, 3) + (Fl * Tp(y)) - (Ld * Tp(y + 1)))
                Rs(t, 4) = (Rs(t, 4) + (Ld * Tp(y)) + (Fl * Tp(y + 1)))
                Rs(t, 5) = (Rs(t, 5) + Tp(y + 2))

Nt:
            Next t

        Next m  ' End of element members reaction coputation

        For t = 1 To NR
            For y = 1 To nl
                If (Rs(t, 1) = NLD(y, 1)) Then
                    mNRs = NLD(y, 2)   ' Recall from the breif definition, it was 1,2 or 3 meaning Fx,Fy or Mz
                    ' A load applied straight to a support node is taken off the summed member
                    ' forces. NLD(y, 2) = 1, 2 or 3 picks column 3, 4 or 5.
                    Rs(t, (2 + mNRs)) = Rs(t, (2 + mNRs)) - NLD(y, 3)    ' Subtract the nodal loading
                End If
            Next y
        Next t
        '
        For t = 1 To NR
            If (Math.Abs(Rs(t, 3)) < (10 ^ -10)) Then Rs(t, 3) = 0.0#
            If (Math.Abs(Rs(t, 4)) < (10 ^ -10)) Then Rs(t, 4) = 0.0#
            If (Math.Abs(Rs(t, 5)) < (10 ^ -10)) Then Rs(t, 5) = 0.0#

            ' save the node id
            React_2D(t, 0) = Rs(t, 1)
            ' & The support reaction
            React_2D(t, 1) = CSng(Rs(t, 3))
            React_2D(t, 2) = CSng(Rs(t, 4))
            React_2D(t, 3) = CSng(Rs(t, 5))
        Next t


        '--------------------------------------------------------------------------------
        'Calculate springs reactions
        'REACTION ACTIONS AT THE SPG SUPPORT
        '------------------------------------------------------------------------------
        If Ns = 0 Then
            ' With no springs, React_spr keeps only the zero row 0 from the ReDim above.
            Exit Sub
        Else
            ReDim SR(Ns, 4)
            '------------------------------------------------------------------------------

        End If

        ' Mmax now counts rows and Z holds the spring direction, since the band width is no longer
        ' needed. There is one row per spring, in node order rather than SP order, each holding
        ' stiffness times the rounded deflection.
        Mmax = 0.0#
        For t = 1 To NN
            For y = 1 To Ns
                If (SP(y, 1) = t) Then
                    Mmax = Mmax + 1
                    Z = SP(y, 2)
                    Select Case Z
                        Case 1    ' X direction
                            React_spr(Mmax, 0) = t
                            React_spr(Mmax, 1) = (SP(y, 3) * Delta_X(t))
                            React_spr(Mmax, 2) = 0.0#
                            React_spr(Mmax, 3) = 0.0#
                        Case 2    ' Y direction
                            React_spr(Mmax, 0) = t
                            React_spr(Mmax, 1) = 0.0#
                            React_spr(Mmax, 2) = (SP(y, 3) * Delta_Y(t))
                            React_spr(Mmax, 3) = 0.0#
                        Case 3    ' Z direction
                            React_spr(Mmax, 0) = t
                            React_spr(Mmax, 1) = 0.0#
                            React_spr(Mmax, 2) = 0.0#
                            React_spr(Mmax, 3) = (SP(y, 3) * Delta_RZ(t))
                    End Select

                End If
            Next y
        Next t

        ' Keeps normal completion out of the error handler below.
        Exit Sub

' This is reached only from the pivot normalization. The message is shown and Solve2D returns with
' the result arrays still holding the zeros from the ReDim at the start; no exception reaches the
' caller.
Solve_Err:
        Dim MsgText As String = "An error has occurred." & vbLf
        MsgText = MsgText & "Have you over released a node ?" & vbLf
        MsgText = MsgText & "eg. if you pin ALL the incoming member ends" & vbLf
        MsgText = MsgText & "on a node or a pinned support"
        MsgBox(MsgText, MsgBoxStyle.Exclamation, "Error")
        Exit Sub

    End Sub


    '------------------------------------------------------------------------------
    ' needed get methods
    '------------------------------------------------------------------------------
#Region "Values"
    Public Sub PassNodeArray(ByRef PassingArray(,) As Double)
        Dim t As Short
        ' Rows are copied from 1, so row 0 of the input is ignored; only X (column 1) and Y
        ' (column 2) are kept.
        ReDim ND(UBound(PassingArray, 1), 2)
        For t = 1 To UBound(PassingArray)
            ND(t, 1) = (PassingArray(t, 1))
            ND(t, 2) = (PassingArray(t, 2))
        Next t

    End Sub

    Public Sub PassMemberArray(ByRef PassingArray(,) As Double)
        Dim t As Short
        ReDim MB(UBound(PassingArray, 1), 8)
        For t = 1 To UBound(PassingArray)
            MB(t, 1) = (PassingArray(t, 1))
            MB(t, 2) = (PassingArray(t, 2))
            MB(t, 3) = (PassingArray(t, 3))
            MB(t, 4) = (PassingArray(t, 4))
            MB(t, 5) = (PassingArray(t, 5))
        Next t

    End Sub

    Public Sub PassSupportReleaseArray(ByRef PassingArray(,) As Double)
        ' Just in case in a 2D problem a similar dimension to the reaction is needed.
        Dim t As Short
        ' Column 1 is the node and column 2 the restraint digits; Solve2D writes the reactions
        ' into columns 3 to 5.
        ReDim Rs(UBound(PassingArray, 1), 8)
        For t = 1 To UBound(PassingArray)
            Rs(t, 1) = (PassingArray(t, 1))
            Rs(t, 2) = (PassingArray(t, 2))
        Next t

    End Sub

    Public Sub PassSupportSpringArray(ByRef PassingArray() As Double)


    End Sub

    Public Sub PassNodeLoadArray(ByRef PassingArray(,) As Double)
        Dim t As Short
        ReDim NLD(UBound(PassingArray, 1), 3)
        For t = 1 To UBound(PassingArray)
            NLD(t, 1) = (PassingArray(t, 1))
            NLD(t, 2) = (PassingArray(t, 2))
            NLD(t, 3) = (PassingArray(t, 3))
        Next t

    End Sub

    Public Sub PassMemberLoadArray(ByRef PassingArray(,) As Double)
        Dim t As Short
        ' Only columns 1 to 7 and 14 are input; Solve2D writes the fixed-end forces into columns 8
        ' to 13.
        ReDim MLD(UBound(PassingArray, 1), 14)
        For t = 1 To UBound(PassingArray)
            MLD(t, 1) = (PassingArray(t, 1))
            MLD(t, 2) = (PassingArray(t, 2))
            MLD(t, 3) = (PassingArray(t, 3))
            MLD(t, 4) = (PassingArray(t, 4))
            MLD(t, 5) = (PassingArray(t, 5))
            MLD(t, 6) = (PassingArray(t, 6))
            MLD(t, 7) = (PassingArray(t, 7))
            MLD(t, 14) = (PassingArray(t, 14))
        Next t


    End Sub

    Public Sub PassElementForces(ByRef OutArray(,) As Double)
        Dim t As Short
        ' Call only after Solve2D, which sizes ElemForces; rows follow member order.
        ReDim OutArray(UBound(ElemForces, 1), 6)
        For t = 1 To UBound(ElemForces, 1)
            OutArray(t, 1) = ElemForces(t, 1)
            OutArray(t, 2) = ElemForces(t, 2)
            OutArray(t, 3) = ElemForces(t, 3)
            OutArray(t, 4) = ElemForces(t, 4)
            OutArray(t, 5) = ElemForces(t, 5)
            OutArray(t, 6) = ElemForces(t, 6)

        Next t


    End Sub

    Public Sub PassDeflections(ByRef OutArray(,) As Double)
        Dim t As Short
        ReDim OutArray(UBound(Deflections, 1), 3)
        For t = 1 To UBound(Deflections, 1)
            OutArray(t, 1) = Deflections(t, 1)
            OutArray(t, 2) = Deflections(t, 2)
            OutArray(t, 3) = Deflections(t, 3)

        Next t


    End Sub

    Public Sub PassReactions(ByRef OutArray(,) As Double)
        Dim t As Short
        ' Column 0, the node number, is not passed, so rows match the order of the supports in the
        ' input.
        ReDim OutArray(UBound(React_2D, 1), 3)
        For t = 1 To UBound(React_2D, 1)
            OutArray(t, 1) = React_2D(t, 1)
            OutArray(t, 2) = React_2D(t, 2)
            OutArray(t, 3) = React_2D(t, 3)
        Next t


    End Sub

    Public Sub PassSpringReactions(ByRef OutArray(,) As Double)
        Dim t As Short
        ' Node numbers are not passed, and rows follow node order, which can differ from the order
        ' of the springs in SP.
        ReDim OutArray(UBound(React_spr, 1), 3)
        For t = 1 To UBound(React_spr, 1)
            OutArray(t, 1) = React_spr(t, 1)
            OutArray(t, 2) = React_spr(t, 2)
            OutArray(t, 3) = React_spr(t, 3)
        Next t

    End Sub

    '#############################################################################

#End Region

#Region "Properties"
    '------------------------------------------------------------------------------
    ' Solution control methods
    '------------------------------------------------------------------------------

    Public WriteOnly Property EYoung() As Double
        Set(ByVal value As Double)
            ' One modulus serves all members; set it before Solve2D.
            mE_Young = value
        End Set
    End Property

    Public Property NumberofNodes() As Short
        Get
            Return NN
        End Get
        Set(ByVal value As Short)
            NN = value

        End Set
    End Property

    Public Property NumberofMembers() As Short
        Get
            Return NM
        End Get
        Set(ByVal value As Short)
            NM = value
        End Set
    End Property

    Public Property NumberofSupportReleases() As Short
        Get
            Return NR
        End Get
        Set(ByVal value As Short)
            NR = value
        End Set
    End Property
    Public Property NumberofSupportSprings() As Short
        Get
            Return Ns
        End Get
        Set(ByVal value As Short)
            Ns = value
        End Set
    End Property

    Public Property NumberofNodeLoads() As Short
        Get
            Return nl
        End Get
        Set(ByVal value As Short)
            nl = value
        End Set
    End Property

    Public Property NumberofMemberLoads() As Short
        Get
            Return ML
        End Get
        Set(ByVal value As Short)
            ML = value
        End Set
    End Property

#End Region
End Class
