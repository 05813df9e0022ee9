' Starts the program: Main runs a security check, stops the process on failure, then passes the
' registered user to frmMain and, if the licence data file exists, the client and file name too. A
' second routine loads eight numeric factors into frmMain from stored user settings.
Imports SecureOnCloudClient

Module modBSEN19902

    Private Sub GetNADsettings_nu()
        Dim Value As Double
        With frmMain
            ' Every factor follows one pattern: Val turns the stored text into a Double and zero
            ' counts as unset, so the default is used and saved; a stored "1.1" gives GammaM0 =
            ' 1.1, while "0" gives 1.0 and writes 1.0 back.
            Value = Val(GetSetting("BSEN19902", "NAD", "GammaM0"))
            If Value = 0.0 Then
                .GammaM0 = 1.0 : SaveSetting("BSEN19902", "NAD", "GammaM0", 1.0)
            Else
                .GammaM0 = Value
            End If

            Value = Val(GetSetting("BSEN19902", "NAD", "GammaM1"))
            If Value = 0.0 Then
                .GammaM1 = 1.0 : SaveSetting("BSEN19902", "NAD", "GammaM1", 1.0)
            Else
                .GammaM1 = Value
            End If

            Value = Val(GetSetting("BSEN19902", "NAD", "GammaMj"))
            If Value = 0.0 Then
                .GammaMj = 1.05 : SaveSetting("BSEN19902", "NAD", "GammaMj", 1.05)
            Else
                .GammaMj = Value
            End If

            Value = Val(GetSetting("BSEN19902", "NAD", "Neta"))
            If Value = 0.0 Then
                .Neta = 1.0 : SaveSetting("BSEN19902", "NAD", "Neta", 1.0)
            Else
                .Neta = Value
            End If

            Value = Val(GetSetting("BSEN19902", "NAD", "aLT_a"))
            If Value = 0.0 Then
                .aLT_a = 0.21 : SaveSetting("BSEN19902", "NAD", "aLT_a", 0.21)
            Else
                .aLT_a = Value
            End If

            Value = Val(GetSetting("BSEN19902", "NAD", "aLT_b"))
            If Value = 0.0 Then
                .aLT_b = 0.34 : SaveSetting("BSEN19902", "NAD", "aLT_b", 0.34)
            Else
                .aLT_b = Value
            End If

            Value = Val(GetSetting("BSEN19902", "NAD", "aLT_c"))
            If Value = 0.0 Then
                .aLT_c = 0.49 : SaveSetting("BSEN19902", "NAD", "aLT_c", 0.49)
            Else
                .aLT_c = Value
            End If

            Value = Val(GetSetting("BSEN19902", "NAD", "aLT_d"))
            If Value = 0.0 Then
                .aLT_d = 0.76 : SaveSetting("BSEN19902", "NAD", "aLT_d", 0.76)
            Else
                .aLT_d = Value
            End If
        End With
    End Sub

    Sub Main()

        Dim OK As Boolean = False
        SecurityCheck(OK)
        ' SecurityCheck sets OK by reference; End halts the whole process, so nothing below runs
        ' after a failed check.
        If Not OK Then End

        frmMain.RegisteredUser = modSecurityCheck.RegisteredUser

        ' Client and licence file name reach frmMain only when that file is on disk.
        If IO.File.Exists(modSecurityCheck.LicenceDataFileName) Then
            frmMain.Client = modSecurityCheck.Client
            frmMain.LicenceDataFile = modSecurityCheck.LicenceDataFileName
        End If

    End Sub
End Module
