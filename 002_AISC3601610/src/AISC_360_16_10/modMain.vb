Namespace AISC_360_16_10
    Module modMain

        ''' <summary>The licence step before frmMain opens, as 001's: a refusal ends the program.</summary>
        Public Sub Main()

            Dim doLaunch As Boolean
            SecurityCheck(doLaunch)

            If Not doLaunch Then
                End
            Else
                frmMain.RegisteredUser = RegisteredUser
                If IO.File.Exists(LicenceDataFileName) Then
                    frmMain.Client = Client
                    frmMain.LicenceDataFile = LicenceDataFileName
                End If
            End If
        End Sub
    End Module
End Namespace
