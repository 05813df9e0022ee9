Partial Class frmMain
    Inherits System.Windows.Forms.Form

    Public WithEvents lblResults10 As Label
    Public WithEvents lblResults7 As Label
    Public WithEvents lblResults8 As Label
    Public WithEvents lblResults6 As Label
    Public WithEvents lblResults5 As Label
    Public WithEvents lblResults4 As Label
    Public WithEvents lblResults3 As Label
    Public WithEvents lblResults2 As Label
    Public WithEvents lblResults1 As Label
    Public WithEvents Label18 As Label
    Public WithEvents Label17 As Label
    Public WithEvents lblLine1 As Label
    Public WithEvents Label16 As Label
    Public WithEvents lblspan2_K_LTB As Label
    Public WithEvents lblspan1_K_LTB As Label
    Public WithEvents Label12 As Label
    Public WithEvents Label10 As Label
    Public WithEvents label9 As Label
    Public WithEvents lblSpan1 As Label
    Public WithEvents lblSpan2 As Label
    Public WithEvents lblError As Label
    Public WithEvents label8 As Label
    Public WithEvents label7 As Label
    Public WithEvents Label6 As Label
    Public WithEvents Label5 As Label
    Public WithEvents Label4 As Label
    Public WithEvents label3 As Label
    Public WithEvents Label2 As Label
    Public WithEvents Label1 As Label

End Class
