Partial Class frmPlotDLF
	''' <summary>
	''' The picDLF picture boxes are Nothing until InitializeComponent runs here.
	''' </summary>
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
End Class
