Option Strict Off
Option Explicit On

''' <summary>
''' Post yield check of a steel beam under blast: the section is classified (flange outstand and
''' web in bending, limits 9/10/14 and 72/83/124 times epsilon = sqrt(235/Fy)) and the ductility
''' ratio and support rotation of the response are set against the response limits for its class:
''' class 1 (plastic) mu 6 and 2 deg, class 2 (compact) mu 3 and 1.2 deg, class 3 (semi-compact)
''' mu 1.5 and 0.6 deg, class 4 (slender) elastic only.
''' </summary>
Friend Class cDuctilityCheckFABIG
    Private ReadOnly mMuLimit() As Double = {0, 6, 3, 1.5, 1}
    Private ReadOnly mRotLimit() As Double = {0, 2, 1.2, 0.6, 0}

    Public Fy, D, B, tf, tw, r As Double
    Public IsChannel As Boolean          'a channel's flange outstand is B - tw - r
    Public Ductility As Double
    Public SupportRotation As Double     'degrees
    Public SectionClass As Integer
    Public MuLimit, RotationLimit As Double
    Public DuctilityOK, RotationOK As Boolean
    Public Capacity As New List(Of String)
    Public Details As String

    Public Sub Run()
        Dim eps As Double = Math.Sqrt(235 / Fy)
        Dim cf As Double = IIf(IsChannel, B - tw - r, (B - tw - 2 * r) / 2) / tf
        Dim cw As Double = (D - 2 * tf - 2 * r) / tw
        Dim classF As Integer = IIf(cf <= 9 * eps, 1, IIf(cf <= 10 * eps, 2, IIf(cf <= 14 * eps, 3, 4)))
        Dim classW As Integer = IIf(cw <= 72 * eps, 1, IIf(cw <= 83 * eps, 2, IIf(cw <= 124 * eps, 3, 4)))
        SectionClass = Math.Max(classF, classW)
        MuLimit = mMuLimit(SectionClass)
        RotationLimit = mRotLimit(SectionClass)
        DuctilityOK = Ductility <= MuLimit
        RotationOK = SectionClass < 4 And Math.Abs(SupportRotation) <= RotationLimit Or SectionClass = 4 And Ductility <= 1
        Capacity.Clear()
        Capacity.Add("Flange c/tf = " & Format(cf, "0.00") & " (" & Format(cf / eps, "0.0") & " eps): class " & classF)
        Capacity.Add("Web c/tw = " & Format(cw, "0.00") & " (" & Format(cw / eps, "0.0") & " eps): class " & classW)
        Capacity.Add("Section class " & SectionClass & ": mu <= " & MuLimit & ", rotation <= " & RotationLimit & " deg")
        Details = "Post yield design check" & vbCrLf & "Fy = " & Format(Fy, "0.0") & " N/mm2, eps = " & Format(eps, "0.000") & vbCrLf
        For Each l As String In Capacity
            Details = Details & l & vbCrLf
        Next
        Details = Details & "Ductility ratio mu = " & Format(Ductility, "0.000") & IIf(DuctilityOK, " <= ", " > ") & MuLimit & vbCrLf
        Details = Details & "Support rotation = " & Format(SupportRotation, "0.000") & " deg" & IIf(RotationOK, " within ", " beyond ") & "the limit " & RotationLimit & " deg" & vbCrLf
    End Sub
End Class
