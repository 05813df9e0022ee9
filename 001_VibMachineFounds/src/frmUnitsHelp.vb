''' <summary>
''' Shows a read-only help text explaining that mass, force and length units must form one
''' consistent set, and which load, soil, stiffness and output units follow from entering mass in
''' tonnes or kilograms. The text is assembled once when the form loads and placed in a single
''' label, and the Exit menu item closes the form.
''' </summary>
Friend Class frmUnitsHelp
    Inherits System.Windows.Forms.Form

    Private Sub frmUnitsHelp_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim Hlp As String
        ' The message is built by appending fragments to one string, and each vbCrLf ends a
        ' displayed line, so changing the wording means editing these pieces, not the label.
        Hlp = "The calculation of dynamic problems requires the "
        Hlp = Hlp & "use of both mass and force units." & vbCrLf
        Hlp = Hlp & "A consistent (matching) set of units must be used throughout the calculations." & vbCrLf
        Hlp = Hlp & "These sets can be;" & vbCrLf
        Hlp = Hlp & "(a)" & vbCrLf
        Hlp = Hlp & "Length = metres" & vbCrLf
        Hlp = Hlp & "Mass = kilogram" & vbCrLf
        Hlp = Hlp & "Gravity = 9.81 m/s/s" & vbCrLf
        Hlp = Hlp & "Force   = mass * gravity = Newtons" & vbCrLf
        Hlp = Hlp & "(b)" & vbCrLf
        Hlp = Hlp & "Length = metres" & vbCrLf
        Hlp = Hlp & "Mass = 1000 kilogram = tonnes" & vbCrLf
        Hlp = Hlp & "Gravity = 9.81 m/s/s" & vbCrLf
        Hlp = Hlp & "Force   = mass * gravity = kiloNewtons" & vbCrLf
        Hlp = Hlp & "(c)" & vbCrLf
        Hlp = Hlp & "Length = feet (ft)" & vbCrLf
        Hlp = Hlp & "Mass = pound  (lb)" & vbCrLf
        Hlp = Hlp & "Gravity = 32.17 ft/s/s" & vbCrLf
        ' A doubled vbCrLf leaves a blank line between the unit-set examples and the guidance that
        ' follows.
        Hlp = Hlp & "Force   = mass * gravity = pound force (lbf)" & vbCrLf & vbCrLf
        Hlp = Hlp & "Any other consistent set of units may be used." & vbCrLf & vbCrLf
        Hlp = Hlp & "The tab 'Foundation and equipment data' requires input of the." & vbCrLf
        Hlp = Hlp & "acceleration due to gravity (default value is 9.81) and the MASS of " & vbCrLf
        Hlp = Hlp & "the component parts of the combined system." & vbCrLf
        Hlp = Hlp & "If gravity = 9.81m/s/s and the mass is entered as tonnes then the " & vbCrLf
        Hlp = Hlp & "units on subsequent tabs must be:" & vbCrLf
        Hlp = Hlp & " Dynamic loads        kN and kNm." & vbCrLf
        Hlp = Hlp & " Slab soil properties kN/m3." & vbCrLf
        Hlp = Hlp & " Pile stiffness           kN/m." & vbCrLf
        Hlp = Hlp & " Output units are m, radians, tonne, kN and kN/m2." & vbCrLf & vbCrLf
        Hlp = Hlp & "If the mass is entered as kg then the " & vbCrLf
        Hlp = Hlp & "units on subsequent tabs must be:" & vbCrLf
        Hlp = Hlp & " Dynamic loads        N and Nm." & vbCrLf
        Hlp = Hlp & " Slab soil properties N/m3." & vbCrLf
        Hlp = Hlp & " Pile stiffness           N/m." & vbCrLf
        Hlp = Hlp & " Output units are m, radians, kg, N and N/m2." & vbCrLf
        ' The label receives the text only after every fragment is joined, so it is set once per
        ' load.
        Me.lblHelp.Text = Hlp
    End Sub
    Sub mnuExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuExit.Click
        Me.Close()
    End Sub
End Class
