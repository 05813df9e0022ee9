Partial Class frmPlotDLF
	''' <summary>
	''' The picDLF picture boxes are Nothing until InitializeComponent runs here.
	''' </summary>
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	''' <summary>
	''' Maximum elastic response / static response (DLF) of an undamped SDOF against td/T, for a
	''' rectangular pulse (picDLF1), a triangular pulse (picDLF2) and the shape of the load table
	''' lth, rows 1..n of t and F (picDLF3).
	''' </summary>
	Friend Sub PlotDLF(ByVal lth(,) As Double)
		Dim n As Integer = 60
		Dim x(n), y(n) As Double
		Dim pics() As PictureBox = {picDLF1, picDLF2, picDLF3}
		Dim titles() As String = {"Rectangular pulse", "Triangular pulse", "Load history shape"}
		For k As Integer = 0 To 2
			If k = 2 And lth Is Nothing Then Exit For
			'the plotter draws from index 1; index 0 repeats the first point
			For j As Integer = 1 To n
				x(j) = 0.1 + 9.9 * (j - 1) / (n - 1)
				y(j) = DLF(k, x(j), lth)
			Next
			x(0) = x(1) : y(0) = y(1)
			Dim bm As New Bitmap(pics(k).Width, pics(k).Height)
			Dim g As Graphics = Graphics.FromImage(bm)
			g.Clear(Color.White)
			Dim p As New cPlot1X_nY
			p.PlotObject = g : p.WidthX = bm.Width : p.HeightY = bm.Height
			p.BorderX = 0.15 : p.BorderY = 0.15
			p.PlotTitle = titles(k) : p.LabelX = "td/T" : p.LabelY = "DLF"
			p.XaxisPlotTicksPrimary = True : p.YaxisPlotTicksPrimary = True
			p.Xarray = x
			p.Yarray(y)
			p.DrawTheGraph()
			pics(k).Image = bm
		Next
	End Sub

	Friend Shared Function DLF(ByVal shape As Integer, ByVal td_T As Double, ByVal lth(,) As Double) As Double
		Dim o As New cOscillator
		Dim h(,) As Double
		Select Case shape
			Case 0
				h = New Double(2, 2) {{0, 0, 0}, {0, 0, 1}, {0, td_T, 1}}
			Case 1
				h = New Double(2, 2) {{0, 0, 0}, {0, 0, 1}, {0, td_T, 0}}
			Case Else
				'the table scaled to duration td and peak 1
				Dim m As Integer = UBound(lth, 1)
				Dim fmax As Double = 0
				ReDim h(m, 2)
				For i As Integer = 1 To m
					fmax = Math.Max(fmax, Math.Abs(lth(i, 2)))
				Next
				For i As Integer = 1 To m
					h(i, 1) = lth(i, 1) / lth(m, 1) * td_T : h(i, 2) = lth(i, 2) / fmax
				Next
		End Select
		'T = 1 s: m = 1 kg, k = 4 pi^2 N/m, no yield
		o.MassElastic = 1 : o.MassElastoPlastic = 1 : o.MassPlastic = 1
		o.Stiffness = 4 * Math.PI ^ 2
		o.ResistanceElastic = 1.0E+30 : o.ResistanceMaxC = 1.0E+30 : o.ResistanceMaxT = 1.0E+30
		o.SetLoadHistory(h)
		Dim r(,) As Double = o.Run()
		Dim ymax As Double = 0
		For i As Integer = 0 To UBound(r, 1)
			ymax = Math.Max(ymax, r(i, 5))
		Next
		Return ymax * o.Stiffness
	End Function
End Class
