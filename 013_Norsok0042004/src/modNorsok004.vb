Option Strict Off
Option Explicit On

''' <summary>
''' Start-up licence check of the program, called from frmMain_Load: the program ends here
''' unless the check passes, and the registered user goes to frmMain.
''' </summary>
Module modNorsok004

    Sub Main()

        Dim OK As Boolean = False
        SecurityCheck(OK)
        ' End stops the process at once, so no form is shown without a passed licence check.
        If Not OK Then End

        frmMain.RegisteredUser = modSecurityCheck.RegisteredUser

    End Sub
End Module
