' Holds fixed multiplication factors for converting engineering quantities (length, area, force,
' stress, bending moment) between US customary and metric units, and returns each factor through a
' read-only property. Multiply a value in the first unit of a property's name to get the second.
' Nothing is computed at run time and no state changes, so calls can happen in any order.
Option Explicit On
Option Strict On

Friend Class cCodeUnitConvert

  Private mUnits As String

  Private Const inchTOmm As Single = 25.4
  ''' <summary>
  ''' Rounded reciprocal of 25.4. For example, 100 mm × 0.03937008 ≈ 3.937 in. Most pairs are typed
  ''' separately, so a round trip can drift in the last Single digits.
  ''' </summary>
  Private Const mmTOinch As Single = 0.03937008

  Private Const inchTOmetre As Single = 0.0254
  Private Const metreTOinch As Single = 39.37008

  Private Const footTOmetre As Single = 0.3048
  Private Const metreTOfoot As Single = 3.28084

  Private Const footTOinch As Single = 12
  ''' <summary>
  ''' Evaluated as a constant expression, so it is stored as roughly 0.083333 in Single precision.
  ''' </summary>
  Private Const inchTOfoot As Single = 1 / 12

  ''' <summary>
  ''' This is 25.4 squared, because area scales with the square of length.
  ''' </summary>
  Private Const inch2TOmm2 As Single = 645.16
  Private Const mm2TOinch2 As Single = 0.0015500031

  Private Const kipTOkn As Single = 4.448
  ''' <summary>
  ''' Derived from kipTOkn, so kip_kN × kN_kip is 1 up to Single rounding.
  ''' </summary>
  Private Const knTOkip As Single = 1.0 / 4.448  '=0.22482014 *1000 lbs = 1 kN

  Private Const ksiTOmpa As Single = 6.8948  'UNIT_STRESS
  Private Const mpaTOksi As Single = 0.14503685

  ''' <summary>
  ''' 4.448 kN × 0.0254 m ≈ 0.11298 kN·m per kip-in.
  ''' </summary>
  Private Const kipinTOknm As Single = 0.11298483   ' bending moment
  Private Const knmTOkipin As Single = 8.850746

  ''' <summary>
  ''' The kip-in factor × 12: 0.11298483 × 12 ≈ 1.35582.
  ''' </summary>
  Private Const kipftTOknm As Single = 1.3558179   ' bending moment
  Private Const knmTOkipft As Single = 0.7375621

  Private Const kipftTOkipin As Single = 12        ' bending moment
  Private Const kipinTOkipft As Single = 1.0 / 12

  Private Const lbTOkg As Single = 0.454   ' weight
  Private Const kgTOlb As Single = 2.2026432

  ''' <summary>
  ''' Each getter returns its constant by assigning to the property name. For example, 2 in × 25.4 =
  ''' 50.8 mm.
  ''' </summary>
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

  ''' <summary>
  ''' For example, 50 ksi × 6.8948 = 344.74 MPa.
  ''' </summary>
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

End Class
