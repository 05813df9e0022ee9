''' <summary>
''' Computes the section properties of a hollow circular tube from its outer diameter and wall
''' thickness, then the axial and bending stresses caused by an applied load and two moments. Inputs
''' are set through write-only properties, and GetStresses must be called after them: the read-only
''' results only return fields that it fills, and they stay zero until it runs. A zero diameter or
''' thickness gives a zero area and Wel, so the stresses become infinite or NaN.
''' </summary>
Friend Class cTubular
    Private Const mPi As Double = 3.14159265
    Private mDia, mtw, mArea, mIaxis, mWel, mWpl As Double
    Private mPax, mMip, mMop, mfax, mfip, mfop As Double

    Public WriteOnly Property Diameter() As Double
        Set(ByVal value As Double)
            mDia = value
        End Set
    End Property
    Public WriteOnly Property Twall() As Double
        Set(ByVal value As Double)
            mtw = value
        End Set
    End Property
    Public WriteOnly Property AxialLoad() As Double
        Set(ByVal value As Double)
            mPax = value
        End Set
    End Property
    Public WriteOnly Property MomentInPlane() As Double
        Set(ByVal value As Double)
            mMip = value
        End Set
    End Property
    Public WriteOnly Property MomentOutPlane() As Double
        Set(ByVal value As Double)
            mMop = value
        End Set
    End Property

    Public ReadOnly Property Area() As Double
        Get
            Return mArea
        End Get
    End Property
    Public ReadOnly Property Wel() As Double
        Get
            Return mWel
        End Get
    End Property
    Public ReadOnly Property Wpl() As Double
        Get
            Return mWpl
        End Get
    End Property
    Public ReadOnly Property Iaxis() As Double
        Get
            Return mIaxis
        End Get
    End Property
    Public ReadOnly Property fax() As Double
        Get
            Return mfax
        End Get
    End Property
    Public ReadOnly Property fip() As Double
        Get
            Return mfip
        End Get
    End Property
    Public ReadOnly Property fop() As Double
        Get
            Return mfop
        End Get
    End Property

    Public Sub GetStresses()
        Dim R2, Ro2 As Double

        '' Area
        R2 = Math.Pow(mDia, 2)
        ' The inner diameter is D - 2t. For example, D=100 and t=10 give 80, so the area is
        ' 0.25π(10000-6400) ≈ 2827.
        Ro2 = Math.Pow(mDia - 2 * mtw, 2)
        mArea = 0.25 * mPi * (R2 - Ro2)
        '' Moment of inertia
        R2 = Math.Pow(mDia, 4)
        Ro2 = Math.Pow(mDia - 2 * mtw, 4)
        mIaxis = mPi / 64 * (R2 - Ro2)
        '' Elastic section modulus
        mWel = mIaxis * 2 / mDia
        '' Plastic section modulus
        R2 = Math.Pow(mDia, 3)
        Ro2 = Math.Pow(mDia - 2 * mtw, 3)
        ' The plastic modulus of a hollow circle is (D³-Di³)/6, with no π factor.
        mWpl = (R2 - Ro2) / 6
        '' Stresses
        mfax = mPax * 1000 / mArea
        mfip = mMip * 1.0E+06 / mWel
        ' Both bending stresses divide by the same Wel because a circular section has the same
        ' modulus about every axis.
        mfop = mMop * 1.0E+06 / mWel
    End Sub

End Class
