Option Strict Off
Option Explicit On

''' <summary>
''' Start-up licence check, called from frmMain_Load: the program ends here unless the check
''' passes, and the licence details go to frmMain.
''' </summary>
Module modMain

    Sub Main()
        Dim doLaunch As Boolean
        SecurityCheck(doLaunch)
        If Not doLaunch Then End

        frmMain.RegisteredUser = modSecurityCheck.RegisteredUser
        If IO.File.Exists(modSecurityCheck.LicenceDataFileName) Then
            frmMain.Client = modSecurityCheck.Client
            frmMain.LicenceDataFile = modSecurityCheck.LicenceDataFileName
        End If
    End Sub

End Module
