' Computes section properties of a hollow circular tube from its outer diameter and wall
' thickness, then nominal axial and bending stresses from the applied loads. Callers set the
' write-only inputs, call GetStresses, then read the results; until GetStresses runs, the getters
' return zero or values from the previous call.
Imports System.Math

Friend Class cTubular

    Private mDia, mtw, mArea, mIaxis, mWel, mWpl, mPax, mMip, mMop As Double
    Private mfax, mfip, mfop As Double
    Private Const mPi As Double = 3.14159265

    Public WriteOnly Property Diameter As Double
        Set(value As Double)
            mDia = value
        End Set
    End Property
    Public WriteOnly Property Twall As Double
        Set(value As Double)
            mtw = value
        End Set
    End Property
    Public WriteOnly Property AxialLoad As Double
        Set(value As Double)
            mPax = value
        End Set
    End Property
    Public WriteOnly Property MomentInPlane As Double
        Set(value As Double)
            mMip = value
        End Set
    End Property
    Public WriteOnly Property MomentOutPlane As Double
        Set(value As Double)
            mMop = value
        End Set
    End Property
    Public ReadOnly Property Area As Double
        Get
            Area = mArea
        End Get
    End Property
    Public ReadOnly Property Wel As Double
        Get
            Wel = mWel
        End Get
    End Property
    Public ReadOnly Property Wpl As Double
        Get
            Wpl = mWpl
        End Get
    End Property
    Public ReadOnly Property Iaxis As Double
        Get
            Iaxis = mIaxis
        End Get
    End Property
    Public ReadOnly Property fax As Double
        Get
            fax = mfax
        End Get
    End Property
    Public ReadOnly Property fip As Double
        Get
            fip = mfip
        End Get
    End Property
    Public ReadOnly Property fop As Double
        Get
            fop = mfop
        End Get
    End Property
    Public Sub GetStresses()
        ' Ring area is the outer circle minus the inner one of diameter D − 2t; D=100, t=10 gives
        ' π/4·(10000−6400) ≈ 2827.4.
        mArea = mPi / 4 * (mDia ^ 2 - (mDia - 2 * mtw) ^ 2)
        mIaxis = mPi / 64 * (mDia ^ 4 - (mDia - 2 * mtw) ^ 4)
        mWel = mIaxis * 2 / mDia
        ' Plastic modulus of the ring is (D³ − d³)/6.
        mWpl = (mDia ^ 3 - (mDia - 2 * mtw) ^ 3) / 6
        ' The force is scaled by 1000 and the moments by 1000·1000; a zero area or modulus yields
        ' Infinity or NaN rather than an exception.
        mfax = mPax * 1000 / mArea
        mfip = mMip * 1000 * 1000 / mWel
        mfop = mMop * 1000 * 1000 / mWel
    End Sub
End Class
