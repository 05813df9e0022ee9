Option Strict Off
Option Explicit On

''' <summary>
''' Start-up licence check of the program, called from frmMain_Load: the program ends here
''' unless the check passes, and the licence details go to frmMain.
''' </summary>
Module modNorsok004

    Sub Main()

        Dim OK As Boolean = False
        SecurityCheck(OK)
        ' End stops the process at once, so no form is shown without a passed licence check.
        If Not OK Then End

        frmMain.RegisteredUser = modSecurityCheck.RegisteredUser

        ' Client and licence file are passed only when the file exists.
        If IO.File.Exists(modSecurityCheck.LicenceDataFileName) Then
            frmMain.Client = modSecurityCheck.Client
            frmMain.LicenceDataFile = modSecurityCheck.LicenceDataFileName
        End If

    End Sub
End Module
