' Holds fixed conversion factors between imperial and metric units for length, area, force, stress
' and moment, and exposes each through a read-only property. Each property name reads
' source_target, so a value in the first unit times the factor gives the second unit, e.g. 2 kip ×
' kip_kN = 8.896 kN. Reverse factors are reciprocals of the forward constants. The length, area
' and foot factors are chained from inchTOmm, so editing that one constant changes all of them.
' The properties read only constants, so every instance returns the same values.
Option Strict Off
Option Explicit On

Friend Class cCodeUnitConvert
    Private mUnits As String
	
	'----------------
	'Units Conversion
	'----------------
    Private Const inchTOmm As Single = 25.4
    ''' <summary>
    ''' Reciprocal of 25.4, about 0.03937; as a Single it keeps roughly seven significant digits.
    ''' </summary>
    Private Const mmTOinch As Single = 1 / inchTOmm
    ''' <summary>
    ''' Gives 25.4 / 1000 = 0.0254 metres per inch.
    ''' </summary>
    Private Const inchTOmetre As Single = inchTOmm / 1000
    Private Const metreTOinch As Single = 1 / inchTOmetre
    ''' <summary>
    ''' Chains through inchTOmetre: 12 × 0.0254 = 0.3048 m per foot; metreTOfoot below is its
    ''' reciprocal, about 3.2808.
    ''' </summary>
    Private Const footTOmetre As Single = 12 * inchTOmetre
    Private Const metreTOfoot As Single = 1 / footTOmetre
    Private Const footTOinch As Single = 12
    Private Const inchTOfoot As Single = 1 / footTOinch
	
	
    ''' <summary>
    ''' An area factor is the square of the length factor: 25.4² = 645.16 mm² per in².
    ''' </summary>
    Private Const inch2TOmm2 As Single = inchTOmm ^ 2
    Private Const mm2TOinch2 As Single = 1 / inch2TOmm2
	
    Private Const kipTOkn As Single = 4.448
    Private Const knTOkip As Single = 1 / kipTOkn
	
    Private Const ksiTOmpa As Single = 6.8948 '1 ksi= 6.89475728 Mpa
    Private Const mpaTOksi As Single = 1 / ksiTOmpa
	
    Private Const kipinTOknm As Single = 0.11298483
    Private Const knmTOkipin As Single = 1 / kipinTOknm
	
    ''' <summary>
    ''' Agrees with the kip-inch factor scaled by kipftTOkipin: 12 × 0.11298483 ≈ 1.3558.
    ''' </summary>
    Private Const kipftTOknm As Single = 1.3558179
    Private Const knmTOkipft As Single = 1 / kipftTOknm
	
	
    Private Const kipftTOkipin As Single = 12
    Private Const kipinTOkipft As Single = 1 / kipftTOkipin
	
	
    Private Const lbTOkg As Single = 0.4540000000002942 '1 lb = 0.454 kg
    Private Const kgTOlb As Single = 1 / lbTOkg
	
    Public ReadOnly Property inch_mm() As Single
        Get
            inch_mm = inchTOmm
        End Get
    End Property
    Public ReadOnly Property mm_inch() As Single
        Get
            mm_inch = mmTOinch
        End Get
    End Property
    Public ReadOnly Property inch_metre() As Single
        Get
            inch_metre = inchTOmetre
        End Get
    End Property
    Public ReadOnly Property metre_inch() As Single
        Get
            metre_inch = metreTOinch
        End Get
    End Property
    Public ReadOnly Property foot_metre() As Single
        Get
            foot_metre = footTOmetre
        End Get
    End Property
    Public ReadOnly Property metre_foot() As Single
        Get
            metre_foot = metreTOfoot
        End Get
    End Property
    Public ReadOnly Property foot_inch() As Single
        Get
            foot_inch = footTOinch
        End Get
    End Property
    Public ReadOnly Property inch_foot() As Single
        Get
            inch_foot = inchTOfoot
        End Get
    End Property
	
    Public ReadOnly Property inch2_mm2() As Single
        Get
            inch2_mm2 = inch2TOmm2
        End Get
    End Property
    Public ReadOnly Property mm2_inch2() As Single
        Get
            mm2_inch2 = mm2TOinch2
        End Get
    End Property
	
    Public ReadOnly Property kip_kN() As Single
        Get
            kip_kN = kipTOkn
        End Get
    End Property
    Public ReadOnly Property kN_kip() As Single
        Get
            kN_kip = knTOkip
        End Get
    End Property
	
    Public ReadOnly Property ksi_MPa() As Single
        Get
            ksi_MPa = ksiTOmpa
        End Get
    End Property
    Public ReadOnly Property MPa_ksi() As Single
        Get
            MPa_ksi = mpaTOksi
        End Get
    End Property
	
    Public ReadOnly Property kipin_kNm() As Single
        Get
            kipin_kNm = kipinTOknm
        End Get
    End Property
    Public ReadOnly Property kNm_kipin() As Single
        Get
            kNm_kipin = knmTOkipin
        End Get
    End Property
	
    Public ReadOnly Property kipft_kNm() As Single
        Get
            kipft_kNm = kipftTOknm
        End Get
    End Property
    Public ReadOnly Property kNm_kipft() As Single
        Get
            kNm_kipft = knmTOkipft
        End Get
    End Property
	
	
    Private Sub Class_Initialize_Renamed()
		
		
    End Sub
    ''' <summary>
    ''' Runs the base constructor first, then the initialize hook; that hook has no statements, so
    ''' construction sets no state.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        Class_Initialize_Renamed()
    End Sub
    Private Sub Class_Terminate_Renamed()
		
    End Sub
    ''' <summary>
    ''' Runs the terminate hook before the base finalizer; this happens only when the garbage
    ''' collector finalizes the object, not at a predictable time.
    ''' </summary>
    Protected Overrides Sub Finalize()
        Class_Terminate_Renamed()
        MyBase.Finalize()
    End Sub
	
End Class
